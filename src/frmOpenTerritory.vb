' A territory picker dialog fills a list with territory numbers from clsTerritory, ordered
' numerically when OpenSortNumeric is set. It talks to the rest of the program through shared
' values. Open leaves the chosen number in openTerrName and closes. Delete copies the number to
' openTerrName, asks frmConfirmTerrDel, and removes the territory only if confirmDelTerr comes
' back True. Edit hands the number to frmNewTerritory. Every prompt and label follows the shared
' language value, and a language other than English, Spanish or German shows no message at all.
Option Strict Off
Option Explicit On
Public Class frmOpenTerritory

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpen.Click

        ' check if nothing is picked
        If lstTerr.SelectedIndex = -1 Then
            ' With no selection the form stays open and openTerrName is left unchanged.
            Select Case language
                Case "English"
                    MsgBox("Please choose a territory.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("No ha escogido un territorio.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Gebiet auswählen.", MsgBoxStyle.Exclamation)
            End Select
        Else
            ' lstTerr.Text is the terrNum column, because setupTerritories binds both display and
            ' value to it.
            openTerrName = lstTerr.Text
            Me.Close()
        End If

    End Sub

    Private Sub cmdRename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRename.Click

        Dim frmNew As New frmNewTerritory
        With frmNew
            ' The current list text is passed as it stands, with no check that a row is selected.
            .TerritoryNumber = lstTerr.Text
            .ShowDialog()
        End With
        frmNew = Nothing

    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        ' check if nothing is picked
        If lstTerr.SelectedIndex = -1 Then
            Select Case language
                Case "English"
                    MsgBox("Please choose a territory.", MsgBoxStyle.Exclamation)
                Case "Spanish"
                    MsgBox("No ha escogido un territorio.", MsgBoxStyle.Exclamation)
                Case "German"
                    MsgBox("Bitte wähle ein Gebiet.", MsgBoxStyle.Exclamation)
            End Select
        Else
            openTerrName = lstTerr.Text
            ' Resetting the flag first means a True left over from an earlier delete cannot remove
            ' this territory; only the confirm dialog can set it again.
            confirmDelTerr = False
            frmConfirmTerrDel.ShowDialog()
            If confirmDelTerr Then
                deleteTerritory(openTerrName)
            End If
            ' Cleared after deleting so the deleted number is not left behind as the chosen
            ' territory.
            openTerrName = ""
        End If
        ' reset the territories
        setupTerritories()

    End Sub

    ' load the form
    Private Sub frmOpenTerritory_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Captions are set before the list is filled; both depend on shared values read at load
        ' time.
        setLanguage()
        setupTerritories()
    End Sub

    Private Sub setupTerritories()

        Dim cData As clsTerritory
        Dim ds As DataSet

        ' get all the territory numbers and names
        cData = New clsTerritory
        With cData
            Try
                ' Both queries are expected to put their rows in a table named "Default". If it is
                ' missing, the name lookup yields Nothing and the list binds to no data.
                If OpenSortNumeric Then
                    ds = .getAllTerritoriesNumericOrder
                Else
                    ds = .getAllTerritories
                End If
                With lstTerr
                    .DisplayMember = "terrNum"
                    .ValueMember = "terrNum"
                    .DataSource = ds.Tables("Default")
                End With
            Catch
                ' On any failure the list keeps whatever binding it had before.
                MsgBox("ERROR: frmOpenTerritory.setupTerritories: " & Err.Description, MsgBoxStyle.Critical)
            End Try
        End With

    End Sub

    ' update territory number
    Public Sub updateTerrNum(ByRef strOldTerrNum As String, ByRef strNewTerrNum As String)
        Dim cData As clsTerritory

        cData = New clsTerritory
        With cData
            Try
                ' The confirmation appears only when updateTerritoryNum returns True; a False
                ' result shows nothing.
                If .updateTerritoryNum(strOldTerrNum, strNewTerrNum) Then
                    Select Case language
                        Case "English"
                            MsgBox("Territory " & strOldTerrNum & " is now called " & strNewTerrNum & ".", MsgBoxStyle.Information)
                        Case "Spanish"
                            MsgBox("Territorio " & strOldTerrNum & " ahora se llama " & strNewTerrNum & ".", MsgBoxStyle.Information)
                        Case "German"
                            MsgBox("Gebiet " & strOldTerrNum & " wurde umbenannt in " & strNewTerrNum & ".", MsgBoxStyle.Information)
                    End Select
                End If
            Catch
                MsgBox("ERROR: frmOpenTerritory.updateTerrNum: " & Err.Description, MsgBoxStyle.Critical)
            End Try
        End With

    End Sub

    ' delete a territory
    Public Sub deleteTerritory(ByRef strTerrNum As String)
        Dim cData As clsTerritory

        cData = New clsTerritory
        With cData
            Try
                ' As with renaming, a False result from the data class is silent, and the caller
                ' reloads the list either way.
                If .deleteTerritory(strTerrNum) Then
                    Select Case language
                        Case "English"
                            MsgBox("Territory " & strTerrNum & " was deleted.", MsgBoxStyle.Information)
                        Case "Spanish"
                            MsgBox("Territorio " & strTerrNum & " fue borrado.", MsgBoxStyle.Information)
                        Case "German"
                            MsgBox("Gebiet " & strTerrNum & " wurde gelöscht.", MsgBoxStyle.Information)
                    End Select
                End If
            Catch
                MsgBox("ERROR: frmOpenTerritory.deleteTerritory: " & Err.Description, MsgBoxStyle.Critical)
            End Try
        End With

    End Sub

    Private Sub setLanguage()

        ' The control captions are set only for these three languages; any other value leaves the
        ' designer text in place.
        Select Case language
            Case "English"
                Me.Text = "Open Existing Territory"
                lblSelectTerr.Text = "Please select a territory:"
                cmdOpen.Text = "Open"
                cmdRename.Text = "Edit"
                cmdDelete.Text = "Delete"
                cmdCancel.Text = "Cancel"
            Case "Spanish"
                Me.Text = "Abriendo un territorio existente"
                lblSelectTerr.Text = "Escoja un territorio:"
                cmdOpen.Text = "Abrir"
                cmdRename.Text = "Editar"
                cmdDelete.Text = "Eliminar"
                cmdCancel.Text = "Cancelar"
            Case "German"
                Me.Text = "Öffne vorhandenes Gebiet"
                lblSelectTerr.Text = "Gebiet auswählen:"
                cmdOpen.Text = "Öffnen"
                cmdRename.Text = "Bearbeiten"
                cmdDelete.Text = "Löschen"
                cmdCancel.Text = "Abbrechen"
        End Select

    End Sub

End Class
