''' <summary>
''' Confirmation dialog for deleting a sheet's line: Command1 confirms (DialogResult OK), Command2
''' declines. The caller puts the line's address in address before showing it.
''' </summary>
Public Class frmEditTerritoryDel

    Public address As String

    Private Sub frmEditTerritoryDel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any other value of language matches no case and leaves the designer's captions
        ' unchanged.
        Select Case language
            Case "English"
                Me.Text = "Delete Address"
                lblDelMsg.Text = "Do you really want to delete the following address?"
                Command1.Text = "Delete"
                Command2.Text = "Cancel"
            ' Spanish replaces only the button captions, so the title and message keep their
            ' designer text.
            Case "Spanish"
                Command1.Text = "Borrar"
                Command2.Text = "Cancelar"
            Case "German"
                Me.Text = "Adresse löschen"
                lblDelMsg.Text = "Willst Du die folgende Adresse wirklich löschen?"
                Command1.Text = "Löschen"
                Command2.Text = "Abbrechen"
        End Select
        ' This runs after every case and puts the address on its own line below the message.
        lblDelMsg.Text = lblDelMsg.Text & vbCrLf & address
    End Sub

   Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Setting DialogResult closes a modal form, so ShowDialog returns OK.
        Me.DialogResult = DialogResult.OK
   End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Closing with no result set makes ShowDialog return Cancel.
        Me.Close()
    End Sub
End Class
