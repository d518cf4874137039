' Starts the program by showing the splash form for two seconds, loading user preferences into the
' module's public fields, and then opening the main form modally. Main returns only after that
' form closes. The public fields serve as shared settings for the rest of the program, so
' getRegistrySettings must run before frmMain is shown.
Imports Microsoft.Win32


Module Module1

	Public openTerrName As String
	Public openMode As String
    Public openMode2 As String
    Public language As String
	Public savedata As Boolean
    Public OpenSortNumeric As Boolean
	Public confirmDelTerr As Boolean
    Public printFrenchTemp As Boolean
    Public printPortugTemp As Boolean
    Public cn As OleDb.OleDbConnection


	<STAThread()> _
	Public Sub Main()
		Try
			frmSplash.Show()
			frmSplash.Refresh()
			System.Threading.Thread.Sleep(2000)
			frmSplash.Close()

			'get registry settings
			getRegistrySettings()


			'load main menu
            frmMain.ShowDialog()
		Catch
			MsgBox("ERROR: Module1.Main: " & Err.Description, MsgBoxStyle.Critical)
		End Try
	End Sub
	
	'-------------------------------------------------------------------
	'subroutine: Pulls language and savedata settings from the registry and set the
	'	appropiate module variables
	'-------------------------------------------------------------------
	Private Function getRegistrySettings() As Boolean
		Try
            ' These locals shadow the module fields of the same names, which is why the
            ' assignments below qualify them with Module1.
            Dim language As Integer
            Dim openSortNumericValue As Integer
            Dim savedata As Integer
			Dim key As RegistryKey
			
			'get registry settings
			Const registryLoc As String = "Software\TerrOrg"
			key = Registry.CurrentUser.OpenSubKey(registryLoc)
			' On first run the key is created with string defaults: language code 0, saving on and
			' numeric sorting off. These strings are implicitly converted to Integer when read
			' back below.
			If key Is Nothing Then
				key = Registry.CurrentUser.CreateSubKey(registryLoc)
                key.SetValue("Language", "0")
                key.SetValue("SaveData", "1")
                key.SetValue("OpenSortNumeric", "0")
			End If
			language = key.GetValue("Language")
            savedata = key.GetValue("SaveData")
            openSortNumericValue = key.GetValue("OpenSortNumeric")


			' Codes 2 and 3 keep English text but set a French or Portuguese print flag.
			Select Case language
				Case 0
					Module1.language = "English"
                    printFrenchTemp = False
                    printPortugTemp = False
				Case 1
					Module1.language = "Spanish"
				Case 2
					Module1.language = "English"
                    printFrenchTemp = True
                Case 3
                    Module1.language = "English"
                    printPortugTemp = True
                Case 4
                    Module1.language = "German"
			End Select
			
			'save data settings
			Module1.savedata = (savedata <> 0)
            Module1.OpenSortNumeric = (openSortNumericValue <> 0)

            Return True
		Catch
			MsgBox("ERROR: Module1.getRegistrySettings: " & Err.Description, MsgBoxStyle.Critical)
		End Try
	End Function

End Module
