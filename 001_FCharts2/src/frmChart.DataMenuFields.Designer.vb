Partial Class frmChart
    Inherits System.Windows.Forms.Form

    Private WithEvents mnuMainSMA2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainSMA3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainAllSMA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOffsetSMA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDefineSMAOffset As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents sepWMA As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuMainWMA1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainWMA2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainWMA3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainAllWMA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOffsetWMA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDefineWMAOffset As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainPlain As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuickSelect As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuLayoutMain As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSaveCurrentLayout As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRenameLayout As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSaveLayoutAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents sepLayouts As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAnnouncements As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuFundamentals As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuQuickQuote As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDataSheet As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainRawData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pbbar5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuDefineSector As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pbbar3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents pbarx2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuWatchLists As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddToWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _mnuAddToWatch_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMoveToWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _mnuMoveToWatch_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemoveFromWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemoveFromAllWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddToIndex As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrices As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddPrice As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuViewPrice As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemovePriceBar As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuStockSplit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pbar444 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuErasePriceData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDeleteThisStock As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pbarmain4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuAddNews As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyNotes As System.Windows.Forms.ToolStripMenuItem

End Class
