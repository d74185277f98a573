Partial Class frmChart
    Inherits System.Windows.Forms.Form

    Private WithEvents ShowDatePickerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ShowInfoBarsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents AllOfTheAboveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ChartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents chkSeq12 As System.Windows.Forms.CheckBox
    Private WithEvents chkSeq34 As System.Windows.Forms.CheckBox
    Private WithEvents cmdHide3and4 As System.Windows.Forms.Button
    Private WithEvents mnuMainChart As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuLineChart As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOHLC As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuCandles As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuBlackAndWhite As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHLC As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuThickPriceBars As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuHollowCandles As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHeikinAshi As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UseBWCandlesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuCandleCenter As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents sepProCharts As System.Windows.Forms.ToolStripSeparator

    Private WithEvents mnuPFInt As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuGannSwing As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRenko As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuKagi As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator

    Private WithEvents mnuEstimateEMA As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuFlipChart As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents TableLayouts As System.Windows.Forms.TableLayoutPanel
    Private WithEvents cmdHideLayoutsPanel As System.Windows.Forms.Button
    Private WithEvents cmbLayouts As System.Windows.Forms.ComboBox
    Private WithEvents cmdSaveLayout As System.Windows.Forms.Button
    Private WithEvents cmdNewLayout As System.Windows.Forms.Button
    Private WithEvents cmdDeleteLayout As System.Windows.Forms.Button
    Private WithEvents ShowLayoutsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuVolatility As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuVolatilityChart As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents cmdToggleDrawing As System.Windows.Forms.Button

    Private WithEvents RedVsGreenCandlesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents ShowDrawingToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PanelDrawing As System.Windows.Forms.Panel
    Private WithEvents ToolStripDrawing As ToolStrip
End Class
