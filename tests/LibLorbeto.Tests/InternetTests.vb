Imports System.IO
Imports System.Net

Public Class InternetTests
    <Fact>
    Public Sub DownloadsFromALocalServerWithProgress()
        ' A random port between 20000 and 60000 makes a clash with another listener on the machine
        ' less likely.
        Dim Port As Integer = New Random().Next(20000, 60000)
        Dim Prefix As String = "http://127.0.0.1:" & Port & "/"
        Dim Body As String = New String("x"c, 200000)
        Using Listener As New HttpListener
            Listener.Prefixes.Add(Prefix)
            Listener.Start()
            ' The server answers exactly three requests, one for each call below; a fourth call
            ' would hang, and a missing one leaves GetContext waiting until Server.Wait gives up
            ' after 5 seconds.
            Dim Server = Threading.Tasks.Task.Run(
                Sub()
                    For i As Integer = 1 To 3
                        Dim ctx As HttpListenerContext = Listener.GetContext()
                        If ctx.Request.Url.AbsolutePath = "/missing" Then
                            ctx.Response.StatusCode = 404
                        Else
                            Dim b() As Byte = Text.Encoding.UTF8.GetBytes(Body)
                            ctx.Response.ContentType = "text/plain; charset=utf-8"
                            ctx.Response.OutputStream.Write(b, 0, b.Length)
                        End If
                        ctx.Response.Close()
                    Next
                End Sub)

            Dim Net As New clsInternet
            Dim States As New List(Of InternetState)
            ' Every progress state is kept in order, so the first and last ones can be checked.
            AddHandler Net.Progress, Sub(Message, State) States.Add(State)

            Assert.Equal(Body, Net.DownloadToString(Prefix & "prices.csv"))
            Assert.Equal(InternetState.Connecting, States.First)
            Assert.Contains(InternetState.Downloading, States)
            Assert.Equal(InternetState.Finished, States.Last)

            Dim FileName As String = Path.GetTempFileName()
            Assert.True(Net.DownloadFile(Prefix & "prices.csv", FileName))
            Assert.Equal(Body, File.ReadAllText(FileName))

            ' A 404 makes DownloadFile return False and delete the target, even though
            ' GetTempFileName had already created it, and the last state it reports is Failed.
            Assert.False(Net.DownloadFile(Prefix & "missing", FileName))
            Assert.False(File.Exists(FileName))
            Assert.Equal(InternetState.Failed, States.Last)
            Server.Wait(5000)
        End Using
    End Sub
End Class
