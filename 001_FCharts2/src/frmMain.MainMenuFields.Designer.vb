Partial Class frmMain
	Inherits System.Windows.Forms.Form

    Friend WithEvents UtilsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortfolioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutFCSEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssVersion As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssepNews As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UpdatePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmImportExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSIcons As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssEditCompany As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents txtDelay As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbAutoPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbAutoNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblCountdown As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ImportFromClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScannerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TradeTesterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackfillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirectDownloaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FChartsHomePageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmailTheProgrammerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntradayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadAndImportCompanyDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents TradePositionSizerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BackupThisDatabaseToolStripMenuItem As ToolStripMenuItem

	Friend WithEvents tsmNewDatabase As ToolStripMenuItem

	Friend WithEvents WindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
End Class
