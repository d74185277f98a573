Partial Class frmCompanyDetails
    Inherits System.Windows.Forms.Form

    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents lblExpiryDate As System.Windows.Forms.Label
    Public WithEvents _Frame_2 As System.Windows.Forms.Panel
    Public WithEvents txtComments As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents chkAutoCopyToHoldings As System.Windows.Forms.CheckBox
    Public WithEvents txtCGVI As System.Windows.Forms.TextBox
    Public WithEvents txtEPSGrowth As System.Windows.Forms.TextBox
    Public WithEvents txtPE As System.Windows.Forms.TextBox
    Public WithEvents txtDiv0 As System.Windows.Forms.TextBox
    Public WithEvents txtDebtEquity As System.Windows.Forms.TextBox
    Public WithEvents txtDiv1 As System.Windows.Forms.TextBox
    Public WithEvents txtIssuedShares As System.Windows.Forms.TextBox
    Public WithEvents txtLastNTA As System.Windows.Forms.TextBox
    Public WithEvents txtYld As System.Windows.Forms.TextBox
    Public WithEvents TxtEarn As System.Windows.Forms.TextBox
    Public WithEvents txtNTA As System.Windows.Forms.TextBox
    Public WithEvents txtROE As System.Windows.Forms.TextBox
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents lblEPSGrowth As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents _Label7_0 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents _Label7_1 As System.Windows.Forms.Label
    Public WithEvents _Label19_1 As System.Windows.Forms.Label
    Public WithEvents lblExDivDate1 As System.Windows.Forms.Label
    Public WithEvents lblExDivDate0 As System.Windows.Forms.Label
    Public WithEvents lblMarketCap As System.Windows.Forms.Label
    Public WithEvents lblIssuedShares As System.Windows.Forms.Label
    Public WithEvents lblMarketCapLab As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents _Label19_0 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents lblROE As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtSector As System.Windows.Forms.TextBox
    Public WithEvents lblMarketSector As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents cmdCompanyAnnounce As System.Windows.Forms.Button
    Public WithEvents lblCode As System.Windows.Forms.Label
End Class
