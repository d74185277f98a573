<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulaPresets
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents lstScans As System.Windows.Forms.ListBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblDesc As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lstScans = New System.Windows.Forms.ListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.SuspendLayout()
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 10!)
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(17, 401)
		Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 46)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
		Me.lstScans.BackColor = System.Drawing.SystemColors.Window
        Me.lstScans.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstScans.Font = New System.Drawing.Font("Segoe UI", 10!)
		Me.lstScans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstScans.ItemHeight = 17
		Me.lstScans.Location = New System.Drawing.Point(10, 13)
		Me.lstScans.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.lstScans.Name = "lstScans"
        Me.lstScans.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstScans.Size = New System.Drawing.Size(524, 259)
		Me.lstScans.TabIndex = 1
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Segoe UI", 10!)
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(456, 401)
		Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 46)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
		Me.lblDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblDesc.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDesc.Font = New System.Drawing.Font("Segoe UI", 10!)
		Me.lblDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDesc.Location = New System.Drawing.Point(13, 288)
		Me.lblDesc.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDesc.Size = New System.Drawing.Size(523, 94)
		Me.lblDesc.TabIndex = 3
		Me.lblDesc.Text = "Click a formula title to view the description. Click OK to use that formula in th" & _
		"e scanner"
		Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(542, 462)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(lstScans)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(lblDesc)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 10!)
        Me.Location = New System.Drawing.Point(5, 29)
		Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Name = "frmFormulaPresets"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Preset Scan Formulae"
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
