<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetInput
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
	Public WithEvents cmd_Cancel As System.Windows.Forms.Button
	Public WithEvents cmd_Accept As System.Windows.Forms.Button
	Public WithEvents txtEntry As System.Windows.Forms.TextBox
	Public WithEvents lblMaxPrompt As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmd_Cancel = New System.Windows.Forms.Button()
        Me.cmd_Accept = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtEntry = New System.Windows.Forms.TextBox()
        Me.lblMaxPrompt = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Cancel
        '
        Me.cmd_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmd_Cancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Cancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Cancel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmd_Cancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_Cancel.Location = New System.Drawing.Point(12, 109)
        Me.cmd_Cancel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmd_Cancel.Name = "cmd_Cancel"
        Me.cmd_Cancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_Cancel.Size = New System.Drawing.Size(68, 38)
        Me.cmd_Cancel.TabIndex = 1
        Me.cmd_Cancel.TabStop = False
        Me.cmd_Cancel.Text = "Cancel"
        Me.cmd_Cancel.UseVisualStyleBackColor = True
        '
        'cmd_Accept
        '
        Me.cmd_Accept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_Accept.BackColor = System.Drawing.SystemColors.Control
        Me.cmd_Accept.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd_Accept.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmd_Accept.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd_Accept.Location = New System.Drawing.Point(314, 109)
        Me.cmd_Accept.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmd_Accept.Name = "cmd_Accept"
        Me.cmd_Accept.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd_Accept.Size = New System.Drawing.Size(72, 38)
        Me.cmd_Accept.TabIndex = 2
        Me.cmd_Accept.TabStop = False
        Me.cmd_Accept.Text = "OK"
        Me.cmd_Accept.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtEntry)
        Me.Frame1.Controls.Add(Me.lblMaxPrompt)
        Me.Frame1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(374, 92)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        '
        'txtEntry
        '
        Me.txtEntry.AcceptsReturn = True
        Me.txtEntry.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEntry.BackColor = System.Drawing.SystemColors.Window
        Me.txtEntry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEntry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEntry.Location = New System.Drawing.Point(8, 17)
        Me.txtEntry.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtEntry.MaxLength = 0
        Me.txtEntry.Name = "txtEntry"
        Me.txtEntry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEntry.Size = New System.Drawing.Size(359, 25)
        Me.txtEntry.TabIndex = 0
        '
        'lblMaxPrompt
        '
        Me.lblMaxPrompt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMaxPrompt.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxPrompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxPrompt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxPrompt.Location = New System.Drawing.Point(8, 48)
        Me.lblMaxPrompt.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMaxPrompt.Name = "lblMaxPrompt"
        Me.lblMaxPrompt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxPrompt.Size = New System.Drawing.Size(359, 35)
        Me.lblMaxPrompt.TabIndex = 4
        '
        'frmGetInput
        '
        Me.AcceptButton = Me.cmd_Accept
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmd_Cancel
        Me.ClientSize = New System.Drawing.Size(397, 152)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmd_Cancel)
        Me.Controls.Add(Me.cmd_Accept)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 28)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGetInput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Type your data and then press ENTER"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
