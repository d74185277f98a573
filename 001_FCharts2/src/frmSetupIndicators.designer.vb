Partial Class frmSetupIndicators
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources2 As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupIndicators))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.picLineStyle = New System.Windows.Forms.PictureBox
		Me.cmbColours = New System.Windows.Forms.ComboBox
		Me.PicColour = New System.Windows.Forms.PictureBox
		Me.txtStochasticPeriod = New System.Windows.Forms.TextBox
		Me.txtStoSmoothing = New System.Windows.Forms.TextBox
		Me.txtStoSlowSmoothing = New System.Windows.Forms.TextBox
		Me.optAvgdRSI = New System.Windows.Forms.RadioButton
		Me.optCalcedRSI = New System.Windows.Forms.RadioButton
		Me.cmdDefaults = New System.Windows.Forms.Button
		Me.cmdDefaultsVisible = New System.Windows.Forms.Button
		Me.Timer1 = New System.Windows.Forms.Timer(components)
		Me._Frame_4 = New System.Windows.Forms.Panel
		Me.txtMMA0 = New System.Windows.Forms.TextBox
		Me.lblMMA0 = New System.Windows.Forms.Label
		Me._Frame_10 = New System.Windows.Forms.Panel
		Me._Picture1_0 = New System.Windows.Forms.PictureBox
		Me.cmdRego = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtMom3 = New System.Windows.Forms.TextBox
		Me.txtMom2 = New System.Windows.Forms.TextBox
		Me.txtMom1 = New System.Windows.Forms.TextBox
		Me._Label_4 = New System.Windows.Forms.Label
		Me._Label_3 = New System.Windows.Forms.Label
		Me._Label_7 = New System.Windows.Forms.Label
		Me._Frame_5 = New System.Windows.Forms.Panel
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtPCRPeriod = New System.Windows.Forms.TextBox
		Me._Label_92 = New System.Windows.Forms.Label
		Me.cmdExit = New System.Windows.Forms.Button
		Me.cmdApply = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.txtCCISMAPeriod2 = New System.Windows.Forms.TextBox
		Me.txtCCISMAPeriod1 = New System.Windows.Forms.TextBox
		Me.txtCCIPeriod1 = New System.Windows.Forms.TextBox
		Me.txtCCIPeriod2 = New System.Windows.Forms.TextBox
		Me._Label_14 = New System.Windows.Forms.Label
		Me._Label_58 = New System.Windows.Forms.Label
		Me._Label_60 = New System.Windows.Forms.Label
		Me._Label_59 = New System.Windows.Forms.Label
		Me._Label_78 = New System.Windows.Forms.Label
		Me._Label_77 = New System.Windows.Forms.Label
		Me._Label_76 = New System.Windows.Forms.Label
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPageSE = New System.Windows.Forms.TabPage
		Me.TabPageColours = New System.Windows.Forms.TabPage
		Me.TabPageBoll = New System.Windows.Forms.TabPage
		Me.txtBollStdDev = New System.Windows.Forms.TextBox
		Me.txtBollPeriod = New System.Windows.Forms.TextBox
		Me._Label_62 = New System.Windows.Forms.Label
		Me._Label_61 = New System.Windows.Forms.Label
		Me.TabPageChaikin = New System.Windows.Forms.TabPage
		Me.txtCMFOPeriod2 = New System.Windows.Forms.TextBox
		Me.txtCMFOPeriod1 = New System.Windows.Forms.TextBox
		Me._Label_15 = New System.Windows.Forms.Label
		Me._Label_74 = New System.Windows.Forms.Label
		Me.txtCHOADPeriod1 = New System.Windows.Forms.TextBox
		Me.txtCHOADPeriod2 = New System.Windows.Forms.TextBox
		Me._Label_85 = New System.Windows.Forms.Label
		Me._Label_84 = New System.Windows.Forms.Label
		Me.TabPageCCI = New System.Windows.Forms.TabPage
		Me.TabPageDMI = New System.Windows.Forms.TabPage
		Me.txtATRPeriod = New System.Windows.Forms.TextBox
		Me.txtDIPeriod = New System.Windows.Forms.TextBox
		Me.txtADxPeriod = New System.Windows.Forms.TextBox
		Me._Label_55 = New System.Windows.Forms.Label
		Me._Label_57 = New System.Windows.Forms.Label
		Me._Label_56 = New System.Windows.Forms.Label
		Me.TabPageElder = New System.Windows.Forms.TabPage
		Me.txtFima2Period = New System.Windows.Forms.TextBox
		Me.txtFima1Period = New System.Windows.Forms.TextBox
		Me.txtElderRay = New System.Windows.Forms.TextBox
		Me._Label_82 = New System.Windows.Forms.Label
		Me._Label_83 = New System.Windows.Forms.Label
		Me._Label_86 = New System.Windows.Forms.Label
		Me.TabPageLines = New System.Windows.Forms.TabPage
		Me.txtLSQRPeriod = New System.Windows.Forms.TextBox
		Me._Label_87 = New System.Windows.Forms.Label
		Me.txtCBLPeriods = New System.Windows.Forms.TextBox
		Me._Label_81 = New System.Windows.Forms.Label
		Me.txtGannSwingBars = New System.Windows.Forms.TextBox
		Me.lblGannSwingBars = New System.Windows.Forms.Label
		Me.txtParallelLow = New System.Windows.Forms.TextBox
		Me.txtParallelHigh = New System.Windows.Forms.TextBox
		Me._Label_6 = New System.Windows.Forms.Label
		Me._Label_5 = New System.Windows.Forms.Label
		Me.TabPageMACD = New System.Windows.Forms.TabPage
		Me.txtMacdExagg = New System.Windows.Forms.TextBox
		Me.txtMACD1 = New System.Windows.Forms.TextBox
		Me.txtMACD2 = New System.Windows.Forms.TextBox
		Me.txtMACDSignal = New System.Windows.Forms.TextBox
		Me._Label_94 = New System.Windows.Forms.Label
		Me._Label_97 = New System.Windows.Forms.Label
		Me._Label_96 = New System.Windows.Forms.Label
		Me._Label_95 = New System.Windows.Forms.Label
		Me.TabPageMMA = New System.Windows.Forms.TabPage
		Me.TabPageMOM = New System.Windows.Forms.TabPage
		Me.TabPageEMA = New System.Windows.Forms.TabPage
		Me.FrameWMA = New System.Windows.Forms.GroupBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtWMA1 = New System.Windows.Forms.TextBox
		Me.txtWMA2 = New System.Windows.Forms.TextBox
		Me.txtWMA3 = New System.Windows.Forms.TextBox
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me._Label_11 = New System.Windows.Forms.Label
		Me._Label_13 = New System.Windows.Forms.Label
		Me._Label_12 = New System.Windows.Forms.Label
		Me.txtSMA1 = New System.Windows.Forms.TextBox
		Me.txtSMA3 = New System.Windows.Forms.TextBox
		Me.txtSMA2 = New System.Windows.Forms.TextBox
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.txtma3 = New System.Windows.Forms.TextBox
		Me._Label_0 = New System.Windows.Forms.Label
		Me._Label_1 = New System.Windows.Forms.Label
		Me._Label_2 = New System.Windows.Forms.Label
		Me.txtma1 = New System.Windows.Forms.TextBox
		Me.txtma2 = New System.Windows.Forms.TextBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.TabPageSAR = New System.Windows.Forms.TabPage
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me._Label_91 = New System.Windows.Forms.Label
		Me.txtSARMax = New System.Windows.Forms.TextBox
		Me._Label_90 = New System.Windows.Forms.Label
		Me.txtSARStep = New System.Windows.Forms.TextBox
		Me.TabPagePCR = New System.Windows.Forms.TabPage
		Me.TabPageRSI = New System.Windows.Forms.TabPage
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.txtRSITrigger = New System.Windows.Forms.TextBox
		Me.txtRSILow = New System.Windows.Forms.TextBox
		Me.txtRSIPeriod = New System.Windows.Forms.TextBox
		Me.txtMARSI = New System.Windows.Forms.TextBox
		Me.txtRSIHigh = New System.Windows.Forms.TextBox
		Me._Label_99 = New System.Windows.Forms.Label
		Me._Label_9 = New System.Windows.Forms.Label
		Me._Label_8 = New System.Windows.Forms.Label
		Me._Label_98 = New System.Windows.Forms.Label
		Me._Label_10 = New System.Windows.Forms.Label
		Me.TabPageSTO = New System.Windows.Forms.TabPage
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.TabPageBands = New System.Windows.Forms.TabPage
		Me.FrameBands3 = New System.Windows.Forms.GroupBox
		Me._Label_67 = New System.Windows.Forms.Label
		Me._Label_66 = New System.Windows.Forms.Label
		Me._Label_65 = New System.Windows.Forms.Label
		Me.txtPBandPeriods3 = New System.Windows.Forms.TextBox
		Me.txtPCUp3 = New System.Windows.Forms.TextBox
		Me.txtPCDown3 = New System.Windows.Forms.TextBox
		Me.FrameBands2 = New System.Windows.Forms.GroupBox
		Me._Label_70 = New System.Windows.Forms.Label
		Me._Label_69 = New System.Windows.Forms.Label
		Me._Label_68 = New System.Windows.Forms.Label
		Me.txtPBandPeriods2 = New System.Windows.Forms.TextBox
		Me.txtPCUp2 = New System.Windows.Forms.TextBox
		Me.txtPCDown2 = New System.Windows.Forms.TextBox
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.txtPBandPeriods1 = New System.Windows.Forms.TextBox
		Me._Label_72 = New System.Windows.Forms.Label
		Me.txtPCDown1 = New System.Windows.Forms.TextBox
		Me._Label_73 = New System.Windows.Forms.Label
		Me.txtPCUp1 = New System.Windows.Forms.TextBox
		Me._Label_71 = New System.Windows.Forms.Label
		Me.TabPageVolume = New System.Windows.Forms.TabPage
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me._Label_93 = New System.Windows.Forms.Label
		Me.txtVolMa = New System.Windows.Forms.TextBox
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me._Label_89 = New System.Windows.Forms.Label
		Me._Label_88 = New System.Windows.Forms.Label
		Me.txtRVOLPeriod = New System.Windows.Forms.TextBox
		Me.txtCVolPeriod = New System.Windows.Forms.TextBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me._Label_80 = New System.Windows.Forms.Label
		Me._Label_79 = New System.Windows.Forms.Label
		Me.txtMARSIVOL = New System.Windows.Forms.TextBox
		Me.txtRSIVOLPeriod = New System.Windows.Forms.TextBox
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me._Label_64 = New System.Windows.Forms.Label
		Me.txtOBVSignalPeriod = New System.Windows.Forms.TextBox
		Me._Label_63 = New System.Windows.Forms.Label
		Me.txtMAOBVPeriod = New System.Windows.Forms.TextBox
		CType(Me.picLineStyle, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicColour, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Frame_4.SuspendLayout()
		Me._Frame_10.SuspendLayout()
		CType(Me._Picture1_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Frame_5.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.TabPageSE.SuspendLayout()
		Me.TabPageColours.SuspendLayout()
		Me.TabPageBoll.SuspendLayout()
		Me.TabPageChaikin.SuspendLayout()
		Me.TabPageCCI.SuspendLayout()
		Me.TabPageDMI.SuspendLayout()
		Me.TabPageElder.SuspendLayout()
		Me.TabPageLines.SuspendLayout()
		Me.TabPageMACD.SuspendLayout()
		Me.TabPageMMA.SuspendLayout()
		Me.TabPageMOM.SuspendLayout()
		Me.TabPageEMA.SuspendLayout()
		Me.FrameWMA.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.TabPageSAR.SuspendLayout()
		Me.GroupBox10.SuspendLayout()
		Me.TabPagePCR.SuspendLayout()
		Me.TabPageRSI.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.TabPageSTO.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.TabPageBands.SuspendLayout()
		Me.FrameBands3.SuspendLayout()
		Me.FrameBands2.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.TabPageVolume.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'picLineStyle
		'
		Me.picLineStyle.BackColor = System.Drawing.SystemColors.Control
		Me.picLineStyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picLineStyle.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLineStyle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picLineStyle.Location = New System.Drawing.Point(231, 215)
		Me.picLineStyle.Name = "picLineStyle"
		Me.picLineStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLineStyle.Size = New System.Drawing.Size(120, 36)
		Me.picLineStyle.TabIndex = 83
		Me.picLineStyle.TabStop = False
		Me.ToolTip1.SetToolTip(Me.picLineStyle, "Click here to set the line style")
		'
		'cmbColours
		'
		Me.cmbColours.BackColor = System.Drawing.SystemColors.Window
		Me.cmbColours.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbColours.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbColours.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbColours.Location = New System.Drawing.Point(96, 166)
		Me.cmbColours.Name = "cmbColours"
		Me.cmbColours.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbColours.Size = New System.Drawing.Size(259, 29)
		Me.cmbColours.TabIndex = 82
		Me.ToolTip1.SetToolTip(Me.cmbColours, "Select the element you wish to change")
		'
		'PicColour
		'
		Me.PicColour.BackColor = System.Drawing.SystemColors.Control
		Me.PicColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PicColour.Cursor = System.Windows.Forms.Cursors.Default
		Me.PicColour.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PicColour.Location = New System.Drawing.Point(96, 215)
		Me.PicColour.Name = "PicColour"
		Me.PicColour.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PicColour.Size = New System.Drawing.Size(127, 35)
		Me.PicColour.TabIndex = 81
		Me.PicColour.TabStop = False
		Me.ToolTip1.SetToolTip(Me.PicColour, "Click here to choose the colour for the selected element")
		'
		'txtStochasticPeriod
		'
		Me.txtStochasticPeriod.AcceptsReturn = True
		Me.txtStochasticPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtStochasticPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStochasticPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtStochasticPeriod.Location = New System.Drawing.Point(174, 48)
		Me.txtStochasticPeriod.MaxLength = 0
		Me.txtStochasticPeriod.Name = "txtStochasticPeriod"
		Me.txtStochasticPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStochasticPeriod.Size = New System.Drawing.Size(42, 29)
		Me.txtStochasticPeriod.TabIndex = 62
		Me.txtStochasticPeriod.Text = "20"
		Me.txtStochasticPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtStochasticPeriod, "Stochastic Period")
		'
		'txtStoSmoothing
		'
		Me.txtStoSmoothing.AcceptsReturn = True
		Me.txtStoSmoothing.BackColor = System.Drawing.SystemColors.Window
		Me.txtStoSmoothing.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStoSmoothing.ForeColor = System.Drawing.Color.Blue
		Me.txtStoSmoothing.Location = New System.Drawing.Point(174, 86)
		Me.txtStoSmoothing.MaxLength = 0
		Me.txtStoSmoothing.Name = "txtStoSmoothing"
		Me.txtStoSmoothing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStoSmoothing.Size = New System.Drawing.Size(42, 29)
		Me.txtStoSmoothing.TabIndex = 61
		Me.txtStoSmoothing.Text = "3"
		Me.txtStoSmoothing.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtStoSmoothing, "Stochastic Smoothing")
		'
		'txtStoSlowSmoothing
		'
		Me.txtStoSlowSmoothing.AcceptsReturn = True
		Me.txtStoSlowSmoothing.BackColor = System.Drawing.SystemColors.Window
		Me.txtStoSlowSmoothing.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStoSlowSmoothing.ForeColor = System.Drawing.Color.Blue
		Me.txtStoSlowSmoothing.Location = New System.Drawing.Point(174, 123)
		Me.txtStoSlowSmoothing.MaxLength = 0
		Me.txtStoSlowSmoothing.Name = "txtStoSlowSmoothing"
		Me.txtStoSlowSmoothing.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStoSlowSmoothing.Size = New System.Drawing.Size(42, 29)
		Me.txtStoSlowSmoothing.TabIndex = 47
		Me.txtStoSlowSmoothing.Text = "3"
		Me.txtStoSlowSmoothing.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtStoSlowSmoothing, "Stochastic Trigger")
		'
		'optAvgdRSI
		'
		Me.optAvgdRSI.BackColor = System.Drawing.Color.Transparent
		Me.optAvgdRSI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optAvgdRSI.Cursor = System.Windows.Forms.Cursors.Default
		Me.optAvgdRSI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optAvgdRSI.Location = New System.Drawing.Point(272, 27)
		Me.optAvgdRSI.Name = "optAvgdRSI"
		Me.optAvgdRSI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optAvgdRSI.Size = New System.Drawing.Size(166, 29)
		Me.optAvgdRSI.TabIndex = 119
		Me.optAvgdRSI.TabStop = True
		Me.optAvgdRSI.Text = "Averaged RSI"
		Me.optAvgdRSI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.optAvgdRSI, "Wilder's shorthand formula: Calculates the Ups and Downs for the first days, then" & _
		" uses an exponential moving average")
		Me.optAvgdRSI.UseVisualStyleBackColor = False
		'
		'optCalcedRSI
		'
		Me.optCalcedRSI.BackColor = System.Drawing.Color.Transparent
		Me.optCalcedRSI.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.optCalcedRSI.Checked = True
		Me.optCalcedRSI.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCalcedRSI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCalcedRSI.Location = New System.Drawing.Point(70, 27)
		Me.optCalcedRSI.Name = "optCalcedRSI"
		Me.optCalcedRSI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCalcedRSI.Size = New System.Drawing.Size(177, 29)
		Me.optCalcedRSI.TabIndex = 118
		Me.optCalcedRSI.TabStop = True
		Me.optCalcedRSI.Text = "Calculated RSI"
		Me.optCalcedRSI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ToolTip1.SetToolTip(Me.optCalcedRSI, "Wilder's original formula: Recalculates the Ups and Downs for every period")
		Me.optCalcedRSI.UseVisualStyleBackColor = False
		'
		'cmdDefaults
		'
		Me.cmdDefaults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdDefaults.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefaults.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDefaults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefaults.Location = New System.Drawing.Point(104, 428)
		Me.cmdDefaults.Name = "cmdDefaults"
		Me.cmdDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDefaults.Size = New System.Drawing.Size(117, 42)
		Me.cmdDefaults.TabIndex = 79
		Me.cmdDefaults.Text = "Defaults (All)"
		Me.ToolTip1.SetToolTip(Me.cmdDefaults, "Resets all values to their defaults")
		Me.cmdDefaults.UseVisualStyleBackColor = True
		'
		'cmdDefaultsVisible
		'
		Me.cmdDefaultsVisible.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdDefaultsVisible.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefaultsVisible.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDefaultsVisible.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefaultsVisible.Location = New System.Drawing.Point(242, 428)
		Me.cmdDefaultsVisible.Name = "cmdDefaultsVisible"
		Me.cmdDefaultsVisible.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDefaultsVisible.Size = New System.Drawing.Size(158, 42)
		Me.cmdDefaultsVisible.TabIndex = 79
		Me.cmdDefaultsVisible.Text = "Defaults (Visible)"
		Me.ToolTip1.SetToolTip(Me.cmdDefaultsVisible, "Resets the visible values to their defaults")
		Me.cmdDefaultsVisible.UseVisualStyleBackColor = True
		'
		'Timer1
		'
		Me.Timer1.Interval = 1000
		'
		'_Frame_4
		'
		Me._Frame_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
	  Or System.Windows.Forms.AnchorStyles.Left) _
	  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._Frame_4.BackColor = System.Drawing.Color.Transparent
		Me._Frame_4.Controls.Add(Me.txtMMA0)
		Me._Frame_4.Controls.Add(Me.lblMMA0)
		Me._Frame_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame_4.Location = New System.Drawing.Point(12, 13)
		Me._Frame_4.Name = "_Frame_4"
		Me._Frame_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame_4.Size = New System.Drawing.Size(712, 318)
		Me._Frame_4.TabIndex = 134
		Me._Frame_4.Text = "Frame1"
		'
		'txtMMA0
		'
		Me.txtMMA0.AcceptsReturn = True
		Me.txtMMA0.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMMA0.BackColor = System.Drawing.SystemColors.Window
		Me.txtMMA0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMMA0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtMMA0.Location = New System.Drawing.Point(238, 74)
		Me.txtMMA0.MaxLength = 0
		Me.txtMMA0.Name = "txtMMA0"
		Me.txtMMA0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMMA0.Size = New System.Drawing.Size(90, 29)
		Me.txtMMA0.TabIndex = 136
		Me.txtMMA0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblMMA0
		'
		Me.lblMMA0.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.lblMMA0.BackColor = System.Drawing.Color.Transparent
		Me.lblMMA0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMMA0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMMA0.Location = New System.Drawing.Point(158, 79)
		Me.lblMMA0.Name = "lblMMA0"
		Me.lblMMA0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMMA0.Size = New System.Drawing.Size(64, 29)
		Me.lblMMA0.TabIndex = 135
		Me.lblMMA0.Text = "MMA1:"
		Me.lblMMA0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Frame_10
		'
		Me._Frame_10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
	  Or System.Windows.Forms.AnchorStyles.Left) _
	  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me._Frame_10.BackColor = System.Drawing.Color.Transparent
		Me._Frame_10.Controls.Add(Me._Picture1_0)
		Me._Frame_10.Controls.Add(Me.cmdRego)
		Me._Frame_10.Controls.Add(Me.Label3)
		Me._Frame_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame_10.Location = New System.Drawing.Point(16, 16)
		Me._Frame_10.Name = "_Frame_10"
		Me._Frame_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame_10.Size = New System.Drawing.Size(704, 255)
		Me._Frame_10.TabIndex = 123
		'
		'_Picture1_0
		'
		Me._Picture1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Picture1_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._Picture1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Picture1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Picture1_0.Image = My.Resources.Resources.LineSquare
		Me._Picture1_0.Location = New System.Drawing.Point(15, 24)
		Me._Picture1_0.Name = "_Picture1_0"
		Me._Picture1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Picture1_0.Size = New System.Drawing.Size(28, 28)
		Me._Picture1_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me._Picture1_0.TabIndex = 133
		Me._Picture1_0.TabStop = False
		'
		'cmdRego
		'
		Me.cmdRego.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.cmdRego.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRego.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRego.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRego.Location = New System.Drawing.Point(267, 167)
		Me.cmdRego.Name = "cmdRego"
		Me.cmdRego.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRego.Size = New System.Drawing.Size(166, 61)
		Me.cmdRego.TabIndex = 124
		Me.cmdRego.Text = "About the FCharts Pro Upgrade"
		Me.cmdRego.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
	  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(62, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(632, 173)
		Me.Label3.TabIndex = 125
		Me.Label3.Text = "On these pages you can set up the indicators for the SE version of FCharts. In th" & _
	  "e Pro version there are additional pages for the complete set of "
		'
		'txtMom3
		'
		Me.txtMom3.AcceptsReturn = True
		Me.txtMom3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMom3.BackColor = System.Drawing.SystemColors.Window
		Me.txtMom3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMom3.ForeColor = System.Drawing.Color.Blue
		Me.txtMom3.Location = New System.Drawing.Point(357, 191)
		Me.txtMom3.MaxLength = 0
		Me.txtMom3.Name = "txtMom3"
		Me.txtMom3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMom3.Size = New System.Drawing.Size(42, 29)
		Me.txtMom3.TabIndex = 93
		Me.txtMom3.Text = "21"
		Me.txtMom3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMom2
		'
		Me.txtMom2.AcceptsReturn = True
		Me.txtMom2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMom2.BackColor = System.Drawing.SystemColors.Window
		Me.txtMom2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMom2.ForeColor = System.Drawing.Color.Blue
		Me.txtMom2.Location = New System.Drawing.Point(357, 144)
		Me.txtMom2.MaxLength = 0
		Me.txtMom2.Name = "txtMom2"
		Me.txtMom2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMom2.Size = New System.Drawing.Size(42, 29)
		Me.txtMom2.TabIndex = 92
		Me.txtMom2.Text = "15"
		Me.txtMom2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMom1
		'
		Me.txtMom1.AcceptsReturn = True
		Me.txtMom1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMom1.BackColor = System.Drawing.SystemColors.Window
		Me.txtMom1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMom1.ForeColor = System.Drawing.Color.Blue
		Me.txtMom1.Location = New System.Drawing.Point(357, 95)
		Me.txtMom1.MaxLength = 0
		Me.txtMom1.Name = "txtMom1"
		Me.txtMom1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMom1.Size = New System.Drawing.Size(42, 29)
		Me.txtMom1.TabIndex = 91
		Me.txtMom1.Text = "10"
		Me.txtMom1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_4
		'
		Me._Label_4.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_4.AutoSize = True
		Me._Label_4.BackColor = System.Drawing.Color.Transparent
		Me._Label_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_4.Location = New System.Drawing.Point(276, 194)
		Me._Label_4.Name = "_Label_4"
		Me._Label_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_4.Size = New System.Drawing.Size(59, 21)
		Me._Label_4.TabIndex = 102
		Me._Label_4.Text = "Mom3:"
		Me._Label_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_3
		'
		Me._Label_3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_3.AutoSize = True
		Me._Label_3.BackColor = System.Drawing.Color.Transparent
		Me._Label_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_3.Location = New System.Drawing.Point(276, 147)
		Me._Label_3.Name = "_Label_3"
		Me._Label_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_3.Size = New System.Drawing.Size(59, 21)
		Me._Label_3.TabIndex = 101
		Me._Label_3.Text = "Mom2:"
		Me._Label_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_7
		'
		Me._Label_7.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_7.AutoSize = True
		Me._Label_7.BackColor = System.Drawing.Color.Transparent
		Me._Label_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_7.Location = New System.Drawing.Point(276, 100)
		Me._Label_7.Name = "_Label_7"
		Me._Label_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_7.Size = New System.Drawing.Size(59, 21)
		Me._Label_7.TabIndex = 100
		Me._Label_7.Text = "Mom1:"
		Me._Label_7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Frame_5
		'
		Me._Frame_5.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Frame_5.BackColor = System.Drawing.Color.Transparent
		Me._Frame_5.Controls.Add(Me.picLineStyle)
		Me._Frame_5.Controls.Add(Me.cmbColours)
		Me._Frame_5.Controls.Add(Me.PicColour)
		Me._Frame_5.Controls.Add(Me.Label2)
		Me._Frame_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Frame_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame_5.Location = New System.Drawing.Point(132, 16)
		Me._Frame_5.Name = "_Frame_5"
		Me._Frame_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame_5.Size = New System.Drawing.Size(471, 283)
		Me._Frame_5.TabIndex = 80
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 19)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(442, 129)
		Me.Label2.TabIndex = 126
		Me.Label2.Text = resources2.GetString("Label2.Text")
		'
		'txtPCRPeriod
		'
		Me.txtPCRPeriod.AcceptsReturn = True
		Me.txtPCRPeriod.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtPCRPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtPCRPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPCRPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtPCRPeriod.Location = New System.Drawing.Point(386, 141)
		Me.txtPCRPeriod.MaxLength = 0
		Me.txtPCRPeriod.Name = "txtPCRPeriod"
		Me.txtPCRPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPCRPeriod.Size = New System.Drawing.Size(64, 29)
		Me.txtPCRPeriod.TabIndex = 9
		Me.txtPCRPeriod.Text = "10"
		Me.txtPCRPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_92
		'
		Me._Label_92.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_92.BackColor = System.Drawing.Color.Transparent
		Me._Label_92.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_92.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_92.Location = New System.Drawing.Point(195, 144)
		Me._Label_92.Name = "_Label_92"
		Me._Label_92.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_92.Size = New System.Drawing.Size(180, 29)
		Me._Label_92.TabIndex = 21
		Me._Label_92.Text = "Williams PercentR:"
		Me._Label_92.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdExit
		'
		Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(9, 428)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(78, 42)
		Me.cmdExit.TabIndex = 2
		Me.cmdExit.Text = "Exit"
		Me.cmdExit.UseVisualStyleBackColor = True
		'
		'cmdApply
		'
		Me.cmdApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
		Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdApply.Location = New System.Drawing.Point(579, 428)
		Me.cmdApply.Name = "cmdApply"
		Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdApply.Size = New System.Drawing.Size(84, 42)
		Me.cmdApply.TabIndex = 1
		Me.cmdApply.Text = "Apply"
		Me.cmdApply.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(669, 428)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(74, 42)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'txtCCISMAPeriod2
		'
		Me.txtCCISMAPeriod2.AcceptsReturn = True
		Me.txtCCISMAPeriod2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCCISMAPeriod2.BackColor = System.Drawing.SystemColors.Window
		Me.txtCCISMAPeriod2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCCISMAPeriod2.ForeColor = System.Drawing.Color.Blue
		Me.txtCCISMAPeriod2.Location = New System.Drawing.Point(459, 171)
		Me.txtCCISMAPeriod2.MaxLength = 0
		Me.txtCCISMAPeriod2.Name = "txtCCISMAPeriod2"
		Me.txtCCISMAPeriod2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCCISMAPeriod2.Size = New System.Drawing.Size(54, 29)
		Me.txtCCISMAPeriod2.TabIndex = 141
		Me.txtCCISMAPeriod2.Text = "20"
		Me.txtCCISMAPeriod2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCCISMAPeriod1
		'
		Me.txtCCISMAPeriod1.AcceptsReturn = True
		Me.txtCCISMAPeriod1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCCISMAPeriod1.BackColor = System.Drawing.SystemColors.Window
		Me.txtCCISMAPeriod1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCCISMAPeriod1.ForeColor = System.Drawing.Color.Blue
		Me.txtCCISMAPeriod1.Location = New System.Drawing.Point(459, 113)
		Me.txtCCISMAPeriod1.MaxLength = 0
		Me.txtCCISMAPeriod1.Name = "txtCCISMAPeriod1"
		Me.txtCCISMAPeriod1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCCISMAPeriod1.Size = New System.Drawing.Size(54, 29)
		Me.txtCCISMAPeriod1.TabIndex = 32
		Me.txtCCISMAPeriod1.Text = "20"
		Me.txtCCISMAPeriod1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCCIPeriod1
		'
		Me.txtCCIPeriod1.AcceptsReturn = True
		Me.txtCCIPeriod1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCCIPeriod1.BackColor = System.Drawing.SystemColors.Window
		Me.txtCCIPeriod1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCCIPeriod1.ForeColor = System.Drawing.Color.Blue
		Me.txtCCIPeriod1.Location = New System.Drawing.Point(285, 113)
		Me.txtCCIPeriod1.MaxLength = 0
		Me.txtCCIPeriod1.Name = "txtCCIPeriod1"
		Me.txtCCIPeriod1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCCIPeriod1.Size = New System.Drawing.Size(54, 29)
		Me.txtCCIPeriod1.TabIndex = 31
		Me.txtCCIPeriod1.Text = "2"
		Me.txtCCIPeriod1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCCIPeriod2
		'
		Me.txtCCIPeriod2.AcceptsReturn = True
		Me.txtCCIPeriod2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCCIPeriod2.BackColor = System.Drawing.SystemColors.Window
		Me.txtCCIPeriod2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCCIPeriod2.ForeColor = System.Drawing.Color.Blue
		Me.txtCCIPeriod2.Location = New System.Drawing.Point(285, 171)
		Me.txtCCIPeriod2.MaxLength = 0
		Me.txtCCIPeriod2.Name = "txtCCIPeriod2"
		Me.txtCCIPeriod2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCCIPeriod2.Size = New System.Drawing.Size(54, 29)
		Me.txtCCIPeriod2.TabIndex = 30
		Me.txtCCIPeriod2.Text = "2"
		Me.txtCCIPeriod2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_14
		'
		Me._Label_14.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_14.BackColor = System.Drawing.Color.Transparent
		Me._Label_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_14.Location = New System.Drawing.Point(346, 174)
		Me._Label_14.Name = "_Label_14"
		Me._Label_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_14.Size = New System.Drawing.Size(105, 27)
		Me._Label_14.TabIndex = 142
		Me._Label_14.Text = "Smoothing:"
		Me._Label_14.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_58
		'
		Me._Label_58.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_58.BackColor = System.Drawing.Color.Transparent
		Me._Label_58.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_58.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_58.Location = New System.Drawing.Point(346, 116)
		Me._Label_58.Name = "_Label_58"
		Me._Label_58.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_58.Size = New System.Drawing.Size(105, 27)
		Me._Label_58.TabIndex = 40
		Me._Label_58.Text = "Smoothing:"
		Me._Label_58.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_60
		'
		Me._Label_60.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_60.BackColor = System.Drawing.Color.Transparent
		Me._Label_60.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_60.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_60.Location = New System.Drawing.Point(120, 116)
		Me._Label_60.Name = "_Label_60"
		Me._Label_60.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_60.Size = New System.Drawing.Size(159, 27)
		Me._Label_60.TabIndex = 39
		Me._Label_60.Text = "CCI 1 Period:"
		Me._Label_60.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_59
		'
		Me._Label_59.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_59.BackColor = System.Drawing.Color.Transparent
		Me._Label_59.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_59.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_59.Location = New System.Drawing.Point(138, 174)
		Me._Label_59.Name = "_Label_59"
		Me._Label_59.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_59.Size = New System.Drawing.Size(141, 24)
		Me._Label_59.TabIndex = 38
		Me._Label_59.Text = "CCI 2 Period:"
		Me._Label_59.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_78
		'
		Me._Label_78.BackColor = System.Drawing.Color.Transparent
		Me._Label_78.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_78.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_78.Location = New System.Drawing.Point(74, 52)
		Me._Label_78.Name = "_Label_78"
		Me._Label_78.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_78.Size = New System.Drawing.Size(93, 27)
		Me._Label_78.TabIndex = 78
		Me._Label_78.Text = "%K Period:"
		Me._Label_78.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_77
		'
		Me._Label_77.BackColor = System.Drawing.Color.Transparent
		Me._Label_77.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_77.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_77.Location = New System.Drawing.Point(30, 89)
		Me._Label_77.Name = "_Label_77"
		Me._Label_77.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_77.Size = New System.Drawing.Size(136, 27)
		Me._Label_77.TabIndex = 77
		Me._Label_77.Text = "%D Smoothing:"
		Me._Label_77.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_76
		'
		Me._Label_76.BackColor = System.Drawing.Color.Transparent
		Me._Label_76.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_76.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_76.Location = New System.Drawing.Point(33, 126)
		Me._Label_76.Name = "_Label_76"
		Me._Label_76.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_76.Size = New System.Drawing.Size(129, 27)
		Me._Label_76.TabIndex = 63
		Me._Label_76.Text = "Trigger line:"
		Me._Label_76.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabControl1
		'
		Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
	  Or System.Windows.Forms.AnchorStyles.Left) _
	  Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TabControl1.Controls.Add(Me.TabPageSE)
		Me.TabControl1.Controls.Add(Me.TabPageColours)
		Me.TabControl1.Controls.Add(Me.TabPageBoll)
		Me.TabControl1.Controls.Add(Me.TabPageChaikin)
		Me.TabControl1.Controls.Add(Me.TabPageCCI)
		Me.TabControl1.Controls.Add(Me.TabPageDMI)
		Me.TabControl1.Controls.Add(Me.TabPageElder)
		Me.TabControl1.Controls.Add(Me.TabPageLines)
		Me.TabControl1.Controls.Add(Me.TabPageMACD)
		Me.TabControl1.Controls.Add(Me.TabPageMMA)
		Me.TabControl1.Controls.Add(Me.TabPageMOM)
		Me.TabControl1.Controls.Add(Me.TabPageEMA)
		Me.TabControl1.Controls.Add(Me.TabPageSAR)
		Me.TabControl1.Controls.Add(Me.TabPagePCR)
		Me.TabControl1.Controls.Add(Me.TabPageRSI)
		Me.TabControl1.Controls.Add(Me.TabPageSTO)
		Me.TabControl1.Controls.Add(Me.TabPageBands)
		Me.TabControl1.Controls.Add(Me.TabPageVolume)
		Me.TabControl1.Location = New System.Drawing.Point(9, 10)
		Me.TabControl1.Multiline = True
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(744, 410)
		Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
		Me.TabControl1.TabIndex = 137
		'
		'TabPageSE
		'
		Me.TabPageSE.Controls.Add(Me._Frame_10)
		Me.TabPageSE.Location = New System.Drawing.Point(4, 82)
		Me.TabPageSE.Name = "TabPageSE"
		Me.TabPageSE.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageSE.Size = New System.Drawing.Size(736, 324)
		Me.TabPageSE.TabIndex = 6
		Me.TabPageSE.Text = "Pro Features"
		Me.TabPageSE.UseVisualStyleBackColor = True
		'
		'TabPageColours
		'
		Me.TabPageColours.Controls.Add(Me._Frame_5)
		Me.TabPageColours.Location = New System.Drawing.Point(4, 58)
		Me.TabPageColours.Name = "TabPageColours"
		Me.TabPageColours.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageColours.Size = New System.Drawing.Size(736, 348)
		Me.TabPageColours.TabIndex = 5
		Me.TabPageColours.Text = "Colours & Styles"
		Me.TabPageColours.UseVisualStyleBackColor = True
		'
		'TabPageBoll
		'
		Me.TabPageBoll.Controls.Add(Me.txtBollStdDev)
		Me.TabPageBoll.Controls.Add(Me.txtBollPeriod)
		Me.TabPageBoll.Controls.Add(Me._Label_62)
		Me.TabPageBoll.Controls.Add(Me._Label_61)
		Me.TabPageBoll.Location = New System.Drawing.Point(4, 58)
		Me.TabPageBoll.Name = "TabPageBoll"
		Me.TabPageBoll.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageBoll.Size = New System.Drawing.Size(736, 348)
		Me.TabPageBoll.TabIndex = 14
		Me.TabPageBoll.Text = "Bollinger"
		Me.TabPageBoll.UseVisualStyleBackColor = True
		'
		'txtBollStdDev
		'
		Me.txtBollStdDev.AcceptsReturn = True
		Me.txtBollStdDev.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtBollStdDev.BackColor = System.Drawing.SystemColors.Window
		Me.txtBollStdDev.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBollStdDev.ForeColor = System.Drawing.Color.Blue
		Me.txtBollStdDev.Location = New System.Drawing.Point(440, 110)
		Me.txtBollStdDev.MaxLength = 0
		Me.txtBollStdDev.Name = "txtBollStdDev"
		Me.txtBollStdDev.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBollStdDev.Size = New System.Drawing.Size(54, 29)
		Me.txtBollStdDev.TabIndex = 44
		Me.txtBollStdDev.Text = "2"
		Me.txtBollStdDev.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtBollPeriod
		'
		Me.txtBollPeriod.AcceptsReturn = True
		Me.txtBollPeriod.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtBollPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtBollPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBollPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtBollPeriod.Location = New System.Drawing.Point(440, 150)
		Me.txtBollPeriod.MaxLength = 0
		Me.txtBollPeriod.Name = "txtBollPeriod"
		Me.txtBollPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBollPeriod.Size = New System.Drawing.Size(54, 29)
		Me.txtBollPeriod.TabIndex = 43
		Me.txtBollPeriod.Text = "20"
		Me.txtBollPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_62
		'
		Me._Label_62.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_62.BackColor = System.Drawing.Color.Transparent
		Me._Label_62.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_62.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_62.Location = New System.Drawing.Point(165, 115)
		Me._Label_62.Name = "_Label_62"
		Me._Label_62.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_62.Size = New System.Drawing.Size(268, 27)
		Me._Label_62.TabIndex = 46
		Me._Label_62.Text = "Bollinger Bands Std Deviations:"
		Me._Label_62.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_61
		'
		Me._Label_61.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_61.BackColor = System.Drawing.Color.Transparent
		Me._Label_61.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_61.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_61.Location = New System.Drawing.Point(225, 150)
		Me._Label_61.Name = "_Label_61"
		Me._Label_61.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_61.Size = New System.Drawing.Size(208, 27)
		Me._Label_61.TabIndex = 45
		Me._Label_61.Text = "Bollinger Bands Period:"
		Me._Label_61.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabPageChaikin
		'
		Me.TabPageChaikin.Controls.Add(Me.txtCMFOPeriod2)
		Me.TabPageChaikin.Controls.Add(Me.txtCMFOPeriod1)
		Me.TabPageChaikin.Controls.Add(Me._Label_15)
		Me.TabPageChaikin.Controls.Add(Me._Label_74)
		Me.TabPageChaikin.Controls.Add(Me.txtCHOADPeriod1)
		Me.TabPageChaikin.Controls.Add(Me.txtCHOADPeriod2)
		Me.TabPageChaikin.Controls.Add(Me._Label_85)
		Me.TabPageChaikin.Controls.Add(Me._Label_84)
		Me.TabPageChaikin.Location = New System.Drawing.Point(4, 58)
		Me.TabPageChaikin.Name = "TabPageChaikin"
		Me.TabPageChaikin.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageChaikin.Size = New System.Drawing.Size(736, 348)
		Me.TabPageChaikin.TabIndex = 15
		Me.TabPageChaikin.Text = "Chaikin"
		Me.TabPageChaikin.UseVisualStyleBackColor = True
		'
		'txtCMFOPeriod2
		'
		Me.txtCMFOPeriod2.AcceptsReturn = True
		Me.txtCMFOPeriod2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCMFOPeriod2.BackColor = System.Drawing.SystemColors.Window
		Me.txtCMFOPeriod2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCMFOPeriod2.ForeColor = System.Drawing.Color.Blue
		Me.txtCMFOPeriod2.Location = New System.Drawing.Point(488, 165)
		Me.txtCMFOPeriod2.MaxLength = 0
		Me.txtCMFOPeriod2.Name = "txtCMFOPeriod2"
		Me.txtCMFOPeriod2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCMFOPeriod2.Size = New System.Drawing.Size(42, 29)
		Me.txtCMFOPeriod2.TabIndex = 147
		Me.txtCMFOPeriod2.Text = "14"
		Me.txtCMFOPeriod2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCMFOPeriod1
		'
		Me.txtCMFOPeriod1.AcceptsReturn = True
		Me.txtCMFOPeriod1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCMFOPeriod1.BackColor = System.Drawing.SystemColors.Window
		Me.txtCMFOPeriod1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCMFOPeriod1.ForeColor = System.Drawing.Color.Blue
		Me.txtCMFOPeriod1.Location = New System.Drawing.Point(354, 165)
		Me.txtCMFOPeriod1.MaxLength = 0
		Me.txtCMFOPeriod1.Name = "txtCMFOPeriod1"
		Me.txtCMFOPeriod1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCMFOPeriod1.Size = New System.Drawing.Size(42, 29)
		Me.txtCMFOPeriod1.TabIndex = 145
		Me.txtCMFOPeriod1.Text = "14"
		Me.txtCMFOPeriod1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_15
		'
		Me._Label_15.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_15.BackColor = System.Drawing.Color.Transparent
		Me._Label_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_15.Location = New System.Drawing.Point(412, 168)
		Me._Label_15.Name = "_Label_15"
		Me._Label_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_15.Size = New System.Drawing.Size(68, 27)
		Me._Label_15.TabIndex = 148
		Me._Label_15.Text = "CMFO2:"
		Me._Label_15.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_74
		'
		Me._Label_74.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_74.BackColor = System.Drawing.Color.Transparent
		Me._Label_74.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_74.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_74.Location = New System.Drawing.Point(84, 170)
		Me._Label_74.Name = "_Label_74"
		Me._Label_74.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_74.Size = New System.Drawing.Size(252, 27)
		Me._Label_74.TabIndex = 146
		Me._Label_74.Text = "Chaikin Money Flow (CMFO):"
		Me._Label_74.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtCHOADPeriod1
		'
		Me.txtCHOADPeriod1.AcceptsReturn = True
		Me.txtCHOADPeriod1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCHOADPeriod1.BackColor = System.Drawing.SystemColors.Window
		Me.txtCHOADPeriod1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCHOADPeriod1.ForeColor = System.Drawing.Color.Blue
		Me.txtCHOADPeriod1.Location = New System.Drawing.Point(354, 111)
		Me.txtCHOADPeriod1.MaxLength = 0
		Me.txtCHOADPeriod1.Name = "txtCHOADPeriod1"
		Me.txtCHOADPeriod1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCHOADPeriod1.Size = New System.Drawing.Size(42, 29)
		Me.txtCHOADPeriod1.TabIndex = 20
		Me.txtCHOADPeriod1.Text = "14"
		Me.txtCHOADPeriod1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCHOADPeriod2
		'
		Me.txtCHOADPeriod2.AcceptsReturn = True
		Me.txtCHOADPeriod2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCHOADPeriod2.BackColor = System.Drawing.SystemColors.Window
		Me.txtCHOADPeriod2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCHOADPeriod2.ForeColor = System.Drawing.Color.Blue
		Me.txtCHOADPeriod2.Location = New System.Drawing.Point(488, 111)
		Me.txtCHOADPeriod2.MaxLength = 0
		Me.txtCHOADPeriod2.Name = "txtCHOADPeriod2"
		Me.txtCHOADPeriod2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCHOADPeriod2.Size = New System.Drawing.Size(42, 29)
		Me.txtCHOADPeriod2.TabIndex = 19
		Me.txtCHOADPeriod2.Text = "14"
		Me.txtCHOADPeriod2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_85
		'
		Me._Label_85.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_85.BackColor = System.Drawing.Color.Transparent
		Me._Label_85.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_85.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_85.Location = New System.Drawing.Point(159, 116)
		Me._Label_85.Name = "_Label_85"
		Me._Label_85.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_85.Size = New System.Drawing.Size(165, 29)
		Me._Label_85.TabIndex = 22
		Me._Label_85.Text = "Chaikin Oscillator:"
		Me._Label_85.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_84
		'
		Me._Label_84.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_84.BackColor = System.Drawing.Color.Transparent
		Me._Label_84.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_84.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_84.Location = New System.Drawing.Point(402, 116)
		Me._Label_84.Name = "_Label_84"
		Me._Label_84.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_84.Size = New System.Drawing.Size(78, 29)
		Me._Label_84.TabIndex = 21
		Me._Label_84.Text = "CHO2:"
		Me._Label_84.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabPageCCI
		'
		Me.TabPageCCI.Controls.Add(Me.txtCCISMAPeriod2)
		Me.TabPageCCI.Controls.Add(Me.txtCCISMAPeriod1)
		Me.TabPageCCI.Controls.Add(Me.txtCCIPeriod1)
		Me.TabPageCCI.Controls.Add(Me._Label_59)
		Me.TabPageCCI.Controls.Add(Me.txtCCIPeriod2)
		Me.TabPageCCI.Controls.Add(Me._Label_60)
		Me.TabPageCCI.Controls.Add(Me._Label_14)
		Me.TabPageCCI.Controls.Add(Me._Label_58)
		Me.TabPageCCI.Location = New System.Drawing.Point(4, 58)
		Me.TabPageCCI.Name = "TabPageCCI"
		Me.TabPageCCI.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageCCI.Size = New System.Drawing.Size(736, 348)
		Me.TabPageCCI.TabIndex = 1
		Me.TabPageCCI.Text = "CCI"
		Me.TabPageCCI.UseVisualStyleBackColor = True
		'
		'TabPageDMI
		'
		Me.TabPageDMI.Controls.Add(Me.txtATRPeriod)
		Me.TabPageDMI.Controls.Add(Me.txtDIPeriod)
		Me.TabPageDMI.Controls.Add(Me.txtADxPeriod)
		Me.TabPageDMI.Controls.Add(Me._Label_55)
		Me.TabPageDMI.Controls.Add(Me._Label_57)
		Me.TabPageDMI.Controls.Add(Me._Label_56)
		Me.TabPageDMI.Location = New System.Drawing.Point(4, 58)
		Me.TabPageDMI.Name = "TabPageDMI"
		Me.TabPageDMI.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageDMI.Size = New System.Drawing.Size(736, 348)
		Me.TabPageDMI.TabIndex = 9
		Me.TabPageDMI.Text = "DMI/ADX"
		Me.TabPageDMI.UseVisualStyleBackColor = True
		'
		'txtATRPeriod
		'
		Me.txtATRPeriod.AcceptsReturn = True
		Me.txtATRPeriod.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtATRPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtATRPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtATRPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtATRPeriod.Location = New System.Drawing.Point(408, 179)
		Me.txtATRPeriod.MaxLength = 0
		Me.txtATRPeriod.Name = "txtATRPeriod"
		Me.txtATRPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtATRPeriod.Size = New System.Drawing.Size(54, 29)
		Me.txtATRPeriod.TabIndex = 48
		Me.txtATRPeriod.Text = "14"
		Me.txtATRPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtDIPeriod
		'
		Me.txtDIPeriod.AcceptsReturn = True
		Me.txtDIPeriod.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtDIPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtDIPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDIPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtDIPeriod.Location = New System.Drawing.Point(408, 102)
		Me.txtDIPeriod.MaxLength = 0
		Me.txtDIPeriod.Name = "txtDIPeriod"
		Me.txtDIPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDIPeriod.Size = New System.Drawing.Size(54, 29)
		Me.txtDIPeriod.TabIndex = 47
		Me.txtDIPeriod.Text = "14"
		Me.txtDIPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtADxPeriod
		'
		Me.txtADxPeriod.AcceptsReturn = True
		Me.txtADxPeriod.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtADxPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtADxPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtADxPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtADxPeriod.Location = New System.Drawing.Point(408, 141)
		Me.txtADxPeriod.MaxLength = 0
		Me.txtADxPeriod.Name = "txtADxPeriod"
		Me.txtADxPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtADxPeriod.Size = New System.Drawing.Size(54, 29)
		Me.txtADxPeriod.TabIndex = 46
		Me.txtADxPeriod.Text = "14"
		Me.txtADxPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_55
		'
		Me._Label_55.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_55.BackColor = System.Drawing.Color.Transparent
		Me._Label_55.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_55.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_55.Location = New System.Drawing.Point(282, 184)
		Me._Label_55.Name = "_Label_55"
		Me._Label_55.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_55.Size = New System.Drawing.Size(120, 27)
		Me._Label_55.TabIndex = 51
		Me._Label_55.Text = "ATR Period:"
		Me._Label_55.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_57
		'
		Me._Label_57.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_57.BackColor = System.Drawing.Color.Transparent
		Me._Label_57.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_57.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_57.Location = New System.Drawing.Point(210, 105)
		Me._Label_57.Name = "_Label_57"
		Me._Label_57.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_57.Size = New System.Drawing.Size(192, 27)
		Me._Label_57.TabIndex = 50
		Me._Label_57.Text = "Wilder's DI EMA Period:"
		Me._Label_57.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_56
		'
		Me._Label_56.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_56.BackColor = System.Drawing.Color.Transparent
		Me._Label_56.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_56.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_56.Location = New System.Drawing.Point(194, 144)
		Me._Label_56.Name = "_Label_56"
		Me._Label_56.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_56.Size = New System.Drawing.Size(208, 27)
		Me._Label_56.TabIndex = 49
		Me._Label_56.Text = "Wilder's ADx EMA Period:"
		Me._Label_56.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabPageElder
		'
		Me.TabPageElder.Controls.Add(Me.txtFima2Period)
		Me.TabPageElder.Controls.Add(Me.txtFima1Period)
		Me.TabPageElder.Controls.Add(Me.txtElderRay)
		Me.TabPageElder.Controls.Add(Me._Label_82)
		Me.TabPageElder.Controls.Add(Me._Label_83)
		Me.TabPageElder.Controls.Add(Me._Label_86)
		Me.TabPageElder.Location = New System.Drawing.Point(4, 58)
		Me.TabPageElder.Name = "TabPageElder"
		Me.TabPageElder.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageElder.Size = New System.Drawing.Size(736, 348)
		Me.TabPageElder.TabIndex = 16
		Me.TabPageElder.Text = "Elder"
		Me.TabPageElder.UseVisualStyleBackColor = True
		'
		'txtFima2Period
		'
		Me.txtFima2Period.AcceptsReturn = True
		Me.txtFima2Period.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtFima2Period.BackColor = System.Drawing.SystemColors.Window
		Me.txtFima2Period.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFima2Period.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtFima2Period.Location = New System.Drawing.Point(398, 163)
		Me.txtFima2Period.MaxLength = 0
		Me.txtFima2Period.Name = "txtFima2Period"
		Me.txtFima2Period.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFima2Period.Size = New System.Drawing.Size(64, 29)
		Me.txtFima2Period.TabIndex = 28
		Me.txtFima2Period.Text = "13"
		Me.txtFima2Period.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtFima1Period
		'
		Me.txtFima1Period.AcceptsReturn = True
		Me.txtFima1Period.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtFima1Period.BackColor = System.Drawing.SystemColors.Window
		Me.txtFima1Period.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFima1Period.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtFima1Period.Location = New System.Drawing.Point(264, 163)
		Me.txtFima1Period.MaxLength = 0
		Me.txtFima1Period.Name = "txtFima1Period"
		Me.txtFima1Period.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFima1Period.Size = New System.Drawing.Size(64, 29)
		Me.txtFima1Period.TabIndex = 27
		Me.txtFima1Period.Text = "2"
		Me.txtFima1Period.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtElderRay
		'
		Me.txtElderRay.AcceptsReturn = True
		Me.txtElderRay.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtElderRay.BackColor = System.Drawing.SystemColors.Window
		Me.txtElderRay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtElderRay.ForeColor = System.Drawing.Color.Blue
		Me.txtElderRay.Location = New System.Drawing.Point(398, 115)
		Me.txtElderRay.MaxLength = 0
		Me.txtElderRay.Name = "txtElderRay"
		Me.txtElderRay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtElderRay.Size = New System.Drawing.Size(64, 29)
		Me.txtElderRay.TabIndex = 26
		Me.txtElderRay.Text = "14"
		Me.txtElderRay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_82
		'
		Me._Label_82.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_82.BackColor = System.Drawing.Color.Transparent
		Me._Label_82.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_82.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_82.Location = New System.Drawing.Point(348, 166)
		Me._Label_82.Name = "_Label_82"
		Me._Label_82.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_82.Size = New System.Drawing.Size(42, 29)
		Me._Label_82.TabIndex = 31
		Me._Label_82.Text = "FI2:"
		Me._Label_82.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_83
		'
		Me._Label_83.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_83.BackColor = System.Drawing.Color.Transparent
		Me._Label_83.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_83.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_83.Location = New System.Drawing.Point(159, 166)
		Me._Label_83.Name = "_Label_83"
		Me._Label_83.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_83.Size = New System.Drawing.Size(98, 29)
		Me._Label_83.TabIndex = 30
		Me._Label_83.Text = "Force Index:"
		'
		'_Label_86
		'
		Me._Label_86.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_86.BackColor = System.Drawing.Color.Transparent
		Me._Label_86.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_86.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_86.Location = New System.Drawing.Point(228, 120)
		Me._Label_86.Name = "_Label_86"
		Me._Label_86.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_86.Size = New System.Drawing.Size(162, 29)
		Me._Label_86.TabIndex = 29
		Me._Label_86.Text = "Elder Ray:"
		Me._Label_86.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabPageLines
		'
		Me.TabPageLines.Controls.Add(Me.txtLSQRPeriod)
		Me.TabPageLines.Controls.Add(Me._Label_87)
		Me.TabPageLines.Controls.Add(Me.txtCBLPeriods)
		Me.TabPageLines.Controls.Add(Me._Label_81)
		Me.TabPageLines.Controls.Add(Me.txtGannSwingBars)
		Me.TabPageLines.Controls.Add(Me.lblGannSwingBars)
		Me.TabPageLines.Controls.Add(Me.txtParallelLow)
		Me.TabPageLines.Controls.Add(Me.txtParallelHigh)
		Me.TabPageLines.Controls.Add(Me._Label_6)
		Me.TabPageLines.Controls.Add(Me._Label_5)
		Me.TabPageLines.Location = New System.Drawing.Point(4, 58)
		Me.TabPageLines.Name = "TabPageLines"
		Me.TabPageLines.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageLines.Size = New System.Drawing.Size(736, 348)
		Me.TabPageLines.TabIndex = 13
		Me.TabPageLines.Text = "Lines"
		Me.TabPageLines.UseVisualStyleBackColor = True
		'
		'txtLSQRPeriod
		'
		Me.txtLSQRPeriod.AcceptsReturn = True
		Me.txtLSQRPeriod.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtLSQRPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtLSQRPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLSQRPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtLSQRPeriod.Location = New System.Drawing.Point(340, 213)
		Me.txtLSQRPeriod.MaxLength = 0
		Me.txtLSQRPeriod.Name = "txtLSQRPeriod"
		Me.txtLSQRPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLSQRPeriod.Size = New System.Drawing.Size(61, 29)
		Me.txtLSQRPeriod.TabIndex = 149
		Me.txtLSQRPeriod.Text = "14"
		Me.txtLSQRPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_87
		'
		Me._Label_87.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_87.BackColor = System.Drawing.Color.Transparent
		Me._Label_87.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_87.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_87.Location = New System.Drawing.Point(102, 213)
		Me._Label_87.Name = "_Label_87"
		Me._Label_87.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_87.Size = New System.Drawing.Size(231, 29)
		Me._Label_87.TabIndex = 150
		Me._Label_87.Text = "Least Squares Regression:"
		Me._Label_87.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtCBLPeriods
		'
		Me.txtCBLPeriods.AcceptsReturn = True
		Me.txtCBLPeriods.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtCBLPeriods.BackColor = System.Drawing.SystemColors.Window
		Me.txtCBLPeriods.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCBLPeriods.ForeColor = System.Drawing.Color.Blue
		Me.txtCBLPeriods.Location = New System.Drawing.Point(340, 170)
		Me.txtCBLPeriods.MaxLength = 0
		Me.txtCBLPeriods.Name = "txtCBLPeriods"
		Me.txtCBLPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCBLPeriods.Size = New System.Drawing.Size(61, 29)
		Me.txtCBLPeriods.TabIndex = 147
		Me.txtCBLPeriods.Text = "20"
		Me.txtCBLPeriods.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_81
		'
		Me._Label_81.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_81.BackColor = System.Drawing.Color.Transparent
		Me._Label_81.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_81.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_81.Location = New System.Drawing.Point(144, 173)
		Me._Label_81.Name = "_Label_81"
		Me._Label_81.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_81.Size = New System.Drawing.Size(188, 29)
		Me._Label_81.TabIndex = 148
		Me._Label_81.Text = "Countback Line Periods:"
		Me._Label_81.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtGannSwingBars
		'
		Me.txtGannSwingBars.AcceptsReturn = True
		Me.txtGannSwingBars.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtGannSwingBars.BackColor = System.Drawing.SystemColors.Window
		Me.txtGannSwingBars.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGannSwingBars.ForeColor = System.Drawing.Color.Blue
		Me.txtGannSwingBars.Location = New System.Drawing.Point(340, 123)
		Me.txtGannSwingBars.MaxLength = 0
		Me.txtGannSwingBars.Name = "txtGannSwingBars"
		Me.txtGannSwingBars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGannSwingBars.Size = New System.Drawing.Size(61, 29)
		Me.txtGannSwingBars.TabIndex = 145
		Me.txtGannSwingBars.Text = "1"
		Me.txtGannSwingBars.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'lblGannSwingBars
		'
		Me.lblGannSwingBars.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.lblGannSwingBars.BackColor = System.Drawing.Color.Transparent
		Me.lblGannSwingBars.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGannSwingBars.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGannSwingBars.Location = New System.Drawing.Point(126, 126)
		Me.lblGannSwingBars.Name = "lblGannSwingBars"
		Me.lblGannSwingBars.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGannSwingBars.Size = New System.Drawing.Size(206, 27)
		Me.lblGannSwingBars.TabIndex = 146
		Me.lblGannSwingBars.Text = "Gann Swing Bars:"
		Me.lblGannSwingBars.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtParallelLow
		'
		Me.txtParallelLow.AcceptsReturn = True
		Me.txtParallelLow.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtParallelLow.BackColor = System.Drawing.SystemColors.Window
		Me.txtParallelLow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtParallelLow.ForeColor = System.Drawing.Color.Blue
		Me.txtParallelLow.Location = New System.Drawing.Point(552, 74)
		Me.txtParallelLow.MaxLength = 0
		Me.txtParallelLow.Name = "txtParallelLow"
		Me.txtParallelLow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtParallelLow.Size = New System.Drawing.Size(43, 29)
		Me.txtParallelLow.TabIndex = 144
		Me.txtParallelLow.Text = "3"
		Me.txtParallelLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtParallelHigh
		'
		Me.txtParallelHigh.AcceptsReturn = True
		Me.txtParallelHigh.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtParallelHigh.BackColor = System.Drawing.SystemColors.Window
		Me.txtParallelHigh.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtParallelHigh.ForeColor = System.Drawing.Color.Blue
		Me.txtParallelHigh.Location = New System.Drawing.Point(340, 74)
		Me.txtParallelHigh.MaxLength = 0
		Me.txtParallelHigh.Name = "txtParallelHigh"
		Me.txtParallelHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtParallelHigh.Size = New System.Drawing.Size(61, 29)
		Me.txtParallelHigh.TabIndex = 143
		Me.txtParallelHigh.Text = "3"
		Me.txtParallelHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_6
		'
		Me._Label_6.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_6.BackColor = System.Drawing.Color.Transparent
		Me._Label_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_6.Location = New System.Drawing.Point(435, 79)
		Me._Label_6.Name = "_Label_6"
		Me._Label_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_6.Size = New System.Drawing.Size(100, 32)
		Me._Label_6.TabIndex = 142
		Me._Label_6.Text = "Lower %:"
		Me._Label_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_5
		'
		Me._Label_5.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_5.BackColor = System.Drawing.Color.Transparent
		Me._Label_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_5.Location = New System.Drawing.Point(96, 79)
		Me._Label_5.Name = "_Label_5"
		Me._Label_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_5.Size = New System.Drawing.Size(236, 32)
		Me._Label_5.TabIndex = 141
		Me._Label_5.Text = "Spears Lines Upper %:"
		Me._Label_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'TabPageMACD
		'
		Me.TabPageMACD.Controls.Add(Me.txtMacdExagg)
		Me.TabPageMACD.Controls.Add(Me.txtMACD1)
		Me.TabPageMACD.Controls.Add(Me.txtMACD2)
		Me.TabPageMACD.Controls.Add(Me.txtMACDSignal)
		Me.TabPageMACD.Controls.Add(Me._Label_94)
		Me.TabPageMACD.Controls.Add(Me._Label_97)
		Me.TabPageMACD.Controls.Add(Me._Label_96)
		Me.TabPageMACD.Controls.Add(Me._Label_95)
		Me.TabPageMACD.Location = New System.Drawing.Point(4, 58)
		Me.TabPageMACD.Name = "TabPageMACD"
		Me.TabPageMACD.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageMACD.Size = New System.Drawing.Size(736, 348)
		Me.TabPageMACD.TabIndex = 10
		Me.TabPageMACD.Text = "MACD"
		Me.TabPageMACD.UseVisualStyleBackColor = True
		'
		'txtMacdExagg
		'
		Me.txtMacdExagg.AcceptsReturn = True
		Me.txtMacdExagg.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMacdExagg.BackColor = System.Drawing.SystemColors.Window
		Me.txtMacdExagg.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMacdExagg.ForeColor = System.Drawing.Color.Blue
		Me.txtMacdExagg.Location = New System.Drawing.Point(426, 178)
		Me.txtMacdExagg.MaxLength = 0
		Me.txtMacdExagg.Name = "txtMacdExagg"
		Me.txtMacdExagg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMacdExagg.Size = New System.Drawing.Size(42, 29)
		Me.txtMacdExagg.TabIndex = 126
		Me.txtMacdExagg.Text = "1"
		Me.txtMacdExagg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMACD1
		'
		Me.txtMACD1.AcceptsReturn = True
		Me.txtMACD1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMACD1.BackColor = System.Drawing.SystemColors.Window
		Me.txtMACD1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMACD1.ForeColor = System.Drawing.Color.Blue
		Me.txtMACD1.Location = New System.Drawing.Point(292, 100)
		Me.txtMACD1.MaxLength = 0
		Me.txtMACD1.Name = "txtMACD1"
		Me.txtMACD1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMACD1.Size = New System.Drawing.Size(42, 29)
		Me.txtMACD1.TabIndex = 125
		Me.txtMACD1.Text = "16"
		Me.txtMACD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMACD2
		'
		Me.txtMACD2.AcceptsReturn = True
		Me.txtMACD2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMACD2.BackColor = System.Drawing.SystemColors.Window
		Me.txtMACD2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMACD2.ForeColor = System.Drawing.Color.Blue
		Me.txtMACD2.Location = New System.Drawing.Point(426, 100)
		Me.txtMACD2.MaxLength = 0
		Me.txtMACD2.Name = "txtMACD2"
		Me.txtMACD2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMACD2.Size = New System.Drawing.Size(42, 29)
		Me.txtMACD2.TabIndex = 124
		Me.txtMACD2.Text = "13"
		Me.txtMACD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMACDSignal
		'
		Me.txtMACDSignal.AcceptsReturn = True
		Me.txtMACDSignal.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMACDSignal.BackColor = System.Drawing.SystemColors.Window
		Me.txtMACDSignal.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMACDSignal.ForeColor = System.Drawing.Color.Blue
		Me.txtMACDSignal.Location = New System.Drawing.Point(426, 139)
		Me.txtMACDSignal.MaxLength = 0
		Me.txtMACDSignal.Name = "txtMACDSignal"
		Me.txtMACDSignal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMACDSignal.Size = New System.Drawing.Size(42, 29)
		Me.txtMACDSignal.TabIndex = 123
		Me.txtMACDSignal.Text = "32"
		Me.txtMACDSignal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_94
		'
		Me._Label_94.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_94.BackColor = System.Drawing.Color.Transparent
		Me._Label_94.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_94.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_94.Location = New System.Drawing.Point(231, 178)
		Me._Label_94.Name = "_Label_94"
		Me._Label_94.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_94.Size = New System.Drawing.Size(188, 29)
		Me._Label_94.TabIndex = 130
		Me._Label_94.Text = "MACD Histogram Factor:"
		Me._Label_94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_97
		'
		Me._Label_97.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_97.BackColor = System.Drawing.Color.Transparent
		Me._Label_97.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_97.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_97.Location = New System.Drawing.Point(186, 100)
		Me._Label_97.Name = "_Label_97"
		Me._Label_97.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_97.Size = New System.Drawing.Size(98, 29)
		Me._Label_97.TabIndex = 129
		Me._Label_97.Text = "MACD 1:"
		Me._Label_97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_96
		'
		Me._Label_96.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_96.BackColor = System.Drawing.Color.Transparent
		Me._Label_96.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_96.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_96.Location = New System.Drawing.Point(303, 100)
		Me._Label_96.Name = "_Label_96"
		Me._Label_96.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_96.Size = New System.Drawing.Size(114, 29)
		Me._Label_96.TabIndex = 128
		Me._Label_96.Text = "MACD 2:"
		Me._Label_96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_95
		'
		Me._Label_95.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_95.BackColor = System.Drawing.Color.Transparent
		Me._Label_95.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_95.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_95.Location = New System.Drawing.Point(244, 139)
		Me._Label_95.Name = "_Label_95"
		Me._Label_95.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_95.Size = New System.Drawing.Size(174, 29)
		Me._Label_95.TabIndex = 127
		Me._Label_95.Text = "MACD Signal Period:"
		Me._Label_95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TabPageMMA
		'
		Me.TabPageMMA.Controls.Add(Me._Frame_4)
		Me.TabPageMMA.Location = New System.Drawing.Point(4, 58)
		Me.TabPageMMA.Name = "TabPageMMA"
		Me.TabPageMMA.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageMMA.Size = New System.Drawing.Size(736, 348)
		Me.TabPageMMA.TabIndex = 4
		Me.TabPageMMA.Text = "MMA"
		Me.TabPageMMA.UseVisualStyleBackColor = True
		'
		'TabPageMOM
		'
		Me.TabPageMOM.Controls.Add(Me.txtMom3)
		Me.TabPageMOM.Controls.Add(Me.txtMom2)
		Me.TabPageMOM.Controls.Add(Me.txtMom1)
		Me.TabPageMOM.Controls.Add(Me._Label_7)
		Me.TabPageMOM.Controls.Add(Me._Label_4)
		Me.TabPageMOM.Controls.Add(Me._Label_3)
		Me.TabPageMOM.Location = New System.Drawing.Point(4, 58)
		Me.TabPageMOM.Name = "TabPageMOM"
		Me.TabPageMOM.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageMOM.Size = New System.Drawing.Size(736, 348)
		Me.TabPageMOM.TabIndex = 0
		Me.TabPageMOM.Text = "Momentum"
		Me.TabPageMOM.UseVisualStyleBackColor = True
		'
		'TabPageEMA
		'
		Me.TabPageEMA.Controls.Add(Me.FrameWMA)
		Me.TabPageEMA.Controls.Add(Me.GroupBox9)
		Me.TabPageEMA.Controls.Add(Me.GroupBox8)
		Me.TabPageEMA.Controls.Add(Me.Label8)
		Me.TabPageEMA.Location = New System.Drawing.Point(4, 58)
		Me.TabPageEMA.Name = "TabPageEMA"
		Me.TabPageEMA.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageEMA.Size = New System.Drawing.Size(736, 348)
		Me.TabPageEMA.TabIndex = 7
		Me.TabPageEMA.Text = "Moving Avg"
		Me.TabPageEMA.UseVisualStyleBackColor = True
		'
		'FrameWMA
		'
		Me.FrameWMA.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.FrameWMA.Controls.Add(Me.Label5)
		Me.FrameWMA.Controls.Add(Me.Label6)
		Me.FrameWMA.Controls.Add(Me.Label7)
		Me.FrameWMA.Controls.Add(Me.txtWMA1)
		Me.FrameWMA.Controls.Add(Me.txtWMA2)
		Me.FrameWMA.Controls.Add(Me.txtWMA3)
		Me.FrameWMA.Location = New System.Drawing.Point(146, 187)
		Me.FrameWMA.Name = "FrameWMA"
		Me.FrameWMA.Size = New System.Drawing.Size(399, 69)
		Me.FrameWMA.TabIndex = 113
		Me.FrameWMA.TabStop = False
		Me.FrameWMA.Text = "Weighted Moving Average"
		'
		'Label5
		'
		Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(16, 32)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(84, 29)
		Me.Label5.TabIndex = 109
		Me.Label5.Text = "WMA1:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label6
		'
		Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(276, 27)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(24, 29)
		Me.Label6.TabIndex = 110
		Me.Label6.Text = "3:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label7
		'
		Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(177, 32)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(24, 29)
		Me.Label7.TabIndex = 111
		Me.Label7.Text = "2:"
		'
		'txtWMA1
		'
		Me.txtWMA1.AcceptsReturn = True
		Me.txtWMA1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtWMA1.BackColor = System.Drawing.SystemColors.Window
		Me.txtWMA1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWMA1.ForeColor = System.Drawing.Color.Blue
		Me.txtWMA1.Location = New System.Drawing.Point(112, 27)
		Me.txtWMA1.MaxLength = 0
		Me.txtWMA1.Name = "txtWMA1"
		Me.txtWMA1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWMA1.Size = New System.Drawing.Size(42, 29)
		Me.txtWMA1.TabIndex = 103
		Me.txtWMA1.Text = "15"
		Me.txtWMA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtWMA2
		'
		Me.txtWMA2.AcceptsReturn = True
		Me.txtWMA2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtWMA2.BackColor = System.Drawing.SystemColors.Window
		Me.txtWMA2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWMA2.ForeColor = System.Drawing.Color.Blue
		Me.txtWMA2.Location = New System.Drawing.Point(208, 27)
		Me.txtWMA2.MaxLength = 0
		Me.txtWMA2.Name = "txtWMA2"
		Me.txtWMA2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWMA2.Size = New System.Drawing.Size(42, 29)
		Me.txtWMA2.TabIndex = 105
		Me.txtWMA2.Text = "34"
		Me.txtWMA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtWMA3
		'
		Me.txtWMA3.AcceptsReturn = True
		Me.txtWMA3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtWMA3.BackColor = System.Drawing.SystemColors.Window
		Me.txtWMA3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWMA3.ForeColor = System.Drawing.Color.Blue
		Me.txtWMA3.Location = New System.Drawing.Point(316, 27)
		Me.txtWMA3.MaxLength = 0
		Me.txtWMA3.Name = "txtWMA3"
		Me.txtWMA3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWMA3.Size = New System.Drawing.Size(42, 29)
		Me.txtWMA3.TabIndex = 104
		Me.txtWMA3.Text = "34"
		Me.txtWMA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'GroupBox9
		'
		Me.GroupBox9.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox9.Controls.Add(Me._Label_11)
		Me.GroupBox9.Controls.Add(Me._Label_13)
		Me.GroupBox9.Controls.Add(Me._Label_12)
		Me.GroupBox9.Controls.Add(Me.txtSMA1)
		Me.GroupBox9.Controls.Add(Me.txtSMA3)
		Me.GroupBox9.Controls.Add(Me.txtSMA2)
		Me.GroupBox9.Location = New System.Drawing.Point(146, 107)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(399, 74)
		Me.GroupBox9.TabIndex = 113
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "Simple Moving Average"
		'
		'_Label_11
		'
		Me._Label_11.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_11.BackColor = System.Drawing.Color.Transparent
		Me._Label_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_11.Location = New System.Drawing.Point(16, 34)
		Me._Label_11.Name = "_Label_11"
		Me._Label_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_11.Size = New System.Drawing.Size(84, 29)
		Me._Label_11.TabIndex = 109
		Me._Label_11.Text = "SMA1:"
		Me._Label_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_13
		'
		Me._Label_13.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_13.BackColor = System.Drawing.Color.Transparent
		Me._Label_13.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_13.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_13.Location = New System.Drawing.Point(276, 34)
		Me._Label_13.Name = "_Label_13"
		Me._Label_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_13.Size = New System.Drawing.Size(24, 29)
		Me._Label_13.TabIndex = 110
		Me._Label_13.Text = "3:"
		Me._Label_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_12
		'
		Me._Label_12.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_12.BackColor = System.Drawing.Color.Transparent
		Me._Label_12.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_12.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_12.Location = New System.Drawing.Point(177, 39)
		Me._Label_12.Name = "_Label_12"
		Me._Label_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_12.Size = New System.Drawing.Size(24, 29)
		Me._Label_12.TabIndex = 111
		Me._Label_12.Text = "2:"
		'
		'txtSMA1
		'
		Me.txtSMA1.AcceptsReturn = True
		Me.txtSMA1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtSMA1.BackColor = System.Drawing.SystemColors.Window
		Me.txtSMA1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSMA1.ForeColor = System.Drawing.Color.Blue
		Me.txtSMA1.Location = New System.Drawing.Point(112, 34)
		Me.txtSMA1.MaxLength = 0
		Me.txtSMA1.Name = "txtSMA1"
		Me.txtSMA1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSMA1.Size = New System.Drawing.Size(42, 29)
		Me.txtSMA1.TabIndex = 103
		Me.txtSMA1.Text = "15"
		Me.txtSMA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSMA3
		'
		Me.txtSMA3.AcceptsReturn = True
		Me.txtSMA3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtSMA3.BackColor = System.Drawing.SystemColors.Window
		Me.txtSMA3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSMA3.ForeColor = System.Drawing.Color.Blue
		Me.txtSMA3.Location = New System.Drawing.Point(316, 34)
		Me.txtSMA3.MaxLength = 0
		Me.txtSMA3.Name = "txtSMA3"
		Me.txtSMA3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSMA3.Size = New System.Drawing.Size(42, 29)
		Me.txtSMA3.TabIndex = 104
		Me.txtSMA3.Text = "34"
		Me.txtSMA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtSMA2
		'
		Me.txtSMA2.AcceptsReturn = True
		Me.txtSMA2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtSMA2.BackColor = System.Drawing.SystemColors.Window
		Me.txtSMA2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSMA2.ForeColor = System.Drawing.Color.Blue
		Me.txtSMA2.Location = New System.Drawing.Point(208, 34)
		Me.txtSMA2.MaxLength = 0
		Me.txtSMA2.Name = "txtSMA2"
		Me.txtSMA2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSMA2.Size = New System.Drawing.Size(42, 29)
		Me.txtSMA2.TabIndex = 105
		Me.txtSMA2.Text = "34"
		Me.txtSMA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'GroupBox8
		'
		Me.GroupBox8.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox8.Controls.Add(Me.txtma3)
		Me.GroupBox8.Controls.Add(Me._Label_0)
		Me.GroupBox8.Controls.Add(Me._Label_1)
		Me.GroupBox8.Controls.Add(Me._Label_2)
		Me.GroupBox8.Controls.Add(Me.txtma1)
		Me.GroupBox8.Controls.Add(Me.txtma2)
		Me.GroupBox8.Location = New System.Drawing.Point(146, 26)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(399, 73)
		Me.GroupBox8.TabIndex = 113
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "Exponential Moving Average"
		'
		'txtma3
		'
		Me.txtma3.AcceptsReturn = True
		Me.txtma3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtma3.BackColor = System.Drawing.SystemColors.Window
		Me.txtma3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtma3.ForeColor = System.Drawing.Color.Blue
		Me.txtma3.Location = New System.Drawing.Point(316, 31)
		Me.txtma3.MaxLength = 0
		Me.txtma3.Name = "txtma3"
		Me.txtma3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtma3.Size = New System.Drawing.Size(42, 29)
		Me.txtma3.TabIndex = 102
		Me.txtma3.Text = "32"
		Me.txtma3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_0
		'
		Me._Label_0.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_0.BackColor = System.Drawing.Color.Transparent
		Me._Label_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_0.Location = New System.Drawing.Point(46, 31)
		Me._Label_0.Name = "_Label_0"
		Me._Label_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_0.Size = New System.Drawing.Size(56, 29)
		Me._Label_0.TabIndex = 106
		Me._Label_0.Text = "EMA1:"
		Me._Label_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_1
		'
		Me._Label_1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_1.BackColor = System.Drawing.Color.Transparent
		Me._Label_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_1.Location = New System.Drawing.Point(177, 34)
		Me._Label_1.Name = "_Label_1"
		Me._Label_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_1.Size = New System.Drawing.Size(24, 29)
		Me._Label_1.TabIndex = 107
		Me._Label_1.Text = "2:"
		Me._Label_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label_2
		'
		Me._Label_2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_2.BackColor = System.Drawing.Color.Transparent
		Me._Label_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_2.Location = New System.Drawing.Point(276, 31)
		Me._Label_2.Name = "_Label_2"
		Me._Label_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_2.Size = New System.Drawing.Size(24, 29)
		Me._Label_2.TabIndex = 108
		Me._Label_2.Text = "3:"
		Me._Label_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtma1
		'
		Me.txtma1.AcceptsReturn = True
		Me.txtma1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtma1.BackColor = System.Drawing.SystemColors.Window
		Me.txtma1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtma1.ForeColor = System.Drawing.Color.Blue
		Me.txtma1.Location = New System.Drawing.Point(112, 31)
		Me.txtma1.MaxLength = 0
		Me.txtma1.Name = "txtma1"
		Me.txtma1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtma1.Size = New System.Drawing.Size(42, 29)
		Me.txtma1.TabIndex = 100
		Me.txtma1.Text = "7"
		Me.txtma1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtma2
		'
		Me.txtma2.AcceptsReturn = True
		Me.txtma2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtma2.BackColor = System.Drawing.SystemColors.Window
		Me.txtma2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtma2.ForeColor = System.Drawing.Color.Blue
		Me.txtma2.Location = New System.Drawing.Point(208, 31)
		Me.txtma2.MaxLength = 0
		Me.txtma2.Name = "txtma2"
		Me.txtma2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtma2.Size = New System.Drawing.Size(42, 29)
		Me.txtma2.TabIndex = 101
		Me.txtma2.Text = "13"
		Me.txtma2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label8
		'
		Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.Label8.Location = New System.Drawing.Point(72, 263)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(560, 60)
		Me.Label8.TabIndex = 112
		Me.Label8.Text = "In FCPro you can use 'CalcEMA (formula/value), Period' to generate an EMA in a Us" & _
		"er-defined-indicator or formula. (Also CalcSMA and CalcWMA)"
		'
		'TabPageSAR
		'
		Me.TabPageSAR.Controls.Add(Me.GroupBox10)
		Me.TabPageSAR.Location = New System.Drawing.Point(4, 82)
		Me.TabPageSAR.Name = "TabPageSAR"
		Me.TabPageSAR.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageSAR.Size = New System.Drawing.Size(736, 324)
		Me.TabPageSAR.TabIndex = 17
		Me.TabPageSAR.Text = "Parabolic SAR"
		Me.TabPageSAR.UseVisualStyleBackColor = True
		'
		'GroupBox10
		'
		Me.GroupBox10.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox10.Controls.Add(Me._Label_91)
		Me.GroupBox10.Controls.Add(Me.txtSARMax)
		Me.GroupBox10.Controls.Add(Me._Label_90)
		Me.GroupBox10.Controls.Add(Me.txtSARStep)
		Me.GroupBox10.Location = New System.Drawing.Point(108, 78)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Size = New System.Drawing.Size(483, 131)
		Me.GroupBox10.TabIndex = 33
		Me.GroupBox10.TabStop = False
		Me.GroupBox10.Text = "Parabolic SAR"
		'
		'_Label_91
		'
		Me._Label_91.BackColor = System.Drawing.Color.Transparent
		Me._Label_91.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_91.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_91.Location = New System.Drawing.Point(39, 63)
		Me._Label_91.Name = "_Label_91"
		Me._Label_91.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_91.Size = New System.Drawing.Size(87, 24)
		Me._Label_91.TabIndex = 31
		Me._Label_91.Text = "Step:"
		Me._Label_91.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtSARMax
		'
		Me.txtSARMax.AcceptsReturn = True
		Me.txtSARMax.BackColor = System.Drawing.SystemColors.Window
		Me.txtSARMax.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSARMax.ForeColor = System.Drawing.Color.Blue
		Me.txtSARMax.Location = New System.Drawing.Point(297, 60)
		Me.txtSARMax.MaxLength = 0
		Me.txtSARMax.Name = "txtSARMax"
		Me.txtSARMax.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSARMax.Size = New System.Drawing.Size(61, 29)
		Me.txtSARMax.TabIndex = 30
		Me.txtSARMax.Text = ".2"
		Me.txtSARMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_90
		'
		Me._Label_90.BackColor = System.Drawing.Color.Transparent
		Me._Label_90.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_90.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_90.Location = New System.Drawing.Point(204, 63)
		Me._Label_90.Name = "_Label_90"
		Me._Label_90.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_90.Size = New System.Drawing.Size(84, 26)
		Me._Label_90.TabIndex = 32
		Me._Label_90.Text = "Max:"
		Me._Label_90.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtSARStep
		'
		Me.txtSARStep.AcceptsReturn = True
		Me.txtSARStep.BackColor = System.Drawing.SystemColors.Window
		Me.txtSARStep.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSARStep.ForeColor = System.Drawing.Color.Blue
		Me.txtSARStep.Location = New System.Drawing.Point(132, 60)
		Me.txtSARStep.MaxLength = 0
		Me.txtSARStep.Name = "txtSARStep"
		Me.txtSARStep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSARStep.Size = New System.Drawing.Size(66, 29)
		Me.txtSARStep.TabIndex = 29
		Me.txtSARStep.Text = ".02"
		Me.txtSARStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'TabPagePCR
		'
		Me.TabPagePCR.Controls.Add(Me.txtPCRPeriod)
		Me.TabPagePCR.Controls.Add(Me._Label_92)
		Me.TabPagePCR.Location = New System.Drawing.Point(4, 58)
		Me.TabPagePCR.Name = "TabPagePCR"
		Me.TabPagePCR.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPagePCR.Size = New System.Drawing.Size(736, 348)
		Me.TabPagePCR.TabIndex = 2
		Me.TabPagePCR.Text = "Percent R"
		Me.TabPagePCR.UseVisualStyleBackColor = True
		'
		'TabPageRSI
		'
		Me.TabPageRSI.Controls.Add(Me.GroupBox7)
		Me.TabPageRSI.Controls.Add(Me.txtRSITrigger)
		Me.TabPageRSI.Controls.Add(Me.txtRSILow)
		Me.TabPageRSI.Controls.Add(Me.txtRSIPeriod)
		Me.TabPageRSI.Controls.Add(Me.txtMARSI)
		Me.TabPageRSI.Controls.Add(Me.txtRSIHigh)
		Me.TabPageRSI.Controls.Add(Me._Label_99)
		Me.TabPageRSI.Controls.Add(Me._Label_9)
		Me.TabPageRSI.Controls.Add(Me._Label_8)
		Me.TabPageRSI.Controls.Add(Me._Label_98)
		Me.TabPageRSI.Controls.Add(Me._Label_10)
		Me.TabPageRSI.Location = New System.Drawing.Point(4, 58)
		Me.TabPageRSI.Name = "TabPageRSI"
		Me.TabPageRSI.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageRSI.Size = New System.Drawing.Size(736, 348)
		Me.TabPageRSI.TabIndex = 8
		Me.TabPageRSI.Text = "RSI"
		Me.TabPageRSI.UseVisualStyleBackColor = True
		'
		'GroupBox7
		'
		Me.GroupBox7.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox7.Controls.Add(Me.Label4)
		Me.GroupBox7.Controls.Add(Me.optCalcedRSI)
		Me.GroupBox7.Controls.Add(Me.optAvgdRSI)
		Me.GroupBox7.Location = New System.Drawing.Point(93, 123)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(506, 179)
		Me.GroupBox7.TabIndex = 127
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "RSI Type"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(12, 66)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(486, 103)
		Me.Label4.TabIndex = 0
		Me.Label4.Text = resources2.GetString("Label4.Text")
		'
		'txtRSITrigger
		'
		Me.txtRSITrigger.AcceptsReturn = True
		Me.txtRSITrigger.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtRSITrigger.BackColor = System.Drawing.SystemColors.Window
		Me.txtRSITrigger.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRSITrigger.ForeColor = System.Drawing.Color.Blue
		Me.txtRSITrigger.Location = New System.Drawing.Point(210, 74)
		Me.txtRSITrigger.MaxLength = 0
		Me.txtRSITrigger.Name = "txtRSITrigger"
		Me.txtRSITrigger.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRSITrigger.Size = New System.Drawing.Size(42, 29)
		Me.txtRSITrigger.TabIndex = 121
		Me.txtRSITrigger.Text = "30"
		Me.txtRSITrigger.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtRSILow
		'
		Me.txtRSILow.AcceptsReturn = True
		Me.txtRSILow.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtRSILow.BackColor = System.Drawing.SystemColors.Window
		Me.txtRSILow.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRSILow.ForeColor = System.Drawing.Color.Blue
		Me.txtRSILow.Location = New System.Drawing.Point(351, 74)
		Me.txtRSILow.MaxLength = 0
		Me.txtRSILow.Name = "txtRSILow"
		Me.txtRSILow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRSILow.Size = New System.Drawing.Size(42, 29)
		Me.txtRSILow.TabIndex = 120
		Me.txtRSILow.Text = "20"
		Me.txtRSILow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtRSIPeriod
		'
		Me.txtRSIPeriod.AcceptsReturn = True
		Me.txtRSIPeriod.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtRSIPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtRSIPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRSIPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtRSIPeriod.Location = New System.Drawing.Point(210, 39)
		Me.txtRSIPeriod.MaxLength = 0
		Me.txtRSIPeriod.Name = "txtRSIPeriod"
		Me.txtRSIPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRSIPeriod.Size = New System.Drawing.Size(42, 29)
		Me.txtRSIPeriod.TabIndex = 117
		Me.txtRSIPeriod.Text = "14"
		Me.txtRSIPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtMARSI
		'
		Me.txtMARSI.AcceptsReturn = True
		Me.txtMARSI.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtMARSI.BackColor = System.Drawing.SystemColors.Window
		Me.txtMARSI.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMARSI.ForeColor = System.Drawing.Color.Blue
		Me.txtMARSI.Location = New System.Drawing.Point(351, 37)
		Me.txtMARSI.MaxLength = 0
		Me.txtMARSI.Name = "txtMARSI"
		Me.txtMARSI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMARSI.Size = New System.Drawing.Size(42, 29)
		Me.txtMARSI.TabIndex = 116
		Me.txtMARSI.Text = "5"
		Me.txtMARSI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtRSIHigh
		'
		Me.txtRSIHigh.AcceptsReturn = True
		Me.txtRSIHigh.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.txtRSIHigh.BackColor = System.Drawing.SystemColors.Window
		Me.txtRSIHigh.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRSIHigh.ForeColor = System.Drawing.Color.Blue
		Me.txtRSIHigh.Location = New System.Drawing.Point(536, 74)
		Me.txtRSIHigh.MaxLength = 0
		Me.txtRSIHigh.Name = "txtRSIHigh"
		Me.txtRSIHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRSIHigh.Size = New System.Drawing.Size(42, 29)
		Me.txtRSIHigh.TabIndex = 115
		Me.txtRSIHigh.Text = "80"
		Me.txtRSIHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_99
		'
		Me._Label_99.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_99.BackColor = System.Drawing.Color.Transparent
		Me._Label_99.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_99.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_99.Location = New System.Drawing.Point(94, 74)
		Me._Label_99.Name = "_Label_99"
		Me._Label_99.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_99.Size = New System.Drawing.Size(108, 29)
		Me._Label_99.TabIndex = 126
		Me._Label_99.Text = "RSI Trigger:"
		Me._Label_99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_9
		'
		Me._Label_9.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_9.BackColor = System.Drawing.Color.Transparent
		Me._Label_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_9.Location = New System.Drawing.Point(258, 74)
		Me._Label_9.Name = "_Label_9"
		Me._Label_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_9.Size = New System.Drawing.Size(87, 29)
		Me._Label_9.TabIndex = 125
		Me._Label_9.Text = "Oversold:"
		Me._Label_9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_8
		'
		Me._Label_8.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_8.BackColor = System.Drawing.Color.Transparent
		Me._Label_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_8.Location = New System.Drawing.Point(88, 39)
		Me._Label_8.Name = "_Label_8"
		Me._Label_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_8.Size = New System.Drawing.Size(114, 29)
		Me._Label_8.TabIndex = 124
		Me._Label_8.Text = "RSI Period:"
		Me._Label_8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_98
		'
		Me._Label_98.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_98.BackColor = System.Drawing.Color.Transparent
		Me._Label_98.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_98.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_98.Location = New System.Drawing.Point(291, 37)
		Me._Label_98.Name = "_Label_98"
		Me._Label_98.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_98.Size = New System.Drawing.Size(52, 29)
		Me._Label_98.TabIndex = 123
		Me._Label_98.Text = "EMA:"
		Me._Label_98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_10
		'
		Me._Label_10.Anchor = System.Windows.Forms.AnchorStyles.None
		Me._Label_10.BackColor = System.Drawing.Color.Transparent
		Me._Label_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_10.Location = New System.Drawing.Point(411, 74)
		Me._Label_10.Name = "_Label_10"
		Me._Label_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_10.Size = New System.Drawing.Size(117, 29)
		Me._Label_10.TabIndex = 122
		Me._Label_10.Text = "Overbought:"
		Me._Label_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TabPageSTO
		'
		Me.TabPageSTO.Controls.Add(Me.GroupBox6)
		Me.TabPageSTO.Location = New System.Drawing.Point(4, 58)
		Me.TabPageSTO.Name = "TabPageSTO"
		Me.TabPageSTO.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageSTO.Size = New System.Drawing.Size(736, 348)
		Me.TabPageSTO.TabIndex = 3
		Me.TabPageSTO.Text = "Stochastic"
		Me.TabPageSTO.UseVisualStyleBackColor = True
		'
		'GroupBox6
		'
		Me.GroupBox6.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox6.Controls.Add(Me._Label_78)
		Me.GroupBox6.Controls.Add(Me.txtStochasticPeriod)
		Me.GroupBox6.Controls.Add(Me._Label_77)
		Me.GroupBox6.Controls.Add(Me.txtStoSmoothing)
		Me.GroupBox6.Controls.Add(Me.Label1)
		Me.GroupBox6.Controls.Add(Me._Label_76)
		Me.GroupBox6.Controls.Add(Me.txtStoSlowSmoothing)
		Me.GroupBox6.Location = New System.Drawing.Point(138, 79)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(440, 176)
		Me.GroupBox6.TabIndex = 79
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Stochastic"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(222, 126)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(232, 27)
		Me.Label1.TabIndex = 63
		Me.Label1.Text = "(Also Slow %D smoothing)"
		'
		'TabPageBands
		'
		Me.TabPageBands.Controls.Add(Me.FrameBands3)
		Me.TabPageBands.Controls.Add(Me.FrameBands2)
		Me.TabPageBands.Controls.Add(Me.GroupBox5)
		Me.TabPageBands.Location = New System.Drawing.Point(4, 58)
		Me.TabPageBands.Name = "TabPageBands"
		Me.TabPageBands.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageBands.Size = New System.Drawing.Size(736, 348)
		Me.TabPageBands.TabIndex = 11
		Me.TabPageBands.Text = "Trading Bands"
		Me.TabPageBands.UseVisualStyleBackColor = True
		'
		'FrameBands3
		'
		Me.FrameBands3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.FrameBands3.Controls.Add(Me._Label_67)
		Me.FrameBands3.Controls.Add(Me._Label_66)
		Me.FrameBands3.Controls.Add(Me._Label_65)
		Me.FrameBands3.Controls.Add(Me.txtPBandPeriods3)
		Me.FrameBands3.Controls.Add(Me.txtPCUp3)
		Me.FrameBands3.Controls.Add(Me.txtPCDown3)
		Me.FrameBands3.Location = New System.Drawing.Point(141, 218)
		Me.FrameBands3.Name = "FrameBands3"
		Me.FrameBands3.Size = New System.Drawing.Size(417, 87)
		Me.FrameBands3.TabIndex = 92
		Me.FrameBands3.TabStop = False
		Me.FrameBands3.Text = "Trading Bands 3"
		'
		'_Label_67
		'
		Me._Label_67.BackColor = System.Drawing.Color.Transparent
		Me._Label_67.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_67.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_67.Location = New System.Drawing.Point(21, 39)
		Me._Label_67.Name = "_Label_67"
		Me._Label_67.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_67.Size = New System.Drawing.Size(84, 27)
		Me._Label_67.TabIndex = 83
		Me._Label_67.Text = "% Bands:"
		Me._Label_67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_66
		'
		Me._Label_66.BackColor = System.Drawing.Color.Transparent
		Me._Label_66.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_66.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_66.Location = New System.Drawing.Point(183, 39)
		Me._Label_66.Name = "_Label_66"
		Me._Label_66.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_66.Size = New System.Drawing.Size(44, 27)
		Me._Label_66.TabIndex = 82
		Me._Label_66.Text = "Up:"
		Me._Label_66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_65
		'
		Me._Label_65.BackColor = System.Drawing.Color.Transparent
		Me._Label_65.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_65.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_65.Location = New System.Drawing.Point(303, 39)
		Me._Label_65.Name = "_Label_65"
		Me._Label_65.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_65.Size = New System.Drawing.Size(54, 27)
		Me._Label_65.TabIndex = 84
		Me._Label_65.Text = "Dn:"
		Me._Label_65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtPBandPeriods3
		'
		Me.txtPBandPeriods3.AcceptsReturn = True
		Me.txtPBandPeriods3.BackColor = System.Drawing.SystemColors.Window
		Me.txtPBandPeriods3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPBandPeriods3.ForeColor = System.Drawing.Color.Blue
		Me.txtPBandPeriods3.Location = New System.Drawing.Point(111, 39)
		Me.txtPBandPeriods3.MaxLength = 0
		Me.txtPBandPeriods3.Name = "txtPBandPeriods3"
		Me.txtPBandPeriods3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPBandPeriods3.Size = New System.Drawing.Size(42, 29)
		Me.txtPBandPeriods3.TabIndex = 75
		Me.txtPBandPeriods3.Text = "13"
		Me.txtPBandPeriods3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPCUp3
		'
		Me.txtPCUp3.AcceptsReturn = True
		Me.txtPCUp3.BackColor = System.Drawing.SystemColors.Window
		Me.txtPCUp3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPCUp3.ForeColor = System.Drawing.Color.Blue
		Me.txtPCUp3.Location = New System.Drawing.Point(234, 39)
		Me.txtPCUp3.MaxLength = 0
		Me.txtPCUp3.Name = "txtPCUp3"
		Me.txtPCUp3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPCUp3.Size = New System.Drawing.Size(36, 29)
		Me.txtPCUp3.TabIndex = 73
		Me.txtPCUp3.Text = "5"
		Me.txtPCUp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPCDown3
		'
		Me.txtPCDown3.AcceptsReturn = True
		Me.txtPCDown3.BackColor = System.Drawing.SystemColors.Window
		Me.txtPCDown3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPCDown3.ForeColor = System.Drawing.Color.Blue
		Me.txtPCDown3.Location = New System.Drawing.Point(363, 39)
		Me.txtPCDown3.MaxLength = 0
		Me.txtPCDown3.Name = "txtPCDown3"
		Me.txtPCDown3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPCDown3.Size = New System.Drawing.Size(36, 29)
		Me.txtPCDown3.TabIndex = 74
		Me.txtPCDown3.Text = "5"
		Me.txtPCDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'FrameBands2
		'
		Me.FrameBands2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.FrameBands2.Controls.Add(Me._Label_70)
		Me.FrameBands2.Controls.Add(Me._Label_69)
		Me.FrameBands2.Controls.Add(Me._Label_68)
		Me.FrameBands2.Controls.Add(Me.txtPBandPeriods2)
		Me.FrameBands2.Controls.Add(Me.txtPCUp2)
		Me.FrameBands2.Controls.Add(Me.txtPCDown2)
		Me.FrameBands2.Location = New System.Drawing.Point(141, 123)
		Me.FrameBands2.Name = "FrameBands2"
		Me.FrameBands2.Size = New System.Drawing.Size(417, 87)
		Me.FrameBands2.TabIndex = 92
		Me.FrameBands2.TabStop = False
		Me.FrameBands2.Text = "Trading Bands 2"
		'
		'_Label_70
		'
		Me._Label_70.BackColor = System.Drawing.Color.Transparent
		Me._Label_70.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_70.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_70.Location = New System.Drawing.Point(18, 40)
		Me._Label_70.Name = "_Label_70"
		Me._Label_70.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_70.Size = New System.Drawing.Size(87, 27)
		Me._Label_70.TabIndex = 86
		Me._Label_70.Text = "% Bands:"
		Me._Label_70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_69
		'
		Me._Label_69.BackColor = System.Drawing.Color.Transparent
		Me._Label_69.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_69.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_69.Location = New System.Drawing.Point(184, 39)
		Me._Label_69.Name = "_Label_69"
		Me._Label_69.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_69.Size = New System.Drawing.Size(44, 27)
		Me._Label_69.TabIndex = 85
		Me._Label_69.Text = "Up:"
		Me._Label_69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'_Label_68
		'
		Me._Label_68.BackColor = System.Drawing.Color.Transparent
		Me._Label_68.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_68.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_68.Location = New System.Drawing.Point(304, 39)
		Me._Label_68.Name = "_Label_68"
		Me._Label_68.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_68.Size = New System.Drawing.Size(54, 27)
		Me._Label_68.TabIndex = 87
		Me._Label_68.Text = "Dn:"
		Me._Label_68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtPBandPeriods2
		'
		Me.txtPBandPeriods2.AcceptsReturn = True
		Me.txtPBandPeriods2.BackColor = System.Drawing.SystemColors.Window
		Me.txtPBandPeriods2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPBandPeriods2.ForeColor = System.Drawing.Color.Blue
		Me.txtPBandPeriods2.Location = New System.Drawing.Point(112, 39)
		Me.txtPBandPeriods2.MaxLength = 0
		Me.txtPBandPeriods2.Name = "txtPBandPeriods2"
		Me.txtPBandPeriods2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPBandPeriods2.Size = New System.Drawing.Size(42, 29)
		Me.txtPBandPeriods2.TabIndex = 78
		Me.txtPBandPeriods2.Text = "13"
		Me.txtPBandPeriods2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPCUp2
		'
		Me.txtPCUp2.AcceptsReturn = True
		Me.txtPCUp2.BackColor = System.Drawing.SystemColors.Window
		Me.txtPCUp2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPCUp2.ForeColor = System.Drawing.Color.Blue
		Me.txtPCUp2.Location = New System.Drawing.Point(236, 39)
		Me.txtPCUp2.MaxLength = 0
		Me.txtPCUp2.Name = "txtPCUp2"
		Me.txtPCUp2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPCUp2.Size = New System.Drawing.Size(36, 29)
		Me.txtPCUp2.TabIndex = 76
		Me.txtPCUp2.Text = "5"
		Me.txtPCUp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPCDown2
		'
		Me.txtPCDown2.AcceptsReturn = True
		Me.txtPCDown2.BackColor = System.Drawing.SystemColors.Window
		Me.txtPCDown2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPCDown2.ForeColor = System.Drawing.Color.Blue
		Me.txtPCDown2.Location = New System.Drawing.Point(363, 39)
		Me.txtPCDown2.MaxLength = 0
		Me.txtPCDown2.Name = "txtPCDown2"
		Me.txtPCDown2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPCDown2.Size = New System.Drawing.Size(36, 29)
		Me.txtPCDown2.TabIndex = 77
		Me.txtPCDown2.Text = "5"
		Me.txtPCDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'GroupBox5
		'
		Me.GroupBox5.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox5.Controls.Add(Me.txtPBandPeriods1)
		Me.GroupBox5.Controls.Add(Me._Label_72)
		Me.GroupBox5.Controls.Add(Me.txtPCDown1)
		Me.GroupBox5.Controls.Add(Me._Label_73)
		Me.GroupBox5.Controls.Add(Me.txtPCUp1)
		Me.GroupBox5.Controls.Add(Me._Label_71)
		Me.GroupBox5.Location = New System.Drawing.Point(141, 26)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(417, 87)
		Me.GroupBox5.TabIndex = 91
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "Trading Bands 1"
		'
		'txtPBandPeriods1
		'
		Me.txtPBandPeriods1.AcceptsReturn = True
		Me.txtPBandPeriods1.BackColor = System.Drawing.SystemColors.Window
		Me.txtPBandPeriods1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPBandPeriods1.ForeColor = System.Drawing.Color.Blue
		Me.txtPBandPeriods1.Location = New System.Drawing.Point(111, 40)
		Me.txtPBandPeriods1.MaxLength = 0
		Me.txtPBandPeriods1.Name = "txtPBandPeriods1"
		Me.txtPBandPeriods1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPBandPeriods1.Size = New System.Drawing.Size(42, 29)
		Me.txtPBandPeriods1.TabIndex = 81
		Me.txtPBandPeriods1.Text = "13"
		Me.txtPBandPeriods1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_72
		'
		Me._Label_72.BackColor = System.Drawing.Color.Transparent
		Me._Label_72.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_72.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_72.Location = New System.Drawing.Point(176, 40)
		Me._Label_72.Name = "_Label_72"
		Me._Label_72.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_72.Size = New System.Drawing.Size(51, 27)
		Me._Label_72.TabIndex = 88
		Me._Label_72.Text = "Up:"
		Me._Label_72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtPCDown1
		'
		Me.txtPCDown1.AcceptsReturn = True
		Me.txtPCDown1.BackColor = System.Drawing.SystemColors.Window
		Me.txtPCDown1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPCDown1.ForeColor = System.Drawing.Color.Blue
		Me.txtPCDown1.Location = New System.Drawing.Point(363, 39)
		Me.txtPCDown1.MaxLength = 0
		Me.txtPCDown1.Name = "txtPCDown1"
		Me.txtPCDown1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPCDown1.Size = New System.Drawing.Size(36, 29)
		Me.txtPCDown1.TabIndex = 80
		Me.txtPCDown1.Text = "5"
		Me.txtPCDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_73
		'
		Me._Label_73.BackColor = System.Drawing.Color.Transparent
		Me._Label_73.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_73.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_73.Location = New System.Drawing.Point(22, 40)
		Me._Label_73.Name = "_Label_73"
		Me._Label_73.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_73.Size = New System.Drawing.Size(82, 27)
		Me._Label_73.TabIndex = 89
		Me._Label_73.Text = "% Bands:"
		Me._Label_73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtPCUp1
		'
		Me.txtPCUp1.AcceptsReturn = True
		Me.txtPCUp1.BackColor = System.Drawing.SystemColors.Window
		Me.txtPCUp1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPCUp1.ForeColor = System.Drawing.Color.Blue
		Me.txtPCUp1.Location = New System.Drawing.Point(234, 39)
		Me.txtPCUp1.MaxLength = 0
		Me.txtPCUp1.Name = "txtPCUp1"
		Me.txtPCUp1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPCUp1.Size = New System.Drawing.Size(36, 29)
		Me.txtPCUp1.TabIndex = 79
		Me.txtPCUp1.Text = "5"
		Me.txtPCUp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_71
		'
		Me._Label_71.BackColor = System.Drawing.Color.Transparent
		Me._Label_71.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_71.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_71.Location = New System.Drawing.Point(296, 44)
		Me._Label_71.Name = "_Label_71"
		Me._Label_71.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_71.Size = New System.Drawing.Size(62, 27)
		Me._Label_71.TabIndex = 90
		Me._Label_71.Text = "Dn:"
		Me._Label_71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'TabPageVolume
		'
		Me.TabPageVolume.Controls.Add(Me.GroupBox4)
		Me.TabPageVolume.Controls.Add(Me.GroupBox3)
		Me.TabPageVolume.Controls.Add(Me.GroupBox2)
		Me.TabPageVolume.Controls.Add(Me.GroupBox1)
		Me.TabPageVolume.Location = New System.Drawing.Point(4, 58)
		Me.TabPageVolume.Name = "TabPageVolume"
		Me.TabPageVolume.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
		Me.TabPageVolume.Size = New System.Drawing.Size(736, 348)
		Me.TabPageVolume.TabIndex = 12
		Me.TabPageVolume.Text = "Volume"
		Me.TabPageVolume.UseVisualStyleBackColor = True
		'
		'GroupBox4
		'
		Me.GroupBox4.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox4.Controls.Add(Me._Label_93)
		Me.GroupBox4.Controls.Add(Me.txtVolMa)
		Me.GroupBox4.Location = New System.Drawing.Point(76, 31)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(238, 120)
		Me.GroupBox4.TabIndex = 154
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Volume Chart"
		'
		'_Label_93
		'
		Me._Label_93.BackColor = System.Drawing.Color.Transparent
		Me._Label_93.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_93.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_93.Location = New System.Drawing.Point(21, 55)
		Me._Label_93.Name = "_Label_93"
		Me._Label_93.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_93.Size = New System.Drawing.Size(129, 29)
		Me._Label_93.TabIndex = 146
		Me._Label_93.Text = "Volume EMA:"
		Me._Label_93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtVolMa
		'
		Me.txtVolMa.AcceptsReturn = True
		Me.txtVolMa.BackColor = System.Drawing.SystemColors.Window
		Me.txtVolMa.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVolMa.ForeColor = System.Drawing.Color.Blue
		Me.txtVolMa.Location = New System.Drawing.Point(158, 55)
		Me.txtVolMa.MaxLength = 0
		Me.txtVolMa.Name = "txtVolMa"
		Me.txtVolMa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVolMa.Size = New System.Drawing.Size(42, 29)
		Me.txtVolMa.TabIndex = 145
		Me.txtVolMa.Text = "32"
		Me.txtVolMa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'GroupBox3
		'
		Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox3.Controls.Add(Me._Label_89)
		Me.GroupBox3.Controls.Add(Me._Label_88)
		Me.GroupBox3.Controls.Add(Me.txtRVOLPeriod)
		Me.GroupBox3.Controls.Add(Me.txtCVolPeriod)
		Me.GroupBox3.Location = New System.Drawing.Point(338, 165)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(291, 131)
		Me.GroupBox3.TabIndex = 153
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "RVol and CVol"
		'
		'_Label_89
		'
		Me._Label_89.BackColor = System.Drawing.Color.Transparent
		Me._Label_89.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_89.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_89.Location = New System.Drawing.Point(28, 76)
		Me._Label_89.Name = "_Label_89"
		Me._Label_89.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_89.Size = New System.Drawing.Size(178, 24)
		Me._Label_89.TabIndex = 144
		Me._Label_89.Text = "Close/Volume vector:"
		Me._Label_89.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_88
		'
		Me._Label_88.BackColor = System.Drawing.Color.Transparent
		Me._Label_88.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_88.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_88.Location = New System.Drawing.Point(114, 32)
		Me._Label_88.Name = "_Label_88"
		Me._Label_88.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_88.Size = New System.Drawing.Size(93, 29)
		Me._Label_88.TabIndex = 142
		Me._Label_88.Text = "RVol:"
		Me._Label_88.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtRVOLPeriod
		'
		Me.txtRVOLPeriod.AcceptsReturn = True
		Me.txtRVOLPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtRVOLPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRVOLPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtRVOLPeriod.Location = New System.Drawing.Point(219, 27)
		Me.txtRVOLPeriod.MaxLength = 0
		Me.txtRVOLPeriod.Name = "txtRVOLPeriod"
		Me.txtRVOLPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRVOLPeriod.Size = New System.Drawing.Size(52, 29)
		Me.txtRVOLPeriod.TabIndex = 141
		Me.txtRVOLPeriod.Text = "14"
		Me.txtRVOLPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtCVolPeriod
		'
		Me.txtCVolPeriod.AcceptsReturn = True
		Me.txtCVolPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtCVolPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCVolPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtCVolPeriod.Location = New System.Drawing.Point(219, 71)
		Me.txtCVolPeriod.MaxLength = 0
		Me.txtCVolPeriod.Name = "txtCVolPeriod"
		Me.txtCVolPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCVolPeriod.Size = New System.Drawing.Size(52, 29)
		Me.txtCVolPeriod.TabIndex = 143
		Me.txtCVolPeriod.Text = "4"
		Me.txtCVolPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'GroupBox2
		'
		Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox2.Controls.Add(Me._Label_80)
		Me.GroupBox2.Controls.Add(Me._Label_79)
		Me.GroupBox2.Controls.Add(Me.txtMARSIVOL)
		Me.GroupBox2.Controls.Add(Me.txtRSIVOLPeriod)
		Me.GroupBox2.Location = New System.Drawing.Point(338, 31)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(291, 120)
		Me.GroupBox2.TabIndex = 152
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "RSI of volume"
		'
		'_Label_80
		'
		Me._Label_80.BackColor = System.Drawing.Color.Transparent
		Me._Label_80.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_80.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_80.Location = New System.Drawing.Point(88, 37)
		Me._Label_80.Name = "_Label_80"
		Me._Label_80.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_80.Size = New System.Drawing.Size(120, 27)
		Me._Label_80.TabIndex = 140
		Me._Label_80.Text = "Volume RSI:"
		Me._Label_80.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label_79
		'
		Me._Label_79.BackColor = System.Drawing.Color.Transparent
		Me._Label_79.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_79.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_79.Location = New System.Drawing.Point(132, 71)
		Me._Label_79.Name = "_Label_79"
		Me._Label_79.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_79.Size = New System.Drawing.Size(75, 27)
		Me._Label_79.TabIndex = 139
		Me._Label_79.Text = "EMA:"
		Me._Label_79.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtMARSIVOL
		'
		Me.txtMARSIVOL.AcceptsReturn = True
		Me.txtMARSIVOL.BackColor = System.Drawing.SystemColors.Window
		Me.txtMARSIVOL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMARSIVOL.ForeColor = System.Drawing.Color.Blue
		Me.txtMARSIVOL.Location = New System.Drawing.Point(219, 71)
		Me.txtMARSIVOL.MaxLength = 0
		Me.txtMARSIVOL.Name = "txtMARSIVOL"
		Me.txtMARSIVOL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMARSIVOL.Size = New System.Drawing.Size(50, 29)
		Me.txtMARSIVOL.TabIndex = 137
		Me.txtMARSIVOL.Text = "5"
		Me.txtMARSIVOL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtRSIVOLPeriod
		'
		Me.txtRSIVOLPeriod.AcceptsReturn = True
		Me.txtRSIVOLPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtRSIVOLPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRSIVOLPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtRSIVOLPeriod.Location = New System.Drawing.Point(219, 34)
		Me.txtRSIVOLPeriod.MaxLength = 0
		Me.txtRSIVOLPeriod.Name = "txtRSIVOLPeriod"
		Me.txtRSIVOLPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRSIVOLPeriod.Size = New System.Drawing.Size(50, 29)
		Me.txtRSIVOLPeriod.TabIndex = 138
		Me.txtRSIVOLPeriod.Text = "14"
		Me.txtRSIVOLPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.GroupBox1.Controls.Add(Me._Label_64)
		Me.GroupBox1.Controls.Add(Me.txtOBVSignalPeriod)
		Me.GroupBox1.Controls.Add(Me._Label_63)
		Me.GroupBox1.Controls.Add(Me.txtMAOBVPeriod)
		Me.GroupBox1.Location = New System.Drawing.Point(76, 165)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(238, 131)
		Me.GroupBox1.TabIndex = 151
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "On Balance Volume"
		'
		'_Label_64
		'
		Me._Label_64.BackColor = System.Drawing.Color.Transparent
		Me._Label_64.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_64.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_64.Location = New System.Drawing.Point(120, 39)
		Me._Label_64.Name = "_Label_64"
		Me._Label_64.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_64.Size = New System.Drawing.Size(46, 27)
		Me._Label_64.TabIndex = 149
		Me._Label_64.Text = "MA:"
		Me._Label_64.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtOBVSignalPeriod
		'
		Me.txtOBVSignalPeriod.AcceptsReturn = True
		Me.txtOBVSignalPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtOBVSignalPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOBVSignalPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtOBVSignalPeriod.Location = New System.Drawing.Point(172, 76)
		Me.txtOBVSignalPeriod.MaxLength = 0
		Me.txtOBVSignalPeriod.Name = "txtOBVSignalPeriod"
		Me.txtOBVSignalPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOBVSignalPeriod.Size = New System.Drawing.Size(44, 29)
		Me.txtOBVSignalPeriod.TabIndex = 148
		Me.txtOBVSignalPeriod.Text = "14"
		Me.txtOBVSignalPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Label_63
		'
		Me._Label_63.BackColor = System.Drawing.Color.Transparent
		Me._Label_63.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label_63.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label_63.Location = New System.Drawing.Point(33, 81)
		Me._Label_63.Name = "_Label_63"
		Me._Label_63.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label_63.Size = New System.Drawing.Size(132, 24)
		Me._Label_63.TabIndex = 150
		Me._Label_63.Text = "OBV Trigger:"
		Me._Label_63.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'txtMAOBVPeriod
		'
		Me.txtMAOBVPeriod.AcceptsReturn = True
		Me.txtMAOBVPeriod.BackColor = System.Drawing.SystemColors.Window
		Me.txtMAOBVPeriod.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtMAOBVPeriod.ForeColor = System.Drawing.Color.Blue
		Me.txtMAOBVPeriod.Location = New System.Drawing.Point(172, 36)
		Me.txtMAOBVPeriod.MaxLength = 0
		Me.txtMAOBVPeriod.Name = "txtMAOBVPeriod"
		Me.txtMAOBVPeriod.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtMAOBVPeriod.Size = New System.Drawing.Size(44, 29)
		Me.txtMAOBVPeriod.TabIndex = 147
		Me.txtMAOBVPeriod.Text = "14"
		Me.txtMAOBVPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'frmSetupIndicators
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(766, 481)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.cmdDefaultsVisible)
		Me.Controls.Add(Me.cmdDefaults)
		Me.Controls.Add(Me.cmdExit)
		Me.Controls.Add(Me.cmdApply)
		Me.Controls.Add(Me.cmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 28)
		Me.Name = "frmSetupIndicators"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Indicator Setup (RED = not default)"
		CType(Me.picLineStyle, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicColour, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Frame_4.ResumeLayout(False)
		Me._Frame_4.PerformLayout()
		Me._Frame_10.ResumeLayout(False)
		Me._Frame_10.PerformLayout()
		CType(Me._Picture1_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Frame_5.ResumeLayout(False)
		Me.TabControl1.ResumeLayout(False)
		Me.TabPageSE.ResumeLayout(False)
		Me.TabPageColours.ResumeLayout(False)
		Me.TabPageBoll.ResumeLayout(False)
		Me.TabPageBoll.PerformLayout()
		Me.TabPageChaikin.ResumeLayout(False)
		Me.TabPageChaikin.PerformLayout()
		Me.TabPageCCI.ResumeLayout(False)
		Me.TabPageCCI.PerformLayout()
		Me.TabPageDMI.ResumeLayout(False)
		Me.TabPageDMI.PerformLayout()
		Me.TabPageElder.ResumeLayout(False)
		Me.TabPageElder.PerformLayout()
		Me.TabPageLines.ResumeLayout(False)
		Me.TabPageLines.PerformLayout()
		Me.TabPageMACD.ResumeLayout(False)
		Me.TabPageMACD.PerformLayout()
		Me.TabPageMMA.ResumeLayout(False)
		Me.TabPageMOM.ResumeLayout(False)
		Me.TabPageMOM.PerformLayout()
		Me.TabPageEMA.ResumeLayout(False)
		Me.FrameWMA.ResumeLayout(False)
		Me.FrameWMA.PerformLayout()
		Me.GroupBox9.ResumeLayout(False)
		Me.GroupBox9.PerformLayout()
		Me.GroupBox8.ResumeLayout(False)
		Me.GroupBox8.PerformLayout()
		Me.TabPageSAR.ResumeLayout(False)
		Me.GroupBox10.ResumeLayout(False)
		Me.GroupBox10.PerformLayout()
		Me.TabPagePCR.ResumeLayout(False)
		Me.TabPagePCR.PerformLayout()
		Me.TabPageRSI.ResumeLayout(False)
		Me.TabPageRSI.PerformLayout()
		Me.GroupBox7.ResumeLayout(False)
		Me.TabPageSTO.ResumeLayout(False)
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox6.PerformLayout()
		Me.TabPageBands.ResumeLayout(False)
		Me.FrameBands3.ResumeLayout(False)
		Me.FrameBands3.PerformLayout()
		Me.FrameBands2.ResumeLayout(False)
		Me.FrameBands2.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.TabPageVolume.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
