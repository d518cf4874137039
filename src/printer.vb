Imports System.Drawing.Printing

''' <summary>
''' Prints a grid as a report: its title, the user name and date, the column headers, then every
''' row, going on to as many pages as the rows need. The columns share the page width in
''' proportion to their widths on screen.
''' </summary>
Public Class printer
    Inherits PrintDocument

    Private ReadOnly grid As DataGridView
    Private ReadOnly title As String
    Private ReadOnly userName As String
    Private nextRow As Integer

    Public Sub New(ByVal grid As DataGridView, ByVal title As String, ByVal userName As String)
        Me.grid = grid
        Me.title = title
        Me.userName = userName
        Me.DocumentName = title
    End Sub

    Public Sub ShowPrintPreviewDialog()
        Using dlg As New PrintPreviewDialog
            dlg.Document = Me
            dlg.ShowDialog()
        End Using
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        nextRow = 0
    End Sub

    Private Function moreRows() As Boolean
        Return nextRow < grid.Rows.Count AndAlso Not grid.Rows(nextRow).IsNewRow
    End Function

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim area As Rectangle = e.MarginBounds
        Dim font As Font = grid.Font
        Dim headerFont As New Font(font, FontStyle.Bold)
        Dim lineHeight As Single = font.GetHeight(e.Graphics) + 4
        Dim y As Single = area.Top

        e.Graphics.DrawString(title, New Font(font.FontFamily, 14, FontStyle.Bold), Brushes.Black, area.Left, y)
        y += 2 * lineHeight
        e.Graphics.DrawString(userName & "   " & Now.ToString(), font, Brushes.Black, area.Left, y)
        y += 2 * lineHeight

        Dim totalWidth As Integer = 0
        For Each col As DataGridViewColumn In grid.Columns
            If col.Visible Then totalWidth += col.Width
        Next
        drawLine(e.Graphics, headerFont, area, y, totalWidth, lineHeight, Nothing)
        y += lineHeight
        e.Graphics.DrawLine(Pens.Black, area.Left, y, area.Right, y)

        ' Rows go on until the page is full; the rest wait for the next page.
        Do While moreRows() AndAlso y + lineHeight <= area.Bottom
            drawLine(e.Graphics, font, area, y, totalWidth, lineHeight, grid.Rows(nextRow))
            y += lineHeight
            nextRow += 1
        Loop
        e.HasMorePages = moreRows()
    End Sub

    ''' <summary>
    ''' Draws the column headers when row is Nothing, else the row's cells.
    ''' </summary>
    Private Sub drawLine(ByVal g As Graphics, ByVal font As Font, ByVal area As Rectangle, ByVal y As Single, ByVal totalWidth As Integer, ByVal lineHeight As Single, ByVal row As DataGridViewRow)
        Dim x As Single = area.Left
        For Each col As DataGridViewColumn In grid.Columns
            If col.Visible Then
                Dim w As Single = CSng(col.Width) * area.Width / totalWidth
                Dim text As String = If(row Is Nothing, col.HeaderText, Convert.ToString(row.Cells(col.Index).Value))
                g.DrawString(text, font, Brushes.Black, New RectangleF(x, y, w, lineHeight))
                x += w
            End If
        Next
    End Sub

End Class
