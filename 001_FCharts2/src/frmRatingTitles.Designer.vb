<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRatingTitles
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
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents txtRating3 As System.Windows.Forms.TextBox
	Public WithEvents txtRating2 As System.Windows.Forms.TextBox
	Public WithEvents txtRating1 As System.Windows.Forms.TextBox
	Public WithEvents txtRating0 As System.Windows.Forms.TextBox
	Public WithEvents lblRating3 As System.Windows.Forms.Label
	Public WithEvents lblRating2 As System.Windows.Forms.Label
	Public WithEvents lblRating1 As System.Windows.Forms.Label
	Public WithEvents lblRating0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdExit = New System.Windows.Forms.Button
		Me.cmdSave = New System.Windows.Forms.Button
		Me.txtRating3 = New System.Windows.Forms.TextBox
		Me.txtRating2 = New System.Windows.Forms.TextBox
		Me.txtRating1 = New System.Windows.Forms.TextBox
		Me.txtRating0 = New System.Windows.Forms.TextBox
		Me.lblRating3 = New System.Windows.Forms.Label
		Me.lblRating2 = New System.Windows.Forms.Label
		Me.lblRating1 = New System.Windows.Forms.Label
		Me.lblRating0 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Location = New System.Drawing.Point(166, 209)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHelp.Size = New System.Drawing.Size(72, 32)
		Me.cmdHelp.TabIndex = 5
		Me.cmdHelp.Text = "Help"
		Me.cmdHelp.UseVisualStyleBackColor = True
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(21, 209)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(102, 32)
		Me.cmdExit.TabIndex = 4
		Me.cmdExit.Text = "Exit"
		Me.cmdExit.UseVisualStyleBackColor = True
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(281, 209)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(102, 32)
		Me.cmdSave.TabIndex = 6
		Me.cmdSave.Text = "Save"
		Me.cmdSave.UseVisualStyleBackColor = True
		Me.txtRating3.AcceptsReturn = True
		Me.txtRating3.BackColor = System.Drawing.SystemColors.Window
		Me.txtRating3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRating3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRating3.Location = New System.Drawing.Point(156, 138)
		Me.txtRating3.MaxLength = 15
		Me.txtRating3.Name = "txtRating3"
		Me.txtRating3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRating3.Size = New System.Drawing.Size(118, 22)
		Me.txtRating3.TabIndex = 3
		Me.txtRating3.Text = "Rating"
		Me.txtRating2.AcceptsReturn = True
		Me.txtRating2.BackColor = System.Drawing.SystemColors.Window
		Me.txtRating2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRating2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRating2.Location = New System.Drawing.Point(156, 103)
		Me.txtRating2.MaxLength = 15
		Me.txtRating2.Name = "txtRating2"
		Me.txtRating2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRating2.Size = New System.Drawing.Size(118, 22)
		Me.txtRating2.TabIndex = 2
		Me.txtRating2.Text = "Rating"
		Me.txtRating1.AcceptsReturn = True
		Me.txtRating1.BackColor = System.Drawing.SystemColors.Window
		Me.txtRating1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRating1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRating1.Location = New System.Drawing.Point(156, 67)
		Me.txtRating1.MaxLength = 15
		Me.txtRating1.Name = "txtRating1"
		Me.txtRating1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRating1.Size = New System.Drawing.Size(118, 22)
		Me.txtRating1.TabIndex = 1
		Me.txtRating1.Text = "Rating"
		Me.txtRating0.AcceptsReturn = True
		Me.txtRating0.BackColor = System.Drawing.SystemColors.Window
		Me.txtRating0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRating0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRating0.Location = New System.Drawing.Point(156, 32)
		Me.txtRating0.MaxLength = 15
		Me.txtRating0.Name = "txtRating0"
		Me.txtRating0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRating0.Size = New System.Drawing.Size(118, 22)
		Me.txtRating0.TabIndex = 0
		Me.txtRating0.Text = "Rating"
		Me.lblRating3.BackColor = System.Drawing.SystemColors.Control
		Me.lblRating3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRating3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRating3.Location = New System.Drawing.Point(65, 141)
		Me.lblRating3.Name = "lblRating3"
		Me.lblRating3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRating3.Size = New System.Drawing.Size(85, 22)
		Me.lblRating3.TabIndex = 10
		Me.lblRating3.Text = "1"
		Me.lblRating3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblRating2.BackColor = System.Drawing.SystemColors.Control
		Me.lblRating2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRating2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRating2.Location = New System.Drawing.Point(65, 106)
		Me.lblRating2.Name = "lblRating2"
		Me.lblRating2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRating2.Size = New System.Drawing.Size(85, 22)
		Me.lblRating2.TabIndex = 9
		Me.lblRating2.Text = "1"
		Me.lblRating2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblRating1.BackColor = System.Drawing.SystemColors.Control
		Me.lblRating1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRating1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRating1.Location = New System.Drawing.Point(65, 70)
		Me.lblRating1.Name = "lblRating1"
		Me.lblRating1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRating1.Size = New System.Drawing.Size(85, 22)
		Me.lblRating1.TabIndex = 8
		Me.lblRating1.Text = "1"
		Me.lblRating1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblRating0.BackColor = System.Drawing.SystemColors.Control
		Me.lblRating0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRating0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRating0.Location = New System.Drawing.Point(65, 35)
		Me.lblRating0.Name = "lblRating0"
		Me.lblRating0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRating0.Size = New System.Drawing.Size(85, 22)
		Me.lblRating0.TabIndex = 7
		Me.lblRating0.Text = "0"
		Me.lblRating0.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8, 16)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(400, 253)
		Me.Controls.Add(cmdHelp)
		Me.Controls.Add(cmdExit)
		Me.Controls.Add(cmdSave)
		Me.Controls.Add(txtRating3)
		Me.Controls.Add(txtRating2)
		Me.Controls.Add(txtRating1)
		Me.Controls.Add(txtRating0)
		Me.Controls.Add(lblRating3)
		Me.Controls.Add(lblRating2)
		Me.Controls.Add(lblRating1)
		Me.Controls.Add(lblRating0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MaximizeBox = False
		Me.Name = "frmRatingTitles"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Rating Titles"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
