Imports LibLorbeto.Strings
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin.App

Friend Class frmSplashSE

    Private Sub frmSplashSE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo cmdProceed_Click_Error

        Width = BackgroundImage.Width
        Height = BackgroundImage.Height

        lblLicenseTo.text = "Freeware version with FCSE2 engine"

        lblLicenseTo.left = 16
        ' The labels below stack down from this one, so with a form 300 high and labels 20 high
        ' this label sits at 228 and the three address labels at 248, 268 and 288.
        lblLicenseTo.top = Height - (lblLicenseTo.Height * 3.6)
        lblAddr1.top = lblLicenseTo.top + lblLicenseTo.Height
        lblAddr2.top = lblAddr1.top + lblAddr1.Height
        lblAddr3.top = lblAddr2.top + lblAddr2.Height
        lblAddr1.left = 12
        lblAddr2.left = 12
        lblAddr3.left = 12
        lblAddr1.visible = True
        lblAddr2.visible = True
        lblAddr3.visible = True

        ' The progress label shares the last address row and is right-aligned 12 in from the
        ' form's right edge.
        lblProgress.top = lblAddr3.top
        lblProgress.left = Width - (lblProgress.Width + 12)

        lblVersion.top = 16
        lblVersion.left = Width - lblVersion.Width - 16

        lblVersion.text = "Ver: " & App.Version

        lblCopyright.top = lblVersion.top
        lblCopyright.left = 16
        lblCopyright.text = "(c) 2001-" & Format(Now.Date, "yyyy") & " Bluewater Studio"


        ' This runs after the layout, so its blank and bold text replaces the licence text set
        ' above.
        ShowSEDetails()

        Exit Sub

cmdProceed_Click_Error:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Sub ShowSEDetails()
        On Error GoTo ShowSEDetails_Error

        lblLicenseTo.text = ""
        lblAddr1.text = ""

        lblAddr2.text = "FCharts SE is free to download and use"
        lblAddr3.text = "FCharts Pro is the commercial version"
        lblAddr2.Font = New System.Drawing.Font(lblAddr2.Font, System.Drawing.FontStyle.Bold)
        lblAddr3.Font = New System.Drawing.Font(lblAddr3.Font, System.Drawing.FontStyle.Bold)

        ' Pumps pending messages so the new text and fonts are drawn before startup goes on.
        cDelay.DoEvents()

        Exit Sub

ShowSEDetails_Error:

        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

End Class
