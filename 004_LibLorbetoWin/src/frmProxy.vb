''' <summary>
''' The proxy server for internet access. The settings are kept in cSettings and put in force
''' for every web request of the program on OK.
''' </summary>
Public Class frmProxy

    Private Sub frmProxy_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        chkUseProxy.Checked = cSettings.sGet("ProxyUse", False)
        txtAddress.Text = cSettings.sGet("ProxyAddress", "")
        txtPort.Text = cSettings.sGet("ProxyPort", 8080).ToString
        txtUser.Text = cSettings.sGet("ProxyUser", "")
        txtPassword.Text = cSettings.sGet("ProxyPassword", "")
        ' Runs after every field is filled, because setting Checked above raises CheckedChanged
        ' only when the stored value differs from the form's default.
        EnableFields()
    End Sub

    Private Sub chkUseProxy_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseProxy.CheckedChanged
        EnableFields()
    End Sub

    Private Sub EnableFields()
        For Each C As Control In New Control() {txtAddress, txtPort, txtUser, txtPassword}
            C.Enabled = chkUseProxy.Checked
        Next
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' Checked only while the proxy is on: a blank address or a port such as "abc" keeps the
        ' dialog open with nothing saved.
        If chkUseProxy.Checked And (txtAddress.Text.Trim = "" Or Not IsNumeric(txtPort.Text)) Then
            MsgBox("Please enter the proxy's address and port number.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        cSettings.sSet("ProxyUse", chkUseProxy.Checked)
        cSettings.sSet("ProxyAddress", txtAddress.Text.Trim)
        ' With the proxy off, a port that isn't a number isn't stored, so the stored port stays as
        ' it was.
        If IsNumeric(txtPort.Text) Then cSettings.sSet("ProxyPort", CInt(txtPort.Text))
        cSettings.sSet("ProxyUser", txtUser.Text)
        cSettings.sSet("ProxyPassword", txtPassword.Text)
        ' Runs after the settings are stored, since ApplyProxy reads them back from cSettings
        ' rather than from the fields.
        ApplyProxy()
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Puts the stored proxy settings in force for the program's web requests.
    ''' </summary>
    Private Shared Sub ApplyProxy()
        If Not cSettings.sGet("ProxyUse", False) Then
            ' With the proxy off, web requests go back to the system's proxy settings.
            Net.WebRequest.DefaultWebProxy = Net.WebRequest.GetSystemWebProxy()
            Exit Sub
        End If
        Dim P As New Net.WebProxy(cSettings.sGet("ProxyAddress", ""), cSettings.sGet("ProxyPort", 8080))
        ' Credentials are set only when a user name is stored.
        If cSettings.sGet("ProxyUser", "") <> "" Then
            P.Credentials = New Net.NetworkCredential(cSettings.sGet("ProxyUser", ""), cSettings.sGet("ProxyPassword", ""))
        End If
        Net.WebRequest.DefaultWebProxy = P
    End Sub

End Class
