Partial Class frmScanner
	Inherits System.Windows.Forms.Form

	Public WithEvents cmdUse1 As System.Windows.Forms.Button
	Public WithEvents cmdUse3 As System.Windows.Forms.Button
	Public WithEvents txtFormula0 As System.Windows.Forms.TextBox
	Public WithEvents _lblFormulaNumber_0 As System.Windows.Forms.Label
	Public WithEvents cmdPicker2 As System.Windows.Forms.Button
	Public WithEvents cmdUseSaved2 As System.Windows.Forms.Button
	Public WithEvents cmdUse2 As System.Windows.Forms.Button
	Public WithEvents txtFormula1 As System.Windows.Forms.TextBox
	Public WithEvents cmdUse4 As System.Windows.Forms.Button
	Public WithEvents _lblFormulaNumber_1 As System.Windows.Forms.Label
	Public WithEvents lblWait As System.Windows.Forms.Label
	Public WithEvents lblSell As System.Windows.Forms.Label
	Public WithEvents lblHold As System.Windows.Forms.Label
	Public WithEvents lblBuy As System.Windows.Forms.Label
	Public WithEvents lblWaitTitle As System.Windows.Forms.Label
	Public WithEvents lblHoldTitle As System.Windows.Forms.Label
	Public WithEvents lblSellTitle As System.Windows.Forms.Label
	Public WithEvents lblBuyTitle As System.Windows.Forms.Label
	Public WithEvents fraProgress As System.Windows.Forms.GroupBox
	Public WithEvents cmbFreq As System.Windows.Forms.ComboBox
	Public WithEvents txtLongestCode As System.Windows.Forms.TextBox
	Public WithEvents txtShortestCode As System.Windows.Forms.TextBox
	Public WithEvents lblScanPeriods As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents cmdRego As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents frameSE As System.Windows.Forms.GroupBox
	Public WithEvents lblNotify As System.Windows.Forms.Label
	Public WithEvents lblStatus As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.cmdStartScanning = New System.Windows.Forms.Button
		Me.cmdListView = New System.Windows.Forms.Button
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdExit = New System.Windows.Forms.Button
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPageScanSettings = New System.Windows.Forms.TabPage
		Me.TabPageWL = New System.Windows.Forms.TabPage
		Me.TabPageFilter = New System.Windows.Forms.TabPage
		Me.TabPageResults = New System.Windows.Forms.TabPage
		Me.TabPageSE = New System.Windows.Forms.TabPage
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
		Me._lblFormulaNumber_0 = New System.Windows.Forms.Label
		Me.txtFormula0 = New System.Windows.Forms.TextBox
		Me._lblFormulaNumber_1 = New System.Windows.Forms.Label
		Me.txtFormula1 = New System.Windows.Forms.TextBox
		Me.cmdUse1 = New System.Windows.Forms.Button
		Me.cmdUse3 = New System.Windows.Forms.Button
		Me.cmdPicker1 = New System.Windows.Forms.Button
		Me.cmdUseSaved1 = New System.Windows.Forms.Button
		Me.cmdUse2 = New System.Windows.Forms.Button
		Me.cmdUse4 = New System.Windows.Forms.Button
		Me.cmdPicker2 = New System.Windows.Forms.Button
		Me.cmdUseSaved2 = New System.Windows.Forms.Button
		Me.chkLastDayOnly = New System.Windows.Forms.CheckBox
		Me.Label22 = New System.Windows.Forms.Label
		Me.cmbFreq = New System.Windows.Forms.ComboBox
		Me.lblScanPeriods = New System.Windows.Forms.Label
		Me.cmbSpan = New System.Windows.Forms.ComboBox
		Me.cmdSelectPreset = New System.Windows.Forms.Button
		Me.cmdResetToDefaults = New System.Windows.Forms.Button
		Me.ListWatch = New System.Windows.Forms.CheckedListBox
		Me.cmdSelectAllWatch = New System.Windows.Forms.Button
		Me.cmdClearAllWatch = New System.Windows.Forms.Button
		Me.chkDateCutoff = New System.Windows.Forms.CheckBox
		Me.lblDateCutoff = New System.Windows.Forms.Label
		Me.chkTradedInPastX = New System.Windows.Forms.CheckBox
		Me.txtTradedInDays = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtShortestCode = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtLongestCode = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.txtBigLimit = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.txtMedLimit = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.txtSmallLimit = New System.Windows.Forms.TextBox
		Me.cmdDefaults = New System.Windows.Forms.Button
		Me.chkSaveIndicators = New System.Windows.Forms.CheckBox
		Me.chkSimplifiedRatings = New System.Windows.Forms.CheckBox
		Me.fraProgress = New System.Windows.Forms.GroupBox
		Me.lblBuy = New System.Windows.Forms.Label
		Me.lblBuyTitle = New System.Windows.Forms.Label
		Me.lblSell = New System.Windows.Forms.Label
		Me.lblSellTitle = New System.Windows.Forms.Label
		Me.lblHold = New System.Windows.Forms.Label
		Me.lblHoldTitle = New System.Windows.Forms.Label
		Me.lblWait = New System.Windows.Forms.Label
		Me.lblWaitTitle = New System.Windows.Forms.Label
		Me.lblProgress = New System.Windows.Forms.Label
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.TreeView1 = New System.Windows.Forms.TreeView
		Me.lblNotify = New System.Windows.Forms.Label
		Me.lblStatus = New System.Windows.Forms.Label
		Me.frameSE = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.cmdRego = New System.Windows.Forms.Button
		Me.Panel1.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.Size = New System.Drawing.Size(720, 48)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.TabIndex = 0
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
		'
		'cmdStartScanning
		'
		Me.cmdStartScanning.Location = New System.Drawing.Point(8, 8)
		Me.cmdStartScanning.Size = New System.Drawing.Size(140, 32)
		Me.cmdStartScanning.Name = "cmdStartScanning"
		Me.cmdStartScanning.TabIndex = 0
		Me.cmdStartScanning.Text = "Start Scanning"
		Me.cmdStartScanning.UseVisualStyleBackColor = True
		'
		'cmdListView
		'
		Me.cmdListView.Location = New System.Drawing.Point(156, 8)
		Me.cmdListView.Size = New System.Drawing.Size(120, 32)
		Me.cmdListView.Name = "cmdListView"
		Me.cmdListView.TabIndex = 1
		Me.cmdListView.Text = "List View"
		Me.cmdListView.UseVisualStyleBackColor = True
		'
		'cmdHelp
		'
		Me.cmdHelp.Location = New System.Drawing.Point(284, 8)
		Me.cmdHelp.Size = New System.Drawing.Size(80, 32)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.TabIndex = 2
		Me.cmdHelp.Text = "Help"
		Me.cmdHelp.UseVisualStyleBackColor = True
		'
		'cmdExit
		'
		Me.cmdExit.Location = New System.Drawing.Point(372, 8)
		Me.cmdExit.Size = New System.Drawing.Size(120, 32)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.TabIndex = 3
		Me.cmdExit.Text = "Exit"
		Me.cmdExit.UseVisualStyleBackColor = True
		'
		'TabControl1
		'
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.TabIndex = 1
		Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
		'
		'TabPageScanSettings
		'
		Me.TabPageScanSettings.Name = "TabPageScanSettings"
		Me.TabPageScanSettings.TabIndex = 1
		Me.TabPageScanSettings.Text = "Scan Settings"
		Me.TabPageScanSettings.UseVisualStyleBackColor = True
		'
		'TabPageWL
		'
		Me.TabPageWL.Name = "TabPageWL"
		Me.TabPageWL.TabIndex = 2
		Me.TabPageWL.Text = "Watchlists"
		Me.TabPageWL.UseVisualStyleBackColor = True
		'
		'TabPageFilter
		'
		Me.TabPageFilter.Name = "TabPageFilter"
		Me.TabPageFilter.TabIndex = 3
		Me.TabPageFilter.Text = "Filters"
		Me.TabPageFilter.UseVisualStyleBackColor = True
		'
		'TabPageResults
		'
		Me.TabPageResults.Name = "TabPageResults"
		Me.TabPageResults.TabIndex = 0
		Me.TabPageResults.Text = "Results"
		Me.TabPageResults.UseVisualStyleBackColor = True
		'
		'TabPageSE
		'
		Me.TabPageSE.Name = "TabPageSE"
		Me.TabPageSE.TabIndex = 4
		Me.TabPageSE.Text = "FCharts SE"
		Me.TabPageSE.UseVisualStyleBackColor = True
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Location = New System.Drawing.Point(6, 6)
		Me.SplitContainer1.Size = New System.Drawing.Size(700, 300)
		Me.SplitContainer1.Name = "SplitContainer1"
		Me.SplitContainer1.TabIndex = 0
		Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
		Me.SplitContainer1.SplitterDistance = 148
		'
		'_lblFormulaNumber_0
		'
		Me._lblFormulaNumber_0.Location = New System.Drawing.Point(4, 4)
		Me._lblFormulaNumber_0.Size = New System.Drawing.Size(300, 20)
		Me._lblFormulaNumber_0.Name = "_lblFormulaNumber_0"
		Me._lblFormulaNumber_0.TabIndex = 0
		Me._lblFormulaNumber_0.Text = "Condition 1 (entry formula):"
		'
		'txtFormula0
		'
		Me.txtFormula0.Location = New System.Drawing.Point(4, 26)
		Me.txtFormula0.Size = New System.Drawing.Size(692, 64)
		Me.txtFormula0.Name = "txtFormula0"
		Me.txtFormula0.TabIndex = 1
		Me.txtFormula0.Multiline = True
		Me.txtFormula0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		'
		'_lblFormulaNumber_1
		'
		Me._lblFormulaNumber_1.Location = New System.Drawing.Point(4, 4)
		Me._lblFormulaNumber_1.Size = New System.Drawing.Size(300, 20)
		Me._lblFormulaNumber_1.Name = "_lblFormulaNumber_1"
		Me._lblFormulaNumber_1.TabIndex = 0
		Me._lblFormulaNumber_1.Text = "Condition 2 (exit formula):"
		'
		'txtFormula1
		'
		Me.txtFormula1.Location = New System.Drawing.Point(4, 26)
		Me.txtFormula1.Size = New System.Drawing.Size(692, 64)
		Me.txtFormula1.Name = "txtFormula1"
		Me.txtFormula1.TabIndex = 1
		Me.txtFormula1.Multiline = True
		Me.txtFormula1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		'
		'cmdUse1
		'
		Me.cmdUse1.Location = New System.Drawing.Point(4, 96)
		Me.cmdUse1.Size = New System.Drawing.Size(150, 30)
		Me.cmdUse1.Name = "cmdUse1"
		Me.cmdUse1.TabIndex = 2
		Me.cmdUse1.Text = "Use chart formula 1"
		Me.cmdUse1.UseVisualStyleBackColor = True
		'
		'cmdUse3
		'
		Me.cmdUse3.Location = New System.Drawing.Point(160, 96)
		Me.cmdUse3.Size = New System.Drawing.Size(150, 30)
		Me.cmdUse3.Name = "cmdUse3"
		Me.cmdUse3.TabIndex = 3
		Me.cmdUse3.Text = "Use chart formula 3"
		Me.cmdUse3.UseVisualStyleBackColor = True
		'
		'cmdPicker1
		'
		Me.cmdPicker1.Location = New System.Drawing.Point(316, 96)
		Me.cmdPicker1.Size = New System.Drawing.Size(150, 30)
		Me.cmdPicker1.Name = "cmdPicker1"
		Me.cmdPicker1.TabIndex = 4
		Me.cmdPicker1.Text = "Pick a saved formula"
		Me.cmdPicker1.UseVisualStyleBackColor = True
		'
		'cmdUseSaved1
		'
		Me.cmdUseSaved1.Location = New System.Drawing.Point(472, 96)
		Me.cmdUseSaved1.Size = New System.Drawing.Size(150, 30)
		Me.cmdUseSaved1.Name = "cmdUseSaved1"
		Me.cmdUseSaved1.TabIndex = 5
		Me.cmdUseSaved1.Text = "Use saved scan formula"
		Me.cmdUseSaved1.UseVisualStyleBackColor = True
		'
		'cmdUse2
		'
		Me.cmdUse2.Location = New System.Drawing.Point(4, 96)
		Me.cmdUse2.Size = New System.Drawing.Size(150, 30)
		Me.cmdUse2.Name = "cmdUse2"
		Me.cmdUse2.TabIndex = 2
		Me.cmdUse2.Text = "Use chart formula 2"
		Me.cmdUse2.UseVisualStyleBackColor = True
		'
		'cmdUse4
		'
		Me.cmdUse4.Location = New System.Drawing.Point(160, 96)
		Me.cmdUse4.Size = New System.Drawing.Size(150, 30)
		Me.cmdUse4.Name = "cmdUse4"
		Me.cmdUse4.TabIndex = 3
		Me.cmdUse4.Text = "Use chart formula 4"
		Me.cmdUse4.UseVisualStyleBackColor = True
		'
		'cmdPicker2
		'
		Me.cmdPicker2.Location = New System.Drawing.Point(316, 96)
		Me.cmdPicker2.Size = New System.Drawing.Size(150, 30)
		Me.cmdPicker2.Name = "cmdPicker2"
		Me.cmdPicker2.TabIndex = 4
		Me.cmdPicker2.Text = "Pick a saved formula"
		Me.cmdPicker2.UseVisualStyleBackColor = True
		'
		'cmdUseSaved2
		'
		Me.cmdUseSaved2.Location = New System.Drawing.Point(472, 96)
		Me.cmdUseSaved2.Size = New System.Drawing.Size(150, 30)
		Me.cmdUseSaved2.Name = "cmdUseSaved2"
		Me.cmdUseSaved2.TabIndex = 5
		Me.cmdUseSaved2.Text = "Use saved scan formula"
		Me.cmdUseSaved2.UseVisualStyleBackColor = True
		'
		'chkLastDayOnly
		'
		Me.chkLastDayOnly.Location = New System.Drawing.Point(6, 312)
		Me.chkLastDayOnly.Size = New System.Drawing.Size(420, 24)
		Me.chkLastDayOnly.Name = "chkLastDayOnly"
		Me.chkLastDayOnly.TabIndex = 1
		Me.chkLastDayOnly.Text = "Only scan the most recent price bar (ignore condition 2)"
		'
		'Label22
		'
		Me.Label22.Location = New System.Drawing.Point(6, 346)
		Me.Label22.Size = New System.Drawing.Size(70, 20)
		Me.Label22.Name = "Label22"
		Me.Label22.TabIndex = 2
		Me.Label22.Text = "Prices:"
		'
		'cmbFreq
		'
		Me.cmbFreq.Location = New System.Drawing.Point(80, 342)
		Me.cmbFreq.Size = New System.Drawing.Size(160, 25)
		Me.cmbFreq.Name = "cmbFreq"
		Me.cmbFreq.TabIndex = 3
		Me.cmbFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		'
		'lblScanPeriods
		'
		Me.lblScanPeriods.Location = New System.Drawing.Point(256, 346)
		Me.lblScanPeriods.Size = New System.Drawing.Size(70, 20)
		Me.lblScanPeriods.Name = "lblScanPeriods"
		Me.lblScanPeriods.TabIndex = 4
		Me.lblScanPeriods.Text = "Span:"
		'
		'cmbSpan
		'
		Me.cmbSpan.Location = New System.Drawing.Point(330, 342)
		Me.cmbSpan.Size = New System.Drawing.Size(160, 25)
		Me.cmbSpan.Name = "cmbSpan"
		Me.cmbSpan.TabIndex = 5
		Me.cmbSpan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		'
		'cmdSelectPreset
		'
		Me.cmdSelectPreset.Location = New System.Drawing.Point(6, 378)
		Me.cmdSelectPreset.Size = New System.Drawing.Size(180, 32)
		Me.cmdSelectPreset.Name = "cmdSelectPreset"
		Me.cmdSelectPreset.TabIndex = 6
		Me.cmdSelectPreset.Text = "Select a preset scan"
		Me.cmdSelectPreset.UseVisualStyleBackColor = True
		'
		'cmdResetToDefaults
		'
		Me.cmdResetToDefaults.Location = New System.Drawing.Point(194, 378)
		Me.cmdResetToDefaults.Size = New System.Drawing.Size(180, 32)
		Me.cmdResetToDefaults.Name = "cmdResetToDefaults"
		Me.cmdResetToDefaults.TabIndex = 7
		Me.cmdResetToDefaults.Text = "Reset to defaults"
		Me.cmdResetToDefaults.UseVisualStyleBackColor = True
		'
		'ListWatch
		'
		Me.ListWatch.Location = New System.Drawing.Point(6, 6)
		Me.ListWatch.Size = New System.Drawing.Size(400, 360)
		Me.ListWatch.Name = "ListWatch"
		Me.ListWatch.TabIndex = 0
		Me.ListWatch.CheckOnClick = True
		'
		'cmdSelectAllWatch
		'
		Me.cmdSelectAllWatch.Location = New System.Drawing.Point(414, 6)
		Me.cmdSelectAllWatch.Size = New System.Drawing.Size(120, 32)
		Me.cmdSelectAllWatch.Name = "cmdSelectAllWatch"
		Me.cmdSelectAllWatch.TabIndex = 1
		Me.cmdSelectAllWatch.Text = "Select all"
		Me.cmdSelectAllWatch.UseVisualStyleBackColor = True
		'
		'cmdClearAllWatch
		'
		Me.cmdClearAllWatch.Location = New System.Drawing.Point(414, 44)
		Me.cmdClearAllWatch.Size = New System.Drawing.Size(120, 32)
		Me.cmdClearAllWatch.Name = "cmdClearAllWatch"
		Me.cmdClearAllWatch.TabIndex = 2
		Me.cmdClearAllWatch.Text = "Clear all"
		Me.cmdClearAllWatch.UseVisualStyleBackColor = True
		'
		'chkDateCutoff
		'
		Me.chkDateCutoff.Location = New System.Drawing.Point(6, 10)
		Me.chkDateCutoff.Size = New System.Drawing.Size(260, 24)
		Me.chkDateCutoff.Name = "chkDateCutoff"
		Me.chkDateCutoff.TabIndex = 0
		Me.chkDateCutoff.Text = "Only scan stocks traded after"
		'
		'lblDateCutoff
		'
		Me.lblDateCutoff.Location = New System.Drawing.Point(270, 12)
		Me.lblDateCutoff.Size = New System.Drawing.Size(120, 22)
		Me.lblDateCutoff.Name = "lblDateCutoff"
		Me.lblDateCutoff.TabIndex = 1
		Me.lblDateCutoff.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		'
		'chkTradedInPastX
		'
		Me.chkTradedInPastX.Location = New System.Drawing.Point(6, 42)
		Me.chkTradedInPastX.Size = New System.Drawing.Size(260, 24)
		Me.chkTradedInPastX.Name = "chkTradedInPastX"
		Me.chkTradedInPastX.TabIndex = 2
		Me.chkTradedInPastX.Text = "Only scan stocks traded in the past"
		'
		'txtTradedInDays
		'
		Me.txtTradedInDays.Location = New System.Drawing.Point(270, 42)
		Me.txtTradedInDays.Size = New System.Drawing.Size(60, 25)
		Me.txtTradedInDays.Name = "txtTradedInDays"
		Me.txtTradedInDays.TabIndex = 3
		'
		'Label7
		'
		Me.Label7.Location = New System.Drawing.Point(336, 45)
		Me.Label7.Size = New System.Drawing.Size(60, 20)
		Me.Label7.Name = "Label7"
		Me.Label7.TabIndex = 4
		Me.Label7.Text = "days"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(6, 82)
		Me.Label1.Size = New System.Drawing.Size(200, 20)
		Me.Label1.Name = "Label1"
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Shortest ticker to scan:"
		'
		'txtShortestCode
		'
		Me.txtShortestCode.Location = New System.Drawing.Point(210, 79)
		Me.txtShortestCode.Size = New System.Drawing.Size(60, 25)
		Me.txtShortestCode.Name = "txtShortestCode"
		Me.txtShortestCode.TabIndex = 6
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(6, 112)
		Me.Label2.Size = New System.Drawing.Size(200, 20)
		Me.Label2.Name = "Label2"
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Longest ticker to scan:"
		'
		'txtLongestCode
		'
		Me.txtLongestCode.Location = New System.Drawing.Point(210, 109)
		Me.txtLongestCode.Size = New System.Drawing.Size(60, 25)
		Me.txtLongestCode.Name = "txtLongestCode"
		Me.txtLongestCode.TabIndex = 8
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(6, 152)
		Me.Label4.Size = New System.Drawing.Size(200, 20)
		Me.Label4.Name = "Label4"
		Me.Label4.TabIndex = 9
		Me.Label4.Text = "Big cap turnover from:"
		'
		'txtBigLimit
		'
		Me.txtBigLimit.Location = New System.Drawing.Point(210, 149)
		Me.txtBigLimit.Size = New System.Drawing.Size(100, 25)
		Me.txtBigLimit.Name = "txtBigLimit"
		Me.txtBigLimit.TabIndex = 10
		'
		'Label5
		'
		Me.Label5.Location = New System.Drawing.Point(6, 182)
		Me.Label5.Size = New System.Drawing.Size(200, 20)
		Me.Label5.Name = "Label5"
		Me.Label5.TabIndex = 11
		Me.Label5.Text = "Mid cap turnover from:"
		'
		'txtMedLimit
		'
		Me.txtMedLimit.Location = New System.Drawing.Point(210, 179)
		Me.txtMedLimit.Size = New System.Drawing.Size(100, 25)
		Me.txtMedLimit.Name = "txtMedLimit"
		Me.txtMedLimit.TabIndex = 12
		'
		'Label6
		'
		Me.Label6.Location = New System.Drawing.Point(6, 212)
		Me.Label6.Size = New System.Drawing.Size(200, 20)
		Me.Label6.Name = "Label6"
		Me.Label6.TabIndex = 13
		Me.Label6.Text = "Small cap turnover from:"
		'
		'txtSmallLimit
		'
		Me.txtSmallLimit.Location = New System.Drawing.Point(210, 209)
		Me.txtSmallLimit.Size = New System.Drawing.Size(100, 25)
		Me.txtSmallLimit.Name = "txtSmallLimit"
		Me.txtSmallLimit.TabIndex = 14
		'
		'cmdDefaults
		'
		Me.cmdDefaults.Location = New System.Drawing.Point(320, 207)
		Me.cmdDefaults.Size = New System.Drawing.Size(100, 30)
		Me.cmdDefaults.Name = "cmdDefaults"
		Me.cmdDefaults.TabIndex = 15
		Me.cmdDefaults.Text = "Defaults"
		Me.cmdDefaults.UseVisualStyleBackColor = True
		'
		'chkSaveIndicators
		'
		Me.chkSaveIndicators.Location = New System.Drawing.Point(6, 250)
		Me.chkSaveIndicators.Size = New System.Drawing.Size(400, 24)
		Me.chkSaveIndicators.Name = "chkSaveIndicators"
		Me.chkSaveIndicators.TabIndex = 16
		Me.chkSaveIndicators.Text = "Save indicator values to SCAN_IND.CSV"
		'
		'chkSimplifiedRatings
		'
		Me.chkSimplifiedRatings.Location = New System.Drawing.Point(6, 280)
		Me.chkSimplifiedRatings.Size = New System.Drawing.Size(400, 24)
		Me.chkSimplifiedRatings.Name = "chkSimplifiedRatings"
		Me.chkSimplifiedRatings.TabIndex = 17
		Me.chkSimplifiedRatings.Text = "Simplified ratings (no market cap groups)"
		'
		'fraProgress
		'
		Me.fraProgress.Location = New System.Drawing.Point(6, 6)
		Me.fraProgress.Size = New System.Drawing.Size(700, 150)
		Me.fraProgress.Name = "fraProgress"
		Me.fraProgress.TabIndex = 0
		Me.fraProgress.Text = "Progress"
		Me.fraProgress.Visible = False
		'
		'lblBuy
		'
		Me.lblBuy.Location = New System.Drawing.Point(8, 20)
		Me.lblBuy.Size = New System.Drawing.Size(100, 20)
		Me.lblBuy.Name = "lblBuy"
		Me.lblBuy.TabIndex = 0
		'
		'lblBuyTitle
		'
		Me.lblBuyTitle.Location = New System.Drawing.Point(112, 20)
		Me.lblBuyTitle.Size = New System.Drawing.Size(580, 20)
		Me.lblBuyTitle.Name = "lblBuyTitle"
		Me.lblBuyTitle.TabIndex = 1
		'
		'lblSell
		'
		Me.lblSell.Location = New System.Drawing.Point(8, 42)
		Me.lblSell.Size = New System.Drawing.Size(100, 20)
		Me.lblSell.Name = "lblSell"
		Me.lblSell.TabIndex = 2
		'
		'lblSellTitle
		'
		Me.lblSellTitle.Location = New System.Drawing.Point(112, 42)
		Me.lblSellTitle.Size = New System.Drawing.Size(580, 20)
		Me.lblSellTitle.Name = "lblSellTitle"
		Me.lblSellTitle.TabIndex = 3
		'
		'lblHold
		'
		Me.lblHold.Location = New System.Drawing.Point(8, 64)
		Me.lblHold.Size = New System.Drawing.Size(100, 20)
		Me.lblHold.Name = "lblHold"
		Me.lblHold.TabIndex = 4
		'
		'lblHoldTitle
		'
		Me.lblHoldTitle.Location = New System.Drawing.Point(112, 64)
		Me.lblHoldTitle.Size = New System.Drawing.Size(580, 20)
		Me.lblHoldTitle.Name = "lblHoldTitle"
		Me.lblHoldTitle.TabIndex = 5
		'
		'lblWait
		'
		Me.lblWait.Location = New System.Drawing.Point(8, 86)
		Me.lblWait.Size = New System.Drawing.Size(100, 20)
		Me.lblWait.Name = "lblWait"
		Me.lblWait.TabIndex = 6
		'
		'lblWaitTitle
		'
		Me.lblWaitTitle.Location = New System.Drawing.Point(112, 86)
		Me.lblWaitTitle.Size = New System.Drawing.Size(580, 20)
		Me.lblWaitTitle.Name = "lblWaitTitle"
		Me.lblWaitTitle.TabIndex = 7
		'
		'lblProgress
		'
		Me.lblProgress.Location = New System.Drawing.Point(8, 110)
		Me.lblProgress.Size = New System.Drawing.Size(400, 20)
		Me.lblProgress.Name = "lblProgress"
		Me.lblProgress.TabIndex = 8
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(412, 110)
		Me.ProgressBar1.Size = New System.Drawing.Size(280, 20)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.TabIndex = 9
		Me.ProgressBar1.Visible = False
		'
		'TreeView1
		'
		Me.TreeView1.Location = New System.Drawing.Point(6, 162)
		Me.TreeView1.Size = New System.Drawing.Size(700, 200)
		Me.TreeView1.Name = "TreeView1"
		Me.TreeView1.TabIndex = 1
		'
		'lblNotify
		'
		Me.lblNotify.Location = New System.Drawing.Point(6, 366)
		Me.lblNotify.Size = New System.Drawing.Size(700, 20)
		Me.lblNotify.Name = "lblNotify"
		Me.lblNotify.TabIndex = 2
		'
		'lblStatus
		'
		Me.lblStatus.Location = New System.Drawing.Point(6, 388)
		Me.lblStatus.Size = New System.Drawing.Size(700, 20)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.TabIndex = 3
		'
		'frameSE
		'
		Me.frameSE.Location = New System.Drawing.Point(6, 6)
		Me.frameSE.Size = New System.Drawing.Size(700, 160)
		Me.frameSE.Name = "frameSE"
		Me.frameSE.TabIndex = 0
		Me.frameSE.Text = "FCharts SE"
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(8, 22)
		Me.Label3.Size = New System.Drawing.Size(684, 80)
		Me.Label3.Name = "Label3"
		Me.Label3.TabIndex = 0
		Me.Label3.Text = "FCharts SE scans for the close crossing above the second exponential moving average on the latest price bar. Register to write your own scan formulas."
		'
		'cmdRego
		'
		Me.cmdRego.Location = New System.Drawing.Point(8, 110)
		Me.cmdRego.Size = New System.Drawing.Size(160, 32)
		Me.cmdRego.Name = "cmdRego"
		Me.cmdRego.TabIndex = 1
		Me.cmdRego.Text = "Register"
		Me.cmdRego.UseVisualStyleBackColor = True
		Me.Panel1.Controls.Add(Me.cmdStartScanning)
		Me.Panel1.Controls.Add(Me.cmdListView)
		Me.Panel1.Controls.Add(Me.cmdHelp)
		Me.Panel1.Controls.Add(Me.cmdExit)
		Me.TabControl1.Controls.Add(Me.TabPageResults)
		Me.TabControl1.Controls.Add(Me.TabPageScanSettings)
		Me.TabControl1.Controls.Add(Me.TabPageWL)
		Me.TabControl1.Controls.Add(Me.TabPageFilter)
		Me.TabControl1.Controls.Add(Me.TabPageSE)
		Me.TabPageScanSettings.Controls.Add(Me.SplitContainer1)
		Me.TabPageScanSettings.Controls.Add(Me.chkLastDayOnly)
		Me.TabPageScanSettings.Controls.Add(Me.Label22)
		Me.TabPageScanSettings.Controls.Add(Me.cmbFreq)
		Me.TabPageScanSettings.Controls.Add(Me.lblScanPeriods)
		Me.TabPageScanSettings.Controls.Add(Me.cmbSpan)
		Me.TabPageScanSettings.Controls.Add(Me.cmdSelectPreset)
		Me.TabPageScanSettings.Controls.Add(Me.cmdResetToDefaults)
		Me.SplitContainer1.Panel1.Controls.Add(Me._lblFormulaNumber_0)
		Me.SplitContainer1.Panel1.Controls.Add(Me.txtFormula0)
		Me.SplitContainer1.Panel1.Controls.Add(Me.cmdUse1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.cmdUse3)
		Me.SplitContainer1.Panel1.Controls.Add(Me.cmdPicker1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.cmdUseSaved1)
		Me.SplitContainer1.Panel2.Controls.Add(Me._lblFormulaNumber_1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtFormula1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.cmdUse2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.cmdUse4)
		Me.SplitContainer1.Panel2.Controls.Add(Me.cmdPicker2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.cmdUseSaved2)
		Me.TabPageWL.Controls.Add(Me.ListWatch)
		Me.TabPageWL.Controls.Add(Me.cmdSelectAllWatch)
		Me.TabPageWL.Controls.Add(Me.cmdClearAllWatch)
		Me.TabPageFilter.Controls.Add(Me.chkDateCutoff)
		Me.TabPageFilter.Controls.Add(Me.lblDateCutoff)
		Me.TabPageFilter.Controls.Add(Me.chkTradedInPastX)
		Me.TabPageFilter.Controls.Add(Me.txtTradedInDays)
		Me.TabPageFilter.Controls.Add(Me.Label7)
		Me.TabPageFilter.Controls.Add(Me.Label1)
		Me.TabPageFilter.Controls.Add(Me.txtShortestCode)
		Me.TabPageFilter.Controls.Add(Me.Label2)
		Me.TabPageFilter.Controls.Add(Me.txtLongestCode)
		Me.TabPageFilter.Controls.Add(Me.Label4)
		Me.TabPageFilter.Controls.Add(Me.txtBigLimit)
		Me.TabPageFilter.Controls.Add(Me.Label5)
		Me.TabPageFilter.Controls.Add(Me.txtMedLimit)
		Me.TabPageFilter.Controls.Add(Me.Label6)
		Me.TabPageFilter.Controls.Add(Me.txtSmallLimit)
		Me.TabPageFilter.Controls.Add(Me.cmdDefaults)
		Me.TabPageFilter.Controls.Add(Me.chkSaveIndicators)
		Me.TabPageFilter.Controls.Add(Me.chkSimplifiedRatings)
		Me.TabPageResults.Controls.Add(Me.fraProgress)
		Me.TabPageResults.Controls.Add(Me.TreeView1)
		Me.TabPageResults.Controls.Add(Me.lblNotify)
		Me.TabPageResults.Controls.Add(Me.lblStatus)
		Me.fraProgress.Controls.Add(Me.lblBuy)
		Me.fraProgress.Controls.Add(Me.lblBuyTitle)
		Me.fraProgress.Controls.Add(Me.lblSell)
		Me.fraProgress.Controls.Add(Me.lblSellTitle)
		Me.fraProgress.Controls.Add(Me.lblHold)
		Me.fraProgress.Controls.Add(Me.lblHoldTitle)
		Me.fraProgress.Controls.Add(Me.lblWait)
		Me.fraProgress.Controls.Add(Me.lblWaitTitle)
		Me.fraProgress.Controls.Add(Me.lblProgress)
		Me.fraProgress.Controls.Add(Me.ProgressBar1)
		Me.TabPageSE.Controls.Add(Me.frameSE)
		Me.frameSE.Controls.Add(Me.Label3)
		Me.frameSE.Controls.Add(Me.cmdRego)
		'
		'frmScanner
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(720, 500)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.Panel1)
		Me.Font = New System.Drawing.Font("Segoe UI", 9.75!)
		Me.Name = "frmScanner"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Scanner"
		Me.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel1.PerformLayout()
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.Panel2.PerformLayout()
		Me.SplitContainer1.ResumeLayout(False)
		Me.TabControl1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
End Class
