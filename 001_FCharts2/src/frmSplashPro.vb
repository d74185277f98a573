' Fills the splash form's license labels from one of two registration sources, then sizes the form
' to its background image and lays out the labels against its edges. FCVar.NewRegMode chooses the
' source. Any error during load is logged and skipped, so layout still runs when reading the
' details fails.
#Region "Imports"
Imports LibLorbetoWin.Globals
#End Region

Friend Class frmSplashPro
     
    
    Private Sub frmSplashPro_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' With Resume Next at L0, each failing statement is logged and execution continues with
        ' the one after it.
        On Error GoTo L0
        If FCVar.NewRegMode Then

            ReadNewRegDetails()
        Else

            ReadRegDetails()

        End If
        Me.Width = Me.BackgroundImage.Width
        Me.Height = Me.BackgroundImage.Height

        ' Labels stack upward from the bottom edge. For example, a form height of 300 and a label
        ' height of 13 put this label's top at 222 and the username label's top at 237.
        lblLicenseTo.Top = Me.Height - lblLicenseTo.Height * 6
        lblUsername.Top = lblLicenseTo.Top + lblLicenseTo.Height + 2
        lblAddr1.Top = lblUsername.Top + lblUsername.Height + 1
        lblAddr2.Top = lblAddr1.Top + lblAddr1.Height + 1
        lblPhone.Top = lblAddr2.Top + lblAddr2.Height + 1

        lblUsername.Left = 20
        lblAddr1.Left = 20
        lblAddr2.Left = 20
        lblPhone.Left = 20

        lblProgress.Top = lblPhone.Top
        ' Right-aligned with a 12-pixel margin, on the same row as the phone label.
        lblProgress.Left = Me.Width - (lblProgress.Width + 12)

        lblVersion.Top = 15
        lblVersion.Left = Me.Width - (lblVersion.Width + 12)
        lblVersion.Text = "Ver: " & LibLorbetoWin.App.App.Version
        lblCopyright.Top = lblVersion.Top
        lblCopyright.Left = 10
        lblCopyright.Text = "(c) 2001-" & Format(Now, "yyyy") & " Lorbeto Software"

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub



    Private Sub ReadRegDetails()

        Try
            lblLicenseTo.Text = "Licensed to:"
            lblUsername.Text = cRegFC.Username & " (" & cRegFC.Email & ")"
            lblAddr1.Text = cRegFC.Addr1
            lblAddr2.Text = cRegFC.Addr2 & " " & cRegFC.Addr3
            ' An empty phone number shows the country in its place.
            If cRegFC.Phone = "" Then
                lblPhone.Text = cRegFC.Country
            Else
                lblPhone.Text = cRegFC.Phone
            End If

        Catch ex As Exception
            ' The original exception is replaced, so the load handler logs only this message.
            Throw New Exception("Error reading registraton details")

        End Try

    End Sub
    Private Sub ReadNewRegDetails()

        Try
            lblLicenseTo.Text = "Licensed to:"
            lblUsername.Text = FCVar.RegName
            ' A trial license shows its expiry date, and a full license blanks both address lines.
            If cReg.IsTrial Then
                lblAddr1.Text = "TRIAL VERSION"
                lblAddr2.Text = "VALID UNTIL " & cReg.TrialExpires
            Else
                lblAddr1.Text = ""
                lblAddr2.Text = ""
            End If

        Catch ex As Exception
            Throw New Exception("Error reading registraton details")

        End Try

    End Sub

    Private Sub lblProgress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblProgress.Click

    End Sub
End Class
