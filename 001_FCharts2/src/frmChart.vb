' Declares the fields and events of a Windows Forms chart window. These include designer-made menu
' items and fixed-scale controls, the public events it can raise to its owner, and private state
' such as ticker, layout, chart array, redraw and drawing flags. Every field starts at its type's
' default until something assigns it.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports LibLorbeto
Imports LibLorbeto.clsLinearEquationSystem

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmChart
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' WithEvents lets methods of this class bind to these controls' events with Handles clauses,
	''' and assigning a new control to a field moves those bindings to it.
	''' </summary>
	Friend WithEvents tsmUDICharts As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents UDISettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents NadaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents NadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents TableLayoutFixedScale As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtFixedUpper As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents txtFixedLower As System.Windows.Forms.TextBox
	Friend WithEvents ShowFixedScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents cmdApplyFixedScale As System.Windows.Forms.Button
	Friend WithEvents chkFixedScale As System.Windows.Forms.CheckBox

#Region "Events"
	''' <summary>
	''' Each event has its own delegate type, so a listener attached with AddHandler must match that
	''' signature; raising an event that has no listener does nothing.
	''' </summary>
	Public Event ClosedForm As ClosedFormEventHandler
	Public Event ChartActivated As ChartActivatedEventHandler
	Public Event QuickQuote As QuickQuoteEventHandler
	Public Event BackFill As BackFillEventHandler
	Public Event BackFill2 As BackFill2EventHandler
	Public Event ChangeTicker As ChangeTickerEventHandler
	Public Event ShowCompany As ShowCompanyEventHandler
	Public Event KeyDownEvent As KeyDownEventEventHandler
	Public Event ChangeAllWindows As ChangeAllWindowsEventHandler
	Public Event NewChart As NewChartEventHandler
	Public Event StopRefreshTimer As StopRefreshTimerEventHandler
	Public Event StartRefreshTimer As StartRefreshTimerEventHandler
	Public Event ShowIndicatorSettings As ShowIndicatorSettingsEventHandler

	Private CurrentCompany As clsCompany

	Public Event AddedLayout As AddedLayoutEventHandler
	Public Event DeletedLayout As DeletedLayoutEventHandler
#End Region

	Private mvarID As String
	Private mvarTicker As String
	Private HasBeenSetup As Boolean
	Private mvarCurrentCodeHidden As String
	Private mvarWindowTitle As String

	Private PrevEODFreqIdx As Integer
	Private PrevIntradayFreqIdx As Integer
	Private ShowingIntradayCombo As Boolean

	Private LayoutName As String
	Private mvarLayout As clsLayout

	''' <summary>
	''' Declared without a size, this array is Nothing until it is sized or assigned, so code that
	''' loops over it or indexes it needs that step first.
	''' </summary>
	Public cCharts() As clsChart
	Public PriceData As clsPriceData

	Private mvarCannotClose As Boolean
	''' <summary>
	''' Like cCharts, these arrays are Nothing until sized with ReDim or assigned.
	''' </summary>
	Private txtFormula() As TextBox
	Private lblFormula() As Label

	Private cCh As clsChart
	Public WL As clsFilter
	Public WLP As clsFilterParam

	Private Initialising As Boolean

	Public EndDateSet As Boolean
	Public FixedDateSet As Boolean

	Private ActiveChart As Integer
	Private Redrawing As Boolean

	Private LayoutID As String
	Private LayoutLoaded As Boolean
	Private SuppressNews As Boolean
	''' <summary>
	''' These Boolean flags start False, Integers start at 0 and Strings start as Nothing.
	''' </summary>
	Private SuppressRedraw As Boolean
	Private SuppressScroll As Boolean
	Private SuppressLayoutChange As Boolean
	Private SuppressWLClick As Boolean
	Private LabelIndex As Integer

	Private MovingStatus As Boolean
	Private xOffset As Single
	Private YOffset As Single
	Public UsingIntradayCombo As Boolean

	''' <summary>
	''' Color is a structure, so these fields start as Color.Empty until set.
	''' </summary>
	Public CodeBoxBackColour As Color
	Public CodeBoxForeColour As Color

	Private mvarZoomed As Boolean
	Private eDrawmode As eLineModes
	''' <summary>
	''' These two arrays are also Nothing until sized, so any code indexing them needs that step
	''' first.
	''' </summary>
	Private tsbColours() As ToolStripButton
	Private DrawingColours() As Color
	Private SelectedColour As Color

End Class
