''' <summary>
''' Shown by Module1.Main for two seconds while the program starts.
''' </summary>
Public Class frmSplash

End Class
