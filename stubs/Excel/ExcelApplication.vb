' STAND-IN: Excel, a host program that is not to be had here. Compiled into the program under Mono
' only (see TerrOrg.vbproj), where CreateObject("Excel.Application") makes this class. It holds
' just the members frmPrintTerritory calls and keeps the cells the form writes; PrintOut prints
' the page to standard output: each filled cell in row and column order with its text, and the
' cells blackened by Interior.ColorIndex = 1.
<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
    Private ReadOnly sheet As New SortedDictionary(Of Integer, ExcelRange)

    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean
    Public ReadOnly Property Workbooks As New ExcelWorkbooks
    Public ReadOnly Property Worksheets As ExcelApplication
        Get
            Return Me
        End Get
    End Property
    Public ReadOnly Property Application As ExcelApplication
        Get
            Return Me
        End Get
    End Property

    Public Property Cells(ByVal row As Integer, ByVal col As Integer) As Object
        Get
            Dim key As Integer = row * 1000 + col
            If Not sheet.ContainsKey(key) Then sheet(key) = New ExcelRange
            Return sheet(key)
        End Get
        Set(ByVal value As Object)
            CType(Cells(row, col), ExcelRange).Value = value
        End Set
    End Property

    Public Sub PrintOut()
        Console.WriteLine("---- " & Workbooks.openName & " ----")
        For Each cell As KeyValuePair(Of Integer, ExcelRange) In sheet
            Dim text As String = Convert.ToString(cell.Value.Value)
            If text <> "" Or cell.Value.Interior.ColorIndex = 1 Then
                Console.WriteLine(String.Format("R{0}C{1}{2} {3}", cell.Key \ 1000, cell.Key Mod 1000, If(cell.Value.Interior.ColorIndex = 1, " [black]", ""), text).TrimEnd())
            End If
        Next
    End Sub

    Public Sub Quit()
    End Sub
End Class

Public Class ExcelRange
    Public Value As Object
    Public NumberFormat As String
    Public ReadOnly Interior As New ExcelInterior
End Class

Public Class ExcelInterior
    Public ColorIndex As Integer
End Class

Public Class ExcelWorkbooks
    Friend openName As String

    ' Like Excel, a missing workbook cannot be opened; the password is not checked.
    Public Sub Open(ByVal FileName As String, Optional ByVal Password As String = Nothing)
        Dim path As String = FileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("'" & FileName & "' could not be found.")
        openName = IO.Path.GetFileName(path)
    End Sub

    Default Public ReadOnly Property Item(ByVal name As String) As ExcelWorkbooks
        Get
            If name <> openName Then Throw New ArgumentException("No open workbook is called " & name)
            Return Me
        End Get
    End Property

    Public Sub Close(Optional ByVal SaveChanges As Boolean = False)
        openName = Nothing
    End Sub
End Class
