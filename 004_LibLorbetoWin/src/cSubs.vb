''' <summary>
''' Mouse pointer and environment helpers.
''' </summary>
Public Module cSubs

    Public Sub NormalMouse()
        Application.UseWaitCursor = False
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The wait pointer over every form until NormalMouse.
    ''' </summary>
    Public Sub BusyMouse()
        Application.UseWaitCursor = True
        Cursor.Current = Cursors.WaitCursor
    End Sub

    ''' <summary>
    ''' Busy in the background: the program can still be used.
    ''' </summary>
    Public Sub BusyBGmouse()
        Cursor.Current = Cursors.AppStarting
    End Sub

    Public Sub BackgroundMouse()
        Cursor.Current = Cursors.AppStarting
    End Sub

    ''' <summary>
    ''' True only while a debugger is attached.
    ''' </summary>
    Public Function InIDE() As Boolean
        Return Debugger.IsAttached
    End Function

    ''' <summary>
    ''' The folder separator of this system.
    ''' </summary>
    Public Function SepChar() As String
        Return IO.Path.DirectorySeparatorChar
    End Function

End Module
