' Declares the form's Windows Forms controls together with the module-level state its intraday
' feed handling relies on: per-feed connection flags and counters, polling and batch sizes,
' buffers for imported DDE values, and import filters. Nothing here runs any logic, and every
' field starts at its type default until other code in the class assigns it.
Imports System.Windows.Forms.DataFormats
Imports System.Threading
Imports System.ComponentModel
Imports LibLorbeto.Internet
Imports LibLorbeto
Imports LibLorbetoControls
Imports LibLorbetoWin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the controls that follow, ToolTip1 is Public and lacks WithEvents, so no Handles
    ''' clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabQC As System.Windows.Forms.TabPage
    Friend WithEvents TabIB As System.Windows.Forms.TabPage
    Friend WithEvents TabMCast As System.Windows.Forms.TabPage
    Friend WithEvents TabNetQuote As System.Windows.Forms.TabPage
    ''' <summary>
    ''' WithEvents lets methods in this class attach to the watcher's change notifications through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents cmbYahooWL As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtSuffix As System.Windows.Forms.TextBox
    Friend WithEvents txtYahooURL As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdCreateQTPFFrom As System.Windows.Forms.Button
    Friend WithEvents cmdRescanQTPF As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntradayHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeAndDayFiltersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AudioAlertsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LiveScannerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IntradaySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Holds at most one scanner form reference and stays Nothing until something assigns it.
    ''' </summary>
    Dim fLiveScan As frmIntradayScanner
    Dim DebugMode As Boolean
    ''' <summary>
    ''' Both offsets default to 0, so time values are unshifted until they are set.
    ''' </summary>
    Dim HourOffset As Integer
    Dim MinuteOffset As Integer
    ''' <summary>
    ''' A Const is fixed at compile time, so changing the default port means editing this line.
    ''' </summary>
    Const DefaultQTPort As Integer = 16239
    Dim CurrentFeed As Integer
    'Settings object to blank any settings within
    ' If we are in source ticker commandmode or command mode
    Dim SourceTickerCommandMode As Boolean
    ' If the file feed is "reading" from the start of the day or just since our last read
    Dim FILEFEEDLastReadTime As Date
    ''' <summary>
    ''' These host names carry no scheme, so any code that builds a URL from them must add one.
    ''' </summary>
    Const NQHome As String = "www.netquote.com.au"
    Const QTHome As String = "www.medved.net"
    Const XLHome As String = "www.microsoft.com"
    Const QCHome As String = "www.mechtrading.com"
    Const IBHome As String = "www.interactivebrokers.com"
    Const YHHome As String = "finance.yahoo.com"
    Const FileHome As String = ""

    ''' <summary>
    ''' Public, so code outside this form can read or set this flag.
    ''' </summary>
    Public NewData As Boolean

    Dim LocalHost As String

    Dim QTConnected As Boolean
    Dim TotalMKTPending As Integer
    Dim QTUpdateEOD As Boolean
    ''' <summary>
    ''' A VB Collection is 1-based and is Nothing here until it is created with New.
    ''' </summary>
    Dim MKTColl As Collection
    Dim XLFeedFile As String
    Dim XLFeedSheet As String

    'Holds the current instance of windows Excel
    Private m_objExcel As Object

    Dim NQPollCount As Integer
    Dim MKTUpdateInterval As Integer
    Dim MKTProcessQty As Integer

    ''' <summary>
    ''' Like MKTColl, this is Nothing until it is instantiated.
    ''' </summary>
    Dim QCQueue As Collection

    ' These values are used to store the current DDE values to be imported
    Dim DDEHighs() As Double
    ''' <summary>
    ''' These arrays have no bounds and are Nothing until they are sized with ReDim, so indexing
    ''' them before that throws.
    ''' </summary>
    Dim DDELows() As Double
    Dim DDEOpens() As Double
    Dim DDECloses() As Double
    Dim DDEVolumes() As Double
    Dim DDEDates() As Date

    Dim SubtractIntradayVolume As Boolean

    ' Used for Filtering Out which companies we update

    ' Used to denote if the current scan requires padding of intraday figures
    Dim IntradayPadding As Boolean

    ''' <summary>
    ''' Both limits start at 0 until they are loaded.
    ''' </summary>
    Dim MaxCodeLen As Integer
    Dim MinCodeLen As Integer

    Dim DoNotOverwritePrices As Boolean
    ''' <summary>
    ''' A Date field defaults to midnight on 1 January 0001 until it is assigned.
    ''' </summary>
    Dim DateCutoff As Date
    Dim DoNotAddNewCompanies As Boolean

End Class
