Imports System.IO

Public Class LogTests
    <Fact>
    Public Sub ActionsReachTheFileUnlessLoggingIsOff()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString, "log.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        Dim Log As New clsLog
        ' The log goes to the temp file instead of the usual place, and CurrentLogFilename then
        ' reports that path.
        Log.OverrideLogFilename(FileName)
        Log.AddAction("first action")
        ' An exception is logged as its message followed by the calling class and method in square
        ' brackets.
        Log.AddAction(New InvalidOperationException("broken"), Reflection.MethodBase.GetCurrentMethod)
        Dim Text As String = File.ReadAllText(Log.CurrentLogFilename)
        Assert.Contains("first action", Text)
        Assert.Contains("broken [LogTests.ActionsReachTheFileUnlessLoggingIsOff]", Text)
        Assert.Contains("broken", Log.GetLatest)

        ' With NoLogging set, LogEvent writes nothing to the file.
        Log.NoLogging = True
        Log.LogEvent("hidden")
        Assert.DoesNotContain("hidden", File.ReadAllText(FileName))
        Directory.Delete(Path.GetDirectoryName(FileName), True)
    End Sub
End Class
