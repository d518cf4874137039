Public Class frmHistory
	Inherits System.Windows.Forms.Form
	
	Const HIST_FILE As String = "history.txt"	'The name of the history text file.
	
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

	Private Sub frmHistory_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call loadHistory(System.Windows.Forms.Application.StartupPath, HIST_FILE)
	End Sub
	
	'Purpose:  To load the history text file from the specified path
	'          to the history list.
    'Returns:  TRUE, if successful.
    Private Function loadHistory(ByVal FilePath As String, ByVal FileName As String) As Boolean
        Dim StreamReader As System.IO.StreamReader = Nothing
        Dim strStreamLine As String

        Try
            ' A missing file goes to the message below; the function then returns False.
            StreamReader = New System.IO.StreamReader(FilePath & "\" & FileName)
            ' Peek gives -1 at end of file; an empty file still returns True.
            While (StreamReader.Peek <> -1)
                strStreamLine = StreamReader.ReadLine()
                Me.lstHistory.Items.Add(strStreamLine)
            End While
            loadHistory = True
        Catch
            MsgBox("ERROR: frmHistory.loadHistory: " & Err.Description, MsgBoxStyle.Critical)
        Finally
            ' Stays Nothing when opening failed, leaving nothing to close.
            If StreamReader IsNot Nothing Then
                StreamReader.Close()
            End If
        End Try

    End Function

End Class
