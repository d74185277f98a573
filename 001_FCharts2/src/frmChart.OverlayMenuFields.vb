' Declares the chart form's overlay-menu items and separators as private WithEvents fields, so
' that any Handles clause in the partial class can attach to their events. Each field starts as
' Nothing, so a handler runs only after an item has been assigned to it. Assigning a different
' item to a field moves every handler bound by a Handles clause from the old item to the new one.
' Option Explicit On means every variable in this part must be declared.
Option Explicit On

Partial Public Class frmChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Items for the stop-loss, paid and breakeven price lines, plus the item that shows the paid
    ''' lines. Because they are Private, only code inside frmChart can reach them.
    ''' </summary>
    Private WithEvents mnuStopLossLine As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPaidLine As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuBreakevenLine As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowPaidLines As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Items for the indicator overlays, including the three trading-band variants and the
    ''' Bollinger, ATR, Darvas and swing-chart overlays.
    ''' </summary>
    Private WithEvents mnuPivot As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuIndicatorOverlays As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTradingBands1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTradingBands2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuTradingBands3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAccDistOverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuATROverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainBollinger As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDarvasOverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSwingChart As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuMMA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainHilo As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuLSQROverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOBVOverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOBVwithMA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuParabolicSAR As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRSIOverlay As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The separator and the sector and compare-to items form the comparison group. A separator is
    ''' still a ToolStripItem, so WithEvents can bind to its events as well.
    ''' </summary>
    Private WithEvents pbarCompare As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuCompareWithSector As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuCompareTo As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOtherOverlays As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnu1and2Indicators As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnu3and4indicators As System.Windows.Forms.ToolStripMenuItem


    ''' <summary>
    ''' Items for the ex-dividend date and for two gain displays, one based on the typical price and
    ''' one on the close.
    ''' </summary>
    Private WithEvents mnuExDivDate As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowGainUsingTypical As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowGainUsingClose As System.Windows.Forms.ToolStripMenuItem


    Private WithEvents mnuShowShortOrLong As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DateAxisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DrawPriceAxisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Items for the moving averages: three main EMAs, an all-EMA overlay, an offset EMA with its
    ''' definition item, and the first SMA after the sepSMA separator.
    ''' </summary>
    Private WithEvents mnuMovingAvg As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainEMA1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainEMA2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainEMA3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEMAALLOverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOffsetEMA As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDefineEMAOffset As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents sepSMA As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuMainSMA1 As System.Windows.Forms.ToolStripMenuItem

End Class
