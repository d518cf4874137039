<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintTerritory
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
    Public WithEvents chkPrintDates As System.Windows.Forms.CheckBox
    Public WithEvents txtSymbolExcept As System.Windows.Forms.TextBox
    Public WithEvents chkCompactMode As System.Windows.Forms.CheckBox
    Public WithEvents optAll As System.Windows.Forms.RadioButton
    Public WithEvents optOnly As System.Windows.Forms.RadioButton
    Public WithEvents optExcept As System.Windows.Forms.RadioButton
    Public WithEvents txtSymbolOnly As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdYes As System.Windows.Forms.Button
    Public WithEvents cmdNo As System.Windows.Forms.Button
    Public WithEvents lblPrintTerr As System.Windows.Forms.Label
    Friend WithEvents chkPrintSheetNum As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkPrintDates = New System.Windows.Forms.CheckBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.chkPrintSheetNum = New System.Windows.Forms.CheckBox
        Me.txtSymbolExcept = New System.Windows.Forms.TextBox
        Me.chkCompactMode = New System.Windows.Forms.CheckBox
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.optOnly = New System.Windows.Forms.RadioButton
        Me.optExcept = New System.Windows.Forms.RadioButton
        Me.txtSymbolOnly = New System.Windows.Forms.TextBox
        Me.cmdYes = New System.Windows.Forms.Button
        Me.cmdNo = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblPrintTerr = New System.Windows.Forms.Label
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkPrintDates
        '
        Me.chkPrintDates.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrintDates.Checked = True
        Me.chkPrintDates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintDates.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPrintDates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrintDates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrintDates.Location = New System.Drawing.Point(8, 200)
        Me.chkPrintDates.Name = "chkPrintDates"
        Me.chkPrintDates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrintDates.Size = New System.Drawing.Size(233, 33)
        Me.chkPrintDates.TabIndex = 11
        Me.chkPrintDates.Text = "Imprimir la fecha"
        Me.chkPrintDates.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkPrintDates)
        Me.Frame2.Controls.Add(Me.chkPrintSheetNum)
        Me.Frame2.Controls.Add(Me.txtSymbolExcept)
        Me.Frame2.Controls.Add(Me.chkCompactMode)
        Me.Frame2.Controls.Add(Me.optAll)
        Me.Frame2.Controls.Add(Me.optOnly)
        Me.Frame2.Controls.Add(Me.optExcept)
        Me.Frame2.Controls.Add(Me.txtSymbolOnly)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 120)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(265, 245)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opciones"
        '
        'chkPrintSheetNum
        '
        Me.chkPrintSheetNum.AutoSize = True
        Me.chkPrintSheetNum.Location = New System.Drawing.Point(8, 176)
        Me.chkPrintSheetNum.Name = "chkPrintSheetNum"
        Me.chkPrintSheetNum.Size = New System.Drawing.Size(142, 18)
        Me.chkPrintSheetNum.TabIndex = 11
        Me.chkPrintSheetNum.Text = "Imprimir Numero De Hoja"
        Me.chkPrintSheetNum.UseVisualStyleBackColor = True
        '
        'txtSymbolExcept
        '
        Me.txtSymbolExcept.AcceptsReturn = True
        Me.txtSymbolExcept.BackColor = System.Drawing.SystemColors.Window
        Me.txtSymbolExcept.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSymbolExcept.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSymbolExcept.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSymbolExcept.Location = New System.Drawing.Point(200, 112)
        Me.txtSymbolExcept.MaxLength = 2
        Me.txtSymbolExcept.Name = "txtSymbolExcept"
        Me.txtSymbolExcept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSymbolExcept.Size = New System.Drawing.Size(33, 20)
        Me.txtSymbolExcept.TabIndex = 10
        '
        'chkCompactMode
        '
        Me.chkCompactMode.BackColor = System.Drawing.SystemColors.Control
        Me.chkCompactMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCompactMode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCompactMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCompactMode.Location = New System.Drawing.Point(8, 144)
        Me.chkCompactMode.Name = "chkCompactMode"
        Me.chkCompactMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCompactMode.Size = New System.Drawing.Size(225, 17)
        Me.chkCompactMode.TabIndex = 9
        Me.chkCompactMode.Text = "Imprimir en el modo compacto"
        Me.chkCompactMode.UseVisualStyleBackColor = False
        '
        'optAll
        '
        Me.optAll.BackColor = System.Drawing.SystemColors.Control
        Me.optAll.Checked = True
        Me.optAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAll.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAll.Location = New System.Drawing.Point(8, 32)
        Me.optAll.Name = "optAll"
        Me.optAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAll.Size = New System.Drawing.Size(105, 25)
        Me.optAll.TabIndex = 8
        Me.optAll.TabStop = True
        Me.optAll.Text = "Imprimir todo"
        Me.optAll.UseVisualStyleBackColor = False
        '
        'optOnly
        '
        Me.optOnly.BackColor = System.Drawing.SystemColors.Control
        Me.optOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOnly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOnly.Location = New System.Drawing.Point(8, 64)
        Me.optOnly.Name = "optOnly"
        Me.optOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOnly.Size = New System.Drawing.Size(169, 33)
        Me.optOnly.TabIndex = 7
        Me.optOnly.TabStop = True
        Me.optOnly.Text = "Imprimir solo este simbolo:"
        Me.optOnly.UseVisualStyleBackColor = False
        '
        'optExcept
        '
        Me.optExcept.BackColor = System.Drawing.SystemColors.Control
        Me.optExcept.Cursor = System.Windows.Forms.Cursors.Default
        Me.optExcept.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExcept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExcept.Location = New System.Drawing.Point(8, 104)
        Me.optExcept.Name = "optExcept"
        Me.optExcept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optExcept.Size = New System.Drawing.Size(185, 25)
        Me.optExcept.TabIndex = 6
        Me.optExcept.TabStop = True
        Me.optExcept.Text = "Imprimir todo menos este simbolo:"
        Me.optExcept.UseVisualStyleBackColor = False
        '
        'txtSymbolOnly
        '
        Me.txtSymbolOnly.AcceptsReturn = True
        Me.txtSymbolOnly.BackColor = System.Drawing.SystemColors.Window
        Me.txtSymbolOnly.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSymbolOnly.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSymbolOnly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSymbolOnly.Location = New System.Drawing.Point(200, 72)
        Me.txtSymbolOnly.MaxLength = 2
        Me.txtSymbolOnly.Name = "txtSymbolOnly"
        Me.txtSymbolOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSymbolOnly.Size = New System.Drawing.Size(33, 20)
        Me.txtSymbolOnly.TabIndex = 5
        '
        'cmdYes
        '
        Me.cmdYes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdYes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdYes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdYes.Location = New System.Drawing.Point(40, 64)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdYes.Size = New System.Drawing.Size(89, 25)
        Me.cmdYes.TabIndex = 0
        Me.cmdYes.Text = "Imprimir"
        Me.cmdYes.UseVisualStyleBackColor = False
        '
        'cmdNo
        '
        Me.cmdNo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNo.Location = New System.Drawing.Point(152, 64)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNo.Size = New System.Drawing.Size(89, 25)
        Me.cmdNo.TabIndex = 1
        Me.cmdNo.Text = "Cancelar"
        Me.cmdNo.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblPrintTerr)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(265, 105)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Imprimir"
        '
        'lblPrintTerr
        '
        Me.lblPrintTerr.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrintTerr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPrintTerr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintTerr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrintTerr.Location = New System.Drawing.Point(16, 24)
        Me.lblPrintTerr.Name = "lblPrintTerr"
        Me.lblPrintTerr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPrintTerr.Size = New System.Drawing.Size(217, 33)
        Me.lblPrintTerr.TabIndex = 3
        Me.lblPrintTerr.Text = "¿Quieres imprimir territorio"
        '
        'frmPrintTerritory
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(284, 377)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdYes)
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintTerritory"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Imprimir Territorio"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
