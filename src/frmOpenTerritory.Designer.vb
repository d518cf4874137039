<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmOpenTerritory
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
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdRename As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOpen As System.Windows.Forms.Button
	Public WithEvents lstTerr As System.Windows.Forms.ListBox
	Public WithEvents lblSelectTerr As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdRename = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOpen = New System.Windows.Forms.Button
		Me.lstTerr = New System.Windows.Forms.ListBox
		Me.lblSelectTerr = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDelete.Location = New System.Drawing.Point(224, 200)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDelete.Size = New System.Drawing.Size(67, 25)
		Me.cmdDelete.TabIndex = 5
		Me.cmdDelete.Text = "Eliminar"
		Me.cmdDelete.UseVisualStyleBackColor = False
		Me.cmdRename.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRename.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRename.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdRename.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRename.Location = New System.Drawing.Point(120, 200)
		Me.cmdRename.Name = "cmdRename"
		Me.cmdRename.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRename.Size = New System.Drawing.Size(67, 25)
		Me.cmdRename.TabIndex = 4
		Me.cmdRename.Text = "Editar"
		Me.cmdRename.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(328, 200)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(67, 25)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "Cancelar"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdOpen.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOpen.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOpen.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOpen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOpen.Location = New System.Drawing.Point(16, 200)
		Me.cmdOpen.Name = "cmdOpen"
		Me.cmdOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOpen.Size = New System.Drawing.Size(67, 25)
		Me.cmdOpen.TabIndex = 1
		Me.cmdOpen.Text = "Abrir"
		Me.cmdOpen.UseVisualStyleBackColor = False
		Me.lstTerr.BackColor = System.Drawing.SystemColors.Window
		Me.lstTerr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstTerr.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lstTerr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstTerr.ItemHeight = 14
		Me.lstTerr.Location = New System.Drawing.Point(16, 40)
		Me.lstTerr.Name = "lstTerr"
		Me.lstTerr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstTerr.Size = New System.Drawing.Size(377, 130)
		Me.lstTerr.TabIndex = 0
		Me.lblSelectTerr.BackColor = System.Drawing.SystemColors.Control
		Me.lblSelectTerr.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSelectTerr.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSelectTerr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSelectTerr.Location = New System.Drawing.Point(16, 8)
		Me.lblSelectTerr.Name = "lblSelectTerr"
		Me.lblSelectTerr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSelectTerr.Size = New System.Drawing.Size(313, 25)
		Me.lblSelectTerr.TabIndex = 3
		Me.lblSelectTerr.Text = "Escoja el territorio:"
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(416, 257)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.cmdRename)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOpen)
		Me.Controls.Add(Me.lstTerr)
		Me.Controls.Add(Me.lblSelectTerr)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOpenTerritory"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Abriendo un territorio existente"
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
