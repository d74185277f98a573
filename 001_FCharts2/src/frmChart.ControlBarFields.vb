' Declares the chart form's toolbar, menu, watchlist and selection controls as WithEvents fields,
' so that handlers in any part of this partial class can attach to them through Handles clauses.
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin
Imports System.Runtime.Serialization.Formatters.Binary
Imports LibLorbetoControls

Partial Public Class frmChart
    Inherits System.Windows.Forms.Form

    Private WithEvents tsbDrawTargets As ToolStripButton
    Private WithEvents mnuAroon As ToolStripMenuItem
    Private WithEvents mnuAroonOsc As ToolStripMenuItem
    Private WithEvents chkboxWL As CheckedListBox
    Private WithEvents ShowWatchlistsToolStripMenuItem As ToolStripMenuItem
    Private WithEvents SplitterWL As Splitter
    Private WithEvents TableLayoutControls As TableLayoutPanel
    Private WithEvents cmdShow As Button
    Private WithEvents cmbTitles As ComboBox
    Private WithEvents cmbFrequency As ComboBox
    Private WithEvents cmbSpan As ComboBox
    Private WithEvents cmbRating As ComboBox
    Private WithEvents cmbWatchList As ComboBox
    Private WithEvents IndicatorSettingsToolStripMenuItem As ToolStripMenuItem
    Private WithEvents GannSwingnoTextLabelsToolStripMenuItem As ToolStripMenuItem
    Private WithEvents cmdToggleFixedScale As Button
    ''' <summary>
    ''' Unlike the other fields, cmbCode, cmdNext and cmdPrev are Public, so code outside the form
    ''' can reach these controls directly.
    ''' </summary>
    Public WithEvents cmbCode As ComboBox
    Public WithEvents cmdNext As Button
    Public WithEvents cmdPrev As Button
    Private WithEvents tsmOHLCOld As ToolStripMenuItem
    ''' <summary>
    ''' Assigning a new object to a WithEvents field detaches Handles-bound handlers from the old
    ''' object and attaches them to the new one.
    ''' </summary>
    Private WithEvents cProgress As LibLorbetoWin.clsProgress

End Class
