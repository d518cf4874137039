''' <summary>
''' Main window: opens the database, every screen from its menu, and shows the open territory's
''' sheets (homes), one sheet at a time, for editing.
''' </summary>
Public Class frmMain

    ' The territory and sheet the grid holds; openTerrName may change while another form is open.
    Private shownTerr As String = ""
    ''' <summary>
    ''' The 1-based sheet in the grid. showSheetState and saveSheet both allow it to go past
    ''' terrSheets.
    ''' </summary>
    Private sheetNum As Integer
    ''' <summary>
    ''' The territory's sheet count, read again by every loadSheet and raised by saveSheet and
    ''' cmdAddSheet.
    ''' </summary>
    Private terrSheets As Integer
    ''' <summary>
    ''' WithEvents lets homes_TableNewRow number new lines. It is Nothing while no territory is
    ''' shown, and the buttons are turned off then.
    ''' </summary>
    Private WithEvents homes As DataTable
    ''' <summary>
    ''' These are set by setLanguage. columnTitles follows the order of the names array in
    ''' showSheetState, and stays Nothing for a language not listed.
    ''' </summary>
    Private noTerrMsg, sheetText, ofText, columnTitles() As String

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The language texts come first because showSheetState uses noTerrMsg and the titles. The
        ' database opens before showTerritory queries it.
        setLanguage()
        openDatabase()
        showTerritory()
    End Sub

    ''' <summary>
    ''' Points cn at TerrOrg.mdb beside the program and brings an older database up to date.
    ''' </summary>
    Public Sub openDatabase()
        Try
            cn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\TerrOrg.mdb")
            Dim pub As New clsPublisher
            Dim home As New clsHome
            pub.fixPublishersTable()
            home.fixHomesTable()
        Catch
            MsgBox("ERROR: frmMain.openDatabase: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unsaved lines are written only while savedata is set; otherwise closing drops them.
        If savedata Then saveSheet()
    End Sub

    '------------------------------------------------------------
    '---The open territory's sheets
    '------------------------------------------------------------

    ''' <summary>
    ''' Shows the first sheet of the territory that openTerrName names when it is not the one
    ''' shown, else reloads the shown sheet unless it holds unsaved lines.
    ''' </summary>
    Private Sub showTerritory()
        ' For example, with shownTerr "" and openTerrName "12", sheet 1 of territory 12 is loaded.
        If openTerrName <> shownTerr Then
            ' Concatenating with "" gives shownTerr a string even when openTerrName is Nothing.
            shownTerr = "" & openTerrName
            sheetNum = 1
            loadSheet()
        ElseIf homes Is Nothing OrElse homes.GetChanges() Is Nothing Then
            loadSheet()
        End If
    End Sub

    Private Sub loadSheet()
        Try
            ' It is cleared first, so with no territory the grid unbinds and showSheetState
            ' disables the sheet controls.
            homes = Nothing
            If shownTerr <> "" Then
                Dim terr As New clsTerritory
                Dim home As New clsHome
                terrSheets = terr.setupTerrStruc(shownTerr).TerrSheets
                homes = home.getHomesSheet(shownTerr, sheetNum).Tables("Default")
            End If
            ' The grid binds through a SheetView rather than the table, so that lines moved by
            ' sorting keep the edit on the right line.
            grdHomes.DataSource = If(homes Is Nothing, Nothing, New SheetView(homes, grdHomes))
            showSheetState()
        Catch
            MsgBox("ERROR: frmMain.loadSheet: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    ' A new line takes the number after the sheet's last line.
    Private Sub homes_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs) Handles homes.TableNewRow
        e.Row("lineNum") = si(homes.Compute("Max(lineNum)", "")) + 1
    End Sub

    Private Sub showSheetState()
        Dim isOpen As Boolean = (homes IsNot Nothing)
        If isOpen Then
            lblOpenTerr.Text = mnuTerritory.Text & " " & shownTerr
            ' Sheet 3 of a territory with TerrSheets 2 reads "Sheet 3 of 3", so the label never
            ' shows a sheet above its total.
            lblSheet.Text = sheetText & " " & sheetNum & " " & ofText & " " & Math.Max(sheetNum, terrSheets)
            ' Only these columns stay visible, and their titles come from columnTitles at the same
            ' index.
            Dim names() As String = {"lineNum", "addr1", "addr2", "v_date", "v_symbol", "comments"}
            For Each col As DataGridViewColumn In grdHomes.Columns
                Dim i As Integer = Array.IndexOf(names, col.DataPropertyName)
                col.Visible = (i >= 0)
                If i >= 0 AndAlso columnTitles IsNot Nothing Then col.HeaderText = columnTitles(i)
            Next
            ' lineNum is the key that saveSheet and cmdDeleteLine pass to clsHome, so the user
            ' must not edit it.
            grdHomes.Columns("lineNum").ReadOnly = True
        Else
            lblOpenTerr.Text = noTerrMsg
            lblSheet.Text = ""
        End If
        grdHomes.Enabled = isOpen
        cmdPrevSheet.Enabled = isOpen AndAlso sheetNum > 1
        ' Next stops at the last counted sheet; a sheet past it comes only from Add Sheet.
        cmdNextSheet.Enabled = isOpen AndAlso sheetNum < terrSheets
        cmdAddSheet.Enabled = isOpen
        cmdSave.Enabled = isOpen
        cmdDeleteLine.Enabled = isOpen
        cmdAddLine.Enabled = isOpen
    End Sub

    ''' <summary>
    ''' Writes the shown sheet's new and changed lines to Homes. Lines on a sheet past TerrSheets
    ''' count that sheet in.
    ''' </summary>
    Public Sub saveSheet()
        If homes Is Nothing Then Exit Sub
        Try
            ' Both lines commit a cell still being typed into and the current row's edit into the
            ' table, so GetChanges sees them.
            grdHomes.EndEdit()
            BindingContext(grdHomes.DataSource).EndCurrentEdit()
            ' With nothing changed, no row is written and TerrSheets is not raised.
            If homes.GetChanges() Is Nothing Then Exit Sub
            Dim home As New clsHome
            For Each row As DataRow In homes.Rows
                ' Deleted rows never show up here, because cmdDeleteLine removes them from the
                ' table after deleting them in the database.
                If row.RowState = DataRowState.Added Or row.RowState = DataRowState.Modified Then
                    home.saveHome(shownTerr, sheetNum, row("lineNum"), rn(row("addr1")), rn(row("addr2")), rn(row("v_date")), rn(row("v_symbol")), rn(row("comments")))
                End If
            Next
            ' This is reached only when every saveHome returned. After an error the rows keep
            ' their state, and the next save sends them again.
            homes.AcceptChanges()
            ' For example, saving sheet 4 of a territory with TerrSheets 3 records 4 sheets.
            If sheetNum > terrSheets Then
                Dim terr As New clsTerritory
                terr.updateTerrSheets(shownTerr, sheetNum)
                terrSheets = sheetNum
            End If
        Catch
            MsgBox("ERROR: frmMain.saveSheet: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub moveToSheet(ByVal newSheet As Integer)
        ' Without savedata, the following loadSheet discards the shown sheet's edits.
        If savedata Then saveSheet()
        sheetNum = newSheet
        loadSheet()
    End Sub

    Private Sub cmdPrevSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevSheet.Click
        moveToSheet(sheetNum - 1)
    End Sub

    Private Sub cmdNextSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextSheet.Click
        moveToSheet(sheetNum + 1)
    End Sub

    Private Sub cmdAddSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddSheet.Click
        Try
            Dim terr As New clsTerritory
            ' Math.Max covers a shown sheet past the count: sheet 2 of 5 gives 6, and sheet 7 of 5
            ' gives 8.
            Dim newSheet As Integer = Math.Max(sheetNum, terrSheets) + 1
            ' The new count is stored before moving, so the empty sheet stays counted even if it
            ' is never saved.
            terr.updateTerrSheets(shownTerr, newSheet)
            terrSheets = newSheet
            moveToSheet(newSheet)
        Catch
            MsgBox("ERROR: frmMain.cmdAddSheet_Click: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        saveSheet()
    End Sub

    Private Sub cmdAddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLine.Click
        ' NewRow raises TableNewRow, which numbers the line before it joins the table.
        Dim row As DataRow = homes.NewRow()
        homes.Rows.Add(row)
        ' A sorted grid shows the new line where its order puts it, not always last.
        grdHomes.CurrentCell = grdHomes.Rows(CType(grdHomes.DataSource, SheetView).indexOf(row)).Cells("addr1")
        ' The edit starts in the address cell with its text selected.
        grdHomes.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' Deletes the chosen line once frmEditTerritoryDel confirms it.
    ''' </summary>
    Private Sub cmdDeleteLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteLine.Click
        ' The grid's empty last row has no DataRow behind it, so it is ignored.
        If grdHomes.CurrentRow Is Nothing OrElse grdHomes.CurrentRow.IsNewRow Then Exit Sub
        Try
            Dim row As DataRow = CType(grdHomes.CurrentRow.DataBoundItem, DataRowView).Row
            Dim dlg As New frmEditTerritoryDel
            dlg.address = Trim(rn(row("addr1")) & " " & rn(row("addr2")))
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                ' A line added since the last load or save was never written, so it only leaves
                ' the table.
                If row.RowState <> DataRowState.Added Then
                    Dim home As New clsHome
                    ' The Original version is the line number as stored in Homes.
                    home.deleteHome(shownTerr, sheetNum, row("lineNum", DataRowVersion.Original))
                End If
                ' Remove rather than Delete takes the row out of the table entirely, so saveSheet
                ' and GetChanges never see it.
                homes.Rows.Remove(row)
            End If
        Catch
            MsgBox("ERROR: frmMain.cmdDeleteLine_Click: " & Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' The shown sheet as the grid binds it. Mono's grid rebuilds its rows when an edit moves a line
    ''' in a sorted sheet, in the middle of the edit, and then writes into another line or fails. Its
    ''' rows read the view by position, so a moved line needs only a repaint; the cursor follows it.
    ''' </summary>
    Private Class SheetView
        Inherits DataView
        ''' <summary>
        ''' This is the grid that shows this view; showLine moves its cursor.
        ''' </summary>
        Private ReadOnly grid As DataGridView

        Public Sub New(ByVal table As DataTable, ByVal grid As DataGridView)
            MyBase.New(table)
            Me.grid = grid
        End Sub

        Protected Overrides Sub OnListChanged(ByVal e As System.ComponentModel.ListChangedEventArgs)
            If e.ListChangedType = System.ComponentModel.ListChangedType.ItemMoved Then
                ' After the move, the row at NewIndex is the moved line.
                Dim line As DataRow = Me(e.NewIndex).Row
                Dim oldIndex As Integer = e.OldIndex
                ' BeginInvoke puts the cursor fix off until the grid has finished the edit that
                ' caused the move.
                grid.BeginInvoke(New MethodInvoker(Sub() showLine(line, oldIndex)))
                ' The move is reported as a change at the new position, so the grid repaints that
                ' row instead of rebuilding its rows mid-edit.
                e = New System.ComponentModel.ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemChanged, e.NewIndex)
            End If
            MyBase.OnListChanged(e)
        End Sub

        ' Once the grid is idle, a cursor still on the line's old place moves with the line.
        Private Sub showLine(ByVal line As DataRow, ByVal oldIndex As Integer)
            ' It stops if the grid was rebound to another view, or the user has already moved the
            ' cursor off the old position.
            If grid.DataSource IsNot Me OrElse grid.CurrentCell Is Nothing OrElse grid.CurrentCell.RowIndex <> oldIndex Then Exit Sub
            Dim i As Integer = indexOf(line)
            ' The cursor keeps its column and jumps to the line's new row.
            If i >= 0 Then grid.CurrentCell = grid.Rows(i).Cells(grid.CurrentCell.ColumnIndex)
        End Sub

        ' The grid row that shows a line: the grid's rows read the view by position.
        Public Function indexOf(ByVal line As DataRow) As Integer
            ' This is a linear scan over the view's current order, so the result tracks sorting.
            For i As Integer = 0 To Count - 1
                If Me(i).Row Is line Then Return i
            Next
            ' It returns -1 when the row is not in the view.
            Return -1
        End Function
    End Class

    '------------------------------------------------------------
    '---The menu
    '------------------------------------------------------------

    ''' <summary>
    ''' Opens a screen; the shown sheet is saved first and the open territory shown after.
    ''' </summary>
    Private Sub showForm(ByVal frm As Form)
        ' Saving first lets the dialog read the sheet as stored.
        If savedata Then saveSheet()
        frm.ShowDialog(Me)
        ' The dialog may have opened another territory or changed this one, and showTerritory
        ' handles either case.
        showTerritory()
    End Sub

    ''' <summary>
    ''' Picture and Print work on the open territory; with none open the user is told so.
    ''' </summary>
    Private Sub showTerritoryForm(ByVal frm As Form)
        ' This checks the open territory, not the shown one; the two differ only until
        ' showTerritory catches up.
        If openTerrName = "" Then
            MsgBox(noTerrMsg, MsgBoxStyle.Exclamation)
        Else
            showForm(frm)
        End If
    End Sub

    Private Sub mnuNewTerr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewTerr.Click
        showForm(New frmNewTerritory)
    End Sub

    Private Sub mnuOpenTerr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenTerr.Click
        showForm(New frmOpenTerritory)
    End Sub

    Private Sub mnuPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPicture.Click
        showTerritoryForm(New frmPicture)
    End Sub

    Private Sub mnuPrintTerr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTerr.Click
        showTerritoryForm(New frmPrintTerritory)
    End Sub

    Private Sub mnuCheckOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckOut.Click
        showForm(New frmCheckOutTerr)
    End Sub

    Private Sub mnuCheckIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckIn.Click
        showForm(New frmCheckInTerr)
    End Sub

    Private Sub mnuNewPub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewPub.Click
        ' openMode2 is the only difference between this entry and Edit Publishers, and it is set
        ' before the shared form opens.
        openMode2 = "create"
        showForm(New frmNewPublisher)
    End Sub

    Private Sub mnuEditPub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPub.Click
        openMode2 = "edit"
        showForm(New frmNewPublisher)
    End Sub

    Private Sub mnuReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReports.Click
        showForm(New frmReports)
    End Sub

    Private Sub mnuTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTransfer.Click
        showForm(New frmTransfer)
    End Sub

    Private Sub mnuHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistory.Click
        showForm(New frmHistory)
    End Sub

    Private Sub mnuPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPassword.Click
        showForm(New frmPassword)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A language not listed leaves the designer's texts and the message strings Nothing.
    ''' </summary>
    Private Sub setLanguage()
        Select Case language
            Case "English"
                mnuTerritory.Text = "Territory"
                mnuNewTerr.Text = "New Territory"
                mnuOpenTerr.Text = "Open Territory"
                mnuPicture.Text = "Territory Picture"
                mnuPrintTerr.Text = "Print Territory"
                mnuCheckOut.Text = "Check-Out"
                mnuCheckIn.Text = "Check-In"
                mnuExit.Text = "Exit"
                mnuPublishers.Text = "Publishers"
                mnuNewPub.Text = "New Publisher"
                mnuEditPub.Text = "Edit Publishers"
                mnuTools.Text = "Tools"
                mnuReports.Text = "Reports"
                mnuTransfer.Text = "Pocket PC Transfer"
                mnuHistory.Text = "History"
                mnuPassword.Text = "Password"
                cmdAddSheet.Text = "Add Sheet"
                cmdSave.Text = "Save"
                cmdDeleteLine.Text = "Delete Line"
                cmdAddLine.Text = "Add Line"
                noTerrMsg = "No territory is open. Please open a territory first."
                sheetText = "Sheet"
                ofText = "of"
                ' The order must match the names array in showSheetState: lineNum, addr1, addr2,
                ' v_date, v_symbol, comments.
                columnTitles = New String() {"Line", "Address", "Street", "Date", "Symbol", "Comments"}
            Case "Spanish"
                mnuTerritory.Text = "Territorio"
                mnuNewTerr.Text = "Nuevo Territorio"
                mnuOpenTerr.Text = "Abrir Territorio"
                mnuPicture.Text = "Foto del Territorio"
                mnuPrintTerr.Text = "Imprimir Territorio"
                mnuCheckOut.Text = "Check-Out"
                mnuCheckIn.Text = "Check-In"
                mnuExit.Text = "Salir"
                mnuPublishers.Text = "Publicadores"
                mnuNewPub.Text = "Nuevo Publicador"
                mnuEditPub.Text = "Editar Publicadores"
                mnuTools.Text = "Herramientas"
                mnuReports.Text = "Reportes"
                mnuTransfer.Text = "Transferir Pocket PC"
                mnuHistory.Text = "Historia"
                mnuPassword.Text = "Password"
                cmdAddSheet.Text = "Agregar Hoja"
                cmdSave.Text = "Guardar"
                cmdDeleteLine.Text = "Borrar Linea"
                cmdAddLine.Text = "Agregar Linea"
                noTerrMsg = "No hay un territorio abierto. Favor de abrir un territorio primero."
                sheetText = "Hoja"
                ofText = "de"
                columnTitles = New String() {"Linea", "Direccion", "Calle", "Fecha", "Simbolo", "Comentarios"}
            Case "German"
                mnuTerritory.Text = "Gebiet"
                mnuNewTerr.Text = "Neues Gebiet"
                mnuOpenTerr.Text = "Gebiet öffnen"
                mnuPicture.Text = "Gebietskarte"
                mnuPrintTerr.Text = "Gebiet drucken"
                mnuCheckOut.Text = "Gebiet ausgeben"
                mnuCheckIn.Text = "Gebiet einbuchen"
                mnuExit.Text = "Ende"
                mnuPublishers.Text = "Verkündiger"
                mnuNewPub.Text = "Neuer Verkündiger"
                mnuEditPub.Text = "Verkündiger bearbeiten"
                mnuTools.Text = "Extras"
                mnuReports.Text = "Reports"
                mnuTransfer.Text = "Pocket-PC Übertragung"
                mnuHistory.Text = "Historie"
                mnuPassword.Text = "Passwort"
                cmdAddSheet.Text = "Blatt hinzufügen"
                cmdSave.Text = "Speichern"
                cmdDeleteLine.Text = "Zeile löschen"
                cmdAddLine.Text = "Zeile hinzufügen"
                noTerrMsg = "Kein Gebiet geöffnet. Bitte zuerst ein Gebiet öffnen."
                sheetText = "Blatt"
                ofText = "von"
                columnTitles = New String() {"Zeile", "Adresse", "Straße", "Datum", "Zeichen", "Kommentar"}
        End Select
    End Sub

End Class
