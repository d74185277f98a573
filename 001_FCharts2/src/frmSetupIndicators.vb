' Declares the controls of a Windows Forms dialog for indicator settings: text boxes and labels
' for periods and smoothing values, colour and line-style pickers, and OK, Apply, Exit and
' Defaults buttons. The constructor builds the controls, and Dispose releases the components
' container before the base form cleans up.
Imports CustomControls
Imports LSJ


Partial Public Class frmSetupIndicators
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' VB array bounds are upper limits, so each array holds twelve slots, indexed 0 to 11, all
    ''' Nothing until filled.
    ''' </summary>
    Private txtMMA(11) As TextBox
    Private lblMMA(11) As Label

    ''' <summary>
    ''' InitializeComponent must run first so the control fields exist before any other code touches
    ''' them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        InitializeComponent()
    End Sub

#Region "Windows Form Designer generated code"
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			' The container can be Nothing when no designer component needed one, so it is checked
			' before disposal.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base call runs on both paths so the form's own resources are released either way.
		MyBase.Dispose(Disposing)
	End Sub
	''' <summary>
	''' WithEvents lets Handles clauses bind event handlers to these fields.
	''' </summary>
	Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents txtMMA0 As TextBox
    Public WithEvents lblMMA0 As Label
    Public WithEvents _Frame_4 As Panel
    Public WithEvents _Picture1_0 As PictureBox
    Public WithEvents cmdRego As Button
    Public WithEvents Label3 As Label
    Public WithEvents _Frame_10 As Panel
    Public WithEvents txtMom3 As TextBox
    Public WithEvents txtMom2 As TextBox
    Public WithEvents txtMom1 As TextBox
    Public WithEvents _Label_4 As Label
    Public WithEvents _Label_3 As Label
    Public WithEvents _Label_7 As Label
    Public WithEvents picLineStyle As PictureBox
    Public WithEvents cmbColours As ComboBox
    Public WithEvents PicColour As PictureBox
    Public WithEvents Label2 As Label
    Public WithEvents _Frame_5 As Panel
    Public WithEvents cmdDefaults As Button
    Public WithEvents txtPCRPeriod As TextBox
    Public WithEvents _Label_92 As Label
    Public WithEvents cmdExit As Button
    Public WithEvents cmdApply As Button
    Public WithEvents cmdOK As Button
    Public WithEvents txtCCISMAPeriod2 As TextBox
    Public WithEvents txtCCISMAPeriod1 As TextBox
    Public WithEvents txtCCIPeriod1 As TextBox
    Public WithEvents txtCCIPeriod2 As TextBox
    Public WithEvents _Label_14 As Label
    Public WithEvents _Label_58 As Label
    Public WithEvents _Label_60 As Label
    Public WithEvents _Label_59 As Label
    Public WithEvents txtStochasticPeriod As TextBox
    Public WithEvents txtStoSmoothing As TextBox
    Public WithEvents txtStoSlowSmoothing As TextBox
    Public WithEvents _Label_78 As Label
    Public WithEvents _Label_77 As Label
    Public WithEvents _Label_76 As Label
#End Region

End Class
