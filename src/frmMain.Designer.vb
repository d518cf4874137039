<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Public WithEvents mnuTerritory As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNewTerr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpenTerr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPicture As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintTerr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCheckOut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCheckIn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPublishers As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNewPub As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEditPub As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReports As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTransfer As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHistory As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPassword As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents lblOpenTerr As System.Windows.Forms.Label
    Public WithEvents lblSheet As System.Windows.Forms.Label
    Public WithEvents cmdPrevSheet As System.Windows.Forms.Button
    Public WithEvents cmdNextSheet As System.Windows.Forms.Button
    Public WithEvents cmdAddSheet As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents cmdDeleteLine As System.Windows.Forms.Button
    Public WithEvents cmdAddLine As System.Windows.Forms.Button
    Public WithEvents grdHomes As System.Windows.Forms.DataGridView
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuTerritory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewTerr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenTerr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPicture = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrintTerr = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckOut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckIn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPublishers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewPub = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditPub = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReports = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTransfer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPassword = New System.Windows.Forms.ToolStripMenuItem
        Me.lblOpenTerr = New System.Windows.Forms.Label
        Me.lblSheet = New System.Windows.Forms.Label
        Me.cmdPrevSheet = New System.Windows.Forms.Button
        Me.cmdNextSheet = New System.Windows.Forms.Button
        Me.cmdAddSheet = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdDeleteLine = New System.Windows.Forms.Button
        Me.cmdAddLine = New System.Windows.Forms.Button
        Me.grdHomes = New System.Windows.Forms.DataGridView
        Me.mnuMain.SuspendLayout()
        CType(Me.grdHomes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTerritory, Me.mnuPublishers, Me.mnuTools})
        Me.mnuMain.Name = "mnuMain"
        Me.mnuTerritory.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewTerr, Me.mnuOpenTerr, Me.mnuPicture, Me.mnuPrintTerr, Me.mnuCheckOut, Me.mnuCheckIn, Me.mnuExit})
        Me.mnuPublishers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewPub, Me.mnuEditPub})
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuReports, Me.mnuTransfer, Me.mnuHistory, Me.mnuPassword})
        '
        'lblOpenTerr
        '
        Me.lblOpenTerr.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenTerr.Location = New System.Drawing.Point(12, 32)
        Me.lblOpenTerr.Name = "lblOpenTerr"
        Me.lblOpenTerr.Size = New System.Drawing.Size(600, 20)
        '
        'cmdPrevSheet
        '
        Me.cmdPrevSheet.Location = New System.Drawing.Point(12, 60)
        Me.cmdPrevSheet.Name = "cmdPrevSheet"
        Me.cmdPrevSheet.Size = New System.Drawing.Size(33, 25)
        Me.cmdPrevSheet.TabIndex = 1
        Me.cmdPrevSheet.Text = "<"
        '
        'lblSheet
        '
        Me.lblSheet.Location = New System.Drawing.Point(52, 65)
        Me.lblSheet.Name = "lblSheet"
        Me.lblSheet.Size = New System.Drawing.Size(110, 20)
        Me.lblSheet.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmdNextSheet
        '
        Me.cmdNextSheet.Location = New System.Drawing.Point(168, 60)
        Me.cmdNextSheet.Name = "cmdNextSheet"
        Me.cmdNextSheet.Size = New System.Drawing.Size(33, 25)
        Me.cmdNextSheet.TabIndex = 2
        Me.cmdNextSheet.Text = ">"
        '
        'cmdAddSheet
        '
        Me.cmdAddSheet.Location = New System.Drawing.Point(216, 60)
        Me.cmdAddSheet.Name = "cmdAddSheet"
        Me.cmdAddSheet.Size = New System.Drawing.Size(105, 25)
        Me.cmdAddSheet.TabIndex = 3
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(328, 60)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(105, 25)
        Me.cmdSave.TabIndex = 4
        '
        'cmdDeleteLine
        '
        Me.cmdDeleteLine.Location = New System.Drawing.Point(440, 60)
        Me.cmdDeleteLine.Name = "cmdDeleteLine"
        Me.cmdDeleteLine.Size = New System.Drawing.Size(105, 25)
        Me.cmdDeleteLine.TabIndex = 5
        '
        'cmdAddLine
        '
        Me.cmdAddLine.Location = New System.Drawing.Point(552, 60)
        Me.cmdAddLine.Name = "cmdAddLine"
        Me.cmdAddLine.Size = New System.Drawing.Size(105, 25)
        Me.cmdAddLine.TabIndex = 6
        '
        'grdHomes
        '
        Me.grdHomes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdHomes.AllowUserToAddRows = False
        Me.grdHomes.AllowUserToDeleteRows = False
        Me.grdHomes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHomes.Location = New System.Drawing.Point(12, 92)
        Me.grdHomes.Name = "grdHomes"
        Me.grdHomes.Size = New System.Drawing.Size(736, 376)
        Me.grdHomes.TabIndex = 7
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.grdHomes)
        Me.Controls.Add(Me.cmdAddLine)
        Me.Controls.Add(Me.cmdDeleteLine)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAddSheet)
        Me.Controls.Add(Me.cmdNextSheet)
        Me.Controls.Add(Me.lblSheet)
        Me.Controls.Add(Me.cmdPrevSheet)
        Me.Controls.Add(Me.lblOpenTerr)
        Me.Controls.Add(Me.mnuMain)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TerrOrg"
        Me.mnuMain.ResumeLayout(False)
        CType(Me.grdHomes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
