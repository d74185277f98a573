<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTradeTester
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            Static fTerminateCalled As Boolean
            If Not fTerminateCalled Then
                Call Form_Terminate_Renamed()
                fTerminateCalled = True
            End If
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdSelectPreset As System.Windows.Forms.Button
    Public WithEvents lblEarliestDateLabel As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents FrameDates As System.Windows.Forms.GroupBox
    Public WithEvents _ListView1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents cmdExcel As System.Windows.Forms.Button
    Public WithEvents cmdViewCo As System.Windows.Forms.Button
    Public WithEvents cmbWatch As System.Windows.Forms.ComboBox
    Public WithEvents cmdListView As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdEditUDI As System.Windows.Forms.Button
    Public WithEvents cmdRecalc As System.Windows.Forms.Button
    Public WithEvents txtTicker As System.Windows.Forms.TextBox
    Public WithEvents chkShort3and4 As System.Windows.Forms.CheckBox
    Public WithEvents _txtFormula_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtFormula_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtFormula_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFormula_0 As System.Windows.Forms.TextBox
    Public WithEvents _lblFormulaNumber_3 As System.Windows.Forms.Label
    Public WithEvents _lblFormulaNumber_2 As System.Windows.Forms.Label
    Public WithEvents _lblFormulaNumber_0 As System.Windows.Forms.Label
    Public WithEvents _lblFormulaNumber_1 As System.Windows.Forms.Label
    Public WithEvents frameFormula As System.Windows.Forms.GroupBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents lblNet As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents lblBrokerage As System.Windows.Forms.Label
    Public WithEvents lblExitValue As System.Windows.Forms.Label
    Public WithEvents lblEntryValue As System.Windows.Forms.Label
    Public WithEvents lblExits As System.Windows.Forms.Label
    Public WithEvents lblEntries As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents chkUsePreviousProceeds As System.Windows.Forms.CheckBox
    Public WithEvents txtPositionSize As System.Windows.Forms.TextBox
    Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents frameBrokerage As System.Windows.Forms.GroupBox
    Public WithEvents cmdCopy As System.Windows.Forms.Button
    Public WithEvents cmdScanResults As System.Windows.Forms.Button
    Public WithEvents txtExitPriceFormula As System.Windows.Forms.TextBox
    Public WithEvents cmbExit As System.Windows.Forms.ComboBox
    Public WithEvents cmbEnter As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents frameEntryExit As System.Windows.Forms.GroupBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTradeTester))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.txtTicker = New System.Windows.Forms.TextBox
        Me.chkShort3and4 = New System.Windows.Forms.CheckBox
        Me._txtFormula_3 = New System.Windows.Forms.TextBox
        Me._txtFormula_1 = New System.Windows.Forms.TextBox
        Me._txtFormula_2 = New System.Windows.Forms.TextBox
        Me._txtFormula_0 = New System.Windows.Forms.TextBox
        Me._lblFormulaNumber_3 = New System.Windows.Forms.Label
        Me._lblFormulaNumber_2 = New System.Windows.Forms.Label
        Me._lblFormulaNumber_1 = New System.Windows.Forms.Label
        Me.chkUsePreviousProceeds = New System.Windows.Forms.CheckBox
        Me.txtPositionSize = New System.Windows.Forms.TextBox
        Me.txtBrokerage = New System.Windows.Forms.TextBox
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.cmdScanResults = New System.Windows.Forms.Button
        Me.cmbExit = New System.Windows.Forms.ComboBox
        Me.cmbEnter = New System.Windows.Forms.ComboBox
        Me.cmdViewCo = New System.Windows.Forms.Button
        Me.cmdSelectPreset = New System.Windows.Forms.Button
        Me.FrameDates = New System.Windows.Forms.GroupBox
        Me.chkIntraday = New System.Windows.Forms.CheckBox
        Me.cmbFrequency = New System.Windows.Forms.ComboBox
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtpStart = New System.Windows.Forms.DateTimePicker
        Me.lblEarliestDateLabel = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListView1 = New System.Windows.Forms.ListView
        Me._ListView1_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
        Me._ListView1_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
        Me._ListView1_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
        Me._ListView1_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
        Me._ListView1_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
        Me._ListView1_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
        Me._ListView1_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbWatch = New System.Windows.Forms.ComboBox
        Me.cmdListView = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdEditUDI = New System.Windows.Forms.Button
        Me.cmdRecalc = New System.Windows.Forms.Button
        Me.frameFormula = New System.Windows.Forms.GroupBox
        Me.optOverlap = New System.Windows.Forms.RadioButton
        Me.optAlternate = New System.Windows.Forms.RadioButton
        Me.chkUse3and4 = New System.Windows.Forms.CheckBox
        Me.chkUse1and2 = New System.Windows.Forms.CheckBox
        Me.chkShort1and2 = New System.Windows.Forms.CheckBox
        Me._lblFormulaNumber_0 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblNet = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblBrokerage = New System.Windows.Forms.Label
        Me.lblExitValue = New System.Windows.Forms.Label
        Me.lblEntryValue = New System.Windows.Forms.Label
        Me.lblExits = New System.Windows.Forms.Label
        Me.lblEntries = New System.Windows.Forms.Label
        Me.frameBrokerage = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.frameEntryExit = New System.Windows.Forms.GroupBox
        Me.txtEntryPriceFormula = New System.Windows.Forms.TextBox
        Me.txtExitPriceFormula = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.FrameScanBy = New System.Windows.Forms.GroupBox
        Me.optScanbyWatch = New System.Windows.Forms.RadioButton
        Me.optScanTicker = New System.Windows.Forms.RadioButton
        Me.TabPageResults = New System.Windows.Forms.TabPage
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsbProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.tsbStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.FrameDates.SuspendLayout()
        Me.frameFormula.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frameBrokerage.SuspendLayout()
        Me.frameEntryExit.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.FrameScanBy.SuspendLayout()
        Me.TabPageResults.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdExcel
        '
        Me.cmdExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExcel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcel.Location = New System.Drawing.Point(654, 82)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExcel.Size = New System.Drawing.Size(92, 62)
        Me.cmdExcel.TabIndex = 43
        Me.cmdExcel.Text = "Export to CSV"
        Me.ToolTip1.SetToolTip(Me.cmdExcel, "Opens the dispayed results as a CSV file, using your system default spreadsheet s" & _
                "oftware.")
        Me.cmdExcel.UseVisualStyleBackColor = True
        '
        'txtTicker
        '
        Me.txtTicker.AcceptsReturn = True
        Me.txtTicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTicker.BackColor = System.Drawing.SystemColors.Window
        Me.txtTicker.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTicker.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTicker.Location = New System.Drawing.Point(527, 16)
        Me.txtTicker.MaxLength = 0
        Me.txtTicker.Name = "txtTicker"
        Me.txtTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTicker.Size = New System.Drawing.Size(122, 22)
        Me.txtTicker.TabIndex = 19
        Me.txtTicker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTicker, "Enter a ticker code")
        '
        'chkShort3and4
        '
        Me.chkShort3and4.BackColor = System.Drawing.Color.Transparent
        Me.chkShort3and4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShort3and4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShort3and4.Location = New System.Drawing.Point(10, 104)
        Me.chkShort3and4.Name = "chkShort3and4"
        Me.chkShort3and4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShort3and4.Size = New System.Drawing.Size(124, 26)
        Me.chkShort3and4.TabIndex = 53
        Me.chkShort3and4.Text = "Short Trades"
        Me.ToolTip1.SetToolTip(Me.chkShort3and4, "When checked, formulae 3 and 4 are used for shorting.")
        Me.chkShort3and4.UseVisualStyleBackColor = True
        '
        '_txtFormula_3
        '
        Me._txtFormula_3.AcceptsReturn = True
        Me._txtFormula_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtFormula_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtFormula_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFormula_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFormula_3.Location = New System.Drawing.Point(164, 107)
        Me._txtFormula_3.MaxLength = 0
        Me._txtFormula_3.Name = "_txtFormula_3"
        Me._txtFormula_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFormula_3.Size = New System.Drawing.Size(469, 22)
        Me._txtFormula_3.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me._txtFormula_3, "After changing, please click RECALC to update the display")
        Me._txtFormula_3.Visible = False
        '
        '_txtFormula_1
        '
        Me._txtFormula_1.AcceptsReturn = True
        Me._txtFormula_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtFormula_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFormula_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFormula_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFormula_1.Location = New System.Drawing.Point(164, 42)
        Me._txtFormula_1.MaxLength = 0
        Me._txtFormula_1.Name = "_txtFormula_1"
        Me._txtFormula_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFormula_1.Size = New System.Drawing.Size(469, 22)
        Me._txtFormula_1.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me._txtFormula_1, "After changing, please click RECALC to update the display")
        '
        '_txtFormula_2
        '
        Me._txtFormula_2.AcceptsReturn = True
        Me._txtFormula_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtFormula_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFormula_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFormula_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFormula_2.Location = New System.Drawing.Point(164, 77)
        Me._txtFormula_2.MaxLength = 0
        Me._txtFormula_2.Name = "_txtFormula_2"
        Me._txtFormula_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFormula_2.Size = New System.Drawing.Size(469, 22)
        Me._txtFormula_2.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me._txtFormula_2, "After changing, please click RECALC to update the display")
        Me._txtFormula_2.Visible = False
        '
        '_txtFormula_0
        '
        Me._txtFormula_0.AcceptsReturn = True
        Me._txtFormula_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtFormula_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFormula_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFormula_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFormula_0.Location = New System.Drawing.Point(164, 14)
        Me._txtFormula_0.MaxLength = 0
        Me._txtFormula_0.Name = "_txtFormula_0"
        Me._txtFormula_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFormula_0.Size = New System.Drawing.Size(469, 22)
        Me._txtFormula_0.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me._txtFormula_0, "After changing, please click RECALC to update the display")
        '
        '_lblFormulaNumber_3
        '
        Me._lblFormulaNumber_3.BackColor = System.Drawing.Color.Transparent
        Me._lblFormulaNumber_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_3.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblFormulaNumber_3.Image = My.Resources.Resources._4
        Me._lblFormulaNumber_3.Location = New System.Drawing.Point(137, 107)
        Me._lblFormulaNumber_3.Name = "_lblFormulaNumber_3"
        Me._lblFormulaNumber_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_3.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_3.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_3, "Click here to open the formula builder")
        '
        '_lblFormulaNumber_2
        '
        Me._lblFormulaNumber_2.BackColor = System.Drawing.Color.Transparent
        Me._lblFormulaNumber_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_2.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblFormulaNumber_2.Image = My.Resources.Resources._3
        Me._lblFormulaNumber_2.Location = New System.Drawing.Point(137, 77)
        Me._lblFormulaNumber_2.Name = "_lblFormulaNumber_2"
        Me._lblFormulaNumber_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_2.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_2.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_2, "Click here to open the formula builder")
        '
        '_lblFormulaNumber_1
        '
        Me._lblFormulaNumber_1.BackColor = System.Drawing.Color.Transparent
        Me._lblFormulaNumber_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_1.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_1.ForeColor = System.Drawing.Color.Red
        Me._lblFormulaNumber_1.Image = My.Resources.Resources._2
        Me._lblFormulaNumber_1.Location = New System.Drawing.Point(137, 42)
        Me._lblFormulaNumber_1.Name = "_lblFormulaNumber_1"
        Me._lblFormulaNumber_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_1.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_1.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_1, "Click here to open the formula builder")
        '
        'chkUsePreviousProceeds
        '
        Me.chkUsePreviousProceeds.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUsePreviousProceeds.BackColor = System.Drawing.Color.Transparent
        Me.chkUsePreviousProceeds.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUsePreviousProceeds.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUsePreviousProceeds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUsePreviousProceeds.Location = New System.Drawing.Point(580, 15)
        Me.chkUsePreviousProceeds.Name = "chkUsePreviousProceeds"
        Me.chkUsePreviousProceeds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUsePreviousProceeds.Size = New System.Drawing.Size(141, 33)
        Me.chkUsePreviousProceeds.TabIndex = 12
        Me.chkUsePreviousProceeds.Text = "Reuse proceeds"
        Me.ToolTip1.SetToolTip(Me.chkUsePreviousProceeds, "For trades on the same ticker, selects whether to use the same position size for " & _
                "each trade or whether to re-use proceeds instead. When viewing scan results, rese" & _
                "ts position size on change of ticker.")
        Me.chkUsePreviousProceeds.UseVisualStyleBackColor = False
        '
        'txtPositionSize
        '
        Me.txtPositionSize.AcceptsReturn = True
        Me.txtPositionSize.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtPositionSize.BackColor = System.Drawing.SystemColors.Window
        Me.txtPositionSize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPositionSize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPositionSize.Location = New System.Drawing.Point(463, 19)
        Me.txtPositionSize.MaxLength = 0
        Me.txtPositionSize.Name = "txtPositionSize"
        Me.txtPositionSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPositionSize.Size = New System.Drawing.Size(77, 22)
        Me.txtPositionSize.TabIndex = 10
        Me.txtPositionSize.Text = "10000"
        Me.txtPositionSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPositionSize, "After changing, please click RECALC to update the display")
        '
        'txtBrokerage
        '
        Me.txtBrokerage.AcceptsReturn = True
        Me.txtBrokerage.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrokerage.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBrokerage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBrokerage.Location = New System.Drawing.Point(182, 18)
        Me.txtBrokerage.MaxLength = 0
        Me.txtBrokerage.Name = "txtBrokerage"
        Me.txtBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBrokerage.Size = New System.Drawing.Size(77, 22)
        Me.txtBrokerage.TabIndex = 8
        Me.txtBrokerage.Text = "16.95"
        Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtBrokerage, "Set to 0 if you don't want to include Brokerage in your calculations.  After chan" & _
                "ging, please click RECALC to update the display")
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Location = New System.Drawing.Point(654, 7)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.Size = New System.Drawing.Size(92, 69)
        Me.cmdCopy.TabIndex = 6
        Me.cmdCopy.Text = "Copy to clipboard"
        Me.ToolTip1.SetToolTip(Me.cmdCopy, "Copy the contents of the grid to the Windows Clipboard.")
        Me.cmdCopy.UseVisualStyleBackColor = True
        '
        'cmdScanResults
        '
        Me.cmdScanResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdScanResults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdScanResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdScanResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdScanResults.Location = New System.Drawing.Point(297, 413)
        Me.cmdScanResults.Name = "cmdScanResults"
        Me.cmdScanResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdScanResults.Size = New System.Drawing.Size(130, 47)
        Me.cmdScanResults.TabIndex = 4
        Me.cmdScanResults.Text = "Apply to Scan Results"
        Me.ToolTip1.SetToolTip(Me.cmdScanResults, "Don't click this while running a Market Scan.")
        Me.cmdScanResults.UseVisualStyleBackColor = True
        '
        'cmbExit
        '
        Me.cmbExit.BackColor = System.Drawing.SystemColors.Window
        Me.cmbExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbExit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbExit.Location = New System.Drawing.Point(99, 59)
        Me.cmbExit.Name = "cmbExit"
        Me.cmbExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbExit.Size = New System.Drawing.Size(201, 24)
        Me.cmbExit.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbExit, "After changing, please click RECALC to update the display")
        '
        'cmbEnter
        '
        Me.cmbEnter.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEnter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEnter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEnter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbEnter.Location = New System.Drawing.Point(99, 25)
        Me.cmbEnter.Name = "cmbEnter"
        Me.cmbEnter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEnter.Size = New System.Drawing.Size(201, 24)
        Me.cmbEnter.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbEnter, "After changing, please click RECALC to update the display")
        '
        'cmdViewCo
        '
        Me.cmdViewCo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdViewCo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewCo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewCo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewCo.Location = New System.Drawing.Point(655, 14)
        Me.cmdViewCo.Name = "cmdViewCo"
        Me.cmdViewCo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewCo.Size = New System.Drawing.Size(66, 27)
        Me.cmdViewCo.TabIndex = 42
        Me.cmdViewCo.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.cmdViewCo, "Shows the company record for this ticker")
        Me.cmdViewCo.UseVisualStyleBackColor = True
        '
        'cmdSelectPreset
        '
        Me.cmdSelectPreset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectPreset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectPreset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectPreset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectPreset.Location = New System.Drawing.Point(11, 413)
        Me.cmdSelectPreset.Name = "cmdSelectPreset"
        Me.cmdSelectPreset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectPreset.Size = New System.Drawing.Size(133, 47)
        Me.cmdSelectPreset.TabIndex = 59
        Me.cmdSelectPreset.Text = "Select A Preset Scan"
        Me.cmdSelectPreset.UseVisualStyleBackColor = True
        '
        'FrameDates
        '
        Me.FrameDates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameDates.BackColor = System.Drawing.Color.Transparent
        Me.FrameDates.Controls.Add(Me.chkIntraday)
        Me.FrameDates.Controls.Add(Me.cmbFrequency)
        Me.FrameDates.Controls.Add(Me.dtpEnd)
        Me.FrameDates.Controls.Add(Me.Label12)
        Me.FrameDates.Controls.Add(Me.dtpStart)
        Me.FrameDates.Controls.Add(Me.lblEarliestDateLabel)
        Me.FrameDates.Controls.Add(Me.Label1)
        Me.FrameDates.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameDates.Location = New System.Drawing.Point(11, 144)
        Me.FrameDates.Name = "FrameDates"
        Me.FrameDates.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameDates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameDates.Size = New System.Drawing.Size(731, 42)
        Me.FrameDates.TabIndex = 54
        Me.FrameDates.TabStop = False
        '
        'chkIntraday
        '
        Me.chkIntraday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIntraday.AutoSize = True
        Me.chkIntraday.Location = New System.Drawing.Point(647, 13)
        Me.chkIntraday.Name = "chkIntraday"
        Me.chkIntraday.Size = New System.Drawing.Size(81, 21)
        Me.chkIntraday.TabIndex = 62
        Me.chkIntraday.Text = "Intraday"
        Me.chkIntraday.UseVisualStyleBackColor = True
        '
        'cmbFrequency
        '
        Me.cmbFrequency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrequency.FormattingEnabled = True
        Me.cmbFrequency.Location = New System.Drawing.Point(505, 12)
        Me.cmbFrequency.Name = "cmbFrequency"
        Me.cmbFrequency.Size = New System.Drawing.Size(136, 24)
        Me.cmbFrequency.TabIndex = 61
        '
        'dtpEnd
        '
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEnd.Location = New System.Drawing.Point(304, 13)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.Size = New System.Drawing.Size(108, 22)
        Me.dtpEnd.TabIndex = 60
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(400, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(99, 22)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Frequency:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dtpStart
        '
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStart.Location = New System.Drawing.Point(96, 13)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.Size = New System.Drawing.Size(108, 22)
        Me.dtpStart.TabIndex = 60
        '
        'lblEarliestDateLabel
        '
        Me.lblEarliestDateLabel.BackColor = System.Drawing.Color.Transparent
        Me.lblEarliestDateLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEarliestDateLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEarliestDateLabel.Location = New System.Drawing.Point(11, 14)
        Me.lblEarliestDateLabel.Name = "lblEarliestDateLabel"
        Me.lblEarliestDateLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEarliestDateLabel.Size = New System.Drawing.Size(81, 22)
        Me.lblEarliestDateLabel.TabIndex = 57
        Me.lblEarliestDateLabel.Text = "Start Date:"
        Me.lblEarliestDateLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(216, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(82, 22)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "End Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListView1_ColumnHeader_1, Me._ListView1_ColumnHeader_2, Me._ListView1_ColumnHeader_3, Me._ListView1_ColumnHeader_4, Me._ListView1_ColumnHeader_5, Me._ListView1_ColumnHeader_6, Me._ListView1_ColumnHeader_7})
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(5, 6)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(643, 385)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 44
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '_ListView1_ColumnHeader_1
        '
        Me._ListView1_ColumnHeader_1.Name = "_ListView1_ColumnHeader_1"
        Me._ListView1_ColumnHeader_1.Text = "Details"
        Me._ListView1_ColumnHeader_1.Width = 140
        '
        '_ListView1_ColumnHeader_2
        '
        Me._ListView1_ColumnHeader_2.Name = "_ListView1_ColumnHeader_2"
        Me._ListView1_ColumnHeader_2.Text = "Date of Trade"
        Me._ListView1_ColumnHeader_2.Width = 99
        '
        '_ListView1_ColumnHeader_3
        '
        Me._ListView1_ColumnHeader_3.Name = "_ListView1_ColumnHeader_3"
        Me._ListView1_ColumnHeader_3.Text = "Price Ea"
        Me._ListView1_ColumnHeader_3.Width = 82
        '
        '_ListView1_ColumnHeader_4
        '
        Me._ListView1_ColumnHeader_4.Name = "_ListView1_ColumnHeader_4"
        Me._ListView1_ColumnHeader_4.Text = "No. Shares"
        Me._ListView1_ColumnHeader_4.Width = 97
        '
        '_ListView1_ColumnHeader_5
        '
        Me._ListView1_ColumnHeader_5.Name = "_ListView1_ColumnHeader_5"
        Me._ListView1_ColumnHeader_5.Text = "Trade Value"
        Me._ListView1_ColumnHeader_5.Width = 102
        '
        '_ListView1_ColumnHeader_6
        '
        Me._ListView1_ColumnHeader_6.Name = "_ListView1_ColumnHeader_6"
        Me._ListView1_ColumnHeader_6.Text = "Net Diff"
        Me._ListView1_ColumnHeader_6.Width = 150
        '
        '_ListView1_ColumnHeader_7
        '
        Me._ListView1_ColumnHeader_7.Name = "_ListView1_ColumnHeader_7"
        Me._ListView1_ColumnHeader_7.Text = "Stoploss"
        Me._ListView1_ColumnHeader_7.Width = 150
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1.png")
        Me.ImageList1.Images.SetKeyName(1, "2.png")
        Me.ImageList1.Images.SetKeyName(2, "3.png")
        Me.ImageList1.Images.SetKeyName(3, "4.png")
        '
        'cmbWatch
        '
        Me.cmbWatch.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWatch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWatch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWatch.Location = New System.Drawing.Point(157, 16)
        Me.cmbWatch.Name = "cmbWatch"
        Me.cmbWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWatch.Size = New System.Drawing.Size(210, 24)
        Me.cmbWatch.TabIndex = 39
        '
        'cmdListView
        '
        Me.cmdListView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdListView.BackColor = System.Drawing.SystemColors.Control
        Me.cmdListView.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdListView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdListView.Location = New System.Drawing.Point(433, 413)
        Me.cmdListView.Name = "cmdListView"
        Me.cmdListView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdListView.Size = New System.Drawing.Size(92, 47)
        Me.cmdListView.TabIndex = 38
        Me.cmdListView.Text = "Show List View"
        Me.cmdListView.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(553, 413)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(73, 47)
        Me.cmdHelp.TabIndex = 36
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdEditUDI
        '
        Me.cmdEditUDI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEditUDI.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditUDI.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditUDI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditUDI.Location = New System.Drawing.Point(150, 413)
        Me.cmdEditUDI.Name = "cmdEditUDI"
        Me.cmdEditUDI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditUDI.Size = New System.Drawing.Size(141, 47)
        Me.cmdEditUDI.TabIndex = 21
        Me.cmdEditUDI.Text = "Edit User-defined Indicators"
        Me.cmdEditUDI.UseVisualStyleBackColor = True
        '
        'cmdRecalc
        '
        Me.cmdRecalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRecalc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRecalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRecalc.Location = New System.Drawing.Point(645, 413)
        Me.cmdRecalc.Name = "cmdRecalc"
        Me.cmdRecalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRecalc.Size = New System.Drawing.Size(101, 47)
        Me.cmdRecalc.TabIndex = 20
        Me.cmdRecalc.Text = "Recalc"
        Me.cmdRecalc.UseVisualStyleBackColor = True
        '
        'frameFormula
        '
        Me.frameFormula.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frameFormula.BackColor = System.Drawing.Color.Transparent
        Me.frameFormula.Controls.Add(Me.optOverlap)
        Me.frameFormula.Controls.Add(Me.optAlternate)
        Me.frameFormula.Controls.Add(Me.chkUse3and4)
        Me.frameFormula.Controls.Add(Me.chkUse1and2)
        Me.frameFormula.Controls.Add(Me.chkShort1and2)
        Me.frameFormula.Controls.Add(Me.chkShort3and4)
        Me.frameFormula.Controls.Add(Me._txtFormula_3)
        Me.frameFormula.Controls.Add(Me._txtFormula_1)
        Me.frameFormula.Controls.Add(Me._txtFormula_2)
        Me.frameFormula.Controls.Add(Me._txtFormula_0)
        Me.frameFormula.Controls.Add(Me._lblFormulaNumber_3)
        Me.frameFormula.Controls.Add(Me._lblFormulaNumber_2)
        Me.frameFormula.Controls.Add(Me._lblFormulaNumber_0)
        Me.frameFormula.Controls.Add(Me._lblFormulaNumber_1)
        Me.frameFormula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameFormula.Location = New System.Drawing.Point(11, 6)
        Me.frameFormula.Name = "frameFormula"
        Me.frameFormula.Padding = New System.Windows.Forms.Padding(0)
        Me.frameFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameFormula.Size = New System.Drawing.Size(731, 134)
        Me.frameFormula.TabIndex = 14
        Me.frameFormula.TabStop = False
        '
        'optOverlap
        '
        Me.optOverlap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optOverlap.Enabled = False
        Me.optOverlap.Location = New System.Drawing.Point(642, 78)
        Me.optOverlap.Name = "optOverlap"
        Me.optOverlap.Size = New System.Drawing.Size(96, 40)
        Me.optOverlap.TabIndex = 55
        Me.optOverlap.Text = "Overlap Formulae"
        Me.optOverlap.UseVisualStyleBackColor = True
        '
        'optAlternate
        '
        Me.optAlternate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optAlternate.Checked = True
        Me.optAlternate.Enabled = False
        Me.optAlternate.Location = New System.Drawing.Point(642, 13)
        Me.optAlternate.Name = "optAlternate"
        Me.optAlternate.Size = New System.Drawing.Size(96, 53)
        Me.optAlternate.TabIndex = 55
        Me.optAlternate.TabStop = True
        Me.optAlternate.Text = "Alternate Formulae"
        Me.optAlternate.UseVisualStyleBackColor = True
        '
        'chkUse3and4
        '
        Me.chkUse3and4.AutoSize = True
        Me.chkUse3and4.Location = New System.Drawing.Point(10, 77)
        Me.chkUse3and4.Name = "chkUse3and4"
        Me.chkUse3and4.Size = New System.Drawing.Size(107, 21)
        Me.chkUse3and4.TabIndex = 54
        Me.chkUse3and4.Text = "Use 3 and 4"
        Me.chkUse3and4.UseVisualStyleBackColor = True
        '
        'chkUse1and2
        '
        Me.chkUse1and2.AutoSize = True
        Me.chkUse1and2.Checked = True
        Me.chkUse1and2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUse1and2.Location = New System.Drawing.Point(10, 14)
        Me.chkUse1and2.Name = "chkUse1and2"
        Me.chkUse1and2.Size = New System.Drawing.Size(107, 21)
        Me.chkUse1and2.TabIndex = 54
        Me.chkUse1and2.Text = "Use 1 and 2"
        Me.chkUse1and2.UseVisualStyleBackColor = True
        '
        'chkShort1and2
        '
        Me.chkShort1and2.BackColor = System.Drawing.Color.Transparent
        Me.chkShort1and2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShort1and2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShort1and2.Location = New System.Drawing.Point(10, 39)
        Me.chkShort1and2.Name = "chkShort1and2"
        Me.chkShort1and2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShort1and2.Size = New System.Drawing.Size(124, 26)
        Me.chkShort1and2.TabIndex = 53
        Me.chkShort1and2.Text = "Short Trades"
        Me.chkShort1and2.UseVisualStyleBackColor = True
        '
        '_lblFormulaNumber_0
        '
        Me._lblFormulaNumber_0.BackColor = System.Drawing.Color.Transparent
        Me._lblFormulaNumber_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_0.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblFormulaNumber_0.Image = My.Resources.Resources._1
        Me._lblFormulaNumber_0.Location = New System.Drawing.Point(137, 14)
        Me._lblFormulaNumber_0.Name = "_lblFormulaNumber_0"
        Me._lblFormulaNumber_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_0.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_0.TabIndex = 18
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Frame2.BackColor = System.Drawing.Color.Transparent
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label18)
        Me.Frame2.Controls.Add(Me.lblNet)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.lblBrokerage)
        Me.Frame2.Controls.Add(Me.lblExitValue)
        Me.Frame2.Controls.Add(Me.lblEntryValue)
        Me.Frame2.Controls.Add(Me.lblExits)
        Me.Frame2.Controls.Add(Me.lblEntries)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 397)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(704, 67)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(585, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(119, 25)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Total Brokerage"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label11.Location = New System.Drawing.Point(420, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(27, 32)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "="
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label6.Location = New System.Drawing.Point(203, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(24, 32)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "-"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label18.Location = New System.Drawing.Point(453, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(115, 17)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Net gain/loss"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNet
        '
        Me.lblNet.BackColor = System.Drawing.SystemColors.Window
        Me.lblNet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNet.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNet.Location = New System.Drawing.Point(454, 15)
        Me.lblNet.Name = "lblNet"
        Me.lblNet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNet.Size = New System.Drawing.Size(114, 24)
        Me.lblNet.TabIndex = 31
        Me.lblNet.Text = "0"
        Me.lblNet.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label9.Location = New System.Drawing.Point(307, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 17)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Value"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label8.Location = New System.Drawing.Point(102, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(65, 17)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Value"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label7.Location = New System.Drawing.Point(237, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(47, 17)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Exits"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.MenuText
        Me.Label14.Location = New System.Drawing.Point(12, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(58, 17)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Entries"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBrokerage
        '
        Me.lblBrokerage.BackColor = System.Drawing.SystemColors.Window
        Me.lblBrokerage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBrokerage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBrokerage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBrokerage.Location = New System.Drawing.Point(597, 15)
        Me.lblBrokerage.Name = "lblBrokerage"
        Me.lblBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBrokerage.Size = New System.Drawing.Size(94, 24)
        Me.lblBrokerage.TabIndex = 26
        Me.lblBrokerage.Text = "0"
        Me.lblBrokerage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblExitValue
        '
        Me.lblExitValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblExitValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExitValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExitValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExitValue.Location = New System.Drawing.Point(290, 15)
        Me.lblExitValue.Name = "lblExitValue"
        Me.lblExitValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExitValue.Size = New System.Drawing.Size(120, 24)
        Me.lblExitValue.TabIndex = 25
        Me.lblExitValue.Text = "0"
        Me.lblExitValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEntryValue
        '
        Me.lblEntryValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblEntryValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEntryValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEntryValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEntryValue.Location = New System.Drawing.Point(72, 15)
        Me.lblEntryValue.Name = "lblEntryValue"
        Me.lblEntryValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEntryValue.Size = New System.Drawing.Size(125, 24)
        Me.lblEntryValue.TabIndex = 24
        Me.lblEntryValue.Text = "0"
        Me.lblEntryValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblExits
        '
        Me.lblExits.BackColor = System.Drawing.SystemColors.Window
        Me.lblExits.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExits.Location = New System.Drawing.Point(233, 15)
        Me.lblExits.Name = "lblExits"
        Me.lblExits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExits.Size = New System.Drawing.Size(50, 24)
        Me.lblExits.TabIndex = 23
        Me.lblExits.Text = "0"
        Me.lblExits.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEntries
        '
        Me.lblEntries.BackColor = System.Drawing.SystemColors.Window
        Me.lblEntries.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEntries.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEntries.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEntries.Location = New System.Drawing.Point(15, 15)
        Me.lblEntries.Name = "lblEntries"
        Me.lblEntries.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEntries.Size = New System.Drawing.Size(50, 24)
        Me.lblEntries.TabIndex = 22
        Me.lblEntries.Text = "0"
        Me.lblEntries.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frameBrokerage
        '
        Me.frameBrokerage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frameBrokerage.BackColor = System.Drawing.Color.Transparent
        Me.frameBrokerage.Controls.Add(Me.chkUsePreviousProceeds)
        Me.frameBrokerage.Controls.Add(Me.txtPositionSize)
        Me.frameBrokerage.Controls.Add(Me.txtBrokerage)
        Me.frameBrokerage.Controls.Add(Me.Label4)
        Me.frameBrokerage.Controls.Add(Me.Label5)
        Me.frameBrokerage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameBrokerage.Location = New System.Drawing.Point(11, 347)
        Me.frameBrokerage.Name = "frameBrokerage"
        Me.frameBrokerage.Padding = New System.Windows.Forms.Padding(0)
        Me.frameBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameBrokerage.Size = New System.Drawing.Size(731, 57)
        Me.frameBrokerage.TabIndex = 7
        Me.frameBrokerage.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(358, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(99, 25)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Position Size:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(168, 25)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Brokerage (per trans):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frameEntryExit
        '
        Me.frameEntryExit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frameEntryExit.BackColor = System.Drawing.Color.Transparent
        Me.frameEntryExit.Controls.Add(Me.txtEntryPriceFormula)
        Me.frameEntryExit.Controls.Add(Me.txtExitPriceFormula)
        Me.frameEntryExit.Controls.Add(Me.cmbExit)
        Me.frameEntryExit.Controls.Add(Me.cmbEnter)
        Me.frameEntryExit.Controls.Add(Me.Label3)
        Me.frameEntryExit.Controls.Add(Me.Label2)
        Me.frameEntryExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameEntryExit.Location = New System.Drawing.Point(11, 247)
        Me.frameEntryExit.Name = "frameEntryExit"
        Me.frameEntryExit.Padding = New System.Windows.Forms.Padding(0)
        Me.frameEntryExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameEntryExit.Size = New System.Drawing.Size(731, 95)
        Me.frameEntryExit.TabIndex = 1
        Me.frameEntryExit.TabStop = False
        Me.frameEntryExit.Text = "Select pricing points"
        '
        'txtEntryPriceFormula
        '
        Me.txtEntryPriceFormula.AcceptsReturn = True
        Me.txtEntryPriceFormula.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEntryPriceFormula.BackColor = System.Drawing.SystemColors.Window
        Me.txtEntryPriceFormula.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEntryPriceFormula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEntryPriceFormula.Location = New System.Drawing.Point(317, 25)
        Me.txtEntryPriceFormula.MaxLength = 0
        Me.txtEntryPriceFormula.Name = "txtEntryPriceFormula"
        Me.txtEntryPriceFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEntryPriceFormula.Size = New System.Drawing.Size(404, 22)
        Me.txtEntryPriceFormula.TabIndex = 46
        Me.txtEntryPriceFormula.Visible = False
        '
        'txtExitPriceFormula
        '
        Me.txtExitPriceFormula.AcceptsReturn = True
        Me.txtExitPriceFormula.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExitPriceFormula.BackColor = System.Drawing.SystemColors.Window
        Me.txtExitPriceFormula.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExitPriceFormula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExitPriceFormula.Location = New System.Drawing.Point(317, 59)
        Me.txtExitPriceFormula.MaxLength = 0
        Me.txtExitPriceFormula.Name = "txtExitPriceFormula"
        Me.txtExitPriceFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExitPriceFormula.Size = New System.Drawing.Size(404, 22)
        Me.txtExitPriceFormula.TabIndex = 46
        Me.txtExitPriceFormula.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(35, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(58, 20)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Exit:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(32, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(61, 20)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Entry:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPageResults)
        Me.TabControl1.Location = New System.Drawing.Point(6, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(760, 499)
        Me.TabControl1.TabIndex = 60
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.FrameScanBy)
        Me.TabPage1.Controls.Add(Me.frameFormula)
        Me.TabPage1.Controls.Add(Me.cmdHelp)
        Me.TabPage1.Controls.Add(Me.FrameDates)
        Me.TabPage1.Controls.Add(Me.cmdListView)
        Me.TabPage1.Controls.Add(Me.cmdRecalc)
        Me.TabPage1.Controls.Add(Me.cmdSelectPreset)
        Me.TabPage1.Controls.Add(Me.cmdEditUDI)
        Me.TabPage1.Controls.Add(Me.cmdScanResults)
        Me.TabPage1.Controls.Add(Me.frameEntryExit)
        Me.TabPage1.Controls.Add(Me.frameBrokerage)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(752, 470)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Config"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'FrameScanBy
        '
        Me.FrameScanBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FrameScanBy.Controls.Add(Me.optScanbyWatch)
        Me.FrameScanBy.Controls.Add(Me.optScanTicker)
        Me.FrameScanBy.Controls.Add(Me.cmbWatch)
        Me.FrameScanBy.Controls.Add(Me.txtTicker)
        Me.FrameScanBy.Controls.Add(Me.cmdViewCo)
        Me.FrameScanBy.Location = New System.Drawing.Point(11, 190)
        Me.FrameScanBy.Name = "FrameScanBy"
        Me.FrameScanBy.Size = New System.Drawing.Size(731, 50)
        Me.FrameScanBy.TabIndex = 61
        Me.FrameScanBy.TabStop = False
        '
        'optScanbyWatch
        '
        Me.optScanbyWatch.AutoSize = True
        Me.optScanbyWatch.Location = New System.Drawing.Point(10, 17)
        Me.optScanbyWatch.Name = "optScanbyWatch"
        Me.optScanbyWatch.Size = New System.Drawing.Size(141, 21)
        Me.optScanbyWatch.TabIndex = 55
        Me.optScanbyWatch.TabStop = True
        Me.optScanbyWatch.Text = "Scan by Watchlist"
        Me.optScanbyWatch.UseVisualStyleBackColor = True
        '
        'optScanTicker
        '
        Me.optScanTicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optScanTicker.AutoSize = True
        Me.optScanTicker.Location = New System.Drawing.Point(413, 17)
        Me.optScanTicker.Name = "optScanTicker"
        Me.optScanTicker.Size = New System.Drawing.Size(108, 21)
        Me.optScanTicker.TabIndex = 55
        Me.optScanTicker.TabStop = True
        Me.optScanTicker.Text = "Scan Ticker:"
        Me.optScanTicker.UseVisualStyleBackColor = True
        '
        'TabPageResults
        '
        Me.TabPageResults.Controls.Add(Me.ListView1)
        Me.TabPageResults.Controls.Add(Me.cmdCopy)
        Me.TabPageResults.Controls.Add(Me.cmdExcel)
        Me.TabPageResults.Controls.Add(Me.Frame2)
        Me.TabPageResults.Location = New System.Drawing.Point(4, 25)
        Me.TabPageResults.Name = "TabPageResults"
        Me.TabPageResults.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageResults.Size = New System.Drawing.Size(752, 470)
        Me.TabPageResults.TabIndex = 1
        Me.TabPageResults.Text = "Results"
        Me.TabPageResults.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbProgress, Me.tsbStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 509)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(769, 25)
        Me.StatusStrip1.TabIndex = 61
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsbProgress
        '
        Me.tsbProgress.Name = "tsbProgress"
        Me.tsbProgress.Size = New System.Drawing.Size(100, 19)
        '
        'tsbStatus
        '
        Me.tsbStatus.Name = "tsbStatus"
        Me.tsbStatus.Size = New System.Drawing.Size(21, 20)
        Me.tsbStatus.Text = "   "
        '
        'frmTradeTester
        '
        Me.AcceptButton = Me.cmdRecalc
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(769, 534)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 17)
        Me.MinimumSize = New System.Drawing.Size(787, 579)
        Me.Name = "frmTradeTester"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Trade Tester"
        Me.FrameDates.ResumeLayout(False)
        Me.FrameDates.PerformLayout()
        Me.frameFormula.ResumeLayout(False)
        Me.frameFormula.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.frameBrokerage.ResumeLayout(False)
        Me.frameBrokerage.PerformLayout()
        Me.frameEntryExit.ResumeLayout(False)
        Me.frameEntryExit.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.FrameScanBy.ResumeLayout(False)
        Me.FrameScanBy.PerformLayout()
        Me.TabPageResults.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPageResults As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tsbStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkUse3and4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkUse1and2 As System.Windows.Forms.CheckBox
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Public WithEvents txtEntryPriceFormula As System.Windows.Forms.TextBox
    Friend WithEvents optScanbyWatch As System.Windows.Forms.RadioButton
    Friend WithEvents optScanTicker As System.Windows.Forms.RadioButton
    Friend WithEvents FrameScanBy As System.Windows.Forms.GroupBox
    Friend WithEvents cmbFrequency As System.Windows.Forms.ComboBox
    Friend WithEvents chkIntraday As System.Windows.Forms.CheckBox
    Public WithEvents chkShort1and2 As System.Windows.Forms.CheckBox
    Friend WithEvents optOverlap As System.Windows.Forms.RadioButton
    Friend WithEvents optAlternate As System.Windows.Forms.RadioButton
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
