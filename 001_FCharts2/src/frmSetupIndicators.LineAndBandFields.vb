' Declares the form's text boxes, labels, tab pages, group boxes and one button for entering
' indicator settings, plus the form's ApplyChanges event. No field is given a value here, so each
' stays Nothing until a control is assigned to it, and reading one before that throws a
' NullReferenceException. Option Strict Off lets code in this class assign a text box's string
' Text straight to a numeric variable, so a non-numeric entry fails with a conversion error at run
' time rather than at compile time.
Option Strict Off
Option Explicit On

Partial Public Class frmSetupIndicators
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets any method of this class attach to the control's events through a Handles
    ''' clause, and assigning a different control to the field moves those handlers from the old
    ''' instance to the new one.
    ''' </summary>
    Public WithEvents txtMARSIVOL As System.Windows.Forms.TextBox
    Public WithEvents _Label_80 As System.Windows.Forms.Label
    Public WithEvents _Label_79 As System.Windows.Forms.Label
    Public WithEvents txtOBVSignalPeriod As System.Windows.Forms.TextBox
    Public WithEvents txtMAOBVPeriod As System.Windows.Forms.TextBox
    Public WithEvents _Label_63 As System.Windows.Forms.Label
    Public WithEvents _Label_64 As System.Windows.Forms.Label
    Public WithEvents txtVolMa As System.Windows.Forms.TextBox
    Public WithEvents _Label_93 As System.Windows.Forms.Label
    ''' <summary>
    ''' TabPage and GroupBox fields are Friend, so only code in the same assembly can reach them,
    ''' while the Public text boxes, labels and button are open to any caller holding a reference to
    ''' the form.
    ''' </summary>
    Friend WithEvents TabPageLines As System.Windows.Forms.TabPage
    Public WithEvents txtLSQRPeriod As System.Windows.Forms.TextBox
    Public WithEvents _Label_87 As System.Windows.Forms.Label
    Public WithEvents txtCBLPeriods As System.Windows.Forms.TextBox
    Public WithEvents _Label_81 As System.Windows.Forms.Label
    Public WithEvents txtGannSwingBars As System.Windows.Forms.TextBox
    Public WithEvents lblGannSwingBars As System.Windows.Forms.Label
    Public WithEvents txtParallelLow As System.Windows.Forms.TextBox
    Public WithEvents txtParallelHigh As System.Windows.Forms.TextBox
    Public WithEvents _Label_6 As System.Windows.Forms.Label
    Public WithEvents _Label_5 As System.Windows.Forms.Label
    Friend WithEvents TabPageBoll As System.Windows.Forms.TabPage
    Public WithEvents txtBollStdDev As System.Windows.Forms.TextBox
    Public WithEvents txtBollPeriod As System.Windows.Forms.TextBox
    Public WithEvents _Label_62 As System.Windows.Forms.Label
    Public WithEvents _Label_61 As System.Windows.Forms.Label
    Friend WithEvents TabPageChaikin As System.Windows.Forms.TabPage
    Public WithEvents txtCMFOPeriod2 As System.Windows.Forms.TextBox
    Public WithEvents txtCMFOPeriod1 As System.Windows.Forms.TextBox
    Public WithEvents _Label_15 As System.Windows.Forms.Label
    Public WithEvents _Label_74 As System.Windows.Forms.Label
    Public WithEvents txtCHOADPeriod1 As System.Windows.Forms.TextBox
    Public WithEvents txtCHOADPeriod2 As System.Windows.Forms.TextBox
    Public WithEvents _Label_85 As System.Windows.Forms.Label
    Public WithEvents _Label_84 As System.Windows.Forms.Label
    Friend WithEvents TabPageElder As System.Windows.Forms.TabPage
    Public WithEvents txtFima2Period As System.Windows.Forms.TextBox
    Public WithEvents txtFima1Period As System.Windows.Forms.TextBox
    Public WithEvents txtElderRay As System.Windows.Forms.TextBox
    Public WithEvents _Label_82 As System.Windows.Forms.Label
    Public WithEvents _Label_83 As System.Windows.Forms.Label
    Public WithEvents _Label_86 As System.Windows.Forms.Label
    Friend WithEvents TabPageSAR As System.Windows.Forms.TabPage
    Public WithEvents txtSARMax As System.Windows.Forms.TextBox
    Public WithEvents txtSARStep As System.Windows.Forms.TextBox
    Public WithEvents _Label_90 As System.Windows.Forms.Label
    Public WithEvents _Label_91 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents FrameBands3 As System.Windows.Forms.GroupBox
    Friend WithEvents FrameBands2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtWMA1 to txtWMA3 are declared out of numeric order; declaration order has no effect on tab
    ''' order or placement, which come from each control's TabIndex and layout properties.
    ''' </summary>
    Public WithEvents txtWMA2 As System.Windows.Forms.TextBox
    Public WithEvents txtWMA3 As System.Windows.Forms.TextBox
    Public WithEvents txtWMA1 As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FrameWMA As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' cmdDefaultsVisible is the only Button declared here; a Click handler must name this field in
    ''' a Handles clause or be attached with AddHandler.
    ''' </summary>
    Public WithEvents cmdDefaultsVisible As System.Windows.Forms.Button

#Region "Event and Delegate Definitions"
    ''' <summary>
    ''' ApplyChanges has no subscribers until a caller attaches one with AddHandler or through a
    ''' WithEvents reference to the form; raising it with none attached does nothing, and each
    ''' handler must match the parameters of ApplyChangesEventHandler.
    ''' </summary>
    Public Event ApplyChanges As ApplyChangesEventHandler
#End Region

End Class
