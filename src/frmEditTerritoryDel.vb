''' <summary>
''' Confirmation dialog; its prompt and title text are set in the designer.
''' </summary>
Public Class frmEditTerritoryDel

   Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
   
   End Sub
End Class
