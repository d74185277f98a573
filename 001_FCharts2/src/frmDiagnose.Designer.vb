<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagnose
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
	Public WithEvents optDataFolder As System.Windows.Forms.RadioButton
	Public WithEvents cmdViewLog As System.Windows.Forms.Button
	Public WithEvents picStatus As System.Windows.Forms.PictureBox
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Public WithEvents cmdNext As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiagnose))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.optDataFolder = New System.Windows.Forms.RadioButton
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.cmdViewLog = New System.Windows.Forms.Button
		Me.picStatus = New System.Windows.Forms.PictureBox
		Me.cmdStop = New System.Windows.Forms.Button
		Me.cmdQuit = New System.Windows.Forms.Button
		Me.cmdNext = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.optMyDocs = New System.Windows.Forms.RadioButton
		Me.cmbDrive = New System.Windows.Forms.ComboBox
		CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.optDataFolder.BackColor = System.Drawing.SystemColors.Control
		Me.optDataFolder.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDataFolder.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDataFolder.Location = New System.Drawing.Point(24, 120)
		Me.optDataFolder.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.optDataFolder.Name = "optDataFolder"
		Me.optDataFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDataFolder.Size = New System.Drawing.Size(194, 30)
		Me.optDataFolder.TabIndex = 10
		Me.optDataFolder.Text = "Scan Current Data Folder"
		Me.ToolTip1.SetToolTip(Me.optDataFolder, "This is the recommended option")
		Me.optDataFolder.UseVisualStyleBackColor = True
		Me.Option2.BackColor = System.Drawing.SystemColors.Control
		Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(321, 120)
		Me.Option2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Option2.Name = "Option2"
		Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option2.Size = New System.Drawing.Size(131, 30)
		Me.Option2.TabIndex = 5
		Me.Option2.Text = "Scan entire drive:"
		Me.ToolTip1.SetToolTip(Me.Option2, "Use this option if you have installed FCharts to a non-standard folder.")
		Me.Option2.UseVisualStyleBackColor = True
		Me.Option1.BackColor = System.Drawing.SystemColors.Control
		Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.Location = New System.Drawing.Point(321, 80)
		Me.Option1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Option1.Name = "Option1"
		Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Option1.Size = New System.Drawing.Size(198, 30)
		Me.Option1.TabIndex = 4
		Me.Option1.Text = "Scan Program Files"
		Me.ToolTip1.SetToolTip(Me.Option1, "Scans your Program Files directory")
		Me.Option1.UseVisualStyleBackColor = True
		Me.cmdViewLog.BackColor = System.Drawing.SystemColors.Control
		Me.cmdViewLog.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdViewLog.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdViewLog.Location = New System.Drawing.Point(168, 255)
		Me.cmdViewLog.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdViewLog.Name = "cmdViewLog"
		Me.cmdViewLog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdViewLog.Size = New System.Drawing.Size(89, 48)
		Me.cmdViewLog.TabIndex = 9
		Me.cmdViewLog.Text = "View Log"
		Me.cmdViewLog.UseVisualStyleBackColor = True
		Me.picStatus.BackColor = System.Drawing.SystemColors.Control
		Me.picStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.picStatus.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picStatus.Location = New System.Drawing.Point(24, 208)
		Me.picStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.picStatus.Name = "picStatus"
		Me.picStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picStatus.Size = New System.Drawing.Size(530, 22)
		Me.picStatus.TabIndex = 8
		Me.picStatus.TabStop = False
		Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStop.Location = New System.Drawing.Point(311, 255)
		Me.cmdStop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdStop.Name = "cmdStop"
		Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStop.Size = New System.Drawing.Size(90, 48)
		Me.cmdStop.TabIndex = 6
		Me.cmdStop.Text = "Stop"
		Me.cmdStop.UseVisualStyleBackColor = True
		Me.cmdStop.Visible = False
		Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdQuit.Location = New System.Drawing.Point(23, 255)
		Me.cmdQuit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdQuit.Name = "cmdQuit"
		Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdQuit.Size = New System.Drawing.Size(90, 48)
		Me.cmdQuit.TabIndex = 3
		Me.cmdQuit.Text = "Quit"
		Me.cmdQuit.UseVisualStyleBackColor = True
		Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNext.Location = New System.Drawing.Point(467, 255)
		Me.cmdNext.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNext.Size = New System.Drawing.Size(90, 48)
		Me.cmdNext.TabIndex = 0
		Me.cmdNext.Text = "Scan"
		Me.cmdNext.UseVisualStyleBackColor = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(150, 165)
		Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(289, 41)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "After choosing an option, click Scan."
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(122, 20)
		Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(338, 42)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "This program will scan for FCharts installations. You can scan the selected folde" & _
			"r or an entire disk."
		Me.optMyDocs.BackColor = System.Drawing.SystemColors.Control
		Me.optMyDocs.Checked = True
		Me.optMyDocs.Cursor = System.Windows.Forms.Cursors.Default
		Me.optMyDocs.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optMyDocs.Location = New System.Drawing.Point(23, 80)
		Me.optMyDocs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.optMyDocs.Name = "optMyDocs"
		Me.optMyDocs.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optMyDocs.Size = New System.Drawing.Size(278, 30)
		Me.optMyDocs.TabIndex = 4
		Me.optMyDocs.TabStop = True
		Me.optMyDocs.Text = "RECOMMENDED: Scan default locations"
		Me.optMyDocs.UseVisualStyleBackColor = True
		Me.cmbDrive.FormattingEnabled = True
		Me.cmbDrive.Location = New System.Drawing.Point(457, 124)
		Me.cmbDrive.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmbDrive.Name = "cmbDrive"
		Me.cmbDrive.Size = New System.Drawing.Size(107, 25)
		Me.cmbDrive.TabIndex = 11
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(577, 316)
		Me.Controls.Add(Me.cmbDrive)
		Me.Controls.Add(Me.optDataFolder)
		Me.Controls.Add(Me.cmdViewLog)
		Me.Controls.Add(Me.picStatus)
		Me.Controls.Add(Me.cmdStop)
		Me.Controls.Add(Me.Option2)
		Me.Controls.Add(Me.optMyDocs)
		Me.Controls.Add(Me.Option1)
		Me.Controls.Add(Me.cmdQuit)
		Me.Controls.Add(Me.cmdNext)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 28)
		Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDiagnose"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "FCharts Diagnostic"
		CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents optMyDocs As System.Windows.Forms.RadioButton
	Friend WithEvents cmbDrive As System.Windows.Forms.ComboBox
#End Region 
End Class
