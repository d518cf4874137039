' Prints the houses of the open territory by filling a language-specific workbook template in
' Excel and sending it to the printer, from a dialog that filters rows by visit symbol. The form's
' load fetches the territory record and then its publisher, because the publisher lookup needs the
' territory's current publisher id. prtHomesQuery queries the homes rows, switches the thread to
' en-US, and writes each row into one of four blocks per page. setupCellpositioning chooses the
' block, fillExcel writes the rows, and printExcel, closeExcel and openExcel start a fresh page.
Option Strict Off
Option Explicit On
Imports System.Globalization
Imports System.Threading

Public Class frmPrintTerritory
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Culture saved by setEnglCulture and put back by setPrevCulture; Nothing until the first
    ''' print attempt.
    ''' </summary>
    Dim oldCI As CultureInfo
    ''' <summary>
    ''' Late-bound Excel application, created by openExcel and released by closeExcel; every cell
    ''' write assumes it is open.
    ''' </summary>
    Dim appExcel As Object
    ''' <summary>
    ''' Filled at load; its current publisher id drives setupPublisher and its sheet count goes into
    ''' the "# n of m" label.
    ''' </summary>
    Dim stuTerr As clsTerritory.Territory
    Dim terrprtfile As String
    Dim publisherName As String
    ''' <summary>
    ''' Localised header text used instead of a street name when compact mode packs several sheets
    ''' into one block.
    ''' </summary>
    Dim strSummary As String

    Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The form closes even when printing fails, because prtHomesQuery reports its own errors and
    ''' does not rethrow.
    ''' </summary>
    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click

        prtHomesQuery()
        Me.Close()

    End Sub

    ''' <summary>
    ''' On failure only a message is shown, and stuTerr keeps its default value, which
    ''' setupPublisher then uses.
    ''' </summary>
    Private Sub setupTerritory()
        Dim myterr As New clsTerritory

        Try
            stuTerr = myterr.setupTerrStruc(openTerrName)
        Catch
            MsgBox("ERROR: frmPrintTerritory.setupTerritory: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Must run after setupTerritory, since the publisher id comes from stuTerr.
    ''' </summary>
    Public Sub setupPublisher()
        Dim objPublisher As New clsPublisher


        Try
            Dim mypub As clsPublisher.Publisher = objPublisher.setupPubStruc(stuTerr.CurrentPubId)

            publisherName = mypub.publisherFullName

            ' A full name of exactly ", " is treated as no publisher and replaced by localised
            ' text; any other language leaves it as ", ".
            If publisherName = ", " Then
                Select Case language
                    Case "English"
                        publisherName = "Not assigned"
                    Case "Spanish"
                        publisherName = "No esta asignado"
                    Case "German"
                        publisherName = "Nicht zugewiesen"
                End Select
            End If


        Catch
            MsgBox("ERROR: frmPrintTerritory.setupPublisher: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Rows come back ordered by sheet and line. Each block on a page takes 24 lines, four blocks
    ''' fill a page, and a full page is printed and replaced by a fresh copy of the template.
    ''' Without compact mode, each sheet starts its own block.
    ''' </summary>
    Public Sub prtHomesQuery()

        Dim tagField As Short
        Dim strSheetNum As String
        Dim strHomeSql As String
        Dim svSheetnum As Short
        Dim ndxSheet As Short
        Dim ndxRow As Short
        Dim ndxCol As Short
        Dim intNextPos As Short
        Dim strSymbolQry As String

        Try


            cn.Open()

            If chkCompactMode.CheckState = CheckState.Checked Then
                ' Compact mode keeps only houses that have an address, a visit date, a symbol or a
                ' comment.
                strSymbolQry = " and (homes.Addr1 <> '' or homes.V_Date is not null or homes.V_Symbol <> '' or homes.Comments <> '')"
            Else
                strSymbolQry = ""
            End If

            If optAll.Checked = True Then
                strHomeSql = "SELECT * FROM homes WHERE homes.terrNum = ?" & strSymbolQry & " order by homes.sheetNum, homes.lineNum"
            ElseIf optOnly.Checked = True Then
                strHomeSql = "SELECT * FROM homes WHERE homes.terrNum = ? and homes.V_Symbol = ?" & strSymbolQry & " order by homes.sheetNum, homes.lineNum"
            Else
                strHomeSql = "SELECT * FROM homes WHERE homes.terrNum = ? and homes.V_Symbol <> ?" & strSymbolQry & " order by homes.sheetNum, homes.lineNum"
            End If

            Dim homedataadp As New OleDb.OleDbDataAdapter(strHomeSql, cn)
            ' OleDb binds "?" placeholders by position, not name, so the territory must be added
            ' before the symbol to match the SQL order.
            homedataadp.SelectCommand.Parameters.AddWithValue("@terrNum", "" & openTerrName)
            If optOnly.Checked = True Then
                homedataadp.SelectCommand.Parameters.AddWithValue("@symbol", "" & txtSymbolOnly.Text)
            ElseIf optAll.Checked = False Then
                homedataadp.SelectCommand.Parameters.AddWithValue("@symbol", "" & txtSymbolExcept.Text)
            End If
            Dim homedatads As New DataSet
            homedataadp.Fill(homedatads, "Default")

            'If they don't have any records based on this query, tell them
            If homedatads.Tables("Default").Rows.Count = 0 Then
                Select Case language
                    Case "English"
                        MsgBox("No records found for selected criteria.", MsgBoxStyle.Exclamation)
                    Case "Spanish"
                        MsgBox("Ninguna informacion fue encontrada para imprimir.", MsgBoxStyle.Exclamation)
                    Case "German"
                        MsgBox("Keine Einträge mit dem Suchkriterium gefunden.", MsgBoxStyle.Exclamation)
                End Select
            Else
                ' Culture stays en-US while the rows are written and printed, and is restored
                ' after the last page.
                setEnglCulture()

                openExcel()

                ' svSheetnum is the previous row's sheet and ndxSheet the current one, so a
                ' difference at the top of an iteration means this row starts a new sheet.
                svSheetnum = si(homedatads.Tables("Default").Rows(0).Item("sheetNum"))
                ndxSheet = svSheetnum
                ' tagField is the 1-based line within the current block; 1 means the next row
                ' opens a new block.
                tagField = 1
                intNextPos = 1
                ndxRow = 0
                ndxCol = 0
                For ttlRows As Integer = 0 To homedatads.Tables("Default").Rows.Count - 1
                    Dim dtrow As DataRow = homedatads.Tables("Default").Rows(ttlRows)
                    If tagField = 1 Then
                        ' The sheet label is shown only outside compact mode, since a compact
                        ' block can hold several sheets.
                        If chkPrintSheetNum.Checked = True And chkCompactMode.Checked = False Then
                            strSheetNum = dtrow.Item("sheetNum")
                        Else
                            strSheetNum = ""
                        End If
                        ' Opens the next block and writes its header: the summary text in compact
                        ' mode, otherwise this row's street.
                        setupCellpositioning(intNextPos, ndxRow, ndxCol, IIf(chkCompactMode.Checked, strSummary, rn(dtrow.Item("addr2"))), dtrow.Item("terrNum"), strSheetNum, stuTerr.TerrSheets)
                    End If

                    'Determine if sheets are in 4 per cycle format or compact format (9 per cycle) and print a header summary
                    If (tagField = 1 Or svSheetnum <> ndxSheet) And chkCompactMode.Checked Then
                        If tagField = 24 Then
                            ' Block 1 next means the four blocks of the current page are used, so
                            ' the page is printed first and the new block starts the next page.
                            If intNextPos = 1 Then
                                printExcel()
                                closeExcel()
                                openExcel()
                            End If
                            setupCellpositioning(intNextPos, ndxRow, ndxCol, strSummary, Convert.ToString(dtrow.Item("terrNum")), "", "")
                            tagField = 1
                        End If
                        appExcel.Cells(ndxRow, ndxCol).Interior.ColorIndex = 1
                        appExcel.Cells(ndxRow, ndxCol + 1).Interior.ColorIndex = 1
                        appExcel.Cells(ndxRow, ndxCol + 2).Interior.ColorIndex = 1
                        ' Line offset 0 and empty fields leave only the street in the comments
                        ' column of the separator line.
                        fillExcel(ndxRow, ndxCol, 0, "", "", "", rn(dtrow.Item("addr2")))
                        tagField += 1
                    End If

                    fillExcel(ndxRow, ndxCol, si(dtrow.Item("linenum")) - 1, rn(dtrow.Item("addr1")), rn(dtrow.Item("V_Date")), rn(dtrow.Item("V_Symbol")), rn(dtrow.Item("comments")))
                    ' Wraps 24 back to 1. Example: the 24th line of a block finishes with tagField
                    ' 1, so the next row opens a new block.
                    If tagField = 24 Then
                        tagField = 0
                    End If
                    tagField = tagField + 1

                    ' Looks ahead to the next row's sheet. After the last row ndxSheet becomes 0,
                    ' which counts as a sheet change, so a full page is still printed inside the
                    ' loop.
                    If ttlRows < homedatads.Tables("Default").Rows.Count - 1 Then
                        svSheetnum = ndxSheet
                        ndxSheet = si(homedatads.Tables("Default").Rows(ttlRows + 1).Item("sheetNum"))
                    Else
                        svSheetnum = ndxSheet
                        ndxSheet = 0
                    End If

                    ' Row 66 in column 7 means the fourth block, starting at row 42, holds its 24
                    ' lines. In both modes a page is printed only when intNextPos has come back to
                    ' 1.
                    If (svSheetnum <> ndxSheet And chkCompactMode.Checked = False) Or (ndxRow = 66 And ndxCol = 7) Then
                        If intNextPos = 1 Then
                            printExcel()
                            closeExcel()
                            openExcel()
                        End If
                        tagField = 1
                    End If
                Next ttlRows

                ' A partly filled page is printed here, including one whose fourth block is partly
                ' used (tagField not back at 1). A page printed inside the loop left intNextPos
                ' and tagField both at 1.
                If intNextPos <> 1 Or tagField <> 1 Then
                    printExcel()
                End If
                ' Closes the fresh, empty template opened after an in-loop print, or the page just
                ' printed.
                closeExcel()
                setPrevCulture()
            End If

            cn.Close()

        Catch
            MsgBox("ERROR: frmPrintTerritory.prtHomesQuery: Error Printing.  You must have excel installed in order to print.  If not " & Err.Description, MsgBoxStyle.Critical)
            ' Puts the culture back only if one was saved, since assigning Nothing would raise
            ' another error.
            If oldCI IsNot Nothing Then setPrevCulture()
        Finally
            ' Closing an already closed OleDb connection raises no error, so the close in the Try
            ' and the one here can both run.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Tries the version-specific ProgIDs 5 through 15 in turn and keeps the last one that starts.
    ''' It returns the highest installed number, or Nothing if none start. Each instance is quit
    ''' straight away.
    ''' </summary>
    Private Function getExcelVersion() As String

        Dim xlApp As Object, xlVersion As String

        For i As Integer = 5 To 15
            Try
                xlApp = CreateObject("Excel.Application." & i)
                If Not xlApp Is Nothing Then
                    xlVersion = i
                    xlApp.Quit()
                    xlApp = Nothing
                End If
            Catch
            End Try
        Next

        Return xlVersion
    End Function

    Private Sub setEnglCulture()
        ' ==============================================================================
        ' purpose: set the application culture to english US
        ' scope: frmPrintTerritory
        ' ==============================================================================
        Try

            ' Overwritten on each call, so it holds the culture from before the latest switch.
            oldCI = Thread.CurrentThread.CurrentCulture
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

        Catch
            MsgBox("ERROR: frmPrintTerritory.setEnglCulture: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub setPrevCulture()
        ' ==============================================================================
        ' purpose: reset the application culture to the previous one
        ' scope: frmPrintTerritory
        ' ==============================================================================
        Try

            Thread.CurrentThread.CurrentCulture = oldCI

        Catch
            MsgBox("ERROR: frmPrintTerritory.setPrevCulture: " & Err.Description, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Starts a hidden Excel with alerts off and opens the template for the current language from
    ''' the program's folder. terrprtfile is kept so closeExcel can close that workbook by name.
    ''' </summary>
    Public Sub openExcel()

        appExcel = CreateObject("Excel.Application")


        appExcel.Visible = False
        appExcel.DisplayAlerts = False
        appExcel.Application.Visible = False

        Select Case language
            Case "English"
                terrprtfile = "terrprte.xls"
            Case "Spanish"
                terrprtfile = "terrprts.xls"
            Case "German"
                terrprtfile = "terrprtg.xls"
        End Select

        ' The French and Portuguese templates replace only the English one; if both flags are set,
        ' the Portuguese one wins.
        If language = "English" And printFrenchTemp Then
            terrprtfile = "terrprtf.xls"
        End If
        If language = "English" And printPortugTemp Then
            terrprtfile = "terrprtp.xls"
        End If

        Dim strDir As String
        Dim strPath As String

        strDir = Application.StartupPath & "\"
        strPath = strDir & terrprtfile
        appExcel.Workbooks.Open(FileName:=strPath, Password:="psswr4terr")

    End Sub

    ''' <summary>
    ''' Example: iNextPos 3 puts data at row 42, column 1, writes the header in rows 34 to 36, and
    ''' sets iNextPos to 4. After block 4 it returns to 1, which callers take as "page full".
    ''' </summary>
    Private Sub setupCellpositioning(ByRef iNextPos As Integer, ByRef Row As Integer, ByRef Col As Integer, ByVal strAddr2 As String, ByVal strTerrNum As String, ByVal strSheetNum As String, ByVal strTerrSheets As String)

        Dim strSheet As String

        ' Example: sheet "3" of "12" in English gives "# 3 of 12"; an empty sheet number writes no
        ' label.
        If strSheetNum <> "" Then
            Select Case language
                Case "English"
                    strSheet = "# " & strSheetNum & " of " & strTerrSheets
                Case "Spanish"
                    strSheet = "# " & strSheetNum & " de " & strTerrSheets
                Case "German"
                    strSheet = "# " & strSheetNum & " von " & strTerrSheets
            End Select
        Else
            strSheet = ""
        End If

        Select Case iNextPos
            Case 1
                Row = 9
                Col = 1
                iNextPos = 2
                If strSheet <> "" Then
                    appExcel.Cells(1, 6) = strSheet
                End If
                appExcel.Cells(2, 2) = strAddr2
                ' Text format keeps a territory number such as "007" as typed instead of being
                ' converted to a number.
                appExcel.Cells(2, 6).NumberFormat = "@"
                appExcel.Cells(2, 6) = strTerrNum
                appExcel.Cells(3, 4) = publisherName
            Case 2
                Row = 9
                Col = 7
                iNextPos = 3
                If strSheet <> "" Then
                    appExcel.Cells(1, 12) = strSheet
                End If
                appExcel.Cells(2, 8) = strAddr2
                appExcel.Cells(2, 12).NumberFormat = "@"
                appExcel.Cells(2, 12) = strTerrNum
                appExcel.Cells(3, 10) = publisherName

            Case 3
                Row = 42
                Col = 1
                iNextPos = 4
                If strSheet <> "" Then
                    appExcel.Cells(34, 6) = strSheet
                End If
                appExcel.Cells(35, 2) = strAddr2
                appExcel.Cells(35, 6).NumberFormat = "@"
                appExcel.Cells(35, 6) = strTerrNum
                appExcel.Cells(36, 4) = publisherName
            Case 4
                Row = 42
                Col = 7
                iNextPos = 1
                If strSheet <> "" Then
                    appExcel.Cells(34, 12) = strSheet
                End If
                appExcel.Cells(35, 8) = strAddr2
                appExcel.Cells(35, 12).NumberFormat = "@"
                appExcel.Cells(35, 12) = strTerrNum
                appExcel.Cells(36, 10) = publisherName

        End Select
    End Sub

    ''' <summary>
    ''' Writes one line as address, date, symbol and comments in four cells from Col. Row then moves
    ''' down one and Col returns to its start, so repeated calls fill a block top to bottom.
    ''' </summary>
    Public Sub fillExcel(ByRef Row As Integer, ByRef Col As Integer, ByVal num As String, ByVal addr1 As String, ByVal V_Date As String, ByVal V_Symbol As String, ByVal comments As String)
        Dim strDateLine As String

        appExcel.Cells(Row, Col) = addr1


        If chkPrintDates.Checked Then
            If IsDate(V_Date) Then
                ' The conversion back to text uses the current culture, which prtHomesQuery has
                ' set to en-US.
                strDateLine = CDate(V_Date)
            Else
                strDateLine = ""
            End If
        Else
            strDateLine = ""
        End If

        Col = Col + 1
        appExcel.Cells(Row, Col) = "" & strDateLine

        Col = Col + 1
        appExcel.Cells(Row, Col) = "" & V_Symbol

        Col = Col + 1
        appExcel.Cells(Row, Col) = "" & comments

        ' Undoes the three column steps so the next line starts in the block's first column.
        Col = Col - 3
        Row = Row + 1

    End Sub

    Public Sub printExcel()

        ' Prints every worksheet of the open workbook to the default printer.
        appExcel.Worksheets.PrintOut()

    End Sub

    Public Sub closeExcel()

        ' Closes without saving, so the template file on disk never keeps the printed data.
        appExcel.Workbooks(terrprtfile).Close(SaveChanges:=False)


        appExcel.Quit()

        appExcel = Nothing

        ' Forces a collection so the released Excel reference is finalised and the process can
        ' exit.
        GC.Collect()

    End Sub

    ''' <summary>
    ''' setLanguage runs first because the label text it sets is extended with the territory name
    ''' here.
    ''' </summary>
    Private Sub frmPrintTerritory_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        setLanguage()

        lblPrintTerr.Text = lblPrintTerr.Text & " " & openTerrName & "?"
        txtSymbolOnly.Enabled = False
        txtSymbolExcept.Enabled = False
        setupTerritory()
        setupPublisher()

    End Sub

    ''' <summary>
    ''' Any language other than the three leaves strSummary and the captions as they are.
    ''' </summary>
    Private Sub setLanguage()

        Select Case language
            Case "English"
                strSummary = "--ALL--"
                Me.Text = "Print Territory"
                Frame1.Text = "Print"
                lblPrintTerr.Text = "Would you like to print territory"
                cmdYes.Text = "Print"
                cmdNo.Text = "Cancel"
                Frame2.Text = "Options"
                optAll.Text = "Print everything"
                optOnly.Text = "Print only records with symbol:"
                optExcept.Text = "Print all except this symbol:"
                chkCompactMode.Text = "Print in compact mode"
                chkPrintSheetNum.Text = "Print Sheet Number"
                chkPrintDates.Text = "Print the date column"
            Case "Spanish"
                strSummary = "--TODO--"
                Text = "Imprimir Territorio"
                Frame1.Text = "Imprimir"
                lblPrintTerr.Text = "¿Quieres imprimir territorio"
                cmdYes.Text = "Imprimir"
                cmdNo.Text = "Cancelar"
                Frame2.Text = "Opciones"
                optAll.Text = "Imprimir todo"
                optOnly.Text = "Imprimir solo este simbolo:"
                optExcept.Text = "Imprimir todo menos este simbolo:"
                chkCompactMode.Text = "Imprimir en el modo compacto"
                chkPrintSheetNum.Text = "Imprimir Numero De Hoja"
                chkPrintDates.Text = "Imprimir la fecha"
            Case "German"
                strSummary = "--ALLES--"
                Text = "Gebiet drucken"
                Frame1.Text = "Drucken"
                lblPrintTerr.Text = "Gebiet drucken?"
                cmdYes.Text = "Drucken"
                cmdNo.Text = "Abbrechen"
                Frame2.Text = "Optionen"
                optAll.Text = "Alles drucken"
                optOnly.Text = "Nur Einträge mit folgendem Zeichen drucken:"
                optExcept.Text = "Alles drucken bis auf Zeichen:"
                chkCompactMode.Text = "Kompakt drucken"
                chkPrintSheetNum.Text = "Blattnummer drucken"
                chkPrintDates.Text = "Datumsspalte drucken"
        End Select

    End Sub

    ''' <summary>
    ''' Each option enables only the symbol box it uses; prtHomesQuery reads the box that matches
    ''' the checked option.
    ''' </summary>
    Private Sub optAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAll.CheckedChanged
        If eventSender.Checked Then
            txtSymbolOnly.Enabled = False
            txtSymbolExcept.Enabled = False
        End If
    End Sub

    Private Sub optOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOnly.CheckedChanged
        If eventSender.Checked Then
            txtSymbolOnly.Enabled = True
            txtSymbolExcept.Enabled = False
        End If
    End Sub

    Private Sub optExcept_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optExcept.CheckedChanged
        If eventSender.Checked Then
            txtSymbolOnly.Enabled = False
            txtSymbolExcept.Enabled = True
        End If
    End Sub
End Class
