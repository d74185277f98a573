' Declares the designer-side half of a scanner form: its controls, private state flags, fixed
' heading and formula strings, the events it raises, and the disposal override. The fields here
' are shared with the form's other partial declarations, where they are set and read.
Imports System.ComponentModel
Imports LibLorbeto.FormulaTextEx
Imports LibLorbetoWin.SJWinText

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmScanner
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets handler methods in the other partial files attach to these controls with
    ''' Handles clauses. Reassigning such a field moves those handlers to the new instance.
    ''' </summary>
    Public WithEvents cmdSelectPreset As System.Windows.Forms.Button
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents cmdResetToDefaults As System.Windows.Forms.Button
    Public WithEvents cmdListView As System.Windows.Forms.Button
    Public WithEvents txtTradedInDays As System.Windows.Forms.TextBox
    Public WithEvents chkTradedInPastX As System.Windows.Forms.CheckBox
    Public WithEvents chkDateCutoff As System.Windows.Forms.CheckBox
    Public WithEvents lblDateCutoff As System.Windows.Forms.Label
    Public WithEvents chkLastDayOnly As System.Windows.Forms.CheckBox
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdStartScanning As System.Windows.Forms.Button
    Public WithEvents cmdPicker1 As System.Windows.Forms.Button
    Public WithEvents cmdUseSaved1 As System.Windows.Forms.Button
    ''' <summary>
    ''' These are Friend rather than Public, so only code in the same assembly can reach them. The
    ''' Public controls above can be reached from other assemblies too.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageScanSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabPageWL As System.Windows.Forms.TabPage
    Friend WithEvents TabPageResults As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSE As System.Windows.Forms.TabPage
    Friend WithEvents TabPageFilter As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListWatch As System.Windows.Forms.CheckedListBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents chkLimitTickerLength As System.Windows.Forms.CheckBox
    Friend WithEvents tabPairs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents cmdAddPair As System.Windows.Forms.Button
    Friend WithEvents cmdRemovePair As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

    Private Working As Boolean
    Public ShutDown As Boolean
    Private mvarDidScan As Boolean

    ''' <summary>
    ''' Private Const strings are fixed at compile time, so any code that compares these headings
    ''' against text must use these exact values.
    ''' </summary>
    Private Const TreeHeadC1 As String = "(1) - Matched Condition 1"
    Private Const TreeHeadC2 As String = "(2) - Matched Condition 2"
    Private Const TreeHeadEx1 As String = "ex-(1) - Last Matched Condition 1"
    Private Const TreeHeadEx2 As String = "ex-(2) - Last Matched Condition 2"
    Private Const TreeHeadNoMatch As String = "Didn't match anything"
    Private Const TreeHeadNoData As String = "Not enough data for scan"

    ''' <summary>
    ''' Outside code subscribes to these with AddHandler or a WithEvents field. The delegate types
    ''' that fix each event's arguments are declared elsewhere.
    ''' </summary>
    Public Event ClosedForm As ClosedFormEventHandler
    Public Event FinishedScan As FinishedScanEventHandler
    Public Event ShowListView As ShowListViewEventHandler
    Public Event ShowChart As ShowChartEventHandler
    Public Event ChangeMainChart As ChangeMainChartEventHandler

    Private CancelScan As Boolean
    Private TimerStart As Single
    Private Intraday As Boolean
    Private LabelIndex As Integer
    Private Span As eSpan
    Private LoadAllPrices As Boolean

    Private Const SEFormula As String = "close > ema2 and previous close < previous ema2"

    Private WideMode As Boolean
    Private SimplifiedRatings As Boolean

    Private mvarFreq As eFrequency
    Private mvarLastDayOnly As Boolean
    Private mvarCutoffDate As Date
    Private mvarSaveIndicators As Boolean
    Private mvarSpan As eSpan

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' components is only non-null when the designer has added container-owned components, so
        ' it must be checked first. Disposing is False when the call comes from finalization, and
        ' then managed objects are left alone.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not Disposing is True, so the form's own resources are
        ' always released.
        MyBase.Dispose(Disposing)
    End Sub

End Class
