Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' Help > Register: takes the user's name and serial number into the database settings
''' (cSettings RegName and RegSer). The caller copies them to the program settings and runs
''' CheckReg, which decides whether they are valid.
''' </summary>
Public Class frmReg

	Public Sub New(ByVal RegShortCode As String, ByVal ProgName As String)
		MyBase.New()
		InitializeComponent()
		Me.Text = "Register " & ProgName & " (" & RegShortCode & ")"
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		If Trim(txtName.Text) = "" Or Trim(txtSerial.Text) = "" Then
			MsgBox("Please enter both your name and your serial number.")
			Exit Sub
		End If
		cSettings.sSet("RegName", Trim(txtName.Text))
		cSettings.sSet("RegSer", Trim(txtSerial.Text))
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
	End Sub

End Class
