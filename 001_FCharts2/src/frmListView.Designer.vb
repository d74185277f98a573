Imports LibLorbetoWin.Globals.modGlobals
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListView
    Inherits System.Windows.Forms.Form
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
	Public WithEvents tsmEditCompany As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents tsmViewDailyChart As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents tsmViewIntradayChart As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents tsmRemoveFromIndex As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents tsmRemoveFromWatch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuMVwatch_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents tsmMoveToWatch As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _mnuAddToIDx_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents tsmAddToIndex As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents cmdSelectAll As System.Windows.Forms.Button
	Public WithEvents lstSort As System.Windows.Forms.ListBox
	Public WithEvents cmdFindFirst As System.Windows.Forms.Button
	Public WithEvents cmdFindNext As System.Windows.Forms.Button
	Public WithEvents txtFind As System.Windows.Forms.TextBox
	Public WithEvents cmdShowIntraday As System.Windows.Forms.Button
	Public WithEvents cmdShowDaily As System.Windows.Forms.Button
	Public WithEvents optScanResults As System.Windows.Forms.RadioButton
	Public WithEvents optOther As System.Windows.Forms.RadioButton
	Public WithEvents optWatchlists As System.Windows.Forms.RadioButton
	Public WithEvents optIndexes As System.Windows.Forms.RadioButton
	Public WithEvents optSectors As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdShowAll As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents txtFundField As System.Windows.Forms.TextBox
	Public WithEvents cmdFund As System.Windows.Forms.Button
	Public WithEvents cmdRecalc As System.Windows.Forms.Button
	Public WithEvents txtPeriods As System.Windows.Forms.TextBox
	Public WithEvents cmbSelect As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblDetails As System.Windows.Forms.Label
	Public WithEvents fraSectors As System.Windows.Forms.GroupBox
	Public WithEvents _ListView1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents lblInWhat As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.optScanResults = New System.Windows.Forms.RadioButton()
        Me.optOther = New System.Windows.Forms.RadioButton()
        Me.optWatchlists = New System.Windows.Forms.RadioButton()
        Me.optIndexes = New System.Windows.Forms.RadioButton()
        Me.optSectors = New System.Windows.Forms.RadioButton()
        Me.txtFundField = New System.Windows.Forms.TextBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.FilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditCompany = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewDailyChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmViewIntradayChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveFromIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemoveFromWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMoveToWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuMVwatch_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAddToIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAddToIDx_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSelectAll = New System.Windows.Forms.Button()
        Me.lstSort = New System.Windows.Forms.ListBox()
        Me.cmdFindFirst = New System.Windows.Forms.Button()
        Me.cmdFindNext = New System.Windows.Forms.Button()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.cmdShowIntraday = New System.Windows.Forms.Button()
        Me.cmdShowDaily = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdShowAll = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.fraSectors = New System.Windows.Forms.GroupBox()
        Me.cmdFund = New System.Windows.Forms.Button()
        Me.cmdRecalc = New System.Windows.Forms.Button()
        Me.txtPeriods = New System.Windows.Forms.TextBox()
        Me.cmbSelect = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me._ListView1_ColumnHeader_1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ListView1_ColumnHeader_2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._ListView1_ColumnHeader_3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxRC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmAddToWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssWatch = New System.Windows.Forms.ToolStripSeparator()
        Me.tssIndex = New System.Windows.Forms.ToolStripSeparator()
        Me.tssCompany = New System.Windows.Forms.ToolStripSeparator()
        Me.lblInWhat = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MainMenu1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.fraSectors.SuspendLayout()
        Me.ctxRC.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'optScanResults
        '
        Me.optScanResults.BackColor = System.Drawing.SystemColors.Control
        Me.optScanResults.Cursor = System.Windows.Forms.Cursors.Default
        Me.optScanResults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optScanResults.Location = New System.Drawing.Point(8, 87)
        Me.optScanResults.Name = "optScanResults"
        Me.optScanResults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optScanResults.Size = New System.Drawing.Size(121, 27)
        Me.optScanResults.TabIndex = 11
        Me.optScanResults.Tag = "3"
        Me.optScanResults.Text = "Scan Results"
        Me.ToolTip1.SetToolTip(Me.optScanResults, "Use this after a scan.  Shows you a list of stocks in each rating.")
        Me.optScanResults.UseVisualStyleBackColor = False
        '
        'optOther
        '
        Me.optOther.BackColor = System.Drawing.SystemColors.Control
        Me.optOther.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOther.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOther.Location = New System.Drawing.Point(8, 109)
        Me.optOther.Name = "optOther"
        Me.optOther.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOther.Size = New System.Drawing.Size(112, 27)
        Me.optOther.TabIndex = 10
        Me.optOther.Tag = "4"
        Me.optOther.Text = "Other"
        Me.ToolTip1.SetToolTip(Me.optOther, "Other categories")
        Me.optOther.UseVisualStyleBackColor = False
        '
        'optWatchlists
        '
        Me.optWatchlists.BackColor = System.Drawing.SystemColors.Control
        Me.optWatchlists.Cursor = System.Windows.Forms.Cursors.Default
        Me.optWatchlists.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optWatchlists.Location = New System.Drawing.Point(8, 64)
        Me.optWatchlists.Name = "optWatchlists"
        Me.optWatchlists.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optWatchlists.Size = New System.Drawing.Size(107, 27)
        Me.optWatchlists.TabIndex = 6
        Me.optWatchlists.Tag = "2"
        Me.optWatchlists.Text = "Watch Lists"
        Me.ToolTip1.SetToolTip(Me.optWatchlists, "Allows you to view stocks within your watchlists")
        Me.optWatchlists.UseVisualStyleBackColor = False
        '
        'optIndexes
        '
        Me.optIndexes.BackColor = System.Drawing.SystemColors.Control
        Me.optIndexes.Cursor = System.Windows.Forms.Cursors.Default
        Me.optIndexes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIndexes.Location = New System.Drawing.Point(8, 42)
        Me.optIndexes.Name = "optIndexes"
        Me.optIndexes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIndexes.Size = New System.Drawing.Size(107, 27)
        Me.optIndexes.TabIndex = 5
        Me.optIndexes.Tag = "1"
        Me.optIndexes.Text = "Indexes"
        Me.ToolTip1.SetToolTip(Me.optIndexes, "IDx1, IDx2 and so on.  Custom Indexes.")
        Me.optIndexes.UseVisualStyleBackColor = False
        '
        'optSectors
        '
        Me.optSectors.BackColor = System.Drawing.SystemColors.Control
        Me.optSectors.Checked = True
        Me.optSectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSectors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSectors.Location = New System.Drawing.Point(8, 20)
        Me.optSectors.Name = "optSectors"
        Me.optSectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSectors.Size = New System.Drawing.Size(107, 27)
        Me.optSectors.TabIndex = 4
        Me.optSectors.TabStop = True
        Me.optSectors.Tag = "0"
        Me.optSectors.Text = "Sectors"
        Me.ToolTip1.SetToolTip(Me.optSectors, "List of all companies with their code in the 'Sector' field of OTHER companies")
        Me.optSectors.UseVisualStyleBackColor = False
        '
        'txtFundField
        '
        Me.txtFundField.AcceptsReturn = True
        Me.txtFundField.BackColor = System.Drawing.SystemColors.Window
        Me.txtFundField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFundField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFundField.Location = New System.Drawing.Point(372, 80)
        Me.txtFundField.MaxLength = 0
        Me.txtFundField.Name = "txtFundField"
        Me.txtFundField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFundField.Size = New System.Drawing.Size(97, 22)
        Me.txtFundField.TabIndex = 28
        Me.txtFundField.Text = "PE"
        Me.txtFundField.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFundField, "Enter a valid company field - e.g. PE")
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FilesToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(682, 28)
        Me.MainMenu1.TabIndex = 28
        '
        'FilesToolStripMenuItem
        '
        Me.FilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportListToolStripMenuItem})
        Me.FilesToolStripMenuItem.Name = "FilesToolStripMenuItem"
        Me.FilesToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.FilesToolStripMenuItem.Text = "File"
        '
        'ExportListToolStripMenuItem
        '
        Me.ExportListToolStripMenuItem.Name = "ExportListToolStripMenuItem"
        Me.ExportListToolStripMenuItem.Size = New System.Drawing.Size(147, 24)
        Me.ExportListToolStripMenuItem.Text = "Export List"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHelpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ShowHelpToolStripMenuItem
        '
        Me.ShowHelpToolStripMenuItem.Name = "ShowHelpToolStripMenuItem"
        Me.ShowHelpToolStripMenuItem.Size = New System.Drawing.Size(150, 24)
        Me.ShowHelpToolStripMenuItem.Text = "Show Help"
        '
        'tsmEditCompany
        '
        Me.tsmEditCompany.Name = "tsmEditCompany"
        Me.tsmEditCompany.Size = New System.Drawing.Size(267, 24)
        Me.tsmEditCompany.Text = "Edit Company"
        '
        'tsmViewDailyChart
        '
        Me.tsmViewDailyChart.Name = "tsmViewDailyChart"
        Me.tsmViewDailyChart.Size = New System.Drawing.Size(267, 24)
        Me.tsmViewDailyChart.Text = "View Daily Chart"
        '
        'tsmViewIntradayChart
        '
        Me.tsmViewIntradayChart.Name = "tsmViewIntradayChart"
        Me.tsmViewIntradayChart.Size = New System.Drawing.Size(267, 24)
        Me.tsmViewIntradayChart.Text = "View Intraday Chart"
        '
        'tsmRemoveFromIndex
        '
        Me.tsmRemoveFromIndex.Name = "tsmRemoveFromIndex"
        Me.tsmRemoveFromIndex.Size = New System.Drawing.Size(267, 24)
        Me.tsmRemoveFromIndex.Text = "Remove from this index"
        '
        'tsmRemoveFromWatch
        '
        Me.tsmRemoveFromWatch.Name = "tsmRemoveFromWatch"
        Me.tsmRemoveFromWatch.Size = New System.Drawing.Size(267, 24)
        Me.tsmRemoveFromWatch.Text = "Remove from this watchlist"
        '
        'tsmMoveToWatch
        '
        Me.tsmMoveToWatch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuMVwatch_1})
        Me.tsmMoveToWatch.Name = "tsmMoveToWatch"
        Me.tsmMoveToWatch.Size = New System.Drawing.Size(267, 24)
        Me.tsmMoveToWatch.Text = "Move from this watchlist to..."
        '
        '_mnuMVwatch_1
        '
        Me._mnuMVwatch_1.Name = "_mnuMVwatch_1"
        Me._mnuMVwatch_1.Size = New System.Drawing.Size(86, 24)
        Me._mnuMVwatch_1.Text = "1"
        '
        'tsmAddToIndex
        '
        Me.tsmAddToIndex.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuAddToIDx_1})
        Me.tsmAddToIndex.Name = "tsmAddToIndex"
        Me.tsmAddToIndex.Size = New System.Drawing.Size(267, 24)
        Me.tsmAddToIndex.Text = "Add to index..."
        '
        '_mnuAddToIDx_1
        '
        Me._mnuAddToIDx_1.Name = "_mnuAddToIDx_1"
        Me._mnuAddToIDx_1.Size = New System.Drawing.Size(86, 24)
        Me._mnuAddToIDx_1.Text = "1"
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAll.Location = New System.Drawing.Point(596, 4)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAll.Size = New System.Drawing.Size(83, 51)
        Me.cmdSelectAll.TabIndex = 26
        Me.cmdSelectAll.Text = "Select All"
        Me.cmdSelectAll.UseVisualStyleBackColor = True
        '
        'lstSort
        '
        Me.lstSort.BackColor = System.Drawing.SystemColors.Window
        Me.lstSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSort.ItemHeight = 16
        Me.lstSort.Location = New System.Drawing.Point(434, 19)
        Me.lstSort.Name = "lstSort"
        Me.lstSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSort.Size = New System.Drawing.Size(142, 20)
        Me.lstSort.Sorted = True
        Me.lstSort.TabIndex = 24
        Me.lstSort.Visible = False
        '
        'cmdFindFirst
        '
        Me.cmdFindFirst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFindFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFindFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFindFirst.Location = New System.Drawing.Point(434, 128)
        Me.cmdFindFirst.Name = "cmdFindFirst"
        Me.cmdFindFirst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFindFirst.Size = New System.Drawing.Size(82, 27)
        Me.cmdFindFirst.TabIndex = 17
        Me.cmdFindFirst.Text = "Find First"
        Me.cmdFindFirst.UseVisualStyleBackColor = True
        '
        'cmdFindNext
        '
        Me.cmdFindNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFindNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFindNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFindNext.Location = New System.Drawing.Point(522, 128)
        Me.cmdFindNext.Name = "cmdFindNext"
        Me.cmdFindNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFindNext.Size = New System.Drawing.Size(77, 27)
        Me.cmdFindNext.TabIndex = 16
        Me.cmdFindNext.Text = "Find Next"
        Me.cmdFindNext.UseVisualStyleBackColor = True
        '
        'txtFind
        '
        Me.txtFind.AcceptsReturn = True
        Me.txtFind.BackColor = System.Drawing.SystemColors.Window
        Me.txtFind.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFind.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFind.Location = New System.Drawing.Point(154, 129)
        Me.txtFind.MaxLength = 0
        Me.txtFind.Name = "txtFind"
        Me.txtFind.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFind.Size = New System.Drawing.Size(254, 22)
        Me.txtFind.TabIndex = 15
        '
        'cmdShowIntraday
        '
        Me.cmdShowIntraday.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowIntraday.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowIntraday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowIntraday.Location = New System.Drawing.Point(179, 4)
        Me.cmdShowIntraday.Name = "cmdShowIntraday"
        Me.cmdShowIntraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowIntraday.Size = New System.Drawing.Size(93, 51)
        Me.cmdShowIntraday.TabIndex = 14
        Me.cmdShowIntraday.TabStop = False
        Me.cmdShowIntraday.Text = "Intraday Chart"
        Me.cmdShowIntraday.UseVisualStyleBackColor = True
        '
        'cmdShowDaily
        '
        Me.cmdShowDaily.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowDaily.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowDaily.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowDaily.Location = New System.Drawing.Point(332, 4)
        Me.cmdShowDaily.Name = "cmdShowDaily"
        Me.cmdShowDaily.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowDaily.Size = New System.Drawing.Size(73, 51)
        Me.cmdShowDaily.TabIndex = 13
        Me.cmdShowDaily.TabStop = False
        Me.cmdShowDaily.Text = "Daily Chart"
        Me.cmdShowDaily.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optScanResults)
        Me.Frame1.Controls.Add(Me.optOther)
        Me.Frame1.Controls.Add(Me.optWatchlists)
        Me.Frame1.Controls.Add(Me.optIndexes)
        Me.Frame1.Controls.Add(Me.optSectors)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(132, 143)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Select source"
        '
        'cmdShowAll
        '
        Me.cmdShowAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowAll.Location = New System.Drawing.Point(88, 4)
        Me.cmdShowAll.Name = "cmdShowAll"
        Me.cmdShowAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowAll.Size = New System.Drawing.Size(83, 51)
        Me.cmdShowAll.TabIndex = 1
        Me.cmdShowAll.TabStop = False
        Me.cmdShowAll.Text = "Show all Records"
        Me.cmdShowAll.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(12, 4)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(65, 51)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.TabStop = False
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'fraSectors
        '
        Me.fraSectors.BackColor = System.Drawing.SystemColors.Control
        Me.fraSectors.Controls.Add(Me.txtFundField)
        Me.fraSectors.Controls.Add(Me.cmdFund)
        Me.fraSectors.Controls.Add(Me.cmdRecalc)
        Me.fraSectors.Controls.Add(Me.txtPeriods)
        Me.fraSectors.Controls.Add(Me.cmbSelect)
        Me.fraSectors.Controls.Add(Me.Label2)
        Me.fraSectors.Controls.Add(Me.lblDetails)
        Me.fraSectors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraSectors.Location = New System.Drawing.Point(150, 6)
        Me.fraSectors.Name = "fraSectors"
        Me.fraSectors.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSectors.Size = New System.Drawing.Size(509, 117)
        Me.fraSectors.TabIndex = 7
        Me.fraSectors.TabStop = False
        Me.fraSectors.Text = "Select Source"
        '
        'cmdFund
        '
        Me.cmdFund.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFund.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFund.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFund.Location = New System.Drawing.Point(328, 78)
        Me.cmdFund.Name = "cmdFund"
        Me.cmdFund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFund.Size = New System.Drawing.Size(38, 27)
        Me.cmdFund.TabIndex = 23
        Me.cmdFund.Text = "By:"
        Me.cmdFund.UseVisualStyleBackColor = True
        '
        'cmdRecalc
        '
        Me.cmdRecalc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRecalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRecalc.Location = New System.Drawing.Point(232, 78)
        Me.cmdRecalc.Name = "cmdRecalc"
        Me.cmdRecalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRecalc.Size = New System.Drawing.Size(72, 27)
        Me.cmdRecalc.TabIndex = 22
        Me.cmdRecalc.TabStop = False
        Me.cmdRecalc.Text = "Show"
        Me.cmdRecalc.UseVisualStyleBackColor = True
        '
        'txtPeriods
        '
        Me.txtPeriods.AcceptsReturn = True
        Me.txtPeriods.BackColor = System.Drawing.SystemColors.Window
        Me.txtPeriods.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPeriods.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPeriods.Location = New System.Drawing.Point(179, 80)
        Me.txtPeriods.MaxLength = 0
        Me.txtPeriods.Name = "txtPeriods"
        Me.txtPeriods.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPeriods.Size = New System.Drawing.Size(47, 22)
        Me.txtPeriods.TabIndex = 21
        Me.txtPeriods.TabStop = False
        Me.txtPeriods.Text = "30"
        Me.txtPeriods.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbSelect
        '
        Me.cmbSelect.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSelect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSelect.Location = New System.Drawing.Point(68, 23)
        Me.cmbSelect.Name = "cmbSelect"
        Me.cmbSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSelect.Size = New System.Drawing.Size(377, 24)
        Me.cmbSelect.TabIndex = 8
        Me.cmbSelect.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(15, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(151, 36)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Percentage change in price over x periods"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDetails
        '
        Me.lblDetails.BackColor = System.Drawing.SystemColors.Control
        Me.lblDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDetails.Location = New System.Drawing.Point(26, 47)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDetails.Size = New System.Drawing.Size(455, 27)
        Me.lblDetails.TabIndex = 9
        Me.lblDetails.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListView1_ColumnHeader_1, Me._ListView1_ColumnHeader_2, Me._ListView1_ColumnHeader_3})
        Me.ListView1.ContextMenuStrip = Me.ctxRC
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(0, 209)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(6)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(682, 330)
        Me.ListView1.TabIndex = 27
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '_ListView1_ColumnHeader_1
        '
        Me._ListView1_ColumnHeader_1.Name = "_ListView1_ColumnHeader_1"
        Me._ListView1_ColumnHeader_1.Text = "Code"
        Me._ListView1_ColumnHeader_1.Width = 97
        '
        '_ListView1_ColumnHeader_2
        '
        Me._ListView1_ColumnHeader_2.Name = "_ListView1_ColumnHeader_2"
        Me._ListView1_ColumnHeader_2.Text = "Title"
        Me._ListView1_ColumnHeader_2.Width = 405
        '
        '_ListView1_ColumnHeader_3
        '
        Me._ListView1_ColumnHeader_3.Name = "_ListView1_ColumnHeader_3"
        Me._ListView1_ColumnHeader_3.Text = "%"
        Me._ListView1_ColumnHeader_3.Width = 89
        '
        'ctxRC
        '
        Me.ctxRC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAddToWatch, Me.tsmRemoveFromWatch, Me.tsmMoveToWatch, Me.tssWatch, Me.tsmAddToIndex, Me.tsmRemoveFromIndex, Me.tssIndex, Me.tsmEditCompany, Me.tssCompany, Me.tsmViewDailyChart, Me.tsmViewIntradayChart})
        Me.ctxRC.Name = "ctxRC"
        Me.ctxRC.Size = New System.Drawing.Size(268, 214)
        '
        'tsmAddToWatch
        '
        Me.tsmAddToWatch.Name = "tsmAddToWatch"
        Me.tsmAddToWatch.Size = New System.Drawing.Size(267, 24)
        Me.tsmAddToWatch.Text = "Add to watchlist"
        '
        'tssWatch
        '
        Me.tssWatch.Name = "tssWatch"
        Me.tssWatch.Size = New System.Drawing.Size(264, 6)
        '
        'tssIndex
        '
        Me.tssIndex.Name = "tssIndex"
        Me.tssIndex.Size = New System.Drawing.Size(264, 6)
        '
        'tssCompany
        '
        Me.tssCompany.Name = "tssCompany"
        Me.tssCompany.Size = New System.Drawing.Size(264, 6)
        '
        'lblInWhat
        '
        Me.lblInWhat.BackColor = System.Drawing.SystemColors.Control
        Me.lblInWhat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInWhat.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInWhat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInWhat.Location = New System.Drawing.Point(0, 187)
        Me.lblInWhat.Name = "lblInWhat"
        Me.lblInWhat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInWhat.Size = New System.Drawing.Size(682, 22)
        Me.lblInWhat.TabIndex = 2
        Me.lblInWhat.Text = "lblInWhat"
        Me.lblInWhat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInWhat.UseMnemonic = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress, Me.tssStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 599)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(682, 25)
        Me.StatusStrip1.TabIndex = 29
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(150, 19)
        Me.tssProgress.Visible = False
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(21, 20)
        Me.tssStatus.Text = "   "
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Controls.Add(Me.cmdShowDaily)
        Me.Panel1.Controls.Add(Me.cmdShowIntraday)
        Me.Panel1.Controls.Add(Me.cmdSelectAll)
        Me.Panel1.Controls.Add(Me.cmdShowAll)
        Me.Panel1.Controls.Add(Me.lstSort)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 539)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(682, 60)
        Me.Panel1.TabIndex = 30
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Frame1)
        Me.Panel2.Controls.Add(Me.fraSectors)
        Me.Panel2.Controls.Add(Me.txtFind)
        Me.Panel2.Controls.Add(Me.cmdFindFirst)
        Me.Panel2.Controls.Add(Me.cmdFindNext)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(682, 159)
        Me.Panel2.TabIndex = 31
        '
        'frmListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(682, 624)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.lblInWhat)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MaximizeBox = False
        Me.Name = "frmListView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List View"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.fraSectors.ResumeLayout(False)
        Me.fraSectors.PerformLayout()
        Me.ctxRC.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsmAddToWatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxRC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssWatch As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssIndex As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssCompany As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
#End Region
End Class
