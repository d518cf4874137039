Imports System.Drawing.Printing
Imports System.Linq

Public Class ReportTests

    ''' <summary>
    ''' The report is chosen by its index in the combo, and the grid's DataSource is returned as a
    ''' DataTable.
    ''' </summary>
    Private Shared Function run(ByVal f As frmReports, ByVal report As Integer) As DataTable
        f.cmbReportType.SelectedIndex = report
        f.cmdRun.PerformClick()
        Return f.DataGridView1.DataSource
    End Function

    Private Shared Function column(ByVal t As DataTable, ByVal name As String) As String()
        ' Appending "" makes each cell a string, so columns compare with plain string arrays.
        Return t.Rows.Cast(Of DataRow).Select(Function(r) rn(r(name)) & "").ToArray()
    End Function

    <Fact>
    Public Sub TerritoriesComeInFiveOrdersAndFiltersWithTheirDayCountsAndPublishersByName()
        fresh()
        Dim ann As Integer = newPublisher("Ann", "Smith")
        Dim bob As Integer = newPublisher("Bob", "Jones")
        For Each num As String In {"1", "2", "3", "4"}
            newTerritory(num)
        Next
        Dim t As New clsTerritory
        t.checkOutTerritory("1", ann, Today.AddDays(-15))
        t.checkInTerritory("1", Today.AddDays(-10))
        t.checkOutTerritory("2", bob, Today.AddDays(-5))
        t.checkOutTerritory("4", ann, Today.AddDays(-20))
        Using d As New Dialogs, f As New frmReports
            f.Show()
            Assert.Equal({"1", "2", "3", "4"}, column(run(f, 0), "terrNum"))
            Dim all As DataTable = run(f, 0)
            Assert.Equal({"Ann Smith", "", "", ""}, column(all, "PrevName"))
            Assert.Equal({"", "Bob Jones", "", "Ann Smith"}, column(all, "CurrName"))
            ' Reports 1 and 2 give two other orders of all four territories: 3,1,4,2 and 2,4,1,3.
            Assert.Equal({"3", "1", "4", "2"}, column(run(f, 1), "terrNum"))
            Assert.Equal({"2", "4", "1", "3"}, column(run(f, 2), "terrNum"))
            Dim out As DataTable = run(f, 3)
            Assert.Equal({"4", "2"}, column(out, "terrNum"))
            ' Only territories that are out are listed, with days out: 4 went out 20 days ago and
            ' 2 went out 5 days ago.
            Assert.Equal({"20", "5"}, column(out, "DaysCheckOut"))
            Dim back As DataTable = run(f, 4)
            Assert.Equal({"3", "1"}, column(back, "terrNum"))
            ' Territory 1 has been back 10 days; territory 3 was never out, so its count is empty.
            Assert.Equal({"", "10"}, column(back, "DaysNotWorked"))
            ' Checking optPub switches the grid to publishers without Run, sorted by last name.
            f.optPub.Checked = True
            Assert.Equal({"Jones", "Smith"}, column(f.DataGridView1.DataSource, "publisherLastName"))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    Private Shared Function pages(ByVal p As printer) As Integer
        ' PreviewPrintController draws the pages in memory, so the count needs no printer.
        p.PrintController = New PreviewPrintController
        p.Print()
        Return CType(p.PrintController, PreviewPrintController).GetPreviewPageInfo().Length
    End Function

    <Fact>
    Public Sub ThePrinterGoesOnToAsManyPagesAsTheRowsNeed()
        fresh()
        For i As Integer = 1 To 3
            newTerritory(i.ToString())
        Next
        Using f As New frmReports
            f.Show()
            Assert.Equal(1, pages(New printer(f.DataGridView1, f.Text, "tester")))
        End Using
        For i As Integer = 4 To 150
            newTerritory(i.ToString())
        Next
        Using f As New frmReports
            f.Show()
            Dim p As New printer(f.DataGridView1, f.Text, "tester")
            Dim first As Integer = pages(p)
            ' 150 territories need more than one page; the range allows for the page size.
            Assert.InRange(first, 2, 10)
            ' A second print, as from the preview, starts again at the first row.
            Assert.Equal(first, pages(p))
        End Using
    End Sub

End Class
