<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfirmTerrDel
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
    Public WithEvents cmdYes As System.Windows.Forms.Button
    Public WithEvents cmdNo As System.Windows.Forms.Button
    Public WithEvents lblConfirm As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdYes = New System.Windows.Forms.Button
        Me.cmdNo = New System.Windows.Forms.Button
        Me.lblConfirm = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdYes
        '
        Me.cmdYes.Location = New System.Drawing.Point(40, 96)
        Me.cmdYes.Name = "cmdYes"
        Me.cmdYes.Size = New System.Drawing.Size(81, 25)
        Me.cmdYes.TabIndex = 1
        Me.cmdYes.Text = "Borrar"
        '
        'cmdNo
        '
        Me.cmdNo.Location = New System.Drawing.Point(184, 96)
        Me.cmdNo.Name = "cmdNo"
        Me.cmdNo.Size = New System.Drawing.Size(81, 25)
        Me.cmdNo.TabIndex = 2
        Me.cmdNo.Text = "Cancelar"
        '
        'lblConfirm
        '
        Me.lblConfirm.Location = New System.Drawing.Point(24, 24)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(264, 49)
        Me.lblConfirm.TabIndex = 0
        Me.lblConfirm.Text = "¿De veras quieres borrar el territorio?"
        '
        'frmConfirmTerrDel
        '
        Me.CancelButton = Me.cmdNo
        Me.ClientSize = New System.Drawing.Size(312, 145)
        Me.Controls.Add(Me.cmdYes)
        Me.Controls.Add(Me.cmdNo)
        Me.Controls.Add(Me.lblConfirm)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfirmTerrDel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Borrar Territorio"
        Me.ResumeLayout(False)

    End Sub
End Class
