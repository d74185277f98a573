''' <summary>
''' Opens a page of the program's help, kept as HTML files in the Help folder beside the program,
''' in the system's browser.
''' </summary>
Public Class clsHelp

    ''' <summary>
    ''' Topic is a page name such as "Index.html", or a bare topic such as "Settings" (".html" is
    ''' added). With no topic the contents page is shown.
    ''' </summary>
    Public Sub ShowHelp(Optional Topic As String = "")
        If Topic Is Nothing OrElse Topic = "" OrElse Topic.ToLower = "html" Then Topic = "Index.html"
        If IO.Path.GetExtension(Topic) = "" Then Topic &= ".html"
        Dim Page As String = IO.Path.Combine(IO.Path.Combine(Application.StartupPath, "Help"), Topic)
        If Not IO.File.Exists(Page) Then
            cLog.AddAction("Help page not found: " & Page)
            MsgBox("The help page '" & Topic & "' is not installed." & vbCrLf & "(Looked for " & Page & ")", MsgBoxStyle.Information, "Help")
            Exit Sub
        End If
        cWWW.WebSiteVisit(New Uri(Page).AbsoluteUri)
    End Sub

End Class
