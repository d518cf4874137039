''' <summary>
''' Prints territory sheets through the print form while Console output is captured, and compares
''' the cell writes, which show as lines such as "R9C1 101 Elm" under a "---- terrprte.xls ----"
''' header for each page. twoSheets builds territory 1 with two sheets of two lines each and sets
''' openTerrName, the territory the print form prints. print shows the form, lets the test set
''' options, swaps Console.Out for a StringWriter only around the click, restores it in Finally, and
''' requires that no message box appeared. The tests cover the normal layout, compact mode, the
''' symbol filters and dates option, compact paging over many lines, and the error path when the
''' template file is gone.
''' </summary>
Public Class PrintTests

    ' Territory 1 with two sheets; sheet 2's second line has no symbol.
    Private Shared Sub twoSheets()
        fresh()
        newTerritory("1")
        Dim t As New clsTerritory
        t.updateTerrSheets("1", 2)
        Dim h As New clsHome
        h.saveHome("1", 1, 1, "101 Elm", "Elm St", "12/1/2026", "NH", "dog")
        h.saveHome("1", 1, 2, "102 Elm", "Elm St", "", "X", "")
        h.saveHome("1", 2, 1, "201 Oak", "Oak St", "11/2/2026", "NH", "")
        h.saveHome("1", 2, 2, "202 Oak", "Oak St", "", "", "")
        openTerrName = "1"
    End Sub

    ' Prints as Print Territory does, with the options set by setup, and returns what was printed.
    Private Shared Function print(ByVal setup As Action(Of frmPrintTerritory)) As String
        Dim out As New IO.StringWriter
        Dim console As IO.TextWriter = System.Console.Out
        Using d As New Dialogs, f As New frmPrintTerritory
            f.Show()
            setup(f)
            ' Console is redirected only after setup, so the output holds just what the click
            ' printed.
            System.Console.SetOut(out)
            Try
                f.cmdYes.PerformClick()
            Finally
                System.Console.SetOut(console)
            End Try
            Assert.Empty(d.Messages)
        End Using
        Return out.ToString()
    End Function

    <Fact>
    Public Sub EachSheetPrintsInItsOwnBlockWithStreetSheetNumberAndLines()
        twoSheets()
        Dim page As String = print(Sub(f) f.chkPrintSheetNum.Checked = True)
        ' Sheet 1 fills columns 1 to 4 and sheet 2 columns 7 to 10 of the same rows, with lines
        ' starting at row 9; empty values write no cell, so there is no R10C2 for the undated 102
        ' Elm. CR characters are stripped so the comparison does not depend on the line ending
        ' Console writes.
        Assert.Equal(
            "---- terrprte.xls ----" & vbLf &
            "R1C6 # 1 of 2" & vbLf & "R1C12 # 2 of 2" & vbLf &
            "R2C2 Elm St" & vbLf & "R2C6 1" & vbLf & "R2C8 Oak St" & vbLf & "R2C12 1" & vbLf &
            "R9C1 101 Elm" & vbLf & "R9C2 12/1/2026" & vbLf & "R9C3 NH" & vbLf & "R9C4 dog" & vbLf &
            "R9C7 201 Oak" & vbLf & "R9C8 11/2/2026" & vbLf & "R9C9 NH" & vbLf &
            "R10C1 102 Elm" & vbLf & "R10C3 X" & vbLf &
            "R10C7 202 Oak" & vbLf, page.Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub CompactModePacksTheSheetsWithABlackenedRowBeforeEach()
        twoSheets()
        Dim page As String = print(Sub(f) f.chkCompactMode.Checked = True)
        Assert.Contains("R2C2 --ALL--", page)
        Assert.DoesNotContain("# 1 of", page)
        ' Each sheet starts with a row whose first three cells are blackened and whose fourth
        ' holds the street; sheet 1 takes rows 9 to 11 (black row, 101 Elm, 102 Elm), so sheet 2's
        ' black row is row 12.
        Assert.Contains("R9C1 [black]" & vbLf & "R9C2 [black]" & vbLf & "R9C3 [black]" & vbLf & "R9C4 Elm St" & vbLf & "R10C1 101 Elm", page.Replace(vbCr, ""))
        Assert.Contains("R12C1 [black]", page)
        Assert.Contains("R12C4 Oak St" & vbLf & "R13C1 201 Oak", page.Replace(vbCr, ""))
        ' No "C7" means compact mode keeps both sheets in the left-hand columns.
        Assert.DoesNotContain("C7", page)
    End Sub

    <Fact>
    Public Sub OnlyOrAllButASymbolKeepTheRightLinesAndTheDatesCanBeLeftOut()
        twoSheets()
        Dim only As String = print(Sub(f)
                                       f.optOnly.Checked = True
                                       f.txtSymbolOnly.Text = "NH"
                                       f.chkPrintDates.Checked = False
                                   End Sub)
        Assert.Contains("101 Elm", only)
        Assert.Contains("201 Oak", only)
        Assert.DoesNotContain("102 Elm", only)
        ' With Only NH, 102 Elm (symbol X) drops out, and with dates off no "2026" is printed.
        Assert.DoesNotContain("2026", only)
        Dim allBut As String = print(Sub(f)
                                         f.optExcept.Checked = True
                                         f.txtSymbolExcept.Text = "NH"
                                     End Sub)
        Assert.Contains("102 Elm", allBut)
        Assert.DoesNotContain("101 Elm", allBut)
        ' All but NH drops both NH lines and keeps 102 Elm, whose symbol is X.
        Assert.DoesNotContain("201 Oak", allBut)
    End Sub

    <Fact>
    Public Sub CompactModePrintsEveryPageWithItsHeaderAndALastPageEndingInTheFourthBlock()
        fresh()
        newTerritory("1")
        ' Sheet 1 leaves the first page's fourth block one line short; sheet 2 ends in the second
        ' page's fourth block.
        sql("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 91) " &
            "INSERT INTO Homes (terrNum, sheetNum, lineNum, addr1) SELECT '1', s.num, n.i, s.num || '-' || n.i " &
            "FROM n, (SELECT 1 AS num UNION SELECT 2) s WHERE s.num = 1 OR n.i <= 70")
        openTerrName = "1"
        ' Splitting on the header gives one string per page, and RemoveEmptyEntries drops the
        ' empty piece before the first header.
        Dim pages() As String = print(Sub(f) f.chkCompactMode.Checked = True).Split({"---- terrprte.xls ----"}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(2, pages.Length)
        Assert.Contains("R64C7 1-91", pages(0))
        Assert.Contains("R2C2 --ALL--", pages(1))
        Assert.Contains("R43C7 2-70", pages(1))
    End Sub

    <Fact>
    Public Sub AMissingTemplateIsReportedAndGivesBackTheCultureAndTheConnection()
        twoSheets()
        Dim template As String = IO.Path.Combine(Application.StartupPath, "terrprte.xls")
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The template is moved aside rather than deleted, and the Finally moves it back so later
        ' print tests find it.
        IO.File.Move(template, template & ".away")
        Try
            ' A non-default culture is set so the check shows that printing puts back whatever
            ' culture it found.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Using d As New Dialogs, f As New frmPrintTerritory
                f.Show()
                f.cmdYes.PerformClick()
                Assert.StartsWith("ERROR: frmPrintTerritory.prtHomesQuery", d.Text)
            End Using
            Assert.Equal("de-DE", Threading.Thread.CurrentThread.CurrentCulture.Name)
            ' This Open succeeds only if the failed print left the shared connection closed.
            cn.Open()
            cn.Close()
        Finally
            IO.File.Move(template & ".away", template)
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
