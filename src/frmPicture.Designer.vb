<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPicture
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

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdPrint As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents dlgChangePicture As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lnkPicName As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCurrentPic As System.Windows.Forms.Label
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Public WithEvents imgTerr As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.imgTerr = New System.Windows.Forms.PictureBox
        Me.dlgChangePicture = New System.Windows.Forms.OpenFileDialog
        Me.lnkPicName = New System.Windows.Forms.LinkLabel
        Me.lblCurrentPic = New System.Windows.Forms.Label
        Me.cmdPrintPreview = New System.Windows.Forms.Button
        CType(Me.imgTerr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrint.Location = New System.Drawing.Point(264, 504)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrint.Size = New System.Drawing.Size(57, 25)
        Me.cmdPrint.TabIndex = 1
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(74, 504)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(57, 25)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'imgTerr
        '
        Me.imgTerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTerr.Location = New System.Drawing.Point(8, 8)
        Me.imgTerr.Name = "imgTerr"
        Me.imgTerr.Size = New System.Drawing.Size(769, 481)
        Me.imgTerr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgTerr.TabIndex = 4
        Me.imgTerr.TabStop = False
        '
        'lnkPicName
        '
        Me.lnkPicName.AutoSize = True
        Me.lnkPicName.Location = New System.Drawing.Point(434, 509)
        Me.lnkPicName.Name = "lnkPicName"
        Me.lnkPicName.Size = New System.Drawing.Size(77, 14)
        Me.lnkPicName.TabIndex = 5
        Me.lnkPicName.TabStop = True
        Me.lnkPicName.Text = "None Selected"
        '
        'lblCurrentPic
        '
        Me.lblCurrentPic.AutoSize = True
        Me.lblCurrentPic.Location = New System.Drawing.Point(346, 509)
        Me.lblCurrentPic.Name = "lblCurrentPic"
        Me.lblCurrentPic.Size = New System.Drawing.Size(82, 14)
        Me.lblCurrentPic.TabIndex = 6
        Me.lblCurrentPic.Text = "Current Picture:"
        '
        'cmdPrintPreview
        '
        Me.cmdPrintPreview.Location = New System.Drawing.Point(162, 504)
        Me.cmdPrintPreview.Name = "cmdPrintPreview"
        Me.cmdPrintPreview.Size = New System.Drawing.Size(85, 25)
        Me.cmdPrintPreview.TabIndex = 7
        Me.cmdPrintPreview.Text = "Print Preview"
        Me.cmdPrintPreview.UseVisualStyleBackColor = True
        '
        'frmPicture
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(792, 535)
        Me.Controls.Add(Me.cmdPrintPreview)
        Me.Controls.Add(Me.lblCurrentPic)
        Me.Controls.Add(Me.lnkPicName)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.imgTerr)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmPicture"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Foto"
        CType(Me.imgTerr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
