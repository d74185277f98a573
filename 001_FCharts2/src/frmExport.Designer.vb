<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents lblNotes As System.Windows.Forms.Label
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents picImportStatus As System.Windows.Forms.PictureBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents cmdExportInd As System.Windows.Forms.Button
    Public WithEvents cmdExportFD As System.Windows.Forms.Button
    Public WithEvents cmdExportSectors As System.Windows.Forms.Button
    Public WithEvents cmdExportTitles As System.Windows.Forms.Button
    Public WithEvents cmdExportCodes As System.Windows.Forms.Button
    Public WithEvents Frame17 As System.Windows.Forms.GroupBox
    Public WithEvents cmdExportLastIntradayToEOD As System.Windows.Forms.Button
    Public WithEvents cmdExportLastDayEOD As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdExportEOD As System.Windows.Forms.Button
    Public WithEvents cmdExportIntraday As System.Windows.Forms.Button
    Public WithEvents chkSuppressTickerCol As System.Windows.Forms.CheckBox
    Public WithEvents chkInWatch As System.Windows.Forms.CheckBox
    Public WithEvents optAllPrices As System.Windows.Forms.RadioButton
    Public WithEvents optOnDate As System.Windows.Forms.RadioButton
    Public WithEvents optAfter As System.Windows.Forms.RadioButton
    Public WithEvents lblDateAfter As System.Windows.Forms.Label
    Public WithEvents Frame23 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkSuppressTickerCol = New System.Windows.Forms.CheckBox()
        Me.optAllPrices = New System.Windows.Forms.RadioButton()
        Me.optOnDate = New System.Windows.Forms.RadioButton()
        Me.optAfter = New System.Windows.Forms.RadioButton()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.picImportStatus = New System.Windows.Forms.PictureBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Frame17 = New System.Windows.Forms.GroupBox()
        Me.cmdExportInd = New System.Windows.Forms.Button()
        Me.cmdExportFD = New System.Windows.Forms.Button()
        Me.cmdExportSectors = New System.Windows.Forms.Button()
        Me.cmdExportTitles = New System.Windows.Forms.Button()
        Me.cmdExportCodes = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdExportLastIntradayToEOD = New System.Windows.Forms.Button()
        Me.cmdExportLastDayEOD = New System.Windows.Forms.Button()
        Me.Frame23 = New System.Windows.Forms.GroupBox()
        Me.cmbExportWL = New System.Windows.Forms.ComboBox()
        Me.cmdExportEOD = New System.Windows.Forms.Button()
        Me.cmdExportIntraday = New System.Windows.Forms.Button()
        Me.chkInWatch = New System.Windows.Forms.CheckBox()
        Me.lblDateAfter = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.picImportStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame17.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame23.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSuppressTickerCol
        '
        Me.chkSuppressTickerCol.BackColor = System.Drawing.Color.Transparent
        Me.chkSuppressTickerCol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSuppressTickerCol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressTickerCol.Location = New System.Drawing.Point(127, 196)
        Me.chkSuppressTickerCol.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkSuppressTickerCol.Name = "chkSuppressTickerCol"
        Me.chkSuppressTickerCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressTickerCol.Size = New System.Drawing.Size(173, 22)
        Me.chkSuppressTickerCol.TabIndex = 100
        Me.chkSuppressTickerCol.Text = "Suppress Ticker Column"
        Me.ToolTip1.SetToolTip(Me.chkSuppressTickerCol, "When checked, exported EOD files will not contain stock tickers. (Does not apply " &
        "to 'Latest EOD Prices')")
        Me.chkSuppressTickerCol.UseVisualStyleBackColor = False
        '
        'optAllPrices
        '
        Me.optAllPrices.BackColor = System.Drawing.Color.Transparent
        Me.optAllPrices.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAllPrices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAllPrices.Location = New System.Drawing.Point(196, 33)
        Me.optAllPrices.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optAllPrices.Name = "optAllPrices"
        Me.optAllPrices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAllPrices.Size = New System.Drawing.Size(131, 29)
        Me.optAllPrices.TabIndex = 42
        Me.optAllPrices.TabStop = True
        Me.optAllPrices.Text = "All price data"
        Me.ToolTip1.SetToolTip(Me.optAllPrices, "Generates a file for each ticker, containing all prices in your database")
        Me.optAllPrices.UseVisualStyleBackColor = False
        '
        'optOnDate
        '
        Me.optOnDate.BackColor = System.Drawing.Color.Transparent
        Me.optOnDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOnDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOnDate.Location = New System.Drawing.Point(196, 68)
        Me.optOnDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optOnDate.Name = "optOnDate"
        Me.optOnDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOnDate.Size = New System.Drawing.Size(106, 26)
        Me.optOnDate.TabIndex = 41
        Me.optOnDate.TabStop = True
        Me.optOnDate.Text = "On this date"
        Me.ToolTip1.SetToolTip(Me.optOnDate, "Generates a single file, YYYYMMDD.CSV")
        Me.optOnDate.UseVisualStyleBackColor = False
        '
        'optAfter
        '
        Me.optAfter.BackColor = System.Drawing.Color.Transparent
        Me.optAfter.Checked = True
        Me.optAfter.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAfter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAfter.Location = New System.Drawing.Point(196, 99)
        Me.optAfter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optAfter.Name = "optAfter"
        Me.optAfter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAfter.Size = New System.Drawing.Size(105, 26)
        Me.optAfter.TabIndex = 40
        Me.optAfter.TabStop = True
        Me.optAfter.Text = "After this date"
        Me.ToolTip1.SetToolTip(Me.optAfter, "Generates a file per ticker code - e.g. TLS.TXT")
        Me.optAfter.UseVisualStyleBackColor = False
        '
        'lblNotes
        '
        Me.lblNotes.BackColor = System.Drawing.SystemColors.Control
        Me.lblNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNotes.Location = New System.Drawing.Point(68, 44)
        Me.lblNotes.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotes.Size = New System.Drawing.Size(442, 307)
        Me.lblNotes.TabIndex = 99
        Me.lblNotes.Text = "Notes on importing:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(150, 454)
        Me.cmdStop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(59, 44)
        Me.cmdStop.TabIndex = 49
        Me.cmdStop.Text = "STOP!"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(78, 454)
        Me.cmdHelp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(63, 44)
        Me.cmdHelp.TabIndex = 2
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'picImportStatus
        '
        Me.picImportStatus.BackColor = System.Drawing.SystemColors.Control
        Me.picImportStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picImportStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.picImportStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picImportStatus.Location = New System.Drawing.Point(219, 458)
        Me.picImportStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picImportStatus.Name = "picImportStatus"
        Me.picImportStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picImportStatus.Size = New System.Drawing.Size(251, 34)
        Me.picImportStatus.TabIndex = 1
        Me.picImportStatus.TabStop = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(10, 454)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(59, 44)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "Exit"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.Color.Transparent
        Me.Frame17.Controls.Add(Me.cmdExportInd)
        Me.Frame17.Controls.Add(Me.cmdExportFD)
        Me.Frame17.Controls.Add(Me.cmdExportSectors)
        Me.Frame17.Controls.Add(Me.cmdExportTitles)
        Me.Frame17.Controls.Add(Me.cmdExportCodes)
        Me.Frame17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame17.Location = New System.Drawing.Point(58, 43)
        Me.Frame17.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame17.Size = New System.Drawing.Size(444, 105)
        Me.Frame17.TabIndex = 28
        Me.Frame17.TabStop = False
        Me.Frame17.Text = "Export"
        '
        'cmdExportInd
        '
        Me.cmdExportInd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportInd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportInd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportInd.Location = New System.Drawing.Point(343, 24)
        Me.cmdExportInd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportInd.Name = "cmdExportInd"
        Me.cmdExportInd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportInd.Size = New System.Drawing.Size(87, 65)
        Me.cmdExportInd.TabIndex = 53
        Me.cmdExportInd.Text = "Export Indicator Data"
        Me.cmdExportInd.UseVisualStyleBackColor = True
        '
        'cmdExportFD
        '
        Me.cmdExportFD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportFD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportFD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportFD.Location = New System.Drawing.Point(87, 25)
        Me.cmdExportFD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportFD.Name = "cmdExportFD"
        Me.cmdExportFD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportFD.Size = New System.Drawing.Size(85, 64)
        Me.cmdExportFD.TabIndex = 32
        Me.cmdExportFD.Text = "Export Company Data"
        Me.cmdExportFD.UseVisualStyleBackColor = True
        '
        'cmdExportSectors
        '
        Me.cmdExportSectors.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportSectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportSectors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportSectors.Location = New System.Drawing.Point(252, 25)
        Me.cmdExportSectors.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportSectors.Name = "cmdExportSectors"
        Me.cmdExportSectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportSectors.Size = New System.Drawing.Size(68, 64)
        Me.cmdExportSectors.TabIndex = 31
        Me.cmdExportSectors.Text = "Export Sectors"
        Me.cmdExportSectors.UseVisualStyleBackColor = True
        '
        'cmdExportTitles
        '
        Me.cmdExportTitles.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportTitles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportTitles.Location = New System.Drawing.Point(184, 25)
        Me.cmdExportTitles.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportTitles.Name = "cmdExportTitles"
        Me.cmdExportTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportTitles.Size = New System.Drawing.Size(56, 64)
        Me.cmdExportTitles.TabIndex = 30
        Me.cmdExportTitles.Text = "Export Titles"
        Me.cmdExportTitles.UseVisualStyleBackColor = True
        '
        'cmdExportCodes
        '
        Me.cmdExportCodes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportCodes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportCodes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportCodes.Location = New System.Drawing.Point(9, 25)
        Me.cmdExportCodes.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportCodes.Name = "cmdExportCodes"
        Me.cmdExportCodes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportCodes.Size = New System.Drawing.Size(65, 64)
        Me.cmdExportCodes.TabIndex = 29
        Me.cmdExportCodes.Text = "Export Tickers"
        Me.cmdExportCodes.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.cmdExportLastIntradayToEOD)
        Me.Frame1.Controls.Add(Me.cmdExportLastDayEOD)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 290)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(535, 94)
        Me.Frame1.TabIndex = 19
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "These buttons will export the latest price record for all companies"
        '
        'cmdExportLastIntradayToEOD
        '
        Me.cmdExportLastIntradayToEOD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportLastIntradayToEOD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportLastIntradayToEOD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportLastIntradayToEOD.Location = New System.Drawing.Point(24, 35)
        Me.cmdExportLastIntradayToEOD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportLastIntradayToEOD.Name = "cmdExportLastIntradayToEOD"
        Me.cmdExportLastIntradayToEOD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportLastIntradayToEOD.Size = New System.Drawing.Size(252, 44)
        Me.cmdExportLastIntradayToEOD.TabIndex = 21
        Me.cmdExportLastIntradayToEOD.Text = "Export today's latest Intraday prices"
        Me.cmdExportLastIntradayToEOD.UseVisualStyleBackColor = True
        '
        'cmdExportLastDayEOD
        '
        Me.cmdExportLastDayEOD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportLastDayEOD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportLastDayEOD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportLastDayEOD.Location = New System.Drawing.Point(313, 35)
        Me.cmdExportLastDayEOD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportLastDayEOD.Name = "cmdExportLastDayEOD"
        Me.cmdExportLastDayEOD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportLastDayEOD.Size = New System.Drawing.Size(194, 44)
        Me.cmdExportLastDayEOD.TabIndex = 20
        Me.cmdExportLastDayEOD.Text = "Export latest EOD prices"
        Me.cmdExportLastDayEOD.UseVisualStyleBackColor = True
        '
        'Frame23
        '
        Me.Frame23.BackColor = System.Drawing.Color.Transparent
        Me.Frame23.Controls.Add(Me.cmbExportWL)
        Me.Frame23.Controls.Add(Me.chkSuppressTickerCol)
        Me.Frame23.Controls.Add(Me.cmdExportEOD)
        Me.Frame23.Controls.Add(Me.cmdExportIntraday)
        Me.Frame23.Controls.Add(Me.chkInWatch)
        Me.Frame23.Controls.Add(Me.optAllPrices)
        Me.Frame23.Controls.Add(Me.optOnDate)
        Me.Frame23.Controls.Add(Me.optAfter)
        Me.Frame23.Controls.Add(Me.lblDateAfter)
        Me.Frame23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame23.Location = New System.Drawing.Point(16, 33)
        Me.Frame23.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame23.Name = "Frame23"
        Me.Frame23.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame23.Size = New System.Drawing.Size(535, 225)
        Me.Frame23.TabIndex = 22
        Me.Frame23.TabStop = False
        Me.Frame23.Text = "Use these options to export data from your price database"
        '
        'cmbExportWL
        '
        Me.cmbExportWL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExportWL.FormattingEnabled = True
        Me.cmbExportWL.Location = New System.Drawing.Point(321, 162)
        Me.cmbExportWL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbExportWL.Name = "cmbExportWL"
        Me.cmbExportWL.Size = New System.Drawing.Size(160, 25)
        Me.cmbExportWL.TabIndex = 101
        '
        'cmdExportEOD
        '
        Me.cmdExportEOD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportEOD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportEOD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportEOD.Location = New System.Drawing.Point(13, 33)
        Me.cmdExportEOD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportEOD.Name = "cmdExportEOD"
        Me.cmdExportEOD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportEOD.Size = New System.Drawing.Size(98, 56)
        Me.cmdExportEOD.TabIndex = 24
        Me.cmdExportEOD.Text = "Export EOD prices"
        Me.cmdExportEOD.UseVisualStyleBackColor = True
        '
        'cmdExportIntraday
        '
        Me.cmdExportIntraday.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExportIntraday.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExportIntraday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportIntraday.Location = New System.Drawing.Point(13, 99)
        Me.cmdExportIntraday.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExportIntraday.Name = "cmdExportIntraday"
        Me.cmdExportIntraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExportIntraday.Size = New System.Drawing.Size(98, 56)
        Me.cmdExportIntraday.TabIndex = 23
        Me.cmdExportIntraday.Text = "Export Intraday prices"
        Me.cmdExportIntraday.UseVisualStyleBackColor = True
        '
        'chkInWatch
        '
        Me.chkInWatch.BackColor = System.Drawing.Color.Transparent
        Me.chkInWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkInWatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInWatch.Location = New System.Drawing.Point(127, 161)
        Me.chkInWatch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkInWatch.Name = "chkInWatch"
        Me.chkInWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkInWatch.Size = New System.Drawing.Size(160, 29)
        Me.chkInWatch.TabIndex = 43
        Me.chkInWatch.Text = "In this watch list only:"
        Me.chkInWatch.UseVisualStyleBackColor = False
        '
        'lblDateAfter
        '
        Me.lblDateAfter.BackColor = System.Drawing.SystemColors.Window
        Me.lblDateAfter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDateAfter.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateAfter.Enabled = False
        Me.lblDateAfter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateAfter.Location = New System.Drawing.Point(321, 84)
        Me.lblDateAfter.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDateAfter.Name = "lblDateAfter"
        Me.lblDateAfter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateAfter.Size = New System.Drawing.Size(160, 27)
        Me.lblDateAfter.TabIndex = 39
        Me.lblDateAfter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(5, 8)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(583, 439)
        Me.TabControl1.TabIndex = 99
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Frame1)
        Me.TabPage5.Controls.Add(Me.Frame23)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage5.Size = New System.Drawing.Size(575, 409)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Exporter"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Frame17)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage4.Size = New System.Drawing.Size(575, 409)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Other"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblNotes)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage2.Size = New System.Drawing.Size(575, 409)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Instructions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(598, 511)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.picImportStatus)
        Me.Controls.Add(Me.cmdOK)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 28)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.Name = "frmExport"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export"
        CType(Me.picImportStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame17.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame23.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents cmbExportWL As ComboBox
    Friend WithEvents BackgroundWorker1 As ComponentModel.BackgroundWorker
End Class
