Partial Class frmScanner
	Inherits System.Windows.Forms.Form

	Public WithEvents cmdUse1 As System.Windows.Forms.Button
	Public WithEvents cmdUse3 As System.Windows.Forms.Button
	Public WithEvents txtFormula0 As System.Windows.Forms.TextBox
	Public WithEvents _lblFormulaNumber_0 As System.Windows.Forms.Label
	Public WithEvents cmdPicker2 As System.Windows.Forms.Button
	Public WithEvents cmdUseSaved2 As System.Windows.Forms.Button
	Public WithEvents cmdUse2 As System.Windows.Forms.Button
	Public WithEvents txtFormula1 As System.Windows.Forms.TextBox
	Public WithEvents cmdUse4 As System.Windows.Forms.Button
	Public WithEvents _lblFormulaNumber_1 As System.Windows.Forms.Label
	Public WithEvents lblWait As System.Windows.Forms.Label
	Public WithEvents lblSell As System.Windows.Forms.Label
	Public WithEvents lblHold As System.Windows.Forms.Label
	Public WithEvents lblBuy As System.Windows.Forms.Label
	Public WithEvents lblWaitTitle As System.Windows.Forms.Label
	Public WithEvents lblHoldTitle As System.Windows.Forms.Label
	Public WithEvents lblSellTitle As System.Windows.Forms.Label
	Public WithEvents lblBuyTitle As System.Windows.Forms.Label
	Public WithEvents fraProgress As System.Windows.Forms.GroupBox
	Public WithEvents cmbFreq As System.Windows.Forms.ComboBox
	Public WithEvents txtLongestCode As System.Windows.Forms.TextBox
	Public WithEvents txtShortestCode As System.Windows.Forms.TextBox
	Public WithEvents lblScanPeriods As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents cmdRego As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents frameSE As System.Windows.Forms.GroupBox
	Public WithEvents lblNotify As System.Windows.Forms.Label
	Public WithEvents lblStatus As System.Windows.Forms.Label
End Class
