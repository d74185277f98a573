' Edits up to five manual fund download addresses and whether each one is enabled, and saves them
' as settings. Load puts five designer text boxes and check boxes into paired arrays and fills the
' first two addresses with defaults when unset. OK writes each pair back under numbered keys and
' sets ClickedOK, while Cancel only hides the form. OK relies on the arrays that Load builds.
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmUrls
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only OK sets this to true, and nothing here resets it to false.
    ''' </summary>
    Public ClickedOK As Boolean

    Public txtFundURL As TextBox()
    Public chkDoThisOne As CheckBox()
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Call cDelay.DoEvents()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ClickedOK = True
        Try
            Dim i As Integer
            For i = 0 To txtFundURL.Length - 1
                ' Keys are 1-based, so index 0 is saved as ManualFundURL1 and index 4 as
                ' ManualFundURL5.
                cSettings.sSet("ManualFundURL" & i + 1, txtFundURL(i).Text)
                ' The check state uses the same key with a "Checked" suffix, which Load reads
                ' back.
                cSettings.sSet("ManualFundURL" & i + 1 & "Checked", chkDoThisOne(i).Checked)
            Next i
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Me.Hide()
        Call cDelay.DoEvents()
    End Sub

    Private Sub frmUrls_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
            txtFundURL = New TextBox() {_txtFundURL_0, _txtFundURL_1, _txtFundURL_2, _txtFundURL_3, _txtFundURL_4}
            chkDoThisOne = New CheckBox() {_chkDoThisOne_0, _chkDoThisOne_1, _chkDoThisOne_2, _chkDoThisOne_3, _chkDoThisOne_4}
            txtFundURL(0).Text = cSettings.sGet("ManualFundURL1", "http://www.australian-economy.com/stocktable1.csv")
            txtFundURL(1).Text = cSettings.sGet("ManualFundURL2", "http://www.asx.com.au/asx/research/ASXListedCompanies.csv")

            Dim i As Integer
            ' Entries three to five have no default and start blank.
            For i = 2 To txtFundURL.Length - 1
                txtFundURL(i).Text = cSettings.sGet("ManualFundURL" & i + 1, "")
            Next
            For i = 0 To txtFundURL.Length - 1
                ' A blank address always leaves its box unchecked. Otherwise the stored flag is
                ' used, and it defaults to checked.
                If txtFundURL(i).Text = "" Then
                    chkDoThisOne(i).Checked = False
                Else
                    chkDoThisOne(i).Checked = cSettings.sGet("ManualFundURL" & i + 1 & "Checked", True)
                End If
            Next i


        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
	End Sub

End Class
