' The form's buy-registration button passes the product order page to cWWW.WebSiteVisit from the
' imported globals module.
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmAboutPro

    Private Sub cmdBuyReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuyReg.Click
        cWWW.WebSiteVisit("http://www.vendor.example/PROOrder.html")
    End Sub
    Private Sub cmdTrialVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cWWW.WebSiteVisit("http://www.vendor.example/PROOrder.html")
    End Sub

    Private Sub cmdMailOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
End Class
