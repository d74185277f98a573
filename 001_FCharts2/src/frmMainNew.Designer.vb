<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainNew
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainNew))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNewDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseTitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenSettingsFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupThisDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.PortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradeTesterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TradePositionSizerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormulaLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForBetaUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmImportExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportFromClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportBodhiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportCompanyDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntradayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FCharts1xImporterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportCompanyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportPriceDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportScanFormulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportUDIsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackfillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloader = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadTodaysPricesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DirectDownloaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadAndImportCompanyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOtherURLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompaniesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupNews = New System.Windows.Forms.ToolStripMenuItem()
        Me.tssepNews = New System.Windows.Forms.ToolStripSeparator()
        Me.ListTrendlinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CleanupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllCompaniesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllTransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PricesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPriceCleanup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupPriceAdj = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameTickerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettingsChoices = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupProgram = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLangMain = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuLanguage_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupIndicators = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditWatchlistsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateEditIndexesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupWatchIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceAdjustmentsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceCleanupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbarsetup1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDiagnose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckForUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ShowToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNewWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllowChartsOutsideMainProgramWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FChartsHomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailTheProgrammerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataSuppliersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SampleDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOnlineForum = New System.Windows.Forms.ToolStripMenuItem()
        Me.FCharts2MailingListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutFCSEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutFChartsProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnterASerialNumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApplyYourRegistrationCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMainControls = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdTradeTester = New System.Windows.Forms.Button()
        Me.cmdListView = New System.Windows.Forms.Button()
        Me.cmdIntraday = New System.Windows.Forms.Button()
        Me.cmdScanner = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdImportExport = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdEditCompany = New System.Windows.Forms.Button()
        Me.cmdPortfolio = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDelayNew = New System.Windows.Forms.TextBox()
        Me.chkExportCharts = New System.Windows.Forms.CheckBox()
        Me.chkPrintCharts = New System.Windows.Forms.CheckBox()
        Me.cmdAutoNext = New System.Windows.Forms.Button()
        Me.cmdAutoPrev = New System.Windows.Forms.Button()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmdShow = New System.Windows.Forms.Button()
        Me.cmbCode = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.chkDrawing = New System.Windows.Forms.CheckBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutControls = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbTitles = New System.Windows.Forms.ComboBox()
        Me.cmbSpan = New System.Windows.Forms.ComboBox()
        Me.cmbRating = New System.Windows.Forms.ComboBox()
        Me.cmbWatchList = New System.Windows.Forms.ComboBox()
        Me.cmbFrequency = New System.Windows.Forms.ComboBox()
        Me.chkZoomed = New System.Windows.Forms.CheckBox()
        Me.MainMenu1.SuspendLayout()
        Me.PanelMainControls.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.AllowMerge = False
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.UtilsToolStripMenuItem, Me.DataToolStripMenuItem, Me.CompaniesToolStripMenuItem, Me.PricesToolStripMenuItem, Me.mnuSettingsChoices, Me.WindowToolStripMenuItem, Me.LinksToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MainMenu1.Size = New System.Drawing.Size(1051, 29)
        Me.MainMenu1.TabIndex = 53
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNewDatabase, Me.OpenDatabaseToolStripMenuItem, Me.DatabaseTitleToolStripMenuItem, Me.OpenSettingsFolderToolStripMenuItem, Me.ToolStripSeparator14, Me.RecentToolStripMenuItem, Me.ToolStripSeparator13, Me.BackupThisDatabaseToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(46, 27)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmNewDatabase
        '
        Me.tsmNewDatabase.Name = "tsmNewDatabase"
        Me.tsmNewDatabase.Size = New System.Drawing.Size(250, 26)
        Me.tsmNewDatabase.Text = "New Database"
        '
        'OpenDatabaseToolStripMenuItem
        '
        Me.OpenDatabaseToolStripMenuItem.Name = "OpenDatabaseToolStripMenuItem"
        Me.OpenDatabaseToolStripMenuItem.Size = New System.Drawing.Size(250, 26)
        Me.OpenDatabaseToolStripMenuItem.Text = "Open Database"
        '
        'DatabaseTitleToolStripMenuItem
        '
        Me.DatabaseTitleToolStripMenuItem.Name = "DatabaseTitleToolStripMenuItem"
        Me.DatabaseTitleToolStripMenuItem.Size = New System.Drawing.Size(250, 26)
        Me.DatabaseTitleToolStripMenuItem.Text = "Database Title"
        '
        'OpenSettingsFolderToolStripMenuItem
        '
        Me.OpenSettingsFolderToolStripMenuItem.Name = "OpenSettingsFolderToolStripMenuItem"
        Me.OpenSettingsFolderToolStripMenuItem.Size = New System.Drawing.Size(250, 26)
        Me.OpenSettingsFolderToolStripMenuItem.Text = "Open settings folder"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(247, 6)
        '
        'RecentToolStripMenuItem
        '
        Me.RecentToolStripMenuItem.Name = "RecentToolStripMenuItem"
        Me.RecentToolStripMenuItem.Size = New System.Drawing.Size(250, 26)
        Me.RecentToolStripMenuItem.Text = "Recent"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(247, 6)
        '
        'BackupThisDatabaseToolStripMenuItem
        '
        Me.BackupThisDatabaseToolStripMenuItem.Enabled = False
        Me.BackupThisDatabaseToolStripMenuItem.Name = "BackupThisDatabaseToolStripMenuItem"
        Me.BackupThisDatabaseToolStripMenuItem.Size = New System.Drawing.Size(250, 26)
        Me.BackupThisDatabaseToolStripMenuItem.Text = "Backup current database"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(247, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(250, 26)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'UtilsToolStripMenuItem
        '
        Me.UtilsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScannerToolStripMenuItem, Me.ListViewToolStripMenuItem, Me.CalculateAdvanceDeclineRatioToolStripMenuItem, Me.ToolStripSeparator12, Me.PortfolioToolStripMenuItem, Me.TradeTesterToolStripMenuItem, Me.TradePositionSizerToolStripMenuItem, Me.FormulaLibraryToolStripMenuItem, Me.ToolStripSeparator3, Me.DebugToolStripMenuItem, Me.ToolStripSeparator6, Me.BackupToolStripMenuItem})
        Me.UtilsToolStripMenuItem.Name = "UtilsToolStripMenuItem"
        Me.UtilsToolStripMenuItem.Size = New System.Drawing.Size(57, 27)
        Me.UtilsToolStripMenuItem.Text = "Tools"
        '
        'ScannerToolStripMenuItem
        '
        Me.ScannerToolStripMenuItem.Name = "ScannerToolStripMenuItem"
        Me.ScannerToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.ScannerToolStripMenuItem.Text = "Scanner"
        '
        'ListViewToolStripMenuItem
        '
        Me.ListViewToolStripMenuItem.Name = "ListViewToolStripMenuItem"
        Me.ListViewToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.ListViewToolStripMenuItem.Text = "List View"
        '
        'CalculateAdvanceDeclineRatioToolStripMenuItem
        '
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem.Name = "CalculateAdvanceDeclineRatioToolStripMenuItem"
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem.Text = "Calculate Advance/Decline ratio"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(296, 6)
        '
        'PortfolioToolStripMenuItem
        '
        Me.PortfolioToolStripMenuItem.Name = "PortfolioToolStripMenuItem"
        Me.PortfolioToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.PortfolioToolStripMenuItem.Text = "Portfolio"
        '
        'TradeTesterToolStripMenuItem
        '
        Me.TradeTesterToolStripMenuItem.Name = "TradeTesterToolStripMenuItem"
        Me.TradeTesterToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.TradeTesterToolStripMenuItem.Text = "Trade Tester"
        '
        'TradePositionSizerToolStripMenuItem
        '
        Me.TradePositionSizerToolStripMenuItem.Name = "TradePositionSizerToolStripMenuItem"
        Me.TradePositionSizerToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.TradePositionSizerToolStripMenuItem.Text = "Position Sizer"
        '
        'FormulaLibraryToolStripMenuItem
        '
        Me.FormulaLibraryToolStripMenuItem.Name = "FormulaLibraryToolStripMenuItem"
        Me.FormulaLibraryToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.FormulaLibraryToolStripMenuItem.Text = "Formula Library"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(296, 6)
        '
        'DebugToolStripMenuItem
        '
        Me.DebugToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForBetaUpdateToolStripMenuItem, Me.ViewLogFileToolStripMenuItem})
        Me.DebugToolStripMenuItem.Name = "DebugToolStripMenuItem"
        Me.DebugToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.DebugToolStripMenuItem.Text = "Debug"
        '
        'CheckForBetaUpdateToolStripMenuItem
        '
        Me.CheckForBetaUpdateToolStripMenuItem.Name = "CheckForBetaUpdateToolStripMenuItem"
        Me.CheckForBetaUpdateToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.CheckForBetaUpdateToolStripMenuItem.Text = "Check for Beta Update"
        '
        'ViewLogFileToolStripMenuItem
        '
        Me.ViewLogFileToolStripMenuItem.Name = "ViewLogFileToolStripMenuItem"
        Me.ViewLogFileToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.ViewLogFileToolStripMenuItem.Text = "View log file"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(296, 6)
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(299, 26)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'DataToolStripMenuItem
        '
        Me.DataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmImportExport, Me.ImportFromClipboardToolStripMenuItem, Me.ImportBodhiToolStripMenuItem, Me.ImportMSToolStripMenuItem, Me.ToolStripSeparator9, Me.ImportCompanyDataToolStripMenuItem1, Me.IntradayToolStripMenuItem, Me.FCharts1xImporterToolStripMenuItem, Me.ToolStripSeparator5, Me.BackfillToolStripMenuItem, Me.mnuDownloader, Me.DownloadTodaysPricesToolStripMenuItem, Me.DirectDownloaderToolStripMenuItem, Me.DownloadAndImportCompanyDataToolStripMenuItem, Me.mnuOtherURLS, Me.ToolStripSeparator7, Me.ExportToolStripMenuItem})
        Me.DataToolStripMenuItem.Name = "DataToolStripMenuItem"
        Me.DataToolStripMenuItem.Size = New System.Drawing.Size(54, 27)
        Me.DataToolStripMenuItem.Text = "Data"
        '
        'tsmImportExport
        '
        Me.tsmImportExport.Name = "tsmImportExport"
        Me.tsmImportExport.Size = New System.Drawing.Size(367, 26)
        Me.tsmImportExport.Text = "Import Price Data"
        '
        'ImportFromClipboardToolStripMenuItem
        '
        Me.ImportFromClipboardToolStripMenuItem.Name = "ImportFromClipboardToolStripMenuItem"
        Me.ImportFromClipboardToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.ImportFromClipboardToolStripMenuItem.Text = "Import from Clipboard"
        '
        'ImportBodhiToolStripMenuItem
        '
        Me.ImportBodhiToolStripMenuItem.Enabled = False
        Me.ImportBodhiToolStripMenuItem.Name = "ImportBodhiToolStripMenuItem"
        Me.ImportBodhiToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.ImportBodhiToolStripMenuItem.Text = "Import BodhiOne"
        '
        'ImportMSToolStripMenuItem
        '
        Me.ImportMSToolStripMenuItem.Enabled = False
        Me.ImportMSToolStripMenuItem.Name = "ImportMSToolStripMenuItem"
        Me.ImportMSToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.ImportMSToolStripMenuItem.Text = "Import MS binary"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(364, 6)
        '
        'ImportCompanyDataToolStripMenuItem1
        '
        Me.ImportCompanyDataToolStripMenuItem1.Name = "ImportCompanyDataToolStripMenuItem1"
        Me.ImportCompanyDataToolStripMenuItem1.Size = New System.Drawing.Size(367, 26)
        Me.ImportCompanyDataToolStripMenuItem1.Text = "Import Company Data"
        '
        'IntradayToolStripMenuItem
        '
        Me.IntradayToolStripMenuItem.Name = "IntradayToolStripMenuItem"
        Me.IntradayToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.IntradayToolStripMenuItem.Text = "Intraday data collector"
        '
        'FCharts1xImporterToolStripMenuItem
        '
        Me.FCharts1xImporterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportCompanyDataToolStripMenuItem, Me.ImportPriceDataToolStripMenuItem, Me.ImportScanFormulaToolStripMenuItem, Me.ImportUDIsToolStripMenuItem, Me.ToolStripSeparator4, Me.ImportAllToolStripMenuItem})
        Me.FCharts1xImporterToolStripMenuItem.Name = "FCharts1xImporterToolStripMenuItem"
        Me.FCharts1xImporterToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.FCharts1xImporterToolStripMenuItem.Text = "FCharts 1.x Importer"
        '
        'ImportCompanyDataToolStripMenuItem
        '
        Me.ImportCompanyDataToolStripMenuItem.Name = "ImportCompanyDataToolStripMenuItem"
        Me.ImportCompanyDataToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.ImportCompanyDataToolStripMenuItem.Text = "Import Company Data"
        '
        'ImportPriceDataToolStripMenuItem
        '
        Me.ImportPriceDataToolStripMenuItem.Name = "ImportPriceDataToolStripMenuItem"
        Me.ImportPriceDataToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.ImportPriceDataToolStripMenuItem.Text = "Import Price Data"
        '
        'ImportScanFormulaToolStripMenuItem
        '
        Me.ImportScanFormulaToolStripMenuItem.Name = "ImportScanFormulaToolStripMenuItem"
        Me.ImportScanFormulaToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.ImportScanFormulaToolStripMenuItem.Text = "Import Scan Formula"
        '
        'ImportUDIsToolStripMenuItem
        '
        Me.ImportUDIsToolStripMenuItem.Name = "ImportUDIsToolStripMenuItem"
        Me.ImportUDIsToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.ImportUDIsToolStripMenuItem.Text = "Import UDIs"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(231, 6)
        '
        'ImportAllToolStripMenuItem
        '
        Me.ImportAllToolStripMenuItem.Name = "ImportAllToolStripMenuItem"
        Me.ImportAllToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.ImportAllToolStripMenuItem.Text = "Import All"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(364, 6)
        '
        'BackfillToolStripMenuItem
        '
        Me.BackfillToolStripMenuItem.Name = "BackfillToolStripMenuItem"
        Me.BackfillToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.BackfillToolStripMenuItem.Text = "Backfill"
        '
        'mnuDownloader
        '
        Me.mnuDownloader.Name = "mnuDownloader"
        Me.mnuDownloader.Size = New System.Drawing.Size(367, 26)
        Me.mnuDownloader.Text = "Downloader"
        '
        'DownloadTodaysPricesToolStripMenuItem
        '
        Me.DownloadTodaysPricesToolStripMenuItem.Name = "DownloadTodaysPricesToolStripMenuItem"
        Me.DownloadTodaysPricesToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.DownloadTodaysPricesToolStripMenuItem.Text = "Download intraday prices"
        '
        'DirectDownloaderToolStripMenuItem
        '
        Me.DirectDownloaderToolStripMenuItem.Name = "DirectDownloaderToolStripMenuItem"
        Me.DirectDownloaderToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.DirectDownloaderToolStripMenuItem.Text = "Direct Downloader with countdown timer"
        '
        'DownloadAndImportCompanyDataToolStripMenuItem
        '
        Me.DownloadAndImportCompanyDataToolStripMenuItem.Name = "DownloadAndImportCompanyDataToolStripMenuItem"
        Me.DownloadAndImportCompanyDataToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.DownloadAndImportCompanyDataToolStripMenuItem.Text = "Download and Import Company Data"
        '
        'mnuOtherURLS
        '
        Me.mnuOtherURLS.Name = "mnuOtherURLS"
        Me.mnuOtherURLS.Size = New System.Drawing.Size(367, 26)
        Me.mnuOtherURLS.Text = "Setup other URLS"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(364, 6)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(367, 26)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'CompaniesToolStripMenuItem
        '
        Me.CompaniesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupNews, Me.tssepNews, Me.ListTrendlinesToolStripMenuItem, Me.CleanupToolStripMenuItem})
        Me.CompaniesToolStripMenuItem.Name = "CompaniesToolStripMenuItem"
        Me.CompaniesToolStripMenuItem.Size = New System.Drawing.Size(100, 27)
        Me.CompaniesToolStripMenuItem.Text = "Companies"
        '
        'mnuSetupNews
        '
        Me.mnuSetupNews.Name = "mnuSetupNews"
        Me.mnuSetupNews.Size = New System.Drawing.Size(197, 26)
        Me.mnuSetupNews.Text = "News"
        '
        'tssepNews
        '
        Me.tssepNews.Name = "tssepNews"
        Me.tssepNews.Size = New System.Drawing.Size(194, 6)
        '
        'ListTrendlinesToolStripMenuItem
        '
        Me.ListTrendlinesToolStripMenuItem.Name = "ListTrendlinesToolStripMenuItem"
        Me.ListTrendlinesToolStripMenuItem.Size = New System.Drawing.Size(197, 26)
        Me.ListTrendlinesToolStripMenuItem.Text = "List all trendlines"
        '
        'CleanupToolStripMenuItem
        '
        Me.CleanupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteAllCompaniesToolStripMenuItem, Me.DeleteAllTransactionsToolStripMenuItem})
        Me.CleanupToolStripMenuItem.Name = "CleanupToolStripMenuItem"
        Me.CleanupToolStripMenuItem.Size = New System.Drawing.Size(197, 26)
        Me.CleanupToolStripMenuItem.Text = "Cleanup"
        '
        'DeleteAllCompaniesToolStripMenuItem
        '
        Me.DeleteAllCompaniesToolStripMenuItem.Name = "DeleteAllCompaniesToolStripMenuItem"
        Me.DeleteAllCompaniesToolStripMenuItem.Size = New System.Drawing.Size(232, 26)
        Me.DeleteAllCompaniesToolStripMenuItem.Text = "Delete all companies"
        '
        'DeleteAllTransactionsToolStripMenuItem
        '
        Me.DeleteAllTransactionsToolStripMenuItem.Name = "DeleteAllTransactionsToolStripMenuItem"
        Me.DeleteAllTransactionsToolStripMenuItem.Size = New System.Drawing.Size(232, 26)
        Me.DeleteAllTransactionsToolStripMenuItem.Text = "Delete all transactions"
        '
        'PricesToolStripMenuItem
        '
        Me.PricesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPriceCleanup, Me.mnuSetupPriceAdj, Me.RenameTickerToolStripMenuItem})
        Me.PricesToolStripMenuItem.Name = "PricesToolStripMenuItem"
        Me.PricesToolStripMenuItem.Size = New System.Drawing.Size(63, 27)
        Me.PricesToolStripMenuItem.Text = "Prices"
        '
        'mnuPriceCleanup
        '
        Me.mnuPriceCleanup.Name = "mnuPriceCleanup"
        Me.mnuPriceCleanup.Size = New System.Drawing.Size(242, 26)
        Me.mnuPriceCleanup.Text = "Price Cleanup"
        '
        'mnuSetupPriceAdj
        '
        Me.mnuSetupPriceAdj.Name = "mnuSetupPriceAdj"
        Me.mnuSetupPriceAdj.Size = New System.Drawing.Size(242, 26)
        Me.mnuSetupPriceAdj.Text = "Splits && Consolidations"
        '
        'RenameTickerToolStripMenuItem
        '
        Me.RenameTickerToolStripMenuItem.Name = "RenameTickerToolStripMenuItem"
        Me.RenameTickerToolStripMenuItem.Size = New System.Drawing.Size(242, 26)
        Me.RenameTickerToolStripMenuItem.Text = "Rename Ticker"
        '
        'mnuSettingsChoices
        '
        Me.mnuSettingsChoices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupProgram, Me.mnuLangMain, Me.mnuSetupIndicators, Me.EditWatchlistsToolStripMenuItem, Me.CreateEditIndexesToolStripMenuItem, Me.mnuSetupWatchIndex, Me.ToolStripSeparator19, Me.NewsToolStripMenuItem1, Me.PriceAdjustmentsToolStripMenuItem1, Me.PriceCleanupToolStripMenuItem1, Me.pbarsetup1, Me.mnuDiagnose, Me.mnuCheckForUpdate, Me.ToolStripSeparator20, Me.ShowToolbarToolStripMenuItem})
        Me.mnuSettingsChoices.Name = "mnuSettingsChoices"
        Me.mnuSettingsChoices.Size = New System.Drawing.Size(78, 27)
        Me.mnuSettingsChoices.Text = "Settings"
        '
        'mnuSetupProgram
        '
        Me.mnuSetupProgram.Name = "mnuSetupProgram"
        Me.mnuSetupProgram.Size = New System.Drawing.Size(279, 26)
        Me.mnuSetupProgram.Text = "Program Settings"
        '
        'mnuLangMain
        '
        Me.mnuLangMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuLanguage_0})
        Me.mnuLangMain.Name = "mnuLangMain"
        Me.mnuLangMain.Size = New System.Drawing.Size(279, 26)
        Me.mnuLangMain.Text = "Language"
        '
        '_mnuLanguage_0
        '
        Me._mnuLanguage_0.Name = "_mnuLanguage_0"
        Me._mnuLanguage_0.Size = New System.Drawing.Size(130, 26)
        Me._mnuLanguage_0.Text = "English"
        '
        'mnuSetupIndicators
        '
        Me.mnuSetupIndicators.Name = "mnuSetupIndicators"
        Me.mnuSetupIndicators.Size = New System.Drawing.Size(279, 26)
        Me.mnuSetupIndicators.Text = "Indicator Settings"
        '
        'EditWatchlistsToolStripMenuItem
        '
        Me.EditWatchlistsToolStripMenuItem.Name = "EditWatchlistsToolStripMenuItem"
        Me.EditWatchlistsToolStripMenuItem.Size = New System.Drawing.Size(279, 26)
        Me.EditWatchlistsToolStripMenuItem.Text = "Create/Edit Watchlists"
        '
        'CreateEditIndexesToolStripMenuItem
        '
        Me.CreateEditIndexesToolStripMenuItem.Name = "CreateEditIndexesToolStripMenuItem"
        Me.CreateEditIndexesToolStripMenuItem.Size = New System.Drawing.Size(279, 26)
        Me.CreateEditIndexesToolStripMenuItem.Text = "Create/Edit Indexes"
        '
        'mnuSetupWatchIndex
        '
        Me.mnuSetupWatchIndex.Name = "mnuSetupWatchIndex"
        Me.mnuSetupWatchIndex.Size = New System.Drawing.Size(279, 26)
        Me.mnuSetupWatchIndex.Text = "Edit Watchlist/Index contents"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(276, 6)
        '
        'NewsToolStripMenuItem1
        '
        Me.NewsToolStripMenuItem1.Name = "NewsToolStripMenuItem1"
        Me.NewsToolStripMenuItem1.Size = New System.Drawing.Size(279, 26)
        Me.NewsToolStripMenuItem1.Text = "News"
        '
        'PriceAdjustmentsToolStripMenuItem1
        '
        Me.PriceAdjustmentsToolStripMenuItem1.Name = "PriceAdjustmentsToolStripMenuItem1"
        Me.PriceAdjustmentsToolStripMenuItem1.Size = New System.Drawing.Size(279, 26)
        Me.PriceAdjustmentsToolStripMenuItem1.Text = "Price Adjustments"
        '
        'PriceCleanupToolStripMenuItem1
        '
        Me.PriceCleanupToolStripMenuItem1.Name = "PriceCleanupToolStripMenuItem1"
        Me.PriceCleanupToolStripMenuItem1.Size = New System.Drawing.Size(279, 26)
        Me.PriceCleanupToolStripMenuItem1.Text = "Price Cleanup"
        '
        'pbarsetup1
        '
        Me.pbarsetup1.Name = "pbarsetup1"
        Me.pbarsetup1.Size = New System.Drawing.Size(276, 6)
        '
        'mnuDiagnose
        '
        Me.mnuDiagnose.Name = "mnuDiagnose"
        Me.mnuDiagnose.Size = New System.Drawing.Size(279, 26)
        Me.mnuDiagnose.Text = "Diagnostic"
        '
        'mnuCheckForUpdate
        '
        Me.mnuCheckForUpdate.Name = "mnuCheckForUpdate"
        Me.mnuCheckForUpdate.Size = New System.Drawing.Size(279, 26)
        Me.mnuCheckForUpdate.Text = "Check for Update"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(276, 6)
        '
        'ShowToolbarToolStripMenuItem
        '
        Me.ShowToolbarToolStripMenuItem.Checked = True
        Me.ShowToolbarToolStripMenuItem.CheckOnClick = True
        Me.ShowToolbarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowToolbarToolStripMenuItem.Name = "ShowToolbarToolStripMenuItem"
        Me.ShowToolbarToolStripMenuItem.Size = New System.Drawing.Size(279, 26)
        Me.ShowToolbarToolStripMenuItem.Text = "Show toolbar"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNewWindow, Me.ToolStripSeparator10, Me.CascadeToolStripMenuItem, Me.TileToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.ArrangeToolStripMenuItem, Me.ToolStripSeparator2, Me.AllowChartsOutsideMainProgramWindowToolStripMenuItem})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(80, 27)
        Me.WindowToolStripMenuItem.Text = "&Window"
        '
        'tsmNewWindow
        '
        Me.tsmNewWindow.Name = "tsmNewWindow"
        Me.tsmNewWindow.Size = New System.Drawing.Size(383, 26)
        Me.tsmNewWindow.Text = "New"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(380, 6)
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(383, 26)
        Me.CascadeToolStripMenuItem.Text = "Cascade"
        '
        'TileToolStripMenuItem
        '
        Me.TileToolStripMenuItem.Name = "TileToolStripMenuItem"
        Me.TileToolStripMenuItem.Size = New System.Drawing.Size(383, 26)
        Me.TileToolStripMenuItem.Text = "Tile Horizontal"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(383, 26)
        Me.TileVerticalToolStripMenuItem.Text = "Tile Vertical"
        '
        'ArrangeToolStripMenuItem
        '
        Me.ArrangeToolStripMenuItem.Name = "ArrangeToolStripMenuItem"
        Me.ArrangeToolStripMenuItem.Size = New System.Drawing.Size(383, 26)
        Me.ArrangeToolStripMenuItem.Text = "Arrange"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(380, 6)
        '
        'AllowChartsOutsideMainProgramWindowToolStripMenuItem
        '
        Me.AllowChartsOutsideMainProgramWindowToolStripMenuItem.Name = "AllowChartsOutsideMainProgramWindowToolStripMenuItem"
        Me.AllowChartsOutsideMainProgramWindowToolStripMenuItem.Size = New System.Drawing.Size(383, 26)
        Me.AllowChartsOutsideMainProgramWindowToolStripMenuItem.Text = "Allow charts outside main program window"
        '
        'LinksToolStripMenuItem
        '
        Me.LinksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdatePageToolStripMenuItem, Me.FChartsHomePageToolStripMenuItem, Me.EmailTheProgrammerToolStripMenuItem, Me.DataSuppliersToolStripMenuItem, Me.SampleDatabaseToolStripMenuItem, Me.ToolStripSeparator11, Me.mnuOnlineForum, Me.FCharts2MailingListToolStripMenuItem})
        Me.LinksToolStripMenuItem.Name = "LinksToolStripMenuItem"
        Me.LinksToolStripMenuItem.Size = New System.Drawing.Size(58, 27)
        Me.LinksToolStripMenuItem.Text = "Links"
        '
        'UpdatePageToolStripMenuItem
        '
        Me.UpdatePageToolStripMenuItem.Name = "UpdatePageToolStripMenuItem"
        Me.UpdatePageToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.UpdatePageToolStripMenuItem.Text = "FCharts Updates"
        '
        'FChartsHomePageToolStripMenuItem
        '
        Me.FChartsHomePageToolStripMenuItem.Name = "FChartsHomePageToolStripMenuItem"
        Me.FChartsHomePageToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.FChartsHomePageToolStripMenuItem.Text = "FCharts Home Page"
        '
        'EmailTheProgrammerToolStripMenuItem
        '
        Me.EmailTheProgrammerToolStripMenuItem.Name = "EmailTheProgrammerToolStripMenuItem"
        Me.EmailTheProgrammerToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.EmailTheProgrammerToolStripMenuItem.Text = "Email FCharts Support"
        '
        'DataSuppliersToolStripMenuItem
        '
        Me.DataSuppliersToolStripMenuItem.Enabled = False
        Me.DataSuppliersToolStripMenuItem.Name = "DataSuppliersToolStripMenuItem"
        Me.DataSuppliersToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.DataSuppliersToolStripMenuItem.Text = "Data Suppliers"
        '
        'SampleDatabaseToolStripMenuItem
        '
        Me.SampleDatabaseToolStripMenuItem.Enabled = False
        Me.SampleDatabaseToolStripMenuItem.Name = "SampleDatabaseToolStripMenuItem"
        Me.SampleDatabaseToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.SampleDatabaseToolStripMenuItem.Text = "Sample Database"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(232, 6)
        '
        'mnuOnlineForum
        '
        Me.mnuOnlineForum.Name = "mnuOnlineForum"
        Me.mnuOnlineForum.Size = New System.Drawing.Size(235, 26)
        Me.mnuOnlineForum.Text = "Online Forum"
        '
        'FCharts2MailingListToolStripMenuItem
        '
        Me.FCharts2MailingListToolStripMenuItem.Name = "FCharts2MailingListToolStripMenuItem"
        Me.FCharts2MailingListToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.FCharts2MailingListToolStripMenuItem.Text = "FCharts Mailing List"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutFCSEToolStripMenuItem, Me.AboutFChartsProToolStripMenuItem, Me.ShowHintToolStripMenuItem, Me.ViewManualToolStripMenuItem, Me.ToolStripSeparator21, Me.EnterASerialNumberToolStripMenuItem, Me.ApplyYourRegistrationCodeToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(54, 27)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutFCSEToolStripMenuItem
        '
        Me.AboutFCSEToolStripMenuItem.Name = "AboutFCSEToolStripMenuItem"
        Me.AboutFCSEToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.AboutFCSEToolStripMenuItem.Text = "About FCharts 2 SE"
        '
        'AboutFChartsProToolStripMenuItem
        '
        Me.AboutFChartsProToolStripMenuItem.Image = CType(resources.GetObject("AboutFChartsProToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutFChartsProToolStripMenuItem.Name = "AboutFChartsProToolStripMenuItem"
        Me.AboutFChartsProToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.AboutFChartsProToolStripMenuItem.Text = "About FCharts 2 Pro"
        '
        'ShowHintToolStripMenuItem
        '
        Me.ShowHintToolStripMenuItem.Name = "ShowHintToolStripMenuItem"
        Me.ShowHintToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.ShowHintToolStripMenuItem.Text = "Show Hint"
        '
        'ViewManualToolStripMenuItem
        '
        Me.ViewManualToolStripMenuItem.Name = "ViewManualToolStripMenuItem"
        Me.ViewManualToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.ViewManualToolStripMenuItem.Text = "View Manual"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(232, 6)
        '
        'EnterASerialNumberToolStripMenuItem
        '
        Me.EnterASerialNumberToolStripMenuItem.Name = "EnterASerialNumberToolStripMenuItem"
        Me.EnterASerialNumberToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.EnterASerialNumberToolStripMenuItem.Text = "Register"
        '
        'ApplyYourRegistrationCodeToolStripMenuItem
        '
        Me.ApplyYourRegistrationCodeToolStripMenuItem.Name = "ApplyYourRegistrationCodeToolStripMenuItem"
        Me.ApplyYourRegistrationCodeToolStripMenuItem.Size = New System.Drawing.Size(235, 26)
        Me.ApplyYourRegistrationCodeToolStripMenuItem.Text = "Load a registration file"
        '
        'PanelMainControls
        '
        Me.PanelMainControls.Controls.Add(Me.GroupBox4)
        Me.PanelMainControls.Controls.Add(Me.GroupBox2)
        Me.PanelMainControls.Controls.Add(Me.GroupBox1)
        Me.PanelMainControls.Controls.Add(Me.GroupBox3)
        Me.PanelMainControls.Controls.Add(Me.GroupBox5)
        Me.PanelMainControls.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMainControls.Location = New System.Drawing.Point(0, 29)
        Me.PanelMainControls.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelMainControls.Name = "PanelMainControls"
        Me.PanelMainControls.Size = New System.Drawing.Size(119, 725)
        Me.PanelMainControls.TabIndex = 59
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdTradeTester)
        Me.GroupBox4.Controls.Add(Me.cmdListView)
        Me.GroupBox4.Controls.Add(Me.cmdIntraday)
        Me.GroupBox4.Controls.Add(Me.cmdScanner)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 362)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Size = New System.Drawing.Size(115, 200)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'cmdTradeTester
        '
        Me.cmdTradeTester.Location = New System.Drawing.Point(4, 130)
        Me.cmdTradeTester.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdTradeTester.Name = "cmdTradeTester"
        Me.cmdTradeTester.Size = New System.Drawing.Size(107, 68)
        Me.cmdTradeTester.TabIndex = 0
        Me.cmdTradeTester.Text = "Trade Tester"
        Me.cmdTradeTester.UseVisualStyleBackColor = True
        '
        'cmdListView
        '
        Me.cmdListView.Location = New System.Drawing.Point(4, 89)
        Me.cmdListView.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdListView.Name = "cmdListView"
        Me.cmdListView.Size = New System.Drawing.Size(107, 37)
        Me.cmdListView.TabIndex = 0
        Me.cmdListView.Text = "List View"
        Me.cmdListView.UseVisualStyleBackColor = True
        '
        'cmdIntraday
        '
        Me.cmdIntraday.Location = New System.Drawing.Point(4, 52)
        Me.cmdIntraday.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdIntraday.Name = "cmdIntraday"
        Me.cmdIntraday.Size = New System.Drawing.Size(107, 33)
        Me.cmdIntraday.TabIndex = 0
        Me.cmdIntraday.Text = "Intraday"
        Me.cmdIntraday.UseVisualStyleBackColor = True
        '
        'cmdScanner
        '
        Me.cmdScanner.Location = New System.Drawing.Point(4, 10)
        Me.cmdScanner.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdScanner.Name = "cmdScanner"
        Me.cmdScanner.Size = New System.Drawing.Size(107, 38)
        Me.cmdScanner.TabIndex = 0
        Me.cmdScanner.Text = "Scanner"
        Me.cmdScanner.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdExport)
        Me.GroupBox2.Controls.Add(Me.cmdImportExport)
        Me.GroupBox2.Controls.Add(Me.lblStatus)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 92)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(115, 115)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(3, 60)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(108, 33)
        Me.cmdExport.TabIndex = 0
        Me.cmdExport.Text = "Export"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdImportExport
        '
        Me.cmdImportExport.Location = New System.Drawing.Point(3, 18)
        Me.cmdImportExport.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdImportExport.Name = "cmdImportExport"
        Me.cmdImportExport.Size = New System.Drawing.Size(108, 33)
        Me.cmdImportExport.TabIndex = 0
        Me.cmdImportExport.Text = "Import"
        Me.cmdImportExport.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(3, 94)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(108, 19)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "-"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdEditCompany)
        Me.GroupBox1.Controls.Add(Me.cmdPortfolio)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(115, 97)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'cmdEditCompany
        '
        Me.cmdEditCompany.Location = New System.Drawing.Point(4, 14)
        Me.cmdEditCompany.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdEditCompany.Name = "cmdEditCompany"
        Me.cmdEditCompany.Size = New System.Drawing.Size(107, 33)
        Me.cmdEditCompany.TabIndex = 0
        Me.cmdEditCompany.Text = "Edit Co."
        Me.cmdEditCompany.UseVisualStyleBackColor = True
        '
        'cmdPortfolio
        '
        Me.cmdPortfolio.Location = New System.Drawing.Point(4, 49)
        Me.cmdPortfolio.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdPortfolio.Name = "cmdPortfolio"
        Me.cmdPortfolio.Size = New System.Drawing.Size(107, 33)
        Me.cmdPortfolio.TabIndex = 0
        Me.cmdPortfolio.Text = "Portfolio"
        Me.cmdPortfolio.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDelayNew)
        Me.GroupBox3.Controls.Add(Me.chkExportCharts)
        Me.GroupBox3.Controls.Add(Me.chkPrintCharts)
        Me.GroupBox3.Controls.Add(Me.cmdAutoNext)
        Me.GroupBox3.Controls.Add(Me.cmdAutoPrev)
        Me.GroupBox3.Controls.Add(Me.cmdNext)
        Me.GroupBox3.Controls.Add(Me.cmdPrev)
        Me.GroupBox3.Controls.Add(Me.cmdShow)
        Me.GroupBox3.Controls.Add(Me.cmbCode)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 197)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(115, 167)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'txtDelayNew
        '
        Me.txtDelayNew.Location = New System.Drawing.Point(69, 111)
        Me.txtDelayNew.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDelayNew.MaxLength = 1
        Me.txtDelayNew.Name = "txtDelayNew"
        Me.txtDelayNew.Size = New System.Drawing.Size(42, 25)
        Me.txtDelayNew.TabIndex = 5
        Me.txtDelayNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkExportCharts
        '
        Me.chkExportCharts.AutoSize = True
        Me.chkExportCharts.Location = New System.Drawing.Point(8, 116)
        Me.chkExportCharts.Margin = New System.Windows.Forms.Padding(2)
        Me.chkExportCharts.Name = "chkExportCharts"
        Me.chkExportCharts.Size = New System.Drawing.Size(15, 14)
        Me.chkExportCharts.TabIndex = 4
        Me.chkExportCharts.UseVisualStyleBackColor = True
        '
        'chkPrintCharts
        '
        Me.chkPrintCharts.AutoSize = True
        Me.chkPrintCharts.Location = New System.Drawing.Point(33, 116)
        Me.chkPrintCharts.Margin = New System.Windows.Forms.Padding(2)
        Me.chkPrintCharts.Name = "chkPrintCharts"
        Me.chkPrintCharts.Size = New System.Drawing.Size(15, 14)
        Me.chkPrintCharts.TabIndex = 3
        Me.chkPrintCharts.UseVisualStyleBackColor = True
        '
        'cmdAutoNext
        '
        Me.cmdAutoNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAutoNext.Location = New System.Drawing.Point(69, 141)
        Me.cmdAutoNext.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAutoNext.Name = "cmdAutoNext"
        Me.cmdAutoNext.Size = New System.Drawing.Size(42, 24)
        Me.cmdAutoNext.TabIndex = 0
        Me.cmdAutoNext.Text = ">>"
        Me.cmdAutoNext.UseVisualStyleBackColor = True
        '
        'cmdAutoPrev
        '
        Me.cmdAutoPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAutoPrev.Location = New System.Drawing.Point(4, 141)
        Me.cmdAutoPrev.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdAutoPrev.Name = "cmdAutoPrev"
        Me.cmdAutoPrev.Size = New System.Drawing.Size(44, 24)
        Me.cmdAutoPrev.TabIndex = 0
        Me.cmdAutoPrev.Text = "<<"
        Me.cmdAutoPrev.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNext.Location = New System.Drawing.Point(69, 84)
        Me.cmdNext.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(42, 24)
        Me.cmdNext.TabIndex = 0
        Me.cmdNext.Text = ">"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdPrev
        '
        Me.cmdPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrev.Location = New System.Drawing.Point(4, 84)
        Me.cmdPrev.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(44, 24)
        Me.cmdPrev.TabIndex = 0
        Me.cmdPrev.Text = "<"
        Me.cmdPrev.UseVisualStyleBackColor = True
        '
        'cmdShow
        '
        Me.cmdShow.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmdShow.Location = New System.Drawing.Point(4, 41)
        Me.cmdShow.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(107, 39)
        Me.cmdShow.TabIndex = 0
        Me.cmdShow.Text = "Show!"
        Me.cmdShow.UseVisualStyleBackColor = True
        '
        'cmbCode
        '
        Me.cmbCode.FormattingEnabled = True
        Me.cmbCode.Location = New System.Drawing.Point(4, 12)
        Me.cmbCode.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbCode.Name = "cmbCode"
        Me.cmbCode.Size = New System.Drawing.Size(107, 25)
        Me.cmbCode.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.cmdExit)
        Me.GroupBox5.Controls.Add(Me.chkDrawing)
        Me.GroupBox5.Controls.Add(Me.lblVersion)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 605)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Size = New System.Drawing.Size(115, 113)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(4, 78)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(107, 31)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'chkDrawing
        '
        Me.chkDrawing.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDrawing.Location = New System.Drawing.Point(4, 18)
        Me.chkDrawing.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDrawing.Name = "chkDrawing"
        Me.chkDrawing.Size = New System.Drawing.Size(107, 31)
        Me.chkDrawing.TabIndex = 1
        Me.chkDrawing.Text = "Drawing"
        Me.chkDrawing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDrawing.UseVisualStyleBackColor = True
        Me.chkDrawing.Visible = False
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(4, 54)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(107, 19)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "-"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress, Me.tssStatus, Me.tssVersion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 754)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1051, 26)
        Me.StatusStrip1.TabIndex = 60
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(150, 22)
        Me.tssProgress.Visible = False
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(22, 21)
        Me.tssStatus.Text = "   "
        '
        'tssVersion
        '
        Me.tssVersion.Name = "tssVersion"
        Me.tssVersion.Size = New System.Drawing.Size(1018, 21)
        Me.tssVersion.Spring = True
        Me.tssVersion.Text = "Version"
        Me.tssVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutControls
        '
        Me.TableLayoutControls.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutControls.ColumnCount = 6
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.97837!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.02163!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutControls.Controls.Add(Me.cmbTitles, 0, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbSpan, 0, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbRating, 0, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbWatchList, 0, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbFrequency, 5, 0)
        Me.TableLayoutControls.Controls.Add(Me.chkZoomed, 4, 0)
        Me.TableLayoutControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutControls.Location = New System.Drawing.Point(119, 29)
        Me.TableLayoutControls.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutControls.Name = "TableLayoutControls"
        Me.TableLayoutControls.RowCount = 1
        Me.TableLayoutControls.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutControls.Size = New System.Drawing.Size(932, 24)
        Me.TableLayoutControls.TabIndex = 62
        '
        'cmbTitles
        '
        Me.cmbTitles.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTitles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTitles.DropDownHeight = 250
        Me.cmbTitles.DropDownWidth = 250
        Me.cmbTitles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTitles.IntegralHeight = False
        Me.cmbTitles.Location = New System.Drawing.Point(458, 2)
        Me.cmbTitles.Margin = New System.Windows.Forms.Padding(1, 2, 1, 1)
        Me.cmbTitles.MaxDropDownItems = 20
        Me.cmbTitles.Name = "cmbTitles"
        Me.cmbTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTitles.Size = New System.Drawing.Size(99, 21)
        Me.cmbTitles.Sorted = True
        Me.cmbTitles.TabIndex = 70
        '
        'cmbSpan
        '
        Me.cmbSpan.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSpan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSpan.DropDownHeight = 280
        Me.cmbSpan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpan.DropDownWidth = 140
        Me.cmbSpan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSpan.IntegralHeight = False
        Me.cmbSpan.Location = New System.Drawing.Point(560, 2)
        Me.cmbSpan.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSpan.MaxDropDownItems = 20
        Me.cmbSpan.Name = "cmbSpan"
        Me.cmbSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSpan.Size = New System.Drawing.Size(68, 21)
        Me.cmbSpan.TabIndex = 69
        '
        'cmbRating
        '
        Me.cmbRating.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRating.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRating.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbRating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRating.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbRating.Location = New System.Drawing.Point(2, 2)
        Me.cmbRating.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbRating.MaxDropDownItems = 20
        Me.cmbRating.Name = "cmbRating"
        Me.cmbRating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRating.Size = New System.Drawing.Size(368, 21)
        Me.cmbRating.TabIndex = 66
        '
        'cmbWatchList
        '
        Me.cmbWatchList.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWatchList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWatchList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbWatchList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWatchList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWatchList.Location = New System.Drawing.Point(374, 2)
        Me.cmbWatchList.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbWatchList.MaxDropDownItems = 20
        Me.cmbWatchList.MinimumSize = New System.Drawing.Size(35, 0)
        Me.cmbWatchList.Name = "cmbWatchList"
        Me.cmbWatchList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWatchList.Size = New System.Drawing.Size(81, 21)
        Me.cmbWatchList.TabIndex = 65
        '
        'cmbFrequency
        '
        Me.cmbFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFrequency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbFrequency.DropDownHeight = 280
        Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrequency.DropDownWidth = 200
        Me.cmbFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFrequency.IntegralHeight = False
        Me.cmbFrequency.Location = New System.Drawing.Point(674, 2)
        Me.cmbFrequency.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbFrequency.MaxDropDownItems = 20
        Me.cmbFrequency.Name = "cmbFrequency"
        Me.cmbFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFrequency.Size = New System.Drawing.Size(256, 21)
        Me.cmbFrequency.TabIndex = 16
        '
        'chkZoomed
        '
        Me.chkZoomed.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkZoomed.BackColor = System.Drawing.SystemColors.Control
        Me.chkZoomed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkZoomed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkZoomed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZoomed.Location = New System.Drawing.Point(631, 1)
        Me.chkZoomed.Margin = New System.Windows.Forms.Padding(1)
        Me.chkZoomed.MaximumSize = New System.Drawing.Size(40, 21)
        Me.chkZoomed.Name = "chkZoomed"
        Me.chkZoomed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkZoomed.Size = New System.Drawing.Size(40, 20)
        Me.chkZoomed.TabIndex = 49
        Me.chkZoomed.Text = "Zoom"
        Me.chkZoomed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkZoomed.UseVisualStyleBackColor = True
        '
        'frmMainNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1051, 780)
        Me.Controls.Add(Me.TableLayoutControls)
        Me.Controls.Add(Me.PanelMainControls)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Name = "frmMainNew"
        Me.Text = "frmMainNew"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.PanelMainControls.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutControls.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As MenuStrip
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmNewDatabase As ToolStripMenuItem
    Friend WithEvents OpenDatabaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseTitleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenSettingsFolderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents RecentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents BackupThisDatabaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UtilsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScannerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CalculateAdvanceDeclineRatioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents PortfolioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TradeTesterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TradePositionSizerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FormulaLibraryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents DebugToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForBetaUpdateToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewLogFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents BackupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmImportExport As ToolStripMenuItem
    Friend WithEvents ImportFromClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportBodhiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportMSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ImportCompanyDataToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents IntradayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FCharts1xImporterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportCompanyDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportPriceDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportScanFormulaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportUDIsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ImportAllToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents BackfillToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuDownloader As ToolStripMenuItem
    Friend WithEvents DownloadTodaysPricesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DirectDownloaderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadAndImportCompanyDataToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuOtherURLS As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ExportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompaniesToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuSetupNews As ToolStripMenuItem
    Friend WithEvents tssepNews As ToolStripSeparator
    Friend WithEvents ListTrendlinesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CleanupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteAllCompaniesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteAllTransactionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PricesToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuPriceCleanup As ToolStripMenuItem
    Public WithEvents mnuSetupPriceAdj As ToolStripMenuItem
    Friend WithEvents RenameTickerToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuSettingsChoices As ToolStripMenuItem
    Public WithEvents mnuSetupProgram As ToolStripMenuItem
    Public WithEvents mnuLangMain As ToolStripMenuItem
    Public WithEvents _mnuLanguage_0 As ToolStripMenuItem
    Public WithEvents mnuSetupIndicators As ToolStripMenuItem
    Friend WithEvents EditWatchlistsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CreateEditIndexesToolStripMenuItem As ToolStripMenuItem
    Public WithEvents mnuSetupWatchIndex As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents NewsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PriceAdjustmentsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PriceCleanupToolStripMenuItem1 As ToolStripMenuItem
    Public WithEvents pbarsetup1 As ToolStripSeparator
    Public WithEvents mnuDiagnose As ToolStripMenuItem
    Public WithEvents mnuCheckForUpdate As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents ShowToolbarToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WindowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tsmNewWindow As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents CascadeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ArrangeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents AllowChartsOutsideMainProgramWindowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LinksToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdatePageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FChartsHomePageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EmailTheProgrammerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataSuppliersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SampleDatabaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Public WithEvents mnuOnlineForum As ToolStripMenuItem
    Friend WithEvents FCharts2MailingListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutFCSEToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutFChartsProToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowHintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewManualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents EnterASerialNumberToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ApplyYourRegistrationCodeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelMainControls As Panel
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents cmdTradeTester As Button
    Friend WithEvents cmdListView As Button
    Friend WithEvents cmdIntraday As Button
    Friend WithEvents cmdScanner As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cmdExport As Button
    Friend WithEvents cmdImportExport As Button
    Friend WithEvents lblStatus As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmdEditCompany As Button
    Friend WithEvents cmdPortfolio As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents txtDelayNew As TextBox
    Friend WithEvents chkExportCharts As CheckBox
    Friend WithEvents chkPrintCharts As CheckBox
    Friend WithEvents cmdAutoNext As Button
    Friend WithEvents cmdAutoPrev As Button
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdPrev As Button
    Friend WithEvents cmdShow As Button
    Friend WithEvents cmbCode As ComboBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents cmdExit As Button
    Friend WithEvents chkDrawing As CheckBox
    Friend WithEvents lblVersion As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tssProgress As ToolStripProgressBar
    Friend WithEvents tssStatus As ToolStripStatusLabel
    Friend WithEvents tssVersion As ToolStripStatusLabel
    Private WithEvents TableLayoutControls As TableLayoutPanel
    Private WithEvents cmbTitles As ComboBox
    Private WithEvents cmbSpan As ComboBox
    Private WithEvents cmbRating As ComboBox
    Private WithEvents cmbWatchList As ComboBox
    Private WithEvents cmbFrequency As ComboBox
    Private WithEvents chkZoomed As CheckBox
End Class
