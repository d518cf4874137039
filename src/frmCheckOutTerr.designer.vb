<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckOutTerr
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.DTcheckOutDate = New System.Windows.Forms.DateTimePicker
        Me.chkOvrChkDate = New System.Windows.Forms.CheckBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdCheckOut = New System.Windows.Forms.Button
        Me.cmbPublisher = New System.Windows.Forms.ComboBox
        Me.cmbTerr = New System.Windows.Forms.ComboBox
        Me.lblPublisher = New System.Windows.Forms.Label
        Me.lblTerritory = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.DTcheckOutDate)
        Me.Frame1.Controls.Add(Me.chkOvrChkDate)
        Me.Frame1.Controls.Add(Me.cmdCancel)
        Me.Frame1.Controls.Add(Me.cmdCheckOut)
        Me.Frame1.Controls.Add(Me.cmbPublisher)
        Me.Frame1.Controls.Add(Me.cmbTerr)
        Me.Frame1.Controls.Add(Me.lblPublisher)
        Me.Frame1.Controls.Add(Me.lblTerritory)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(433, 177)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Selecione el territorio y el publicador"
        '
        'DTcheckOutDate
        '
        Me.DTcheckOutDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTcheckOutDate.Location = New System.Drawing.Point(288, 80)
        Me.DTcheckOutDate.Name = "DTcheckOutDate"
        Me.DTcheckOutDate.Size = New System.Drawing.Size(121, 20)
        Me.DTcheckOutDate.TabIndex = 9
        '
        'chkOvrChkDate
        '
        Me.chkOvrChkDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkOvrChkDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOvrChkDate.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOvrChkDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOvrChkDate.Location = New System.Drawing.Point(115, 80)
        Me.chkOvrChkDate.Name = "chkOvrChkDate"
        Me.chkOvrChkDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOvrChkDate.Size = New System.Drawing.Size(166, 17)
        Me.chkOvrChkDate.TabIndex = 8
        Me.chkOvrChkDate.Text = "Cambiar fecha de check-out:"
        Me.chkOvrChkDate.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(256, 112)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(97, 25)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancelar"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdCheckOut
        '
        Me.cmdCheckOut.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheckOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCheckOut.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheckOut.Location = New System.Drawing.Point(72, 112)
        Me.cmdCheckOut.Name = "cmdCheckOut"
        Me.cmdCheckOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCheckOut.Size = New System.Drawing.Size(97, 25)
        Me.cmdCheckOut.TabIndex = 5
        Me.cmdCheckOut.Text = "Check-Out"
        Me.cmdCheckOut.UseVisualStyleBackColor = False
        '
        'cmbPublisher
        '
        Me.cmbPublisher.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPublisher.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPublisher.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPublisher.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPublisher.Location = New System.Drawing.Point(288, 40)
        Me.cmbPublisher.Name = "cmbPublisher"
        Me.cmbPublisher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPublisher.Size = New System.Drawing.Size(121, 22)
        Me.cmbPublisher.TabIndex = 4
        '
        'cmbTerr
        '
        Me.cmbTerr.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTerr.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTerr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTerr.Location = New System.Drawing.Point(72, 40)
        Me.cmbTerr.Name = "cmbTerr"
        Me.cmbTerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTerr.Size = New System.Drawing.Size(121, 22)
        Me.cmbTerr.TabIndex = 1
        '
        'lblPublisher
        '
        Me.lblPublisher.BackColor = System.Drawing.SystemColors.Control
        Me.lblPublisher.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPublisher.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPublisher.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPublisher.Location = New System.Drawing.Point(224, 40)
        Me.lblPublisher.Name = "lblPublisher"
        Me.lblPublisher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPublisher.Size = New System.Drawing.Size(57, 17)
        Me.lblPublisher.TabIndex = 3
        Me.lblPublisher.Text = "Publicador"
        '
        'lblTerritory
        '
        Me.lblTerritory.BackColor = System.Drawing.SystemColors.Control
        Me.lblTerritory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTerritory.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerritory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTerritory.Location = New System.Drawing.Point(16, 40)
        Me.lblTerritory.Name = "lblTerritory"
        Me.lblTerritory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTerritory.Size = New System.Drawing.Size(50, 17)
        Me.lblTerritory.TabIndex = 2
        Me.lblTerritory.Text = "Territorio"
        '
        'frmCheckOutTerr
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(464, 213)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckOutTerr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check-Out Territorio"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
#End Region 
    Public WithEvents chkOvrChkDate As CheckBox
    Public WithEvents cmdCancel As Button
    Public WithEvents cmdCheckOut As Button
    Public WithEvents cmbPublisher As ComboBox
    Public WithEvents cmbTerr As ComboBox
    Public WithEvents lblPublisher As Label
    Public WithEvents lblTerritory As Label
    Friend WithEvents DTcheckOutDate As DateTimePicker
    Public WithEvents Frame1 As GroupBox
End Class
