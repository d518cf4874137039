''' <summary>
''' Shown by Module1.Main for two seconds while the program starts.
''' </summary>
Public Class frmSplash

    ' Module1.Main paints the splash with Refresh before it sleeps; under Mono the window is
    ' only drawn once its pending messages run.
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        Application.DoEvents()
    End Sub

End Class
