Imports System.Net

Public Class UpdaterTests

    ' Serves VersionFile to every request on 127.0.0.1 until disposed.
    Private Class VersionServer
        Implements IDisposable
        Public ReadOnly URL As String
        Private Listener As New HttpListener

        Public Sub New(VersionFile As String)
            ' Random.Next excludes its upper bound, so the port falls between 20000 and 59999; the
            ' URL ends in a slash because HttpListener prefixes must.
            URL = "http://127.0.0.1:" & New Random().Next(20000, 60000) & "/"
            Listener.Prefixes.Add(URL)
            Listener.Start()
            ' Serving runs on a background task so the constructor returns at once; each pass
            ' answers one request with the same body, and the exception GetContext raises after
            ' the listener closes ends the loop quietly.
            Threading.Tasks.Task.Run(
                Sub()
                    Try
                        Do
                            Dim ctx As HttpListenerContext = Listener.GetContext()
                            Dim b() As Byte = Text.Encoding.UTF8.GetBytes(VersionFile)
                            ctx.Response.OutputStream.Write(b, 0, b.Length)
                            ctx.Response.Close()
                        Loop
                    Catch ex As Exception
                    End Try
                End Sub)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Once closed, the port no longer accepts connections, which the unreachable-server
            ' test relies on.
            Listener.Close()
        End Sub
    End Class

    ' Runs a quiet check against URL and returns the versions announced and the status message.
    Private Function Check(URL As String, CurrentVersion As String, ByRef StatusMessage As String) As List(Of String)
        Dim Announced As New List(Of String)
        Dim Msg As String = ""
        Using U As New frmUpdater(IO.Path.Combine(IO.Path.GetTempPath(), "UpdaterTests.ini"), False)
            AddHandler U.NewVersionAvailable, Sub(V) Announced.Add(V)
            AddHandler U.Status, Sub(M) Msg = M
            U.CheckForUpdate(True, URL & "FCharts2_Version.txt", URL & "FCharts2_Version.html", "FCharts2Upd.exe",
                             IO.Path.GetTempPath(), CurrentVersion, "FCharts2")
        End Using
        StatusMessage = Msg
        Return Announced
    End Function

    <Fact>
    Public Sub ANewerVersionOnTheServerIsAnnouncedAndTheSameOneIsNot()
        Dim Msg As String = ""
        Using Server As New VersionServer("2.5.0.0" & vbCrLf)
            Assert.Equal({"FCharts2 2.5.0.0"}, Check(Server.URL, "2.4.9.0", Msg))
            ' This second call overwrites Msg, so the status checked next comes from the
            ' equal-version case.
            Assert.Empty(Check(Server.URL, "2.5.0.0", Msg))
            Assert.Contains("latest version", Msg)
        End Using
    End Sub

    <Fact>
    Public Sub AnUnreachableServerIsReportedThroughStatus()
        Dim Msg As String = ""
        Dim URL As String
        ' Starting and disposing a server gives a URL on which nothing is listening any more.
        Using Server As New VersionServer("")
            URL = Server.URL
        End Using
        Assert.Empty(Check(URL, "2.4.9.0", Msg))
        Assert.Contains("Could not reach", Msg)
    End Sub

End Class
