''' <summary>
''' Opens web pages in the system's browser, and builds the links of the maker's web site. The
''' site's address is kept in the setting WebSiteBaseURL, so it can be pointed elsewhere.
''' </summary>
Public Class clsWWW

    Private Const DEFAULT_BASE_URL As String = "http://127.0.0.1/"

    Public Sub WebSiteVisit(URL As String)
        Try
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", """" & URL & """")
            Else
                Process.Start(URL)
            End If
        Catch ex As Exception
            cLog.AddAction("Could not open " & URL & ": " & ex.Message, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a page of the maker's web site.
    ''' </summary>
    Public Sub VisitLorbetoCom(Page As String)
        WebSiteVisit(BaseURL() & Page)
    End Sub

    ''' <summary>
    ''' The file on the web site that holds the latest version number of the program.
    ''' </summary>
    Public Function GenVersionLink(ProgName As String, Beta As Boolean) As String
        Return BaseURL() & ProgName & If(Beta, "Beta", "") & "_Version.txt"
    End Function

    ''' <summary>
    ''' The web page that tells what the latest version brings.
    ''' </summary>
    Public Function GenDetailsLink(ProgName As String, Beta As Boolean) As String
        Return BaseURL() & ProgName & If(Beta, "Beta", "") & "_Version.html"
    End Function

    Private Function BaseURL() As String
        Dim URL As String = cSettings.sGet("WebSiteBaseURL", DEFAULT_BASE_URL)
        If Not URL.EndsWith("/") Then URL &= "/"
        Return URL
    End Function

End Class
