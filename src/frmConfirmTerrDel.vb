''' <summary>
''' Asks whether to delete the territory that openTerrName names. Confirming sets confirmDelTerr
''' True; declining or closing leaves it as frmOpenTerritory set it, False.
''' </summary>
Public Class frmConfirmTerrDel

    ''' <summary>
    ''' Captions are set when the form loads, so the question names whatever openTerrName holds at
    ''' that moment.
    ''' </summary>
    Private Sub frmConfirmTerrDel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        setLanguage()
    End Sub

    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click
        ' Only this button writes confirmDelTerr; the form does not set DialogResult, so the
        ' caller has to read the flag.
        confirmDelTerr = True
        Me.Close()
    End Sub

    Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click
        Me.Close()
    End Sub

    Private Sub setLanguage()
        ' Any other language value leaves the designer's captions and omits the territory name
        ' from the question.
        Select Case language
            Case "English"
                Me.Text = "Delete Territory"
                lblConfirm.Text = "Do you really want to delete territory " & openTerrName & "?"
                cmdYes.Text = "Delete"
                cmdNo.Text = "Cancel"
            Case "Spanish"
                Me.Text = "Borrar Territorio"
                lblConfirm.Text = "¿De veras quieres borrar el territorio " & openTerrName & "?"
                cmdYes.Text = "Borrar"
                cmdNo.Text = "Cancelar"
            Case "German"
                Me.Text = "Gebiet löschen"
                lblConfirm.Text = "Willst Du das Gebiet " & openTerrName & " wirklich löschen?"
                cmdYes.Text = "Löschen"
                cmdNo.Text = "Abbrechen"
        End Select
    End Sub

End Class
