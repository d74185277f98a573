<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmSettings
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
    Public WithEvents cmdBackupNow As System.Windows.Forms.Button
    Public WithEvents cmbChartPaddingPercent As System.Windows.Forms.ComboBox
    Public WithEvents chkDebug As System.Windows.Forms.CheckBox
    Public WithEvents picStatus As System.Windows.Forms.PictureBox
    Public WithEvents cmdResetSettings As System.Windows.Forms.Button
    Public WithEvents chkShowToolTips As System.Windows.Forms.CheckBox
    Public WithEvents chkMultipleOverlays As System.Windows.Forms.CheckBox
    Public WithEvents chkShowPriceAtMouse As System.Windows.Forms.CheckBox
    Public WithEvents txtTrendLineThickness As System.Windows.Forms.TextBox
    Public WithEvents chkShowHints As System.Windows.Forms.CheckBox
    Public WithEvents chkCrosshairs As System.Windows.Forms.CheckBox
    Public WithEvents chkBoldFont As System.Windows.Forms.CheckBox
    Public WithEvents chkCandlePatterns As System.Windows.Forms.CheckBox
    Public WithEvents txtPrecision As System.Windows.Forms.TextBox
    Public WithEvents cmdIntradayTimeFilters As System.Windows.Forms.Button
    Public WithEvents cmdAudioAlerts As System.Windows.Forms.Button
    Public WithEvents fraIntraday As System.Windows.Forms.GroupBox
    Public WithEvents txtBulkBatch As System.Windows.Forms.TextBox
    Public WithEvents cmbFontSize As System.Windows.Forms.ComboBox
    Public WithEvents cmbFontName As System.Windows.Forms.ComboBox
    Public WithEvents _Label4_2 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _Label4_0 As System.Windows.Forms.Label
    Public WithEvents _Label4_1 As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents cmdProxySetup As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdBackupNow = New System.Windows.Forms.Button
        Me.chkDebug = New System.Windows.Forms.CheckBox
        Me.txtTrendLineThickness = New System.Windows.Forms.TextBox
        Me.chkCandlePatterns = New System.Windows.Forms.CheckBox
        Me.txtBulkBatch = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdProxySetup = New System.Windows.Forms.Button
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.cmbChartPaddingPercent = New System.Windows.Forms.ComboBox
        Me.picStatus = New System.Windows.Forms.PictureBox
        Me.cmdResetSettings = New System.Windows.Forms.Button
        Me.chkShowToolTips = New System.Windows.Forms.CheckBox
        Me.chkMultipleOverlays = New System.Windows.Forms.CheckBox
        Me.chkShowPriceAtMouse = New System.Windows.Forms.CheckBox
        Me.chkShowHints = New System.Windows.Forms.CheckBox
        Me.chkCrosshairs = New System.Windows.Forms.CheckBox
        Me.chkBoldFont = New System.Windows.Forms.CheckBox
        Me.chkUseMDI = New System.Windows.Forms.CheckBox
        Me.txtPrecision = New System.Windows.Forms.TextBox
        Me.fraIntraday = New System.Windows.Forms.GroupBox
        Me.cmdIntradayTimeFilters = New System.Windows.Forms.Button
        Me.cmdAudioAlerts = New System.Windows.Forms.Button
        Me.cmbFontSize = New System.Windows.Forms.ComboBox
        Me.cmbFontName = New System.Windows.Forms.ComboBox
        Me._Label4_2 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._Label4_0 = New System.Windows.Forms.Label
        Me._Label4_1 = New System.Windows.Forms.Label
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Frame6.SuspendLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraIntraday.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdBackupNow
        '
        Me.cmdBackupNow.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBackupNow.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBackupNow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBackupNow.Location = New System.Drawing.Point(350, 396)
        Me.cmdBackupNow.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdBackupNow.Name = "cmdBackupNow"
        Me.cmdBackupNow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBackupNow.Size = New System.Drawing.Size(75, 50)
        Me.cmdBackupNow.TabIndex = 34
        Me.cmdBackupNow.Text = "Backup Now"
        Me.ToolTip1.SetToolTip(Me.cmdBackupNow, "If you're connected to the net, you can find out whether the FCharts help file ha" & _
                "s been updated.")
        Me.cmdBackupNow.UseVisualStyleBackColor = True
        '
        'chkDebug
        '
        Me.chkDebug.BackColor = System.Drawing.SystemColors.Control
        Me.chkDebug.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDebug.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDebug.Location = New System.Drawing.Point(552, 54)
        Me.chkDebug.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDebug.Size = New System.Drawing.Size(146, 24)
        Me.chkDebug.TabIndex = 33
        Me.chkDebug.Text = "Debug mode"
        Me.ToolTip1.SetToolTip(Me.chkDebug, "When ticked, the FCharts log.txt file will contain more information.")
        Me.chkDebug.UseVisualStyleBackColor = True
        '
        'txtTrendLineThickness
        '
        Me.txtTrendLineThickness.AcceptsReturn = True
        Me.txtTrendLineThickness.BackColor = System.Drawing.SystemColors.Window
        Me.txtTrendLineThickness.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTrendLineThickness.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTrendLineThickness.Location = New System.Drawing.Point(235, 138)
        Me.txtTrendLineThickness.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtTrendLineThickness.MaxLength = 0
        Me.txtTrendLineThickness.Name = "txtTrendLineThickness"
        Me.txtTrendLineThickness.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTrendLineThickness.Size = New System.Drawing.Size(39, 25)
        Me.txtTrendLineThickness.TabIndex = 19
        Me.txtTrendLineThickness.Text = "1"
        Me.txtTrendLineThickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTrendLineThickness, "Note: Dotted lines display as solid when thickness is set to 2")
        '
        'chkCandlePatterns
        '
        Me.chkCandlePatterns.BackColor = System.Drawing.SystemColors.Control
        Me.chkCandlePatterns.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCandlePatterns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCandlePatterns.Location = New System.Drawing.Point(10, 137)
        Me.chkCandlePatterns.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCandlePatterns.Name = "chkCandlePatterns"
        Me.chkCandlePatterns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCandlePatterns.Size = New System.Drawing.Size(205, 26)
        Me.chkCandlePatterns.TabIndex = 15
        Me.chkCandlePatterns.Text = "Show Candlestick Names"
        Me.ToolTip1.SetToolTip(Me.chkCandlePatterns, "Attempts to identify common candlestick patterns")
        Me.chkCandlePatterns.UseVisualStyleBackColor = True
        '
        'txtBulkBatch
        '
        Me.txtBulkBatch.AcceptsReturn = True
        Me.txtBulkBatch.BackColor = System.Drawing.SystemColors.Window
        Me.txtBulkBatch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBulkBatch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBulkBatch.Location = New System.Drawing.Point(235, 170)
        Me.txtBulkBatch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtBulkBatch.MaxLength = 3
        Me.txtBulkBatch.Name = "txtBulkBatch"
        Me.txtBulkBatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBulkBatch.Size = New System.Drawing.Size(39, 25)
        Me.txtBulkBatch.TabIndex = 10
        Me.txtBulkBatch.Text = "85"
        Me.txtBulkBatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtBulkBatch, "100 is about right for computers with 128mb of RAM")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(278, 174)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(248, 21)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Bulk Import batch size (5 - 299)"
        Me.ToolTip1.SetToolTip(Me.Label3, "Represents the number of import price files to handle per batch. A setting of 100" & _
                " requires memory of 100 x (size of price file)")
        '
        'cmdProxySetup
        '
        Me.cmdProxySetup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProxySetup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProxySetup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProxySetup.Location = New System.Drawing.Point(162, 396)
        Me.cmdProxySetup.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdProxySetup.Name = "cmdProxySetup"
        Me.cmdProxySetup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProxySetup.Size = New System.Drawing.Size(63, 50)
        Me.cmdProxySetup.TabIndex = 3
        Me.cmdProxySetup.Text = "Proxy Setup"
        Me.ToolTip1.SetToolTip(Me.cmdProxySetup, "For all internet connections using this program")
        Me.cmdProxySetup.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cmbChartPaddingPercent)
        Me.Frame6.Controls.Add(Me.chkDebug)
        Me.Frame6.Controls.Add(Me.picStatus)
        Me.Frame6.Controls.Add(Me.cmdResetSettings)
        Me.Frame6.Controls.Add(Me.chkShowToolTips)
        Me.Frame6.Controls.Add(Me.chkMultipleOverlays)
        Me.Frame6.Controls.Add(Me.chkShowPriceAtMouse)
        Me.Frame6.Controls.Add(Me.txtTrendLineThickness)
        Me.Frame6.Controls.Add(Me.chkShowHints)
        Me.Frame6.Controls.Add(Me.chkCrosshairs)
        Me.Frame6.Controls.Add(Me.chkBoldFont)
        Me.Frame6.Controls.Add(Me.chkUseMDI)
        Me.Frame6.Controls.Add(Me.chkCandlePatterns)
        Me.Frame6.Controls.Add(Me.txtPrecision)
        Me.Frame6.Controls.Add(Me.fraIntraday)
        Me.Frame6.Controls.Add(Me.txtBulkBatch)
        Me.Frame6.Controls.Add(Me.cmbFontSize)
        Me.Frame6.Controls.Add(Me.cmbFontName)
        Me.Frame6.Controls.Add(Me._Label4_2)
        Me.Frame6.Controls.Add(Me.Label26)
        Me.Frame6.Controls.Add(Me.Label2)
        Me.Frame6.Controls.Add(Me.Label3)
        Me.Frame6.Controls.Add(Me._Label4_0)
        Me.Frame6.Controls.Add(Me._Label4_1)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(10, 8)
        Me.Frame6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(727, 382)
        Me.Frame6.TabIndex = 7
        Me.Frame6.TabStop = False
        '
        'cmbChartPaddingPercent
        '
        Me.cmbChartPaddingPercent.BackColor = System.Drawing.SystemColors.Window
        Me.cmbChartPaddingPercent.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbChartPaddingPercent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChartPaddingPercent.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbChartPaddingPercent.Location = New System.Drawing.Point(136, 279)
        Me.cmbChartPaddingPercent.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbChartPaddingPercent.Name = "cmbChartPaddingPercent"
        Me.cmbChartPaddingPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbChartPaddingPercent.Size = New System.Drawing.Size(122, 25)
        Me.cmbChartPaddingPercent.TabIndex = 35
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.SystemColors.Control
        Me.picStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picStatus.Location = New System.Drawing.Point(17, 335)
        Me.picStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStatus.Size = New System.Drawing.Size(474, 24)
        Me.picStatus.TabIndex = 30
        Me.picStatus.TabStop = False
        Me.picStatus.Visible = False
        '
        'cmdResetSettings
        '
        Me.cmdResetSettings.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetSettings.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdResetSettings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetSettings.Location = New System.Drawing.Point(637, 329)
        Me.cmdResetSettings.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdResetSettings.Name = "cmdResetSettings"
        Me.cmdResetSettings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResetSettings.Size = New System.Drawing.Size(76, 30)
        Me.cmdResetSettings.TabIndex = 29
        Me.cmdResetSettings.Text = "Defaults"
        Me.cmdResetSettings.UseVisualStyleBackColor = True
        '
        'chkShowToolTips
        '
        Me.chkShowToolTips.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowToolTips.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowToolTips.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowToolTips.Location = New System.Drawing.Point(10, 80)
        Me.chkShowToolTips.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkShowToolTips.Name = "chkShowToolTips"
        Me.chkShowToolTips.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowToolTips.Size = New System.Drawing.Size(218, 29)
        Me.chkShowToolTips.TabIndex = 22
        Me.chkShowToolTips.Text = "Show tool tips"
        Me.chkShowToolTips.UseVisualStyleBackColor = True
        '
        'chkMultipleOverlays
        '
        Me.chkMultipleOverlays.BackColor = System.Drawing.SystemColors.Control
        Me.chkMultipleOverlays.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMultipleOverlays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMultipleOverlays.Location = New System.Drawing.Point(248, 82)
        Me.chkMultipleOverlays.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkMultipleOverlays.Name = "chkMultipleOverlays"
        Me.chkMultipleOverlays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMultipleOverlays.Size = New System.Drawing.Size(279, 24)
        Me.chkMultipleOverlays.TabIndex = 21
        Me.chkMultipleOverlays.Text = "Allow multiple overlays"
        Me.chkMultipleOverlays.UseVisualStyleBackColor = True
        '
        'chkShowPriceAtMouse
        '
        Me.chkShowPriceAtMouse.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowPriceAtMouse.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowPriceAtMouse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowPriceAtMouse.Location = New System.Drawing.Point(10, 106)
        Me.chkShowPriceAtMouse.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkShowPriceAtMouse.Name = "chkShowPriceAtMouse"
        Me.chkShowPriceAtMouse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowPriceAtMouse.Size = New System.Drawing.Size(218, 29)
        Me.chkShowPriceAtMouse.TabIndex = 20
        Me.chkShowPriceAtMouse.Text = "Show Price at mouse position"
        Me.chkShowPriceAtMouse.UseVisualStyleBackColor = True
        '
        'chkShowHints
        '
        Me.chkShowHints.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowHints.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowHints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowHints.Location = New System.Drawing.Point(248, 52)
        Me.chkShowHints.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkShowHints.Name = "chkShowHints"
        Me.chkShowHints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowHints.Size = New System.Drawing.Size(219, 26)
        Me.chkShowHints.TabIndex = 18
        Me.chkShowHints.Text = "Show hints on startup"
        Me.chkShowHints.UseVisualStyleBackColor = True
        '
        'chkCrosshairs
        '
        Me.chkCrosshairs.BackColor = System.Drawing.SystemColors.Control
        Me.chkCrosshairs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCrosshairs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCrosshairs.Location = New System.Drawing.Point(10, 54)
        Me.chkCrosshairs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCrosshairs.Name = "chkCrosshairs"
        Me.chkCrosshairs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCrosshairs.Size = New System.Drawing.Size(288, 29)
        Me.chkCrosshairs.TabIndex = 17
        Me.chkCrosshairs.Text = "Cross-hairs follow mouse"
        Me.chkCrosshairs.UseVisualStyleBackColor = True
        '
        'chkBoldFont
        '
        Me.chkBoldFont.BackColor = System.Drawing.SystemColors.Control
        Me.chkBoldFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBoldFont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBoldFont.Location = New System.Drawing.Point(248, 111)
        Me.chkBoldFont.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkBoldFont.Name = "chkBoldFont"
        Me.chkBoldFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBoldFont.Size = New System.Drawing.Size(279, 24)
        Me.chkBoldFont.TabIndex = 16
        Me.chkBoldFont.Text = "Display Price info with Bold typeface"
        Me.chkBoldFont.UseVisualStyleBackColor = True
        '
        'chkUseMDI
        '
        Me.chkUseMDI.BackColor = System.Drawing.SystemColors.Control
        Me.chkUseMDI.Checked = True
        Me.chkUseMDI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseMDI.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUseMDI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUseMDI.Location = New System.Drawing.Point(10, 169)
        Me.chkUseMDI.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkUseMDI.Name = "chkUseMDI"
        Me.chkUseMDI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUseMDI.Size = New System.Drawing.Size(218, 26)
        Me.chkUseMDI.TabIndex = 15
        Me.chkUseMDI.Text = "Enclose charts in main window"
        Me.chkUseMDI.UseVisualStyleBackColor = True
        '
        'txtPrecision
        '
        Me.txtPrecision.AcceptsReturn = True
        Me.txtPrecision.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrecision.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrecision.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrecision.Location = New System.Drawing.Point(6, 207)
        Me.txtPrecision.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtPrecision.MaxLength = 2
        Me.txtPrecision.Name = "txtPrecision"
        Me.txtPrecision.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrecision.Size = New System.Drawing.Size(39, 25)
        Me.txtPrecision.TabIndex = 14
        Me.txtPrecision.Text = "2"
        Me.txtPrecision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fraIntraday
        '
        Me.fraIntraday.BackColor = System.Drawing.SystemColors.Control
        Me.fraIntraday.Controls.Add(Me.cmdIntradayTimeFilters)
        Me.fraIntraday.Controls.Add(Me.cmdAudioAlerts)
        Me.fraIntraday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIntraday.Location = New System.Drawing.Point(552, 95)
        Me.fraIntraday.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraIntraday.Name = "fraIntraday"
        Me.fraIntraday.Padding = New System.Windows.Forms.Padding(0)
        Me.fraIntraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraIntraday.Size = New System.Drawing.Size(152, 128)
        Me.fraIntraday.TabIndex = 11
        Me.fraIntraday.TabStop = False
        Me.fraIntraday.Text = "Intraday settings"
        '
        'cmdIntradayTimeFilters
        '
        Me.cmdIntradayTimeFilters.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIntradayTimeFilters.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIntradayTimeFilters.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIntradayTimeFilters.Location = New System.Drawing.Point(10, 25)
        Me.cmdIntradayTimeFilters.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdIntradayTimeFilters.Name = "cmdIntradayTimeFilters"
        Me.cmdIntradayTimeFilters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIntradayTimeFilters.Size = New System.Drawing.Size(93, 34)
        Me.cmdIntradayTimeFilters.TabIndex = 13
        Me.cmdIntradayTimeFilters.Text = "Time Filters"
        Me.cmdIntradayTimeFilters.UseVisualStyleBackColor = True
        '
        'cmdAudioAlerts
        '
        Me.cmdAudioAlerts.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAudioAlerts.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAudioAlerts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAudioAlerts.Location = New System.Drawing.Point(10, 64)
        Me.cmdAudioAlerts.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdAudioAlerts.Name = "cmdAudioAlerts"
        Me.cmdAudioAlerts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAudioAlerts.Size = New System.Drawing.Size(93, 34)
        Me.cmdAudioAlerts.TabIndex = 12
        Me.cmdAudioAlerts.Text = "Audio Alerts"
        Me.cmdAudioAlerts.UseVisualStyleBackColor = True
        '
        'cmbFontSize
        '
        Me.cmbFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFontSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFontSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFontSize.Location = New System.Drawing.Point(651, 279)
        Me.cmbFontSize.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbFontSize.Name = "cmbFontSize"
        Me.cmbFontSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFontSize.Size = New System.Drawing.Size(62, 25)
        Me.cmbFontSize.TabIndex = 9
        '
        'cmbFontName
        '
        Me.cmbFontName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFontName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFontName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFontName.Location = New System.Drawing.Point(417, 280)
        Me.cmbFontName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbFontName.Name = "cmbFontName"
        Me.cmbFontName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFontName.Size = New System.Drawing.Size(133, 25)
        Me.cmbFontName.TabIndex = 8
        '
        '_Label4_2
        '
        Me._Label4_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_2.Location = New System.Drawing.Point(13, 283)
        Me._Label4_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label4_2.Name = "_Label4_2"
        Me._Label4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_2.Size = New System.Drawing.Size(119, 21)
        Me._Label4_2.TabIndex = 36
        Me._Label4_2.Text = "Chart Padding:"
        Me._Label4_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(278, 142)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(236, 26)
        Me.Label26.TabIndex = 28
        Me.Label26.Text = "Trend line thickness (1 or 2)"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(49, 211)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(309, 21)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Display Precision (1 to 6, 0 for auto, -1 for none)"
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(298, 282)
        Me._Label4_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(115, 21)
        Me._Label4_0.TabIndex = 25
        Me._Label4_0.Text = "Chart Axis Font:"
        Me._Label4_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label4_1
        '
        Me._Label4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_1.Location = New System.Drawing.Point(587, 282)
        Me._Label4_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(50, 21)
        Me._Label4_1.TabIndex = 24
        Me._Label4_1.Text = "Size:"
        Me._Label4_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(99, 396)
        Me.cmdHelp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(52, 50)
        Me.cmdHelp.TabIndex = 1
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(13, 396)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(70, 50)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.Text = "Cancel"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(661, 396)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(76, 50)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(748, 459)
        Me.Controls.Add(Me.cmdBackupNow)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.cmdProxySetup)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 28)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraIntraday.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkUseMDI As System.Windows.Forms.CheckBox
#End Region
End Class
