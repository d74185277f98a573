<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmExportIndicators
#Region "Windows Form Designer generated code "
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
	Public WithEvents cmbWatchlist As System.Windows.Forms.ComboBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Public WithEvents txtVariables As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblExportOnDate As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtVariables = New System.Windows.Forms.TextBox()
        Me.chkSingleFile = New System.Windows.Forms.CheckBox()
        Me.cmbWatchlist = New System.Windows.Forms.ComboBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblExportOnDate = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.optOnDate = New System.Windows.Forms.RadioButton()
        Me.optBetween = New System.Windows.Forms.RadioButton()
        Me.lblFirstDate = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLastDate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtVariables
        '
        Me.txtVariables.AcceptsReturn = True
        Me.txtVariables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtVariables.BackColor = System.Drawing.SystemColors.Window
        Me.txtVariables.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVariables.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVariables.Location = New System.Drawing.Point(20, 246)
        Me.txtVariables.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtVariables.MaxLength = 0
        Me.txtVariables.Multiline = True
        Me.txtVariables.Name = "txtVariables"
        Me.txtVariables.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVariables.Size = New System.Drawing.Size(496, 229)
        Me.txtVariables.TabIndex = 0
        Me.txtVariables.Text = "EMA1 EMA2 LSQR"
        Me.ToolTip1.SetToolTip(Me.txtVariables, "Paste variable names here. Unknown variables will be ignored. Put one or more spa" &
        "ces between variables: e.g. EMA1 EMA2 LSQR")
        '
        'chkSingleFile
        '
        Me.chkSingleFile.AutoSize = True
        Me.chkSingleFile.Location = New System.Drawing.Point(435, 127)
        Me.chkSingleFile.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkSingleFile.Name = "chkSingleFile"
        Me.chkSingleFile.Size = New System.Drawing.Size(78, 23)
        Me.chkSingleFile.TabIndex = 12
        Me.chkSingleFile.Text = "One File"
        Me.ToolTip1.SetToolTip(Me.chkSingleFile, "Save to single file. If unchecked, saves each date to a separate file.")
        Me.chkSingleFile.UseVisualStyleBackColor = True
        '
        'cmbWatchlist
        '
        Me.cmbWatchlist.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWatchlist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWatchlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWatchlist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWatchlist.Location = New System.Drawing.Point(120, 178)
        Me.cmbWatchlist.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbWatchlist.Name = "cmbWatchlist"
        Me.cmbWatchlist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWatchlist.Size = New System.Drawing.Size(126, 25)
        Me.cmbWatchlist.TabIndex = 7
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(20, 488)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(77, 46)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExport.Location = New System.Drawing.Point(435, 488)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExport.Size = New System.Drawing.Size(77, 46)
        Me.cmdExport.TabIndex = 1
        Me.cmdExport.Text = "Export"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(527, 58)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Generates an export file for all stocks, based on the given date. Set the date yo" &
    "u wish to export, paste the variable names required into the box below and click" &
    " 'Export'."
        '
        'lblExportOnDate
        '
        Me.lblExportOnDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblExportOnDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExportOnDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExportOnDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExportOnDate.Location = New System.Drawing.Point(120, 76)
        Me.lblExportOnDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblExportOnDate.Name = "lblExportOnDate"
        Me.lblExportOnDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExportOnDate.Size = New System.Drawing.Size(129, 30)
        Me.lblExportOnDate.TabIndex = 3
        Me.lblExportOnDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress, Me.tssStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 12, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(537, 35)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(175, 29)
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(25, 30)
        Me.tssStatus.Text = "   "
        '
        'optOnDate
        '
        Me.optOnDate.AutoSize = True
        Me.optOnDate.Checked = True
        Me.optOnDate.Location = New System.Drawing.Point(16, 80)
        Me.optOnDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optOnDate.Name = "optOnDate"
        Me.optOnDate.Size = New System.Drawing.Size(99, 23)
        Me.optOnDate.TabIndex = 9
        Me.optOnDate.TabStop = True
        Me.optOnDate.Text = "Single Date:"
        Me.optOnDate.UseVisualStyleBackColor = True
        '
        'optBetween
        '
        Me.optBetween.AutoSize = True
        Me.optBetween.Location = New System.Drawing.Point(37, 126)
        Me.optBetween.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optBetween.Name = "optBetween"
        Me.optBetween.Size = New System.Drawing.Size(79, 23)
        Me.optBetween.TabIndex = 10
        Me.optBetween.Text = "Between"
        Me.optBetween.UseVisualStyleBackColor = True
        '
        'lblFirstDate
        '
        Me.lblFirstDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblFirstDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFirstDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFirstDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFirstDate.Location = New System.Drawing.Point(120, 122)
        Me.lblFirstDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblFirstDate.Name = "lblFirstDate"
        Me.lblFirstDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFirstDate.Size = New System.Drawing.Size(129, 30)
        Me.lblFirstDate.TabIndex = 3
        Me.lblFirstDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(254, 128)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 19)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "and"
        '
        'lblLastDate
        '
        Me.lblLastDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblLastDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLastDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLastDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastDate.Location = New System.Drawing.Point(288, 122)
        Me.lblLastDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblLastDate.Name = "lblLastDate"
        Me.lblLastDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastDate.Size = New System.Drawing.Size(129, 30)
        Me.lblLastDate.TabIndex = 3
        Me.lblLastDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 182)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 19)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Watchlist:"
        '
        'frmExportIndicators
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(537, 575)
        Me.Controls.Add(Me.chkSingleFile)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.optBetween)
        Me.Controls.Add(Me.optOnDate)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmbWatchlist)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.txtVariables)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLastDate)
        Me.Controls.Add(Me.lblFirstDate)
        Me.Controls.Add(Me.lblExportOnDate)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Location = New System.Drawing.Point(5, 29)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmExportIndicators"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Indicator Export"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents optOnDate As System.Windows.Forms.RadioButton
    Friend WithEvents optBetween As System.Windows.Forms.RadioButton
    Public WithEvents lblFirstDate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblLastDate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkSingleFile As System.Windows.Forms.CheckBox
#End Region
End Class
