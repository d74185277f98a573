Imports System.IO
Imports System.Reflection

''' <summary>
''' The program's text log: each action is added to the log file as a timestamped line, and the
''' last few are kept for error reports. NoLogging stops all writing to the file.
''' </summary>
Public Class clsLog
    Public NoLogging As Boolean

    Private LogFile As String = Path.Combine(Path.GetTempPath(), "LibLorbeto_log.txt")
    Private Latest As New Queue(Of String)
    Private Const LATEST_COUNT As Integer = 20

    '-----------------------------------------------------------------
    ''' <summary>Logs a message, or an exception (its message) with the method it happened in.</summary>
    Public Sub AddAction(Message As Object, Optional Method As MethodBase = Nothing)
        Add(Describe(Message, Method))
    End Sub

    Public Sub Add(Message As String)
        SyncLock Latest
            Latest.Enqueue(Message)
            If Latest.Count > LATEST_COUNT Then Latest.Dequeue()
            Write(Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & Message & vbCrLf)
        End SyncLock
    End Sub

    Public Sub AddDebug(Message As String, Optional Method As MethodBase = Nothing)
        Add("DEBUG " & Describe(Message, Method))
    End Sub

    Public Sub AddError(Message As String, Optional Method As MethodBase = Nothing)
        Add("ERROR " & Describe(Message, Method))
    End Sub

    '-----------------------------------------------------------------
    ''' <summary>Logs an error (Exception, ErrObject or text); shows it in a message box only when ShowMessage is True.</summary>
    Public Sub ShowMinorError(Err As Object, Optional Method As MethodBase = Nothing, Optional ShowMessage As Boolean = True)
        AddError(Describe(Err, Nothing), Method)
        If ShowMessage Then MessageBox.Show(Describe(Err, Method), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    '-----------------------------------------------------------------
    Public Function CurrentLogFilename() As String
        Return LogFile
    End Function

    Public Sub OverrideLogFilename(FileName As String)
        LogFile = FileName
    End Sub

    ''' <summary>The most recent messages, one a line, for error reports.</summary>
    Public Function GetLatest() As String
        SyncLock Latest
            Return vbCrLf & String.Join(vbCrLf, Latest.ToArray())
        End SyncLock
    End Function

    ''' <summary>A marked event; Flag adds a separator line before it.</summary>
    Public Sub LogEvent(Message As String, Optional Flag As Boolean = False)
        If Flag Then Add(New String("-"c, 60))
        Add("EVENT " & Message)
    End Sub

    ''' <summary>Adds Text as it is to the end of the log file (a blank line, for example).</summary>
    Public Sub WriteActionsToLog(Text As String)
        SyncLock Latest
            Write(Text)
        End SyncLock
    End Sub

    '-----------------------------------------------------------------
    Private Sub Write(Text As String)
        If NoLogging Then Exit Sub
        Try
            File.AppendAllText(LogFile, Text)
        Catch ex As Exception
            ' A log that cannot be written must not stop the program.
        End Try
    End Sub

    Private Function Describe(Message As Object, Method As MethodBase) As String
        Dim s As String
        If TypeOf Message Is Exception Then
            s = CType(Message, Exception).Message
        ElseIf TypeOf Message Is ErrObject Then
            s = "Error " & CType(Message, ErrObject).Number & ": " & CType(Message, ErrObject).Description
        Else
            s = CStr(Message)
        End If
        If Method IsNot Nothing Then
            Dim TypeName As String = ""
            If Method.DeclaringType IsNot Nothing Then TypeName = Method.DeclaringType.Name & "."
            s = s & " [" & TypeName & Method.Name & "]"
        End If
        Return s
    End Function
End Class
