Partial Class frmIntraday
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents fraDDE_STC As System.Windows.Forms.GroupBox
    Public WithEvents _txtDDETimeLink_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtDDEDateLink_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtDDEVolLink_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtDDECloseLink_0 As System.Windows.Forms.TextBox
    Public WithEvents DDEFrame As System.Windows.Forms.GroupBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents DDE As System.Windows.Forms.GroupBox
    Public WithEvents txtXLOpenCol As System.Windows.Forms.TextBox
    Public WithEvents txtXLLowCol As System.Windows.Forms.TextBox
    Public WithEvents txtXLHighCol As System.Windows.Forms.TextBox
    Public WithEvents cmbXLFiles As System.Windows.Forms.ComboBox
    Public WithEvents cmbXLSheets As System.Windows.Forms.ComboBox
    Public WithEvents cmdXLFilename As System.Windows.Forms.Button
    Public WithEvents txtXLTickerCol As System.Windows.Forms.TextBox
    Public WithEvents txtXLVolumeCol As System.Windows.Forms.TextBox
    Public WithEvents txtXLCloseCol As System.Windows.Forms.TextBox
    Public WithEvents txtXLTimeCol As System.Windows.Forms.TextBox
    Public WithEvents txtXLDateCol As System.Windows.Forms.TextBox
    Public WithEvents txtXLFirstDataRow As System.Windows.Forms.TextBox
    Public WithEvents txtXLDelay As System.Windows.Forms.TextBox
    Public WithEvents _Label14_2 As System.Windows.Forms.Label
    Public WithEvents _Label14_1 As System.Windows.Forms.Label
    Public WithEvents _Label14_0 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents _Label14_4 As System.Windows.Forms.Label
    Public WithEvents _Label14_3 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents _Label10_0 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Excel As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label10 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label14 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtDDECloseLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDDEDateLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDDETimeLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDDEVolLink As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region 
End Class
