<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImportPSM
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents chkAfterDate As System.Windows.Forms.CheckBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents chkIntraday As System.Windows.Forms.CheckBox
	Public WithEvents chkEOD As System.Windows.Forms.CheckBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents cmdPSMPath As System.Windows.Forms.Button
	Public WithEvents txtPSMPath As System.Windows.Forms.TextBox
	Public WithEvents lblDate As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.chkAfterDate = New System.Windows.Forms.CheckBox()
		Me.Picture1 = New System.Windows.Forms.PictureBox()
		Me.chkIntraday = New System.Windows.Forms.CheckBox()
		Me.chkEOD = New System.Windows.Forms.CheckBox()
		Me.cmdExit = New System.Windows.Forms.Button()
		Me.cmdImport = New System.Windows.Forms.Button()
		Me.cmdPSMPath = New System.Windows.Forms.Button()
		Me.txtPSMPath = New System.Windows.Forms.TextBox()
		Me.lblDate = New System.Windows.Forms.Label()
		CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
		Me.SuspendLayout
		'
		'chkAfterDate
		'
		Me.chkAfterDate.BackColor = System.Drawing.SystemColors.Control
		Me.chkAfterDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAfterDate.Location = New System.Drawing.Point(90, 105)
		Me.chkAfterDate.Name = "chkAfterDate"
		Me.chkAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAfterDate.Size = New System.Drawing.Size(140, 24)
		Me.chkAfterDate.TabIndex = 7
		Me.chkAfterDate.Text = "Only after this date"
		Me.chkAfterDate.UseVisualStyleBackColor = true
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Control
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(64, 154)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(407, 28)
		Me.Picture1.TabIndex = 6
		'
		'chkIntraday
		'
		Me.chkIntraday.BackColor = System.Drawing.SystemColors.Control
		Me.chkIntraday.Checked = true
		Me.chkIntraday.Checked = true
		Me.chkIntraday.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIntraday.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIntraday.Location = New System.Drawing.Point(304, 105)
		Me.chkIntraday.Name = "chkIntraday"
		Me.chkIntraday.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIntraday.Size = New System.Drawing.Size(148, 24)
		Me.chkIntraday.TabIndex = 5
		Me.chkIntraday.Text = "Import Intraday"
		Me.chkIntraday.UseVisualStyleBackColor = true
		'
		'chkEOD
		'
		Me.chkEOD.BackColor = System.Drawing.SystemColors.Control
		Me.chkEOD.Checked = true
		Me.chkEOD.Checked = true
		Me.chkEOD.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEOD.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEOD.Location = New System.Drawing.Point(304, 75)
		Me.chkEOD.Name = "chkEOD"
		Me.chkEOD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEOD.Size = New System.Drawing.Size(144, 24)
		Me.chkEOD.TabIndex = 4
		Me.chkEOD.Text = "Import End of Day"
		Me.chkEOD.UseVisualStyleBackColor = true
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(34, 203)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(110, 35)
		Me.cmdExit.TabIndex = 3
		Me.cmdExit.Text = "Exit"
		Me.cmdExit.UseVisualStyleBackColor = true
		'
		'cmdImport
		'
		Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImport.Location = New System.Drawing.Point(394, 203)
		Me.cmdImport.Name = "cmdImport"
		Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdImport.Size = New System.Drawing.Size(110, 35)
		Me.cmdImport.TabIndex = 2
		Me.cmdImport.Text = "Import"
		Me.cmdImport.UseVisualStyleBackColor = true
		'
		'cmdPSMPath
		'
		Me.cmdPSMPath.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPSMPath.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPSMPath.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPSMPath.Location = New System.Drawing.Point(469, 34)
		Me.cmdPSMPath.Name = "cmdPSMPath"
		Me.cmdPSMPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPSMPath.Size = New System.Drawing.Size(43, 24)
		Me.cmdPSMPath.TabIndex = 1
		Me.cmdPSMPath.Text = ". . ."
		Me.cmdPSMPath.UseVisualStyleBackColor = true
		'
		'txtPSMPath
		'
		Me.txtPSMPath.AcceptsReturn = true
		Me.txtPSMPath.BackColor = System.Drawing.SystemColors.Window
		Me.txtPSMPath.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPSMPath.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPSMPath.Location = New System.Drawing.Point(19, 30)
		Me.txtPSMPath.MaxLength = 0
		Me.txtPSMPath.Name = "txtPSMPath"
		Me.txtPSMPath.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPSMPath.Size = New System.Drawing.Size(437, 28)
		Me.txtPSMPath.TabIndex = 0
		Me.txtPSMPath.Text = "C:\Program Files\PSM"
		'
		'lblDate
		'
		Me.lblDate.BackColor = System.Drawing.SystemColors.Window
		Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Location = New System.Drawing.Point(94, 75)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate.Size = New System.Drawing.Size(137, 24)
		Me.lblDate.TabIndex = 8
		Me.lblDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmImportPSM
		'
		Me.AcceptButton = Me.cmdImport
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdExit
		Me.ClientSize = New System.Drawing.Size(540, 247)
		Me.Controls.Add(Me.chkAfterDate)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.chkIntraday)
		Me.Controls.Add(Me.chkEOD)
		Me.Controls.Add(Me.cmdExit)
		Me.Controls.Add(Me.cmdImport)
		Me.Controls.Add(Me.cmdPSMPath)
		Me.Controls.Add(Me.txtPSMPath)
		Me.Controls.Add(Me.lblDate)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "frmImportPSM"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Import PSM"
		CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)

End Sub
#End Region
End Class
