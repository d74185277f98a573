''' <summary>
''' Plays sound files.
''' </summary>
Public Class clsSounds

    ' Kept while the sound plays on in the background.
    Private Player As Media.SoundPlayer

    Public Sub PlayWav(WavFile As String)
        Try
            Player = New Media.SoundPlayer(WavFile)
            Player.Play()
        Catch ex As Exception
            cLog.AddAction("Could not play " & WavFile & ": " & ex.Message, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

End Class
