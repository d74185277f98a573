' Declares the intraday form's controls, its timers and the helper objects it keeps for its
' lifetime, and supplies the form's constructor and disposal. Each helper object is created by a
' field initializer when the form is constructed, before InitializeComponent builds the controls.
' The control fields stay Nothing until InitializeComponent assigns them.
Imports System.Threading
Imports LibLorbeto
Imports LibLorbetoWin

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public WithEvents TimerDDE As System.Windows.Forms.Timer
    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler elsewhere in the class that names
    ''' one in a Handles clause is attached when the field is assigned. If a field is reassigned,
    ''' that handler moves from the old object to the new one.
    ''' </summary>
    Public WithEvents TimerImport As System.Windows.Forms.Timer
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmbFeed As System.Windows.Forms.ComboBox
    Public WithEvents TimerCollect As System.Windows.Forms.Timer
    Public WithEvents txtQTTicker As System.Windows.Forms.TextBox
    Public WithEvents cmdQTBackfillSingle As System.Windows.Forms.Button
    Public WithEvents cmbQTPortfolio As System.Windows.Forms.ComboBox
    Public WithEvents chkLogIncoming As System.Windows.Forms.CheckBox
    Public WithEvents cmdQTDefaults As System.Windows.Forms.Button
    Public WithEvents txtQTPort As System.Windows.Forms.TextBox
    Public WithEvents chkUpdateEOD As System.Windows.Forms.CheckBox
    Public WithEvents txtDelay As System.Windows.Forms.TextBox
    Public WithEvents cmdQTBackfillAll As System.Windows.Forms.Button
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents lblDelay As System.Windows.Forms.Label
    Public WithEvents lblDelay2 As System.Windows.Forms.Label
    ''' <summary>
    ''' The group boxes here are containers only. The text boxes, check boxes and buttons declared
    ''' near each one are presumably laid out inside it by InitializeComponent.
    ''' </summary>
    Public WithEvents QT As System.Windows.Forms.GroupBox
    Public WithEvents txtNQPoll As System.Windows.Forms.TextBox
    Public WithEvents txtNQFile As System.Windows.Forms.TextBox
    Public WithEvents txtNQURL As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Netquote As System.Windows.Forms.GroupBox
    Public WithEvents chkMKTUpdateEOD As System.Windows.Forms.CheckBox
    Public WithEvents chkMKTOffMarket As System.Windows.Forms.CheckBox
    Public WithEvents txtMKTUpdateInterval As System.Windows.Forms.TextBox
    Public WithEvents txtMKTProcessQty As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents MKT As System.Windows.Forms.GroupBox
    Public WithEvents txtQCData As System.Windows.Forms.TextBox
    Public WithEvents txtQC As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents QCollect As System.Windows.Forms.GroupBox
    Public WithEvents IB As System.Windows.Forms.GroupBox
    Public WithEvents txtFileFeedFreq As System.Windows.Forms.TextBox
    Public WithEvents optChangedOnly As System.Windows.Forms.RadioButton
    Public WithEvents optAllFiles As System.Windows.Forms.RadioButton
    Public WithEvents txtSourcePath As System.Windows.Forms.TextBox
    Public WithEvents lblFileFeedCutoff As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents FileFeedFrame As System.Windows.Forms.GroupBox
    Public WithEvents txtDDEWriteFreq As System.Windows.Forms.TextBox
    Public WithEvents optDDE_STC As System.Windows.Forms.RadioButton
    Public WithEvents optDDE_SCT As System.Windows.Forms.RadioButton
    Public WithEvents txtDDESource As System.Windows.Forms.TextBox
    Public WithEvents txtDDESuffix As System.Windows.Forms.TextBox
    Public WithEvents txtDDEPrefix As System.Windows.Forms.TextBox
    Public WithEvents txtDDE_SCT_Command As System.Windows.Forms.TextBox
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents fraDDE_SCT As System.Windows.Forms.GroupBox
    Public WithEvents txtCloseField As System.Windows.Forms.TextBox
    Public WithEvents txtTimeField As System.Windows.Forms.TextBox
    Public WithEvents txtDateField As System.Windows.Forms.TextBox
    Public WithEvents txtVolumeField As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label

#Region " Public variables "
    ''' <summary>
    ''' Each form instance gets its own instance, created by this field initializer rather than in
    ''' the constructor body.
    ''' </summary>
    Private BlankSettings As New clsSettings                          'Create a new blank Settings object
    ''' <summary>
    ''' As an auto-implemented property with As New, its value is created during construction, just
    ''' like the plain fields beside it, so code after the constructor can read it without a Nothing
    ''' check.
    ''' </summary>
    Private Property cQT As New clsInternet
    ''' <summary>
    ''' This collection and the one below are separate instances, so a ticker added to one is not
    ''' visible in the other.
    ''' </summary>
    Private cT As New clsTickers        'Collection of tickers loaded from a ticker file
    Private cDDET As New clsTickers     'Collection of tickers not in the ticker file (therefore treated as DDE tickers)
    Private WL As New clsFilter
#End Region

    ''' <summary>
    ''' The debugger steps over this constructor as non-user code. VB runs MyBase.New, then the
    ''' field initializers above, then the rest of this body, so the helper objects already exist
    ''' when InitializeComponent runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The base constructor has to run first, because the Form must be set up before
        ' InitializeComponent can add controls to it.
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The components container can be Nothing when nothing created it, and AndAlso skips the
        ' Dispose call in that case. When Disposing is False, the call comes from finalization, so
        ' managed objects are left alone.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not the components container existed, so the base Form still
        ' releases its window handle and child controls.
        MyBase.Dispose(Disposing)
    End Sub

End Class
