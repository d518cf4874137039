<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNewPublisher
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
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents txtPubComments As System.Windows.Forms.TextBox
	Public WithEvents txtPubFax As System.Windows.Forms.TextBox
	Public WithEvents txtPubZip As System.Windows.Forms.TextBox
	Public WithEvents txtPubState As System.Windows.Forms.TextBox
	Public WithEvents txtPubAddr2 As System.Windows.Forms.TextBox
	Public WithEvents txtPubLastName As System.Windows.Forms.TextBox
	Public WithEvents txtPubFirstName As System.Windows.Forms.TextBox
	Public WithEvents txtPubAddr1 As System.Windows.Forms.TextBox
	Public WithEvents txtPubPhone As System.Windows.Forms.TextBox
	Public WithEvents txtPubEmail As System.Windows.Forms.TextBox
	Public WithEvents cmdNew As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents txtPubCity As System.Windows.Forms.TextBox
	Public WithEvents lblPubId As System.Windows.Forms.Label
	Public WithEvents lblPubId1 As System.Windows.Forms.Label
	Public WithEvents lblPubComments As System.Windows.Forms.Label
	Public WithEvents lblPubFax As System.Windows.Forms.Label
	Public WithEvents lblPubZip As System.Windows.Forms.Label
	Public WithEvents lblPubState As System.Windows.Forms.Label
	Public WithEvents lblPubAddr2 As System.Windows.Forms.Label
	Public WithEvents lblPubLastName As System.Windows.Forms.Label
	Public WithEvents lblPubFirstName As System.Windows.Forms.Label
	Public WithEvents lblPubAddr1 As System.Windows.Forms.Label
	Public WithEvents lblPubPhone As System.Windows.Forms.Label
	Public WithEvents lblPubEmail As System.Windows.Forms.Label
	Public WithEvents lblPubCity As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.frame1 = New System.Windows.Forms.GroupBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Slider1 = New System.Windows.Forms.TrackBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.txtPubComments = New System.Windows.Forms.TextBox
        Me.txtPubFax = New System.Windows.Forms.TextBox
        Me.txtPubZip = New System.Windows.Forms.TextBox
        Me.txtPubState = New System.Windows.Forms.TextBox
        Me.txtPubAddr2 = New System.Windows.Forms.TextBox
        Me.txtPubLastName = New System.Windows.Forms.TextBox
        Me.txtPubFirstName = New System.Windows.Forms.TextBox
        Me.txtPubAddr1 = New System.Windows.Forms.TextBox
        Me.txtPubPhone = New System.Windows.Forms.TextBox
        Me.txtPubEmail = New System.Windows.Forms.TextBox
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.txtPubCity = New System.Windows.Forms.TextBox
        Me.lblPubId = New System.Windows.Forms.Label
        Me.lblPubId1 = New System.Windows.Forms.Label
        Me.lblPubComments = New System.Windows.Forms.Label
        Me.lblPubFax = New System.Windows.Forms.Label
        Me.lblPubZip = New System.Windows.Forms.Label
        Me.lblPubState = New System.Windows.Forms.Label
        Me.lblPubAddr2 = New System.Windows.Forms.Label
        Me.lblPubLastName = New System.Windows.Forms.Label
        Me.lblPubFirstName = New System.Windows.Forms.Label
        Me.lblPubAddr1 = New System.Windows.Forms.Label
        Me.lblPubPhone = New System.Windows.Forms.Label
        Me.lblPubEmail = New System.Windows.Forms.Label
        Me.lblPubCity = New System.Windows.Forms.Label
        Me.frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Slider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(192, 368)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(81, 25)
        Me.cmdDelete.TabIndex = 32
        Me.cmdDelete.Text = "Eliminar"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'frame1
        '
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.Frame2)
        Me.frame1.Controls.Add(Me.cmdUpdate)
        Me.frame1.Controls.Add(Me.txtPubComments)
        Me.frame1.Controls.Add(Me.txtPubFax)
        Me.frame1.Controls.Add(Me.txtPubZip)
        Me.frame1.Controls.Add(Me.txtPubState)
        Me.frame1.Controls.Add(Me.txtPubAddr2)
        Me.frame1.Controls.Add(Me.txtPubLastName)
        Me.frame1.Controls.Add(Me.txtPubFirstName)
        Me.frame1.Controls.Add(Me.txtPubAddr1)
        Me.frame1.Controls.Add(Me.txtPubPhone)
        Me.frame1.Controls.Add(Me.txtPubEmail)
        Me.frame1.Controls.Add(Me.cmdNew)
        Me.frame1.Controls.Add(Me.cmdCancel)
        Me.frame1.Controls.Add(Me.txtPubCity)
        Me.frame1.Controls.Add(Me.lblPubId)
        Me.frame1.Controls.Add(Me.lblPubId1)
        Me.frame1.Controls.Add(Me.lblPubComments)
        Me.frame1.Controls.Add(Me.lblPubFax)
        Me.frame1.Controls.Add(Me.lblPubZip)
        Me.frame1.Controls.Add(Me.lblPubState)
        Me.frame1.Controls.Add(Me.lblPubAddr2)
        Me.frame1.Controls.Add(Me.lblPubLastName)
        Me.frame1.Controls.Add(Me.lblPubFirstName)
        Me.frame1.Controls.Add(Me.lblPubAddr1)
        Me.frame1.Controls.Add(Me.lblPubPhone)
        Me.frame1.Controls.Add(Me.lblPubEmail)
        Me.frame1.Controls.Add(Me.lblPubCity)
        Me.frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(16, 16)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(433, 393)
        Me.frame1.TabIndex = 13
        Me.frame1.TabStop = False
        Me.frame1.Text = "Entre la siguiente informacion"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Slider1)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 264)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(401, 65)
        Me.Frame2.TabIndex = 26
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Buscar publicador"
        '
        'Slider1
        '
        Me.Slider1.Location = New System.Drawing.Point(24, 17)
        Me.Slider1.Name = "Slider1"
        Me.Slider1.Size = New System.Drawing.Size(361, 42)
        Me.Slider1.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(384, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(9, 17)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Z"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(15, 17)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "A"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdate.Location = New System.Drawing.Point(40, 352)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdate.Size = New System.Drawing.Size(97, 25)
        Me.cmdUpdate.TabIndex = 25
        Me.cmdUpdate.Text = "Actualizar"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'txtPubComments
        '
        Me.txtPubComments.AcceptsReturn = True
        Me.txtPubComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubComments.Location = New System.Drawing.Point(96, 192)
        Me.txtPubComments.MaxLength = 255
        Me.txtPubComments.Multiline = True
        Me.txtPubComments.Name = "txtPubComments"
        Me.txtPubComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPubComments.Size = New System.Drawing.Size(305, 51)
        Me.txtPubComments.TabIndex = 10
        '
        'txtPubFax
        '
        Me.txtPubFax.AcceptsReturn = True
        Me.txtPubFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubFax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubFax.Location = New System.Drawing.Point(264, 128)
        Me.txtPubFax.MaxLength = 0
        Me.txtPubFax.Name = "txtPubFax"
        Me.txtPubFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubFax.Size = New System.Drawing.Size(137, 20)
        Me.txtPubFax.TabIndex = 8
        '
        'txtPubZip
        '
        Me.txtPubZip.AcceptsReturn = True
        Me.txtPubZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubZip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubZip.Location = New System.Drawing.Point(344, 96)
        Me.txtPubZip.MaxLength = 0
        Me.txtPubZip.Name = "txtPubZip"
        Me.txtPubZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubZip.Size = New System.Drawing.Size(57, 20)
        Me.txtPubZip.TabIndex = 6
        '
        'txtPubState
        '
        Me.txtPubState.AcceptsReturn = True
        Me.txtPubState.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubState.Location = New System.Drawing.Point(236, 96)
        Me.txtPubState.MaxLength = 0
        Me.txtPubState.Name = "txtPubState"
        Me.txtPubState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubState.Size = New System.Drawing.Size(41, 20)
        Me.txtPubState.TabIndex = 5
        '
        'txtPubAddr2
        '
        Me.txtPubAddr2.AcceptsReturn = True
        Me.txtPubAddr2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubAddr2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubAddr2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubAddr2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubAddr2.Location = New System.Drawing.Point(288, 64)
        Me.txtPubAddr2.MaxLength = 0
        Me.txtPubAddr2.Name = "txtPubAddr2"
        Me.txtPubAddr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubAddr2.Size = New System.Drawing.Size(113, 20)
        Me.txtPubAddr2.TabIndex = 3
        '
        'txtPubLastName
        '
        Me.txtPubLastName.AcceptsReturn = True
        Me.txtPubLastName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubLastName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubLastName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubLastName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubLastName.Location = New System.Drawing.Point(280, 32)
        Me.txtPubLastName.MaxLength = 0
        Me.txtPubLastName.Name = "txtPubLastName"
        Me.txtPubLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubLastName.Size = New System.Drawing.Size(121, 20)
        Me.txtPubLastName.TabIndex = 1
        '
        'txtPubFirstName
        '
        Me.txtPubFirstName.AcceptsReturn = True
        Me.txtPubFirstName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubFirstName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubFirstName.Location = New System.Drawing.Point(80, 32)
        Me.txtPubFirstName.MaxLength = 0
        Me.txtPubFirstName.Name = "txtPubFirstName"
        Me.txtPubFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubFirstName.Size = New System.Drawing.Size(121, 20)
        Me.txtPubFirstName.TabIndex = 0
        '
        'txtPubAddr1
        '
        Me.txtPubAddr1.AcceptsReturn = True
        Me.txtPubAddr1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubAddr1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubAddr1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubAddr1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubAddr1.Location = New System.Drawing.Point(80, 64)
        Me.txtPubAddr1.MaxLength = 0
        Me.txtPubAddr1.Name = "txtPubAddr1"
        Me.txtPubAddr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubAddr1.Size = New System.Drawing.Size(169, 20)
        Me.txtPubAddr1.TabIndex = 2
        '
        'txtPubPhone
        '
        Me.txtPubPhone.AcceptsReturn = True
        Me.txtPubPhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubPhone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubPhone.Location = New System.Drawing.Point(80, 128)
        Me.txtPubPhone.MaxLength = 0
        Me.txtPubPhone.Name = "txtPubPhone"
        Me.txtPubPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubPhone.Size = New System.Drawing.Size(129, 20)
        Me.txtPubPhone.TabIndex = 7
        '
        'txtPubEmail
        '
        Me.txtPubEmail.AcceptsReturn = True
        Me.txtPubEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubEmail.Location = New System.Drawing.Point(80, 160)
        Me.txtPubEmail.MaxLength = 0
        Me.txtPubEmail.Name = "txtPubEmail"
        Me.txtPubEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubEmail.Size = New System.Drawing.Size(185, 20)
        Me.txtPubEmail.TabIndex = 9
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNew.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNew.Location = New System.Drawing.Point(40, 352)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNew.Size = New System.Drawing.Size(97, 25)
        Me.cmdNew.TabIndex = 11
        Me.cmdNew.Text = "Crear"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(296, 352)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(97, 25)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Cancelar"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'txtPubCity
        '
        Me.txtPubCity.AcceptsReturn = True
        Me.txtPubCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtPubCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPubCity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPubCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPubCity.Location = New System.Drawing.Point(80, 96)
        Me.txtPubCity.MaxLength = 0
        Me.txtPubCity.Name = "txtPubCity"
        Me.txtPubCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPubCity.Size = New System.Drawing.Size(97, 20)
        Me.txtPubCity.TabIndex = 4
        '
        'lblPubId
        '
        Me.lblPubId.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubId.Location = New System.Drawing.Point(351, 160)
        Me.lblPubId.Name = "lblPubId"
        Me.lblPubId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubId.Size = New System.Drawing.Size(57, 17)
        Me.lblPubId.TabIndex = 31
        Me.lblPubId.Text = "XXXXXXXX"
        '
        'lblPubId1
        '
        Me.lblPubId1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubId1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubId1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubId1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubId1.Location = New System.Drawing.Point(264, 160)
        Me.lblPubId1.Name = "lblPubId1"
        Me.lblPubId1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubId1.Size = New System.Drawing.Size(90, 17)
        Me.lblPubId1.TabIndex = 30
        Me.lblPubId1.Text = "Publisher ID:"
        '
        'lblPubComments
        '
        Me.lblPubComments.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubComments.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubComments.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubComments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubComments.Location = New System.Drawing.Point(24, 200)
        Me.lblPubComments.Name = "lblPubComments"
        Me.lblPubComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubComments.Size = New System.Drawing.Size(65, 17)
        Me.lblPubComments.TabIndex = 24
        Me.lblPubComments.Text = "Comentarios:"
        '
        'lblPubFax
        '
        Me.lblPubFax.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubFax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubFax.Location = New System.Drawing.Point(240, 128)
        Me.lblPubFax.Name = "lblPubFax"
        Me.lblPubFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubFax.Size = New System.Drawing.Size(25, 17)
        Me.lblPubFax.TabIndex = 23
        Me.lblPubFax.Text = "Fax:"
        '
        'lblPubZip
        '
        Me.lblPubZip.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubZip.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubZip.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubZip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubZip.Location = New System.Drawing.Point(277, 96)
        Me.lblPubZip.Name = "lblPubZip"
        Me.lblPubZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubZip.Size = New System.Drawing.Size(87, 17)
        Me.lblPubZip.TabIndex = 22
        Me.lblPubZip.Text = "Código postal:"
        '
        'lblPubState
        '
        Me.lblPubState.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubState.Location = New System.Drawing.Point(177, 96)
        Me.lblPubState.Name = "lblPubState"
        Me.lblPubState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubState.Size = New System.Drawing.Size(72, 17)
        Me.lblPubState.TabIndex = 21
        Me.lblPubState.Text = "Bundesland"
        '
        'lblPubAddr2
        '
        Me.lblPubAddr2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubAddr2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubAddr2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubAddr2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubAddr2.Location = New System.Drawing.Point(264, 64)
        Me.lblPubAddr2.Name = "lblPubAddr2"
        Me.lblPubAddr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubAddr2.Size = New System.Drawing.Size(25, 17)
        Me.lblPubAddr2.TabIndex = 20
        Me.lblPubAddr2.Text = "Apt:"
        '
        'lblPubLastName
        '
        Me.lblPubLastName.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubLastName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubLastName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubLastName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubLastName.Location = New System.Drawing.Point(221, 32)
        Me.lblPubLastName.Name = "lblPubLastName"
        Me.lblPubLastName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubLastName.Size = New System.Drawing.Size(68, 17)
        Me.lblPubLastName.TabIndex = 19
        Me.lblPubLastName.Text = "Apellido:"
        '
        'lblPubFirstName
        '
        Me.lblPubFirstName.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubFirstName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubFirstName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubFirstName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubFirstName.Location = New System.Drawing.Point(24, 32)
        Me.lblPubFirstName.Name = "lblPubFirstName"
        Me.lblPubFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubFirstName.Size = New System.Drawing.Size(65, 17)
        Me.lblPubFirstName.TabIndex = 18
        Me.lblPubFirstName.Text = "Nombre:"
        '
        'lblPubAddr1
        '
        Me.lblPubAddr1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubAddr1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubAddr1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubAddr1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubAddr1.Location = New System.Drawing.Point(24, 64)
        Me.lblPubAddr1.Name = "lblPubAddr1"
        Me.lblPubAddr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubAddr1.Size = New System.Drawing.Size(57, 17)
        Me.lblPubAddr1.TabIndex = 17
        Me.lblPubAddr1.Text = "Dirección:"
        '
        'lblPubPhone
        '
        Me.lblPubPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubPhone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubPhone.Location = New System.Drawing.Point(24, 128)
        Me.lblPubPhone.Name = "lblPubPhone"
        Me.lblPubPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubPhone.Size = New System.Drawing.Size(57, 17)
        Me.lblPubPhone.TabIndex = 16
        Me.lblPubPhone.Text = "Telefono:"
        '
        'lblPubEmail
        '
        Me.lblPubEmail.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubEmail.Location = New System.Drawing.Point(24, 160)
        Me.lblPubEmail.Name = "lblPubEmail"
        Me.lblPubEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubEmail.Size = New System.Drawing.Size(49, 17)
        Me.lblPubEmail.TabIndex = 15
        Me.lblPubEmail.Text = "E-Mail:"
        '
        'lblPubCity
        '
        Me.lblPubCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblPubCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPubCity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPubCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPubCity.Location = New System.Drawing.Point(24, 96)
        Me.lblPubCity.Name = "lblPubCity"
        Me.lblPubCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPubCity.Size = New System.Drawing.Size(41, 17)
        Me.lblPubCity.TabIndex = 14
        Me.lblPubCity.Text = "Ciudad:"
        '
        'frmNewPublisher
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(468, 436)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewPublisher"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Publicador Nuevo"
        Me.frame1.ResumeLayout(False)
        Me.frame1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Slider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Slider1 As System.Windows.Forms.TrackBar
    Public WithEvents frame1 As System.Windows.Forms.GroupBox
#End Region
End Class
