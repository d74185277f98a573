<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportBodhi
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
<System.Diagnostics.DebuggerNonUserCode()> _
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
	Public WithEvents cmdPickPath As System.Windows.Forms.Button
	Public WithEvents txtBodhiPath As System.Windows.Forms.TextBox
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents cmbBodhiVersion As System.Windows.Forms.ComboBox
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents chkSplitConsolOnly As System.Windows.Forms.CheckBox
	Public WithEvents cmdImportFund As System.Windows.Forms.Button
	Public WithEvents cmdReverseEvent As System.Windows.Forms.Button
	Public WithEvents cmdApplyEvents As System.Windows.Forms.Button
	Public WithEvents List2 As System.Windows.Forms.ListBox
	Public WithEvents chkLog As System.Windows.Forms.CheckBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents txtTicker As System.Windows.Forms.TextBox
	Public WithEvents chkOnlyThisTicker As System.Windows.Forms.CheckBox
	Public WithEvents chkAfterDate As System.Windows.Forms.CheckBox
	Public WithEvents lblDate As System.Windows.Forms.Label
	Public WithEvents lblStatus As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdImport As System.Windows.Forms.Button
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Label2_3 As System.Windows.Forms.Label
	Public WithEvents _Label2_2 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents lblTellThem2 As System.Windows.Forms.Label
	Public WithEvents lblTellThem1 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtBodhiPath = New System.Windows.Forms.TextBox()
        Me.cmdApplyEvents = New System.Windows.Forms.Button()
        Me.cmdPickPath = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmbBodhiVersion = New System.Windows.Forms.ComboBox()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.chkSplitConsolOnly = New System.Windows.Forms.CheckBox()
        Me.cmdImportFund = New System.Windows.Forms.Button()
        Me.cmdReverseEvent = New System.Windows.Forms.Button()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.chkLog = New System.Windows.Forms.CheckBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtTicker = New System.Windows.Forms.TextBox()
        Me.chkOnlyThisTicker = New System.Windows.Forms.CheckBox()
        Me.chkAfterDate = New System.Windows.Forms.CheckBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._Label2_3 = New System.Windows.Forms.Label()
        Me._Label2_2 = New System.Windows.Forms.Label()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me._Label2_0 = New System.Windows.Forms.Label()
        Me.lblTellThem2 = New System.Windows.Forms.Label()
        Me.lblTellThem1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtBodhiPath
        '
        Me.txtBodhiPath.AcceptsReturn = True
        Me.txtBodhiPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtBodhiPath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBodhiPath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBodhiPath.Location = New System.Drawing.Point(119, 174)
        Me.txtBodhiPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtBodhiPath.MaxLength = 0
        Me.txtBodhiPath.Name = "txtBodhiPath"
        Me.txtBodhiPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBodhiPath.Size = New System.Drawing.Size(173, 25)
        Me.txtBodhiPath.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.txtBodhiPath, "Manually override the Bodhi database path. (Usually you'd leave this blank!)")
        '
        'cmdApplyEvents
        '
        Me.cmdApplyEvents.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApplyEvents.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApplyEvents.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApplyEvents.Location = New System.Drawing.Point(656, 372)
        Me.cmdApplyEvents.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdApplyEvents.Name = "cmdApplyEvents"
        Me.cmdApplyEvents.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApplyEvents.Size = New System.Drawing.Size(115, 61)
        Me.cmdApplyEvents.TabIndex = 12
        Me.cmdApplyEvents.Text = "Apply Selected"
        Me.ToolTip1.SetToolTip(Me.cmdApplyEvents, "Values in the list may be rounded for display purposes")
        Me.cmdApplyEvents.UseVisualStyleBackColor = True
        '
        'cmdPickPath
        '
        Me.cmdPickPath.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPickPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickPath.Location = New System.Drawing.Point(297, 174)
        Me.cmdPickPath.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdPickPath.Name = "cmdPickPath"
        Me.cmdPickPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickPath.Size = New System.Drawing.Size(49, 26)
        Me.cmdPickPath.TabIndex = 27
        Me.cmdPickPath.Text = ". ."
        Me.cmdPickPath.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Enabled = False
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(275, 276)
        Me.cmdStop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(71, 34)
        Me.cmdStop.TabIndex = 24
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmbBodhiVersion
        '
        Me.cmbBodhiVersion.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBodhiVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBodhiVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBodhiVersion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBodhiVersion.Location = New System.Drawing.Point(204, 13)
        Me.cmbBodhiVersion.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbBodhiVersion.Name = "cmbBodhiVersion"
        Me.cmbBodhiVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBodhiVersion.Size = New System.Drawing.Size(123, 25)
        Me.cmbBodhiVersion.TabIndex = 23
        Me.cmbBodhiVersion.Visible = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(297, 372)
        Me.cmdHelp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(50, 66)
        Me.cmdHelp.TabIndex = 22
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'chkSplitConsolOnly
        '
        Me.chkSplitConsolOnly.BackColor = System.Drawing.SystemColors.Control
        Me.chkSplitConsolOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSplitConsolOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSplitConsolOnly.Location = New System.Drawing.Point(494, 392)
        Me.chkSplitConsolOnly.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkSplitConsolOnly.Name = "chkSplitConsolOnly"
        Me.chkSplitConsolOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSplitConsolOnly.Size = New System.Drawing.Size(158, 29)
        Me.chkSplitConsolOnly.TabIndex = 21
        Me.chkSplitConsolOnly.Text = "Splits/Consol only"
        Me.chkSplitConsolOnly.UseVisualStyleBackColor = True
        '
        'cmdImportFund
        '
        Me.cmdImportFund.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportFund.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportFund.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportFund.Location = New System.Drawing.Point(75, 371)
        Me.cmdImportFund.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdImportFund.Name = "cmdImportFund"
        Me.cmdImportFund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportFund.Size = New System.Drawing.Size(107, 67)
        Me.cmdImportFund.TabIndex = 20
        Me.cmdImportFund.Text = "Import Fundamentals"
        Me.cmdImportFund.UseVisualStyleBackColor = True
        '
        'cmdReverseEvent
        '
        Me.cmdReverseEvent.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReverseEvent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReverseEvent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReverseEvent.Location = New System.Drawing.Point(355, 371)
        Me.cmdReverseEvent.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdReverseEvent.Name = "cmdReverseEvent"
        Me.cmdReverseEvent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReverseEvent.Size = New System.Drawing.Size(115, 67)
        Me.cmdReverseEvent.TabIndex = 13
        Me.cmdReverseEvent.Text = "Reverse Selected"
        Me.cmdReverseEvent.UseVisualStyleBackColor = True
        '
        'List2
        '
        Me.List2.BackColor = System.Drawing.SystemColors.Window
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2.ItemHeight = 17
        Me.List2.Location = New System.Drawing.Point(350, 37)
        Me.List2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.List2.Name = "List2"
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List2.Size = New System.Drawing.Size(436, 293)
        Me.List2.Sorted = True
        Me.List2.TabIndex = 10
        '
        'chkLog
        '
        Me.chkLog.BackColor = System.Drawing.SystemColors.Control
        Me.chkLog.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLog.Location = New System.Drawing.Point(204, 372)
        Me.chkLog.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLog.Size = New System.Drawing.Size(81, 67)
        Me.chkLog.TabIndex = 7
        Me.chkLog.Text = "Enable Log"
        Me.chkLog.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(9, 371)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(50, 67)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtTicker)
        Me.Frame1.Controls.Add(Me.chkOnlyThisTicker)
        Me.Frame1.Controls.Add(Me.chkAfterDate)
        Me.Frame1.Controls.Add(Me.lblDate)
        Me.Frame1.Controls.Add(Me.lblStatus)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 209)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(264, 103)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'txtTicker
        '
        Me.txtTicker.AcceptsReturn = True
        Me.txtTicker.BackColor = System.Drawing.SystemColors.Window
        Me.txtTicker.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTicker.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTicker.Location = New System.Drawing.Point(172, 64)
        Me.txtTicker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtTicker.MaxLength = 0
        Me.txtTicker.Name = "txtTicker"
        Me.txtTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTicker.Size = New System.Drawing.Size(90, 25)
        Me.txtTicker.TabIndex = 19
        Me.txtTicker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkOnlyThisTicker
        '
        Me.chkOnlyThisTicker.BackColor = System.Drawing.SystemColors.Control
        Me.chkOnlyThisTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOnlyThisTicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOnlyThisTicker.Location = New System.Drawing.Point(17, 64)
        Me.chkOnlyThisTicker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkOnlyThisTicker.Name = "chkOnlyThisTicker"
        Me.chkOnlyThisTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOnlyThisTicker.Size = New System.Drawing.Size(128, 29)
        Me.chkOnlyThisTicker.TabIndex = 18
        Me.chkOnlyThisTicker.Text = "Only this ticker:"
        Me.chkOnlyThisTicker.UseVisualStyleBackColor = False
        '
        'chkAfterDate
        '
        Me.chkAfterDate.BackColor = System.Drawing.SystemColors.Control
        Me.chkAfterDate.Checked = True
        Me.chkAfterDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAfterDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAfterDate.Location = New System.Drawing.Point(17, 16)
        Me.chkAfterDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkAfterDate.Name = "chkAfterDate"
        Me.chkAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAfterDate.Size = New System.Drawing.Size(146, 48)
        Me.chkAfterDate.TabIndex = 4
        Me.chkAfterDate.Text = "Only import data newer than:"
        Me.chkAfterDate.UseVisualStyleBackColor = False
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate.Location = New System.Drawing.Point(172, 24)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(89, 29)
        Me.lblDate.TabIndex = 5
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(6, 21)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(255, 29)
        Me.lblStatus.TabIndex = 14
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblStatus.Visible = False
        '
        'cmdImport
        '
        Me.cmdImport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImport.Location = New System.Drawing.Point(275, 212)
        Me.cmdImport.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImport.Size = New System.Drawing.Size(72, 61)
        Me.cmdImport.TabIndex = 1
        Me.cmdImport.Text = "Import Prices"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.ItemHeight = 17
        Me.List1.Location = New System.Drawing.Point(9, 44)
        Me.List1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(317, 106)
        Me.List1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(2, 177)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(113, 18)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Manual Import:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label2_3
        '
        Me._Label2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_3.Location = New System.Drawing.Point(433, 16)
        Me._Label2_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label2_3.Name = "_Label2_3"
        Me._Label2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_3.Size = New System.Drawing.Size(54, 18)
        Me._Label2_3.TabIndex = 17
        Me._Label2_3.Text = "Ticker"
        '
        '_Label2_2
        '
        Me._Label2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_2.Location = New System.Drawing.Point(350, 16)
        Me._Label2_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label2_2.Name = "_Label2_2"
        Me._Label2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_2.Size = New System.Drawing.Size(50, 18)
        Me._Label2_2.TabIndex = 16
        Me._Label2_2.Text = "Date"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(499, 16)
        Me._Label2_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(45, 18)
        Me._Label2_1.TabIndex = 15
        Me._Label2_1.Text = "Done (*)"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_0.Location = New System.Drawing.Point(551, 16)
        Me._Label2_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(60, 18)
        Me._Label2_0.TabIndex = 11
        Me._Label2_0.Text = "Event"
        '
        'lblTellThem2
        '
        Me.lblTellThem2.BackColor = System.Drawing.SystemColors.Control
        Me.lblTellThem2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTellThem2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTellThem2.Location = New System.Drawing.Point(9, 324)
        Me.lblTellThem2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTellThem2.Name = "lblTellThem2"
        Me.lblTellThem2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTellThem2.Size = New System.Drawing.Size(303, 24)
        Me.lblTellThem2.TabIndex = 9
        Me.lblTellThem2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblTellThem1
        '
        Me.lblTellThem1.BackColor = System.Drawing.SystemColors.Control
        Me.lblTellThem1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTellThem1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTellThem1.Location = New System.Drawing.Point(9, 324)
        Me.lblTellThem1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTellThem1.Name = "lblTellThem1"
        Me.lblTellThem1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTellThem1.Size = New System.Drawing.Size(303, 24)
        Me.lblTellThem1.TabIndex = 8
        Me.lblTellThem1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(170, 18)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select your database:"
        '
        'frmImportBodhi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(800, 445)
        Me.Controls.Add(Me.cmdPickPath)
        Me.Controls.Add(Me.txtBodhiPath)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmbBodhiVersion)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.chkSplitConsolOnly)
        Me.Controls.Add(Me.cmdImportFund)
        Me.Controls.Add(Me.cmdReverseEvent)
        Me.Controls.Add(Me.cmdApplyEvents)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.chkLog)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._Label2_3)
        Me.Controls.Add(Me._Label2_2)
        Me.Controls.Add(Me._Label2_1)
        Me.Controls.Add(Me._Label2_0)
        Me.Controls.Add(Me.lblTellThem2)
        Me.Controls.Add(Me.lblTellThem1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 28)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportBodhi"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bodhi Freeway Import  (www.justdata.com.au)"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
