' Shows a territory report or a publisher list in a grid, with options to preview or print it. The
' load handler sets the localized captions and fills the report combo, then styles the grid. Run,
' or checking either option button, calls showTerritories or showPublishers. Each of these opens
' the shared connection cn, builds one SQL string, fills a new DataSet and binds its table to the
' grid. The combo's item positions are the Case numbers that showTerritories reads. Option Strict
' Off is what allows the late-bound sender.Checked calls in the option handlers.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports System
Imports System.Drawing
Imports System.Data.OleDb

Public Class frmReports
    ''' <summary>
    ''' Set once at load from the Windows logon name and passed to each printer so the user name
    ''' appears on printed output.
    ''' </summary>
    Dim gblUsername As String

    Private Sub makeGridNiceAndPretty()
        Me.DataGridView1.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point)
        Me.DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = SystemColors.ControlDark
        Me.DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
        Me.DataGridView1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.DataGridView1.DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point)
        Me.DataGridView1.DefaultCellStyle.BackColor = Color.Empty
        Me.DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = SystemColors.ControlLight
        Me.DataGridView1.CellBorderStyle = DataGridViewCellBorderStyle.Single
        Me.DataGridView1.GridColor = SystemColors.ControlDarkDark
        ' Expects the grid to already have at least one column, because it right-aligns whichever
        ' column is last.
        Me.DataGridView1.Columns(Me.DataGridView1.Columns.Count - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub
    Private Sub cmdPrintPreview_Click _
            (ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
                Handles cmdPrintPreview.Click
        ' A printer is built on every click from the grid's current contents, the form title and
        ' the user name.
        Dim p As New printer(Me.DataGridView1, Me.Text, gblUsername)
        p.ShowPrintPreviewDialog()

    End Sub
    Private Sub cmdPrint_Click _
            (ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
                Handles cmdPrint.Click
        ' The Print button is hidden at load, so in normal use printing goes through the preview
        ' dialog instead.
        Dim p As New printer(Me.DataGridView1, Me.Text, gblUsername)
        p.Print()
    End Sub
    Private Sub cmdExit_Click _
            (ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
                Handles cmdExit.Click
        Me.Close()
    End Sub
    Private Sub cmdRun_Click _
            (ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
                Handles cmdRun.Click
        ' When the Territories option is not checked, the publisher list is shown, so exactly one
        ' of the two reports is produced.
        If (optTerr.Checked) Then
            showTerritories()
        Else
            showPublishers()
        End If

    End Sub
    Private Sub optTerr_CheckedChanged _
            (ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
                Handles optTerr.CheckedChanged
        ' CheckedChanged fires on the button being unchecked as well as the one being checked.
        ' This test makes only the newly checked button rerun the report.
        If sender.Checked Then
            lblOrderBy.Visible = True
            ' The report-type combo applies only to territories, so it is shown here and hidden
            ' again in optPub_CheckedChanged.
            cmbReportType.Visible = True
            cmdRun_Click(cmdRun, New System.EventArgs())
        End If
    End Sub
    Private Sub optPub_CheckedChanged _
            (ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
                Handles optPub.CheckedChanged
        If sender.Checked Then
            lblOrderBy.Visible = False
            cmbReportType.Visible = False
            cmdRun_Click(cmdRun, New System.EventArgs())
        End If
    End Sub

    Private Sub frmReports_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Must run before SelectedIndex is set, because setLanguage is what puts the items into
        ' cmbReportType.
        Me.setLanguage()
        gblUsername = System.Windows.Forms.SystemInformation.UserName
        ' Only selects the first report type and runs no query; the grid stays empty until Run is
        ' clicked or an option button is checked.
        Me.cmbReportType.SelectedIndex = 0
        Me.makeGridNiceAndPretty()
        Me.cmdPrint.Visible = False
    End Sub

    Sub showTerritories()
        'Shows the Territories report
        Try
            'Open the connection stored in the module (Module1.vb > Module1 > cn)
            cn.Open()

            Dim sSQL As String
            ' The LEFT OUTER JOINs keep territories that have no previous or current publisher.
            ' For those rows the joined name columns are null. The trailing space in each fragment
            ' is needed, because the pieces are joined with no separator.
            sSQL = "SELECT Territories.terrNum,Territories.terrName,Territories.terrLocation,Territories.PreviousPubCoDate,Territories.PreviousPubCiDate,PrevPub.publisherFirstName + ' ' + PrevPub.publisherLastName as PrevName,Territories.CurrentPubCoDate,CurrPub.publisherFirstName + ' ' + CurrPub.publisherLastName as CurrName "
            ' The optional day-count column is appended after CurrName and before FROM. For
            ' example, index 4 adds DaysNotWorked, the days from the last check-in date to now,
            ' using the Access datediff syntax.
            If cmbReportType.SelectedIndex = 4 Then
                'Days not worked
                sSQL += ", datediff('d',Territories.PreviousPubCiDate,now()) as DaysNotWorked "
            End If

            If cmbReportType.SelectedIndex = 3 Then
                'Days checked out
                sSQL += ", datediff('d',Territories.CurrentPubCoDate,now()) as DaysCheckOut "
            End If

            sSQL += "From (Territories LEFT OUTER JOIN Publishers PrevPub ON Territories.PreviousPubId = PrevPub.publisherID) LEFT OUTER JOIN Publishers CurrPub ON Territories.CurrentPubId = CurrPub.publisherID "

            ' The cases follow the order in which setLanguage inserts the combo items: 0 by
            ' number, 1 least worked, 2 most worked, 3 checked out, 4 checked in. Cases 3 and 4
            ' add the WHERE clause before ORDER BY, as SQL requires.
            Select Case cmbReportType.SelectedIndex
                Case 0
                    'all,sort by number
                    sSQL += "ORDER BY Territories.terrNum"
                Case 1
                    'all,sort by least worked
                    sSQL += "ORDER BY Territories.currentPubCODate, Territories.previousPubCIDate, Territories.terrNum"
                Case 2
                    'all,sort by most worked
                    sSQL += "ORDER BY Territories.currentPubCODate DESC, Territories.previousPubCIDate DESC, Territories.terrNum"
                Case 3
                    'Only Checked-Out 
                    sSQL += "WHERE Territories.currentPubCODate is not null "
                    sSQL += "ORDER BY Territories.currentPubCODate, Territories.previousPubCIDate, Territories.terrNum"
                Case 4
                    'Only Checked-In
                    sSQL += "WHERE Territories.currentPubCODate is null "
                    sSQL += "ORDER BY Territories.previousPubCIDate, Territories.previousPubCODate, Territories.terrNum"
                Case 5
                    Dim sFind As String
                    Dim sReplace As String
                    ' Splices an extra column into the finished select list by text replacement.
                    ' This only matches because the select list ends in "as CurrName " and the
                    ' next fragment starts with "From".
                    sFind = "CurrName From"
                    sReplace = "CurrName, DATEDIFF('d', Territories.PreviousPubCiDate, now()) as daysnotworked From"
                    sSQL = Replace(sSQL, sFind, sReplace)
                    sSQL += "WHERE Territories.currentPubCODate is null "
                    sSQL += "ORDER BY Territories.previousPubCIDate, Territories.previousPubCODate, Territories.terrNum"
            End Select

            Dim adp As New OleDbDataAdapter(sSQL, cn)
            Dim ds As New DataSet()

            ' A new DataSet is filled on each run and bound in place of the old one, so the grid's
            ' columns follow whichever query ran last.
            adp.Fill(ds, "Default")
            Me.DataGridView1.DataSource = ds.Tables("Default")


            'Close the connection
            cn.Close()
        Catch
            ' Any failure, including cn.Open on a connection that is already open, is reported in
            ' a message box rather than passed up to the caller. The grid then keeps its previous
            ' contents.
            MsgBox("ERROR: frmReports.showTerritories: " & Err.Description, MsgBoxStyle.Critical)
        Finally
            cn.Close()
        End Try
    End Sub

    Sub showPublishers()
        'Shows the Publishers report
        Try
            'Open the connection stored in the module (Module1.vb > Module1 > cn)
            cn.Open()

            Dim sSQL As String
            ' Unlike the territory report, this query has no variants, so the report-type combo is
            ' hidden while publishers are shown.
            sSQL = "SELECT publisherFirstName,publisherLastName,publisherAddr1,publisherAddr2,publisherCity,publisherState,publisherZip,publisherPhone,publisherFax,publisherEmail FROM Publishers "
            sSQL += "order by publisherLastName, publisherFirstName"

            Dim adp As New OleDbDataAdapter(sSQL, cn)
            Dim ds As New DataSet()

            adp.Fill(ds, "Default")
            Me.DataGridView1.DataSource = ds.Tables("Default")


            'Close the connection
            cn.Close()
        Catch
            MsgBox("ERROR: frmReports.showPublishers: " & Err.Description, MsgBoxStyle.Critical)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub setLanguage()
	'Sets the texts based on the selected language
		Select Case language
			Case "English"
				Me.Text = "Analyze Territories"
				Me.Frame1.Text = "Report"
				Me.cmdRun.Text = "&Show report"
				Me.cmdPrint.Text = "&Print report"
				' The Print and Print Preview buttons get the same caption, and only the preview
				' button is visible after load.
				Me.cmdPrintPreview.Text = "&Print report"
				Me.cmdExit.Text = "&Exit"
				Me.lblOrderBy.Text = "Select Report:"
				' Items are inserted at fixed positions 0 to 4 in every language, so a given
				' SelectedIndex picks the same query whichever language is active.
				Me.cmbReportType.Items.Insert(0, "Show all sorted by Territory #")
				Me.cmbReportType.Items.Insert(1, "Show all sorted by Least Worked")
				Me.cmbReportType.Items.Insert(2, "Show all sorted by Most Worked")
				Me.cmbReportType.Items.Insert(3, "Show Only Checked-Out Territories")
				Me.cmbReportType.Items.Insert(4, "Show Only Checked-In Territories")
				Me.optTerr.Text = "Show Territories"
				Me.optPub.Text = "Show Publishers"
			Case "Spanish"
				Me.Text = "Analizar Territorios"
				Me.Frame1.Text = "Reporte"
				Me.cmdRun.Text = "&Mostrar Reporte"
				Me.cmdPrint.Text = "&Imprimir Reporte"
				Me.cmdPrintPreview.Text = "&Imprimir Reporte"
				Me.cmdExit.Text = "&Salir"
				Me.lblOrderBy.Text = "Selecione Reporte:"
				Me.cmbReportType.Items.Insert(0, "Todos Ordenados por # de Territorio")
				Me.cmbReportType.Items.Insert(1, "Todos Ordenados por Menos Trabajado")
				Me.cmbReportType.Items.Insert(2, "Todos Ordenados por Mas Trabajado")
				Me.cmbReportType.Items.Insert(3, "Solamente los que estan Checked-Out")
				Me.cmbReportType.Items.Insert(4, "Solamente los que estan Checked-In")
				Me.optTerr.Text = "Mostrar Territorios"
				Me.optPub.Text = "Mostrar Publicadores"
			Case "German"
				Me.Text = "Gebietsanalyse"
				Me.Frame1.Text = "Report"
				Me.cmdRun.Text = "&Report anzeigen"
				Me.cmdPrint.Text = "&Report drucken"
				Me.cmdPrintPreview.Text = "&Report drucken"
				Me.cmdExit.Text = "&Ende"
				Me.lblOrderBy.Text = "Report auswählen:"
				Me.cmbReportType.Items.Insert(0, "Zeige alle nach Gebiet sortiert#")
				Me.cmbReportType.Items.Insert(1, "Zeige alle nach letztem Bearbeitungsdatum")
				Me.cmbReportType.Items.Insert(2, "Zeige alle am geringsten bearbeitet")
				Me.cmbReportType.Items.Insert(3, "Zeige nur ausgegebene Gebiete")
				Me.cmbReportType.Items.Insert(4, "Zeige nur eingebuchte Gebiete")
				Me.optTerr.Text = "Zeige Gebiete"
				Me.optPub.Text = "Zeige Verkündiger"
		End Select
    End Sub

End Class
