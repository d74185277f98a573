<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutput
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
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Public WithEvents cmdPrint As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdExport = New System.Windows.Forms.Button
		Me.cmdPrint = New System.Windows.Forms.Button
		Me.List1 = New System.Windows.Forms.ListBox
		Me.cmdClose = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.cmdExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExport.Location = New System.Drawing.Point(162, 355)
		Me.cmdExport.Name = "cmdExport"
		Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExport.Size = New System.Drawing.Size(78, 32)
		Me.cmdExport.TabIndex = 3
		Me.cmdExport.Text = "Export"
		Me.cmdExport.UseVisualStyleBackColor = True
		Me.cmdPrint.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
		Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPrint.Location = New System.Drawing.Point(303, 355)
		Me.cmdPrint.Name = "cmdPrint"
		Me.cmdPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPrint.Size = New System.Drawing.Size(86, 32)
		Me.cmdPrint.TabIndex = 2
		Me.cmdPrint.Text = "Print"
		Me.cmdPrint.UseVisualStyleBackColor = True
		Me.List1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.ItemHeight = 16
		Me.List1.Location = New System.Drawing.Point(9, 7)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(381, 340)
		Me.List1.TabIndex = 1
		Me.cmdClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
		Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdClose.Location = New System.Drawing.Point(9, 355)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdClose.Size = New System.Drawing.Size(91, 32)
		Me.cmdClose.TabIndex = 0
		Me.cmdClose.Text = "Exit"
		Me.cmdClose.UseVisualStyleBackColor = True
		Me.AcceptButton = Me.cmdClose
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(401, 395)
		Me.Controls.Add(Me.cmdExport)
		Me.Controls.Add(Me.cmdPrint)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.cmdClose)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MaximizeBox = False
		Me.MinimumSize = New System.Drawing.Size(335, 429)
		Me.Name = "frmOutput"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Output Window"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
