Imports System.Linq

Public Class SheetTests

    ' Adds a line to the shown sheet and types into it, as a user does.
    Private Shared Sub typeLine(ByVal m As frmMain, ByVal addr1 As String, ByVal addr2 As String)
        ' The new line's addr1 cell is expected to be in edit mode at once, since EditingControl
        ' is used straight away.
        m.cmdAddLine.PerformClick()
        m.grdHomes.EditingControl.Text = addr1
        m.grdHomes.EndEdit()
        ' What the window does once idle, before the user's next key.
        Application.DoEvents()
        ' addr2 is taken from CurrentRow rather than the last row, so typing stays on the added
        ' line even when sorting puts it first.
        m.grdHomes.CurrentCell = m.grdHomes.CurrentRow.Cells("addr2")
        m.grdHomes.BeginEdit(True)
        m.grdHomes.EditingControl.Text = addr2
    End Sub

    Private Shared Function lines(ByVal terrNum As String) As String()
        ' Each stored line becomes "sheet.line addr1", such as "1.2 2 Elm", in the order the query
        ' returns.
        Return New clsHome().getOneHomes(terrNum).Tables("Default").Rows.Cast(Of DataRow) _
            .Select(Function(r) CStr(r("sheetNum")) & "." & CStr(r("lineNum")) & " " & rn(r("addr1"))).ToArray()
    End Function

    <Fact>
    Public Sub LinesOnTwoSheetsAreSavedUpdatedInPlaceAndDeletedOnlyWhenConfirmed()
        fresh()
        newTerritory("1")
        openTerrName = "1"
        Dim confirm As Boolean
        Using d As New Dialogs(Sub(dlg)
                                   Dim ask As frmEditTerritoryDel = dlg
                                   ' The question names the line being deleted; confirm decides
                                   ' whether Command1 or Command2 answers it.
                                   Assert.Contains("2 Elm Elm St", ask.lblDelMsg.Text)
                                   If confirm Then ask.Command1.PerformClick() Else ask.Command2.PerformClick()
                               End Sub), m As New frmMain
            m.Show()
            Assert.Equal("Sheet 1 of 1", m.lblSheet.Text)
            typeLine(m, "1 Elm", "Elm St")
            typeLine(m, "2 Elm", "Elm St")
            ' Adding a sheet saves the shown one first and counts the new one in.
            m.cmdAddSheet.PerformClick()
            Assert.Equal(2, New clsTerritory().setupTerrStruc("1").TerrSheets)
            Assert.Equal("Sheet 2 of 2", m.lblSheet.Text)
            typeLine(m, "9 Oak", "Oak St")
            m.cmdPrevSheet.PerformClick()
            Assert.Equal({"1.1 1 Elm", "1.2 2 Elm", "2.1 9 Oak"}, lines("1"))
            ' Sheet 1 still has its two rows after moving back, and sheet 2's line was stored.
            Assert.Equal(2, New clsHome().getHomesSheet("1", 1).Tables("Default").Rows.Count)

            ' The bound table is edited directly and then saved; 1.1 changes in place and keeps
            ' its line number.
            CType(m.grdHomes.DataSource, DataView).Table.Rows(0)("addr1") = "1A Elm"
            m.cmdSave.PerformClick()
            Assert.Equal({"1.1 1A Elm", "1.2 2 Elm", "2.1 9 Oak"}, lines("1"))

            m.grdHomes.CurrentCell = m.grdHomes.Rows(1).Cells("addr1")
            ' The grid's own Delete key removes no line.
            m.grdHomes.Rows(1).Selected = True
            ' ProcessDataGridViewKey is private, so reflection sends Delete the way the grid would
            ' handle it.
            GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.grdHomes, {New KeyEventArgs(Keys.Delete)})
            Assert.Equal(2, m.grdHomes.Rows.Count)
            ' With confirm False the delete is turned down and all three lines remain; the
            ' confirmed one then removes 1.2.
            m.cmdDeleteLine.PerformClick()
            Assert.Equal(3, lines("1").Length)
            confirm = True
            m.cmdDeleteLine.PerformClick()
            Assert.Equal({"1.1 1A Elm", "2.1 9 Oak"}, lines("1"))
            Assert.Equal(1, m.grdHomes.Rows.Count)

            ' On a sorted sheet the new line shows first; what is typed goes into it, not the last.
            m.grdHomes.Sort(m.grdHomes.Columns("addr1"), ComponentModel.ListSortDirection.Ascending)
            typeLine(m, "3 Elm", "Oak St")
            m.cmdSave.PerformClick()
            ' The line typed after the delete takes 1.2 again, the next line number on sheet 1.
            Assert.Equal({"1.1 1A Elm", "1.2 3 Elm", "2.1 9 Oak"}, lines("1"))
            Assert.Equal({"Elm St", "Oak St"}, New clsHome().getHomesSheet("1", 1).Tables("Default").Rows.Cast(Of DataRow).Select(Function(r) rn(r("addr2"))))
            Assert.Empty(d.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub WithSaveDataOffMovingSheetsKeepsTheLinesUnsavedAndAnotherTerritoryShowsItsFirstSheet()
        fresh()
        ' This comes after fresh, which sets savedata back to True.
        savedata = False
        newTerritory("1")
        newTerritory("2")
        Call New clsTerritory().updateTerrSheets("1", 2)
        Call New clsHome().saveHome("2", 1, 1, "5 Pine", "Pine St", "", "", "")
        openTerrName = "1"
        ' The handler stands in for the open dialog: it picks territory 2 and closes it.
        Using d As New Dialogs(Sub(dlg)
                                   openTerrName = "2"
                                   dlg.Close()
                               End Sub), m As New frmMain
            m.Show()
            typeLine(m, "1 Elm", "Elm St")
            m.cmdNextSheet.PerformClick()
            ' With savedata off, moving to the next sheet stores nothing for territory 1.
            Assert.Empty(lines("1"))
            m.mnuOpenTerr.PerformClick()
            Assert.Equal("Territory 2", m.lblOpenTerr.Text)
            Assert.Equal("Sheet 1 of 1", m.lblSheet.Text)
            Assert.Equal("5 Pine", m.grdHomes.Rows(0).Cells("addr1").Value)
        End Using
    End Sub

End Class
