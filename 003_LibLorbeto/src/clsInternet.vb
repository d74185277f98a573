Imports System.IO
Imports System.Net

Public Enum InternetState
    Idle = 0
    Connecting
    Downloading
    Finished
    Cancelled
    Failed
End Enum

''' <summary>
''' Downloads over HTTP. Progress is raised while the data arrives, on the caller's thread, so a
''' handler that lets the form process its events can call Cancel to stop the transfer.
''' </summary>
Public Class clsInternet
    Public Event Progress(ByVal Message As String, ByVal State As InternetState)

    Private CancelRequested As Boolean

    Public Sub Cancel()
        CancelRequested = True
    End Sub

    ''' <summary>Saves the resource at URL as FileName; False (and no file) when it fails or is cancelled.</summary>
    Public Function DownloadFile(URL As String, FileName As String) As Boolean
        Dim Ok As Boolean
        Using fs As New FileStream(FileName, FileMode.Create)
            Ok = Fetch(URL, fs) IsNot Nothing
        End Using
        If Not Ok Then File.Delete(FileName)
        Return Ok
    End Function

    ''' <summary>The resource at URL as text; "" when it fails or is cancelled.</summary>
    Public Function DownloadToString(URL As String) As String
        Using ms As New MemoryStream
            Dim Charset As String = Fetch(URL, ms)
            If Charset Is Nothing Then Return ""
            Dim Enc As Text.Encoding = Text.Encoding.UTF8
            Try
                If Charset <> "" Then Enc = Text.Encoding.GetEncoding(Charset)
            Catch ex As ArgumentException
            End Try
            Return Enc.GetString(ms.ToArray)
        End Using
    End Function

    ' Copies the response into Target. Returns the response's character set ("" if none given),
    ' or Nothing on failure or cancel.
    Private Function Fetch(URL As String, Target As Stream) As String
        CancelRequested = False
        Try
            RaiseEvent Progress("Connecting to " & URL, InternetState.Connecting)
            Dim Request As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)
            Using Response As HttpWebResponse = CType(Request.GetResponse(), HttpWebResponse)
                Using Source As Stream = Response.GetResponseStream()
                    Dim Buffer(65535) As Byte
                    Dim Total As Long = 0
                    Dim n As Integer = Source.Read(Buffer, 0, Buffer.Length)
                    While n > 0
                        Target.Write(Buffer, 0, n)
                        Total += n
                        RaiseEvent Progress("Downloaded " & Format(Total / 1024, "0") & " KB", InternetState.Downloading)
                        If CancelRequested Then
                            RaiseEvent Progress("Download cancelled", InternetState.Cancelled)
                            Return Nothing
                        End If
                        n = Source.Read(Buffer, 0, Buffer.Length)
                    End While
                End Using
                RaiseEvent Progress("Download complete", InternetState.Finished)
                Return Response.CharacterSet
            End Using
        Catch ex As Exception
            RaiseEvent Progress("Download failed: " & ex.Message, InternetState.Failed)
            Return Nothing
        End Try
    End Function
End Class
