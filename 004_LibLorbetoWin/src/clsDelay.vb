''' <summary>
''' Lets the user interface catch up during long jobs, and waits without freezing it.
''' </summary>
Public Class clsDelay

    ' RegularDoEvents lets events through at most this often.
    Private Const REGULAR_MS As Integer = 100
    Private LastDoEvents As New Stopwatch

    Public Sub New()
        LastDoEvents.Start()
    End Sub

    Public Function DoEvents() As Object
        Application.DoEvents()
        LastDoEvents.Restart()
        Return Nothing
    End Function

    ''' <summary>
    ''' For tight loops: lets events through only when some time has passed since the last time.
    ''' </summary>
    Public Sub RegularDoEvents()
        If LastDoEvents.ElapsedMilliseconds >= REGULAR_MS Then DoEvents()
    End Sub

    Public Sub DoEventsForced()
        DoEvents()
    End Sub

    ''' <summary>
    ''' Waits the given number of seconds while the user interface stays live.
    ''' </summary>
    Public Sub Delay(Seconds As Integer)
        Sleep(Seconds * 1000)
    End Sub

    ''' <summary>
    ''' Waits the given number of milliseconds while the user interface stays live.
    ''' </summary>
    Public Sub Sleep(Milliseconds As Integer)
        Dim W As Stopwatch = Stopwatch.StartNew()
        Do While W.ElapsedMilliseconds < Milliseconds
            DoEvents()
            Threading.Thread.Sleep(Math.Min(20, Math.Max(1, Milliseconds - CInt(W.ElapsedMilliseconds))))
        Loop
    End Sub

End Class
