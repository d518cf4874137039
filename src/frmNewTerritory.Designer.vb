<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewTerritory
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkOpen As System.Windows.Forms.CheckBox
	Public WithEvents txtTerrLocation As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdCreate As System.Windows.Forms.Button
	Public WithEvents cmdChoose As System.Windows.Forms.Button
	Public WithEvents txtTerritoryImage As System.Windows.Forms.TextBox
	Public WithEvents txtCurrentPub As System.Windows.Forms.TextBox
	Public WithEvents txtPreviousPub As System.Windows.Forms.TextBox
	Public WithEvents txtTerrCensusDate As System.Windows.Forms.TextBox
	Public WithEvents txtTerrComments As System.Windows.Forms.TextBox
	Public WithEvents txtTerrName As System.Windows.Forms.TextBox
	Public WithEvents txtTerrNum As System.Windows.Forms.TextBox
	Public WithEvents lblOpenTerr As System.Windows.Forms.Label
	Public WithEvents lblLocation As System.Windows.Forms.Label
	Public WithEvents lblTerrPic As System.Windows.Forms.Label
	Public WithEvents lblCurrPub As System.Windows.Forms.Label
	Public WithEvents lblPrevPub As System.Windows.Forms.Label
	Public WithEvents lblCensus As System.Windows.Forms.Label
	Public WithEvents lblComments As System.Windows.Forms.Label
	Public WithEvents lblTerrName As System.Windows.Forms.Label
	Public WithEvents lblTerrNum As System.Windows.Forms.Label
	Public WithEvents dlgOpenImage As System.Windows.Forms.OpenFileDialog
	Public WithEvents frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frame1 = New System.Windows.Forms.GroupBox
        Me.chkOpen = New System.Windows.Forms.CheckBox
        Me.txtTerrLocation = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdCreate = New System.Windows.Forms.Button
        Me.cmdChoose = New System.Windows.Forms.Button
        Me.txtTerritoryImage = New System.Windows.Forms.TextBox
        Me.txtCurrentPub = New System.Windows.Forms.TextBox
        Me.txtPreviousPub = New System.Windows.Forms.TextBox
        Me.txtTerrCensusDate = New System.Windows.Forms.TextBox
        Me.txtTerrComments = New System.Windows.Forms.TextBox
        Me.txtTerrName = New System.Windows.Forms.TextBox
        Me.txtTerrNum = New System.Windows.Forms.TextBox
        Me.lblOpenTerr = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblTerrPic = New System.Windows.Forms.Label
        Me.lblCurrPub = New System.Windows.Forms.Label
        Me.lblPrevPub = New System.Windows.Forms.Label
        Me.lblCensus = New System.Windows.Forms.Label
        Me.lblComments = New System.Windows.Forms.Label
        Me.lblTerrName = New System.Windows.Forms.Label
        Me.lblTerrNum = New System.Windows.Forms.Label
        Me.dlgOpenImage = New System.Windows.Forms.OpenFileDialog
        Me.frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frame1
        '
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.chkOpen)
        Me.frame1.Controls.Add(Me.txtTerrLocation)
        Me.frame1.Controls.Add(Me.cmdCancel)
        Me.frame1.Controls.Add(Me.cmdCreate)
        Me.frame1.Controls.Add(Me.cmdChoose)
        Me.frame1.Controls.Add(Me.txtTerritoryImage)
        Me.frame1.Controls.Add(Me.txtCurrentPub)
        Me.frame1.Controls.Add(Me.txtPreviousPub)
        Me.frame1.Controls.Add(Me.txtTerrCensusDate)
        Me.frame1.Controls.Add(Me.txtTerrComments)
        Me.frame1.Controls.Add(Me.txtTerrName)
        Me.frame1.Controls.Add(Me.txtTerrNum)
        Me.frame1.Controls.Add(Me.lblOpenTerr)
        Me.frame1.Controls.Add(Me.lblLocation)
        Me.frame1.Controls.Add(Me.lblTerrPic)
        Me.frame1.Controls.Add(Me.lblCurrPub)
        Me.frame1.Controls.Add(Me.lblPrevPub)
        Me.frame1.Controls.Add(Me.lblCensus)
        Me.frame1.Controls.Add(Me.lblComments)
        Me.frame1.Controls.Add(Me.lblTerrName)
        Me.frame1.Controls.Add(Me.lblTerrNum)
        Me.frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(16, 16)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(385, 337)
        Me.frame1.TabIndex = 12
        Me.frame1.TabStop = False
        Me.frame1.Text = "Entre la siguiente informacion"
        '
        'chkOpen
        '
        Me.chkOpen.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpen.Checked = True
        Me.chkOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOpen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpen.Location = New System.Drawing.Point(264, 32)
        Me.chkOpen.Name = "chkOpen"
        Me.chkOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOpen.Size = New System.Drawing.Size(17, 13)
        Me.chkOpen.TabIndex = 21
        Me.chkOpen.Text = "Check1"
        Me.chkOpen.UseVisualStyleBackColor = False
        '
        'txtTerrLocation
        '
        Me.txtTerrLocation.AcceptsReturn = True
        Me.txtTerrLocation.BackColor = System.Drawing.SystemColors.Window
        Me.txtTerrLocation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTerrLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerrLocation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTerrLocation.Location = New System.Drawing.Point(80, 96)
        Me.txtTerrLocation.MaxLength = 0
        Me.txtTerrLocation.Name = "txtTerrLocation"
        Me.txtTerrLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerrLocation.Size = New System.Drawing.Size(273, 20)
        Me.txtTerrLocation.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(240, 296)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(97, 25)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancelar"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdCreate
        '
        Me.cmdCreate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCreate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCreate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCreate.Location = New System.Drawing.Point(40, 296)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCreate.Size = New System.Drawing.Size(97, 25)
        Me.cmdCreate.TabIndex = 9
        Me.cmdCreate.Text = "Crear"
        Me.cmdCreate.UseVisualStyleBackColor = False
        '
        'cmdChoose
        '
        Me.cmdChoose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChoose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChoose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChoose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChoose.Location = New System.Drawing.Point(232, 256)
        Me.cmdChoose.Name = "cmdChoose"
        Me.cmdChoose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChoose.Size = New System.Drawing.Size(121, 25)
        Me.cmdChoose.TabIndex = 8
        Me.cmdChoose.Text = "Escojer una foto"
        Me.cmdChoose.UseVisualStyleBackColor = False
        '
        'txtTerritoryImage
        '
        Me.txtTerritoryImage.AcceptsReturn = True
        Me.txtTerritoryImage.BackColor = System.Drawing.SystemColors.Window
        Me.txtTerritoryImage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTerritoryImage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerritoryImage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTerritoryImage.Location = New System.Drawing.Point(121, 256)
        Me.txtTerritoryImage.MaxLength = 0
        Me.txtTerritoryImage.Name = "txtTerritoryImage"
        Me.txtTerritoryImage.ReadOnly = True
        Me.txtTerritoryImage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerritoryImage.Size = New System.Drawing.Size(105, 20)
        Me.txtTerritoryImage.TabIndex = 7
        '
        'txtCurrentPub
        '
        Me.txtCurrentPub.AcceptsReturn = True
        Me.txtCurrentPub.BackColor = System.Drawing.SystemColors.Window
        Me.txtCurrentPub.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCurrentPub.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentPub.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCurrentPub.Location = New System.Drawing.Point(159, 224)
        Me.txtCurrentPub.MaxLength = 0
        Me.txtCurrentPub.Name = "txtCurrentPub"
        Me.txtCurrentPub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrentPub.Size = New System.Drawing.Size(194, 20)
        Me.txtCurrentPub.TabIndex = 6
        '
        'txtPreviousPub
        '
        Me.txtPreviousPub.AcceptsReturn = True
        Me.txtPreviousPub.BackColor = System.Drawing.SystemColors.Window
        Me.txtPreviousPub.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPreviousPub.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPreviousPub.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPreviousPub.Location = New System.Drawing.Point(159, 192)
        Me.txtPreviousPub.MaxLength = 0
        Me.txtPreviousPub.Name = "txtPreviousPub"
        Me.txtPreviousPub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPreviousPub.Size = New System.Drawing.Size(194, 20)
        Me.txtPreviousPub.TabIndex = 5
        '
        'txtTerrCensusDate
        '
        Me.txtTerrCensusDate.AcceptsReturn = True
        Me.txtTerrCensusDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtTerrCensusDate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTerrCensusDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerrCensusDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTerrCensusDate.Location = New System.Drawing.Point(159, 160)
        Me.txtTerrCensusDate.MaxLength = 0
        Me.txtTerrCensusDate.Name = "txtTerrCensusDate"
        Me.txtTerrCensusDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerrCensusDate.Size = New System.Drawing.Size(81, 20)
        Me.txtTerrCensusDate.TabIndex = 4
        '
        'txtTerrComments
        '
        Me.txtTerrComments.AcceptsReturn = True
        Me.txtTerrComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtTerrComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTerrComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerrComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTerrComments.Location = New System.Drawing.Point(159, 128)
        Me.txtTerrComments.MaxLength = 0
        Me.txtTerrComments.Name = "txtTerrComments"
        Me.txtTerrComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerrComments.Size = New System.Drawing.Size(194, 20)
        Me.txtTerrComments.TabIndex = 3
        '
        'txtTerrName
        '
        Me.txtTerrName.AcceptsReturn = True
        Me.txtTerrName.BackColor = System.Drawing.SystemColors.Window
        Me.txtTerrName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTerrName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerrName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTerrName.Location = New System.Drawing.Point(144, 64)
        Me.txtTerrName.MaxLength = 0
        Me.txtTerrName.Name = "txtTerrName"
        Me.txtTerrName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerrName.Size = New System.Drawing.Size(209, 20)
        Me.txtTerrName.TabIndex = 1
        '
        'txtTerrNum
        '
        Me.txtTerrNum.AcceptsReturn = True
        Me.txtTerrNum.BackColor = System.Drawing.SystemColors.Window
        Me.txtTerrNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTerrNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTerrNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTerrNum.Location = New System.Drawing.Point(144, 32)
        Me.txtTerrNum.MaxLength = 0
        Me.txtTerrNum.Name = "txtTerrNum"
        Me.txtTerrNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTerrNum.Size = New System.Drawing.Size(73, 20)
        Me.txtTerrNum.TabIndex = 0
        '
        'lblOpenTerr
        '
        Me.lblOpenTerr.BackColor = System.Drawing.SystemColors.Control
        Me.lblOpenTerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOpenTerr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpenTerr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpenTerr.Location = New System.Drawing.Point(288, 32)
        Me.lblOpenTerr.Name = "lblOpenTerr"
        Me.lblOpenTerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOpenTerr.Size = New System.Drawing.Size(81, 17)
        Me.lblOpenTerr.TabIndex = 11
        Me.lblOpenTerr.Text = "Abrir Territorio"
        '
        'lblLocation
        '
        Me.lblLocation.BackColor = System.Drawing.SystemColors.Control
        Me.lblLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLocation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLocation.Location = New System.Drawing.Point(22, 96)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLocation.Size = New System.Drawing.Size(113, 17)
        Me.lblLocation.TabIndex = 20
        Me.lblLocation.Text = "Localidad:"
        '
        'lblTerrPic
        '
        Me.lblTerrPic.BackColor = System.Drawing.SystemColors.Control
        Me.lblTerrPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTerrPic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerrPic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTerrPic.Location = New System.Drawing.Point(22, 256)
        Me.lblTerrPic.Name = "lblTerrPic"
        Me.lblTerrPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTerrPic.Size = New System.Drawing.Size(91, 17)
        Me.lblTerrPic.TabIndex = 19
        Me.lblTerrPic.Text = "Foto del territorio:"
        '
        'lblCurrPub
        '
        Me.lblCurrPub.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrPub.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrPub.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrPub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrPub.Location = New System.Drawing.Point(22, 224)
        Me.lblCurrPub.Name = "lblCurrPub"
        Me.lblCurrPub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrPub.Size = New System.Drawing.Size(145, 17)
        Me.lblCurrPub.TabIndex = 18
        Me.lblCurrPub.Text = "Hermano ahora en cargo:"
        '
        'lblPrevPub
        '
        Me.lblPrevPub.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrevPub.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPrevPub.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrevPub.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrevPub.Location = New System.Drawing.Point(21, 192)
        Me.lblPrevPub.Name = "lblPrevPub"
        Me.lblPrevPub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPrevPub.Size = New System.Drawing.Size(145, 17)
        Me.lblPrevPub.TabIndex = 17
        Me.lblPrevPub.Text = "Hermano anterior en cargo:"
        '
        'lblCensus
        '
        Me.lblCensus.BackColor = System.Drawing.SystemColors.Control
        Me.lblCensus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCensus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCensus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCensus.Location = New System.Drawing.Point(22, 160)
        Me.lblCensus.Name = "lblCensus"
        Me.lblCensus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCensus.Size = New System.Drawing.Size(144, 17)
        Me.lblCensus.TabIndex = 16
        Me.lblCensus.Text = "Fecha del ultimo censo:"
        '
        'lblComments
        '
        Me.lblComments.BackColor = System.Drawing.SystemColors.Control
        Me.lblComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblComments.Location = New System.Drawing.Point(22, 128)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblComments.Size = New System.Drawing.Size(137, 17)
        Me.lblComments.TabIndex = 15
        Me.lblComments.Text = "Comentarios del territorio:"
        '
        'lblTerrName
        '
        Me.lblTerrName.BackColor = System.Drawing.SystemColors.Control
        Me.lblTerrName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTerrName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerrName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTerrName.Location = New System.Drawing.Point(22, 64)
        Me.lblTerrName.Name = "lblTerrName"
        Me.lblTerrName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTerrName.Size = New System.Drawing.Size(113, 17)
        Me.lblTerrName.TabIndex = 14
        Me.lblTerrName.Text = "Nombre del territorio:"
        '
        'lblTerrNum
        '
        Me.lblTerrNum.BackColor = System.Drawing.SystemColors.Control
        Me.lblTerrNum.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTerrNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerrNum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTerrNum.Location = New System.Drawing.Point(22, 32)
        Me.lblTerrNum.Name = "lblTerrNum"
        Me.lblTerrNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTerrNum.Size = New System.Drawing.Size(113, 17)
        Me.lblTerrNum.TabIndex = 13
        Me.lblTerrNum.Text = "Numero del territorio:"
        '
        'frmNewTerritory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(419, 382)
        Me.Controls.Add(Me.frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewTerritory"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Creando un territorio nuevo"
        Me.frame1.ResumeLayout(False)
        Me.frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
