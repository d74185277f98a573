<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPositionSizer
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents chkIncBrkInLoss As System.Windows.Forms.CheckBox
	Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
	Public WithEvents txtCapital As System.Windows.Forms.TextBox
	Public WithEvents txtPercentageRisk As System.Windows.Forms.TextBox
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents lblPercentLossLabel As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents lblPercentLossValue As System.Windows.Forms.Label
	Public WithEvents txtNumberToBuy As System.Windows.Forms.TextBox
	Public WithEvents cmdCalcNumberToBuy As System.Windows.Forms.Button
	Public WithEvents txtTargetSell As System.Windows.Forms.TextBox
	Public WithEvents cmdUseClose As System.Windows.Forms.Button
	Public WithEvents txtStopLossValue As System.Windows.Forms.TextBox
	Public WithEvents txtPositionValue As System.Windows.Forms.TextBox
	Public WithEvents txtTargetBuyValue As System.Windows.Forms.TextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents lblRiskReward As System.Windows.Forms.Label
	Public WithEvents lblRewardPerShare As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents lblRiskPerShare As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblActualLoss As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents lbl2 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
	Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
	Friend WithEvents cmdDefaults As Button
	Public WithEvents Label1 As Label
	Public WithEvents lblCostEa As Label
	Public WithEvents Label3 As Label
	Public WithEvents lblNetProfit As Label
	Public WithEvents cmdCalcOrderValue As Button
	Public WithEvents Label5 As Label
	Public WithEvents Label4 As Label
	Friend WithEvents GroupBox3 As GroupBox
	Friend WithEvents GroupBox2 As GroupBox
	Friend WithEvents GroupBox1 As GroupBox
	Friend WithEvents MenuStrip1 As MenuStrip
	Friend WithEvents FilleToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents PrintToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents CopyToClipboardToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents Label6 As Label
	Public WithEvents txtDefaultParcel As TextBox
	Public WithEvents Label2 As Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.chkIncBrkInLoss = New System.Windows.Forms.CheckBox()
		Me.txtBrokerage = New System.Windows.Forms.TextBox()
		Me.txtCapital = New System.Windows.Forms.TextBox()
		Me.txtPercentageRisk = New System.Windows.Forms.TextBox()
		Me.Label29 = New System.Windows.Forms.Label()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.lblPercentLossLabel = New System.Windows.Forms.Label()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.lblPercentLossValue = New System.Windows.Forms.Label()
		Me.txtNumberToBuy = New System.Windows.Forms.TextBox()
		Me.cmdCalcNumberToBuy = New System.Windows.Forms.Button()
		Me.txtTargetSell = New System.Windows.Forms.TextBox()
		Me.cmdUseClose = New System.Windows.Forms.Button()
		Me.txtStopLossValue = New System.Windows.Forms.TextBox()
		Me.txtPositionValue = New System.Windows.Forms.TextBox()
		Me.txtTargetBuyValue = New System.Windows.Forms.TextBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.lblRiskReward = New System.Windows.Forms.Label()
		Me.lblRewardPerShare = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.lblRiskPerShare = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.lblActualLoss = New System.Windows.Forms.Label()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.lbl2 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblCostEa = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.lblNetProfit = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.cmdCalcOrderValue = New System.Windows.Forms.Button()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.cmdDefaults = New System.Windows.Forms.Button()
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
		Me.FilleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtDefaultParcel = New System.Windows.Forms.TextBox()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'chkIncBrkInLoss
		'
		Me.chkIncBrkInLoss.BackColor = System.Drawing.Color.Transparent
		Me.chkIncBrkInLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkIncBrkInLoss.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkIncBrkInLoss.Location = New System.Drawing.Point(347, 128)
		Me.chkIncBrkInLoss.Name = "chkIncBrkInLoss"
		Me.chkIncBrkInLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkIncBrkInLoss.Size = New System.Drawing.Size(186, 25)
		Me.chkIncBrkInLoss.TabIndex = 179
		Me.chkIncBrkInLoss.Text = "Include in 2% loss value"
		Me.chkIncBrkInLoss.UseVisualStyleBackColor = False
		'
		'txtBrokerage
		'
		Me.txtBrokerage.AcceptsReturn = True
		Me.txtBrokerage.BackColor = System.Drawing.SystemColors.Window
		Me.txtBrokerage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBrokerage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBrokerage.Location = New System.Drawing.Point(233, 128)
		Me.txtBrokerage.MaxLength = 5
		Me.txtBrokerage.Name = "txtBrokerage"
		Me.txtBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBrokerage.Size = New System.Drawing.Size(97, 22)
		Me.txtBrokerage.TabIndex = 83
		Me.txtBrokerage.Text = "0"
		Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCapital
		'
		Me.txtCapital.AcceptsReturn = True
		Me.txtCapital.BackColor = System.Drawing.SystemColors.Window
		Me.txtCapital.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCapital.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCapital.Location = New System.Drawing.Point(233, 64)
		Me.txtCapital.MaxLength = 0
		Me.txtCapital.Name = "txtCapital"
		Me.txtCapital.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCapital.Size = New System.Drawing.Size(97, 22)
		Me.txtCapital.TabIndex = 80
		Me.txtCapital.Text = "0"
		Me.txtCapital.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPercentageRisk
		'
		Me.txtPercentageRisk.AcceptsReturn = True
		Me.txtPercentageRisk.BackColor = System.Drawing.SystemColors.Window
		Me.txtPercentageRisk.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPercentageRisk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPercentageRisk.Location = New System.Drawing.Point(233, 97)
		Me.txtPercentageRisk.MaxLength = 5
		Me.txtPercentageRisk.Name = "txtPercentageRisk"
		Me.txtPercentageRisk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPercentageRisk.Size = New System.Drawing.Size(97, 22)
		Me.txtPercentageRisk.TabIndex = 81
		Me.txtPercentageRisk.Text = "2.00"
		Me.txtPercentageRisk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label29
		'
		Me.Label29.BackColor = System.Drawing.Color.Transparent
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(59, 131)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(149, 27)
		Me.Label29.TabIndex = 95
		Me.Label29.Text = "Brokerage per trade:"
		Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(59, 67)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(152, 18)
		Me.Label20.TabIndex = 94
		Me.Label20.Text = "Total trading capital:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPercentLossLabel
		'
		Me.lblPercentLossLabel.BackColor = System.Drawing.Color.Transparent
		Me.lblPercentLossLabel.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPercentLossLabel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPercentLossLabel.Location = New System.Drawing.Point(104, 172)
		Me.lblPercentLossLabel.Name = "lblPercentLossLabel"
		Me.lblPercentLossLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPercentLossLabel.Size = New System.Drawing.Size(107, 18)
		Me.lblPercentLossLabel.TabIndex = 93
		Me.lblPercentLossLabel.Text = "2% loss value:"
		Me.lblPercentLossLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label22.Location = New System.Drawing.Point(83, 97)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(128, 18)
		Me.Label22.TabIndex = 92
		Me.Label22.Text = "Risk Percentage:"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblPercentLossValue
		'
		Me.lblPercentLossValue.BackColor = System.Drawing.SystemColors.ControlLight
		Me.lblPercentLossValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblPercentLossValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPercentLossValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPercentLossValue.Location = New System.Drawing.Point(233, 168)
		Me.lblPercentLossValue.Name = "lblPercentLossValue"
		Me.lblPercentLossValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPercentLossValue.Size = New System.Drawing.Size(97, 25)
		Me.lblPercentLossValue.TabIndex = 82
		Me.lblPercentLossValue.Text = "0"
		Me.lblPercentLossValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'txtNumberToBuy
		'
		Me.txtNumberToBuy.AcceptsReturn = True
		Me.txtNumberToBuy.BackColor = System.Drawing.SystemColors.Window
		Me.txtNumberToBuy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumberToBuy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtNumberToBuy.Location = New System.Drawing.Point(117, 56)
		Me.txtNumberToBuy.Name = "txtNumberToBuy"
		Me.txtNumberToBuy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumberToBuy.Size = New System.Drawing.Size(79, 22)
		Me.txtNumberToBuy.TabIndex = 85
		Me.txtNumberToBuy.Text = "0"
		Me.txtNumberToBuy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtNumberToBuy, "Need buy price and stop loss")
		'
		'cmdCalcNumberToBuy
		'
		Me.cmdCalcNumberToBuy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalcNumberToBuy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalcNumberToBuy.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdCalcNumberToBuy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalcNumberToBuy.Location = New System.Drawing.Point(203, 55)
		Me.cmdCalcNumberToBuy.Name = "cmdCalcNumberToBuy"
		Me.cmdCalcNumberToBuy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalcNumberToBuy.Size = New System.Drawing.Size(85, 23)
		Me.cmdCalcNumberToBuy.TabIndex = 167
		Me.cmdCalcNumberToBuy.Text = "Calculate"
		Me.cmdCalcNumberToBuy.UseVisualStyleBackColor = True
		'
		'txtTargetSell
		'
		Me.txtTargetSell.AcceptsReturn = True
		Me.txtTargetSell.BackColor = System.Drawing.SystemColors.Window
		Me.txtTargetSell.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTargetSell.ForeColor = System.Drawing.Color.Green
		Me.txtTargetSell.Location = New System.Drawing.Point(154, 56)
		Me.txtTargetSell.MaxLength = 0
		Me.txtTargetSell.Name = "txtTargetSell"
		Me.txtTargetSell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTargetSell.Size = New System.Drawing.Size(80, 22)
		Me.txtTargetSell.TabIndex = 87
		Me.txtTargetSell.Text = "0"
		Me.txtTargetSell.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmdUseClose
		'
		Me.cmdUseClose.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUseClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUseClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUseClose.Location = New System.Drawing.Point(171, 125)
		Me.cmdUseClose.Name = "cmdUseClose"
		Me.cmdUseClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUseClose.Size = New System.Drawing.Size(50, 26)
		Me.cmdUseClose.TabIndex = 97
		Me.cmdUseClose.Text = "Ok"
		Me.cmdUseClose.UseVisualStyleBackColor = True
		'
		'txtStopLossValue
		'
		Me.txtStopLossValue.AcceptsReturn = True
		Me.txtStopLossValue.BackColor = System.Drawing.SystemColors.Window
		Me.txtStopLossValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStopLossValue.ForeColor = System.Drawing.Color.Red
		Me.txtStopLossValue.Location = New System.Drawing.Point(154, 86)
		Me.txtStopLossValue.MaxLength = 0
		Me.txtStopLossValue.Name = "txtStopLossValue"
		Me.txtStopLossValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStopLossValue.Size = New System.Drawing.Size(80, 22)
		Me.txtStopLossValue.TabIndex = 88
		Me.txtStopLossValue.Text = "0"
		Me.txtStopLossValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPositionValue
		'
		Me.txtPositionValue.AcceptsReturn = True
		Me.txtPositionValue.BackColor = System.Drawing.SystemColors.Window
		Me.txtPositionValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPositionValue.ForeColor = System.Drawing.Color.Black
		Me.txtPositionValue.Location = New System.Drawing.Point(117, 86)
		Me.txtPositionValue.MaxLength = 0
		Me.txtPositionValue.Name = "txtPositionValue"
		Me.txtPositionValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPositionValue.Size = New System.Drawing.Size(79, 22)
		Me.txtPositionValue.TabIndex = 86
		Me.txtPositionValue.Text = "0"
		Me.txtPositionValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtTargetBuyValue
		'
		Me.txtTargetBuyValue.AcceptsReturn = True
		Me.txtTargetBuyValue.BackColor = System.Drawing.SystemColors.Window
		Me.txtTargetBuyValue.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTargetBuyValue.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTargetBuyValue.Location = New System.Drawing.Point(154, 26)
		Me.txtTargetBuyValue.MaxLength = 0
		Me.txtTargetBuyValue.Name = "txtTargetBuyValue"
		Me.txtTargetBuyValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTargetBuyValue.Size = New System.Drawing.Size(80, 22)
		Me.txtTargetBuyValue.TabIndex = 84
		Me.txtTargetBuyValue.Text = "0"
		Me.txtTargetBuyValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label16.Location = New System.Drawing.Point(250, 87)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(238, 26)
		Me.Label16.TabIndex = 165
		Me.Label16.Text = "* If sold at 'Stop Loss' price"
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label25.Location = New System.Drawing.Point(407, 143)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(60, 20)
		Me.Label25.TabIndex = 163
		Me.Label25.Text = "Ratio:"
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblRiskReward
		'
		Me.lblRiskReward.BackColor = System.Drawing.SystemColors.Window
		Me.lblRiskReward.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRiskReward.ForeColor = System.Drawing.Color.Black
		Me.lblRiskReward.Location = New System.Drawing.Point(473, 143)
		Me.lblRiskReward.Name = "lblRiskReward"
		Me.lblRiskReward.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRiskReward.Size = New System.Drawing.Size(56, 19)
		Me.lblRiskReward.TabIndex = 162
		Me.lblRiskReward.Text = "0"
		Me.lblRiskReward.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblRewardPerShare
		'
		Me.lblRewardPerShare.BackColor = System.Drawing.SystemColors.Window
		Me.lblRewardPerShare.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRewardPerShare.ForeColor = System.Drawing.Color.Green
		Me.lblRewardPerShare.Location = New System.Drawing.Point(323, 143)
		Me.lblRewardPerShare.Name = "lblRewardPerShare"
		Me.lblRewardPerShare.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRewardPerShare.Size = New System.Drawing.Size(47, 20)
		Me.lblRewardPerShare.TabIndex = 161
		Me.lblRewardPerShare.Text = "0"
		Me.lblRewardPerShare.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(250, 143)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(67, 20)
		Me.Label15.TabIndex = 160
		Me.Label15.Text = "Reward:"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(4, 59)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(140, 22)
		Me.Label14.TabIndex = 159
		Me.Label14.Text = "Target Sell Price:"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblRiskPerShare
		'
		Me.lblRiskPerShare.BackColor = System.Drawing.SystemColors.Window
		Me.lblRiskPerShare.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRiskPerShare.ForeColor = System.Drawing.Color.Red
		Me.lblRiskPerShare.Location = New System.Drawing.Point(151, 143)
		Me.lblRiskPerShare.Name = "lblRiskPerShare"
		Me.lblRiskPerShare.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRiskPerShare.Size = New System.Drawing.Size(53, 19)
		Me.lblRiskPerShare.TabIndex = 158
		Me.lblRiskPerShare.Text = "0"
		Me.lblRiskPerShare.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(87, 143)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(58, 20)
		Me.Label13.TabIndex = 157
		Me.Label13.Text = "Risk: *"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblActualLoss
		'
		Me.lblActualLoss.BackColor = System.Drawing.SystemColors.Window
		Me.lblActualLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblActualLoss.ForeColor = System.Drawing.Color.Red
		Me.lblActualLoss.Location = New System.Drawing.Point(151, 87)
		Me.lblActualLoss.Name = "lblActualLoss"
		Me.lblActualLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblActualLoss.Size = New System.Drawing.Size(83, 18)
		Me.lblActualLoss.TabIndex = 89
		Me.lblActualLoss.Text = "0"
		Me.lblActualLoss.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.Color.Transparent
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label28.Location = New System.Drawing.Point(22, 57)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(120, 22)
		Me.Label28.TabIndex = 103
		Me.Label28.Text = "Est. Profit*:"
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label24.Location = New System.Drawing.Point(10, 89)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(132, 24)
		Me.Label24.TabIndex = 102
		Me.Label24.Text = "Stop Loss Price:"
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lbl2
		'
		Me.lbl2.BackColor = System.Drawing.Color.Transparent
		Me.lbl2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl2.Location = New System.Drawing.Point(6, 29)
		Me.lbl2.Name = "lbl2"
		Me.lbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl2.Size = New System.Drawing.Size(136, 25)
		Me.lbl2.TabIndex = 101
		Me.lbl2.Text = "Target Buy Price:"
		Me.lbl2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(17, 59)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(87, 22)
		Me.Label21.TabIndex = 100
		Me.Label21.Text = "No. to buy:"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label23.Location = New System.Drawing.Point(7, 88)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(97, 22)
		Me.Label23.TabIndex = 99
		Me.Label23.Text = "Order Value:"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Location = New System.Drawing.Point(11, 37)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(589, 407)
		Me.TabControl1.TabIndex = 169
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.GroupBox3)
		Me.TabPage1.Controls.Add(Me.GroupBox2)
		Me.TabPage1.Controls.Add(Me.GroupBox1)
		Me.TabPage1.Location = New System.Drawing.Point(4, 25)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(581, 378)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Sizer"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.Label1)
		Me.GroupBox3.Controls.Add(Me.lblCostEa)
		Me.GroupBox3.Controls.Add(Me.Label3)
		Me.GroupBox3.Controls.Add(Me.Label25)
		Me.GroupBox3.Controls.Add(Me.lblRiskReward)
		Me.GroupBox3.Controls.Add(Me.Label13)
		Me.GroupBox3.Controls.Add(Me.Label28)
		Me.GroupBox3.Controls.Add(Me.Label15)
		Me.GroupBox3.Controls.Add(Me.lblRewardPerShare)
		Me.GroupBox3.Controls.Add(Me.lblRiskPerShare)
		Me.GroupBox3.Controls.Add(Me.lblNetProfit)
		Me.GroupBox3.Controls.Add(Me.Label16)
		Me.GroupBox3.Controls.Add(Me.lblActualLoss)
		Me.GroupBox3.Controls.Add(Me.Label4)
		Me.GroupBox3.Controls.Add(Me.Label5)
		Me.GroupBox3.Location = New System.Drawing.Point(7, 189)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(559, 176)
		Me.GroupBox3.TabIndex = 170
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Results"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(55, 29)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(87, 22)
		Me.Label1.TabIndex = 100
		Me.Label1.Text = "Cost Each*:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCostEa
		'
		Me.lblCostEa.BackColor = System.Drawing.SystemColors.Window
		Me.lblCostEa.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCostEa.ForeColor = System.Drawing.Color.Green
		Me.lblCostEa.Location = New System.Drawing.Point(151, 29)
		Me.lblCostEa.Name = "lblCostEa"
		Me.lblCostEa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCostEa.Size = New System.Drawing.Size(83, 20)
		Me.lblCostEa.TabIndex = 161
		Me.lblCostEa.Text = "0"
		Me.lblCostEa.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(22, 87)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(120, 22)
		Me.Label3.TabIndex = 103
		Me.Label3.Text = "Loss if Stop Hit*:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblNetProfit
		'
		Me.lblNetProfit.BackColor = System.Drawing.SystemColors.Window
		Me.lblNetProfit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNetProfit.ForeColor = System.Drawing.Color.Green
		Me.lblNetProfit.Location = New System.Drawing.Point(151, 57)
		Me.lblNetProfit.Name = "lblNetProfit"
		Me.lblNetProfit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNetProfit.Size = New System.Drawing.Size(83, 18)
		Me.lblNetProfit.TabIndex = 89
		Me.lblNetProfit.Text = "0"
		Me.lblNetProfit.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label4.Location = New System.Drawing.Point(250, 57)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(238, 26)
		Me.Label4.TabIndex = 165
		Me.Label4.Text = "* If sold at 'Target Sell' Price"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.Highlight
		Me.Label5.Location = New System.Drawing.Point(250, 29)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(217, 26)
		Me.Label5.TabIndex = 165
		Me.Label5.Text = "* If bought at 'Target Buy' Price"
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.Label21)
		Me.GroupBox2.Controls.Add(Me.txtNumberToBuy)
		Me.GroupBox2.Controls.Add(Me.cmdCalcOrderValue)
		Me.GroupBox2.Controls.Add(Me.txtPositionValue)
		Me.GroupBox2.Controls.Add(Me.cmdCalcNumberToBuy)
		Me.GroupBox2.Controls.Add(Me.Label23)
		Me.GroupBox2.Location = New System.Drawing.Point(260, 17)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(306, 166)
		Me.GroupBox2.TabIndex = 169
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Quantity"
		'
		'cmdCalcOrderValue
		'
		Me.cmdCalcOrderValue.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCalcOrderValue.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCalcOrderValue.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdCalcOrderValue.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalcOrderValue.Location = New System.Drawing.Point(203, 85)
		Me.cmdCalcOrderValue.Name = "cmdCalcOrderValue"
		Me.cmdCalcOrderValue.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCalcOrderValue.Size = New System.Drawing.Size(85, 23)
		Me.cmdCalcOrderValue.TabIndex = 167
		Me.cmdCalcOrderValue.Text = "Calculate"
		Me.cmdCalcOrderValue.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.lbl2)
		Me.GroupBox1.Controls.Add(Me.Label14)
		Me.GroupBox1.Controls.Add(Me.txtTargetSell)
		Me.GroupBox1.Controls.Add(Me.cmdUseClose)
		Me.GroupBox1.Controls.Add(Me.txtStopLossValue)
		Me.GroupBox1.Controls.Add(Me.txtTargetBuyValue)
		Me.GroupBox1.Controls.Add(Me.Label24)
		Me.GroupBox1.Location = New System.Drawing.Point(7, 17)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(246, 166)
		Me.GroupBox1.TabIndex = 168
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Prices"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(45, 130)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(97, 17)
		Me.Label6.TabIndex = 160
		Me.Label6.Text = "Read Current:"
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.cmdDefaults)
		Me.TabPage2.Controls.Add(Me.chkIncBrkInLoss)
		Me.TabPage2.Controls.Add(Me.txtDefaultParcel)
		Me.TabPage2.Controls.Add(Me.txtCapital)
		Me.TabPage2.Controls.Add(Me.Label2)
		Me.TabPage2.Controls.Add(Me.txtBrokerage)
		Me.TabPage2.Controls.Add(Me.Label20)
		Me.TabPage2.Controls.Add(Me.Label29)
		Me.TabPage2.Controls.Add(Me.txtPercentageRisk)
		Me.TabPage2.Controls.Add(Me.lblPercentLossLabel)
		Me.TabPage2.Controls.Add(Me.Label22)
		Me.TabPage2.Controls.Add(Me.lblPercentLossValue)
		Me.TabPage2.Location = New System.Drawing.Point(4, 25)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(581, 378)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Settings"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'cmdDefaults
		'
		Me.cmdDefaults.Location = New System.Drawing.Point(233, 259)
		Me.cmdDefaults.Name = "cmdDefaults"
		Me.cmdDefaults.Size = New System.Drawing.Size(97, 29)
		Me.cmdDefaults.TabIndex = 180
		Me.cmdDefaults.Text = "Defaults"
		Me.cmdDefaults.UseVisualStyleBackColor = True
		'
		'MenuStrip1
		'
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilleToolStripMenuItem, Me.HelpToolStripMenuItem})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(612, 26)
		Me.MenuStrip1.TabIndex = 170
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'FilleToolStripMenuItem
		'
		Me.FilleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.CopyToClipboardToolStripMenuItem})
		Me.FilleToolStripMenuItem.Name = "FilleToolStripMenuItem"
		Me.FilleToolStripMenuItem.Size = New System.Drawing.Size(66, 22)
		Me.FilleToolStripMenuItem.Text = "Results"
		'
		'PrintToolStripMenuItem
		'
		Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
		Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
		Me.PrintToolStripMenuItem.Text = "Print"
		'
		'CopyToClipboardToolStripMenuItem
		'
		Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
		Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
		Me.CopyToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
		'
		'HelpToolStripMenuItem
		'
		Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
		Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(48, 22)
		Me.HelpToolStripMenuItem.Text = "Help"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(56, 209)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(152, 18)
		Me.Label2.TabIndex = 94
		Me.Label2.Text = "Default parcel value:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtDefaultParcel
		'
		Me.txtDefaultParcel.AcceptsReturn = True
		Me.txtDefaultParcel.BackColor = System.Drawing.SystemColors.Window
		Me.txtDefaultParcel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDefaultParcel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDefaultParcel.Location = New System.Drawing.Point(233, 206)
		Me.txtDefaultParcel.MaxLength = 0
		Me.txtDefaultParcel.Name = "txtDefaultParcel"
		Me.txtDefaultParcel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDefaultParcel.Size = New System.Drawing.Size(97, 22)
		Me.txtDefaultParcel.TabIndex = 80
		Me.txtDefaultParcel.Text = "0"
		Me.txtDefaultParcel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'frmPositionSizer
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(612, 453)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.MenuStrip1)
		Me.MainMenuStrip = Me.MenuStrip1
		Me.Name = "frmPositionSizer"
		Me.Text = "Position Sizer"
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.TabPage2.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
