' Lets the user edit three stored URL settings (fundamentals, Yahoo single, announcements) through
' the cSettings store. Load fills the text boxes from settings, OK saves and hides, and Cancel
' hides without saving. When Registered is false, the fundamentals and announcement fields are
' hidden on load and skipped on save.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmSetupOtherURLS
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The "@@@" marker is stored as typed, because this form does no substitution on it.
    ''' </summary>
    Private Const DefaultAnnounceURL As String = "http://www.google.com/finance/company_news?q=ASX:@@@"
    Dim cmdDefault() As Button

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Hide()
        cDelay.DoEvents()
	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		SaveNewSettings()
		Me.Hide()
        cDelay.DoEvents()

	End Sub

	Private Sub frmSetupOtherURLS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Builds a three-slot array over the designer buttons, with index 0 for fundamentals, 1
        ' for Yahoo single and 2 for announcements.
        ReDim Me.cmdDefault(2)
        Me.cmdDefault(0) = Me._cmdDefault_0
        Me.cmdDefault(1) = Me._cmdDefault_1
        Me.cmdDefault(2) = Me._cmdDefault_2


        If Not Registered Then
            fraURLFundamental.Visible = False
            fraAnnounce.Visible = False
            cmdDefault(0).Visible = False
            cmdDefault(2).Visible = False
            Label1.Visible = False
        End If

        txtFundURL.Text = cSettings.sGet("FundamentalsURL", "")
        txtYahooSingle.Text = cSettings.sGet("YHSingleURL", "")
		txtAnnounceURL.Text = cSettings.sGet("AnnounceURL", DefaultAnnounceURL)
		
	End Sub
	Private Sub SaveNewSettings()
		
        ' Skipping these keys while unregistered keeps their earlier stored values, because their
        ' fields were hidden on load.
        If Registered Then
            cSettings.sSet("FundamentalsURL", txtFundURL.Text)
            cSettings.sSet("AnnounceURL", txtAnnounceURL.Text)
        End If

        cSettings.sSet("YHSingleURL", txtYahooSingle.Text)

	End Sub

	Private Sub _cmdDefault_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdDefault_0.Click
		txtFundURL.Text = ""
	End Sub

	Private Sub _cmdDefault_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdDefault_1.Click
		txtYahooSingle.Text = ""
	End Sub

	Private Sub _cmdDefault_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmdDefault_2.Click
		' Unlike the other two reset buttons, which clear their box, this one restores the
		' built-in announcement URL.
		txtAnnounceURL.Text = DefaultAnnounceURL
	End Sub
End Class
