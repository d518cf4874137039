''' <summary>
''' Declares the form's class, whose body adds no members or handlers.
''' </summary>
Public Class frmEditTerritory

End Class
