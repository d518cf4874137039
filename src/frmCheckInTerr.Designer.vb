<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckInTerr
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents chkOvrChkDate As System.Windows.Forms.CheckBox
    Public WithEvents cmbTerr As System.Windows.Forms.ComboBox
    Public WithEvents cmdCheckIn As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblTerritory As System.Windows.Forms.Label
    Public WithEvents DTcheckInDate As System.Windows.Forms.DateTimePicker
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.DTcheckInDate = New System.Windows.Forms.DateTimePicker
        Me.chkOvrChkDate = New System.Windows.Forms.CheckBox
        Me.cmbTerr = New System.Windows.Forms.ComboBox
        Me.cmdCheckIn = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblTerritory = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.DTcheckInDate)
        Me.Frame1.Controls.Add(Me.chkOvrChkDate)
        Me.Frame1.Controls.Add(Me.cmbTerr)
        Me.Frame1.Controls.Add(Me.cmdCheckIn)
        Me.Frame1.Controls.Add(Me.cmdCancel)
        Me.Frame1.Controls.Add(Me.lblTerritory)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(253, 207)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Selecione el territorio"
        '
        'DTcheckInDate
        '
        Me.DTcheckInDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTcheckInDate.Location = New System.Drawing.Point(82, 107)
        Me.DTcheckInDate.Name = "DTcheckInDate"
        Me.DTcheckInDate.Size = New System.Drawing.Size(121, 20)
        Me.DTcheckInDate.TabIndex = 7
        '
        'chkOvrChkDate
        '
        Me.chkOvrChkDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkOvrChkDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOvrChkDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOvrChkDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOvrChkDate.Location = New System.Drawing.Point(19, 84)
        Me.chkOvrChkDate.Name = "chkOvrChkDate"
        Me.chkOvrChkDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOvrChkDate.Size = New System.Drawing.Size(184, 17)
        Me.chkOvrChkDate.TabIndex = 6
        Me.chkOvrChkDate.Text = "Cambiar fecha de check-in:"
        Me.chkOvrChkDate.UseVisualStyleBackColor = False
        '
        'cmbTerr
        '
        Me.cmbTerr.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTerr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTerr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTerr.Location = New System.Drawing.Point(82, 40)
        Me.cmbTerr.Name = "cmbTerr"
        Me.cmbTerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTerr.Size = New System.Drawing.Size(121, 22)
        Me.cmbTerr.TabIndex = 3
        '
        'cmdCheckIn
        '
        Me.cmdCheckIn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheckIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCheckIn.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheckIn.Location = New System.Drawing.Point(16, 168)
        Me.cmdCheckIn.Name = "cmdCheckIn"
        Me.cmdCheckIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCheckIn.Size = New System.Drawing.Size(97, 25)
        Me.cmdCheckIn.TabIndex = 2
        Me.cmdCheckIn.Text = "Check-In"
        Me.cmdCheckIn.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(136, 168)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(97, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancelar"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'lblTerritory
        '
        Me.lblTerritory.BackColor = System.Drawing.SystemColors.Control
        Me.lblTerritory.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTerritory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerritory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTerritory.Location = New System.Drawing.Point(16, 40)
        Me.lblTerritory.Name = "lblTerritory"
        Me.lblTerritory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTerritory.Size = New System.Drawing.Size(60, 17)
        Me.lblTerritory.TabIndex = 4
        Me.lblTerritory.Text = "Territorio"
        '
        'frmCheckInTerr
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(285, 241)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCheckInTerr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check-In Territorio"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
