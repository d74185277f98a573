Imports System.IO
Imports LibLorbeto.SJFile

' The tests run one at a time: under MONO_IOMAP=all, Mono's path mapping crashes now and then
' when several threads use the file system at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FileTests
    <Fact>
    Public Sub PathPartsWithEitherSeparator()
        Dim f As New clsFile
        ' Both kinds of separator split a path, so a Windows path and a Unix path give the same
        ' parts.
        Assert.Equal("C:\Data\Prices", f.PathOnly("C:\Data\Prices\BHP.fcp"))
        Assert.Equal("BHP.fcp", f.FileOnly("/data/prices/BHP.fcp"))
        Assert.Equal("fcp", f.ExtOnly("C:\Data\BHP.fcp"))
        ' A dot inside a folder name is no extension: only a dot after the last separator counts,
        ' so ExtOnly gives "" and FileWithoutExt returns the path unchanged.
        Assert.Equal("", f.ExtOnly("C:\Data.old\BHP"))
        Assert.Equal("C:\Data.old\BHP", f.FileWithoutExt("C:\Data.old\BHP"))
        Assert.Equal("BHP", f.Fileroot("/d/BHP.txt"))
        ' The trailing separator is passed over, so the folder removed is Prices and not an empty
        ' last name.
        Assert.Equal("C:\FCharts", f.RemoveLastFolder("C:\FCharts\Prices\"))
        Assert.Equal("ab", f.StripBadFileChar("a:*?b"))
        Assert.Equal("", f.PathOnly(Nothing))            ' a path not yet set reads as ""
    End Sub

    <Fact>
    Public Sub FillFilesMatchesPatternsWithoutCaseAndRecursedReportsFolders()
        Dim Root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Directory.CreateDirectory(Path.Combine(Root, "Sub"))
        File.WriteAllText(Path.Combine(Root, "a.TXT"), "")
        File.WriteAllText(Path.Combine(Root, "b.csv"), "")
        File.WriteAllText(Path.Combine(Root, "c.dat"), "")
        File.WriteAllText(Path.Combine(Root, "Sub", "d.txt"), "")
        Dim f As New clsFile
        Dim Files As New clsCollection(Of String)
        ' Patterns are split on ";" and matched in any letter case, so *.txt finds a.TXT and
        ' neither pattern finds c.dat; Sub's file is left out because only Root itself is searched
        ' here.
        f.FillFiles(Root, "*.txt;*.csv", Files)
        Assert.Equal({"a.TXT", "b.csv"}, Files.ToArray)

        Dim Folders As New List(Of String)
        ' The event fires for each folder searched, which is two here: Root and Sub.
        AddHandler f.FillingFolder, Sub(Folder) Folders.Add(Folder)
        ' All starts as Nothing, and ToArray below needs it set, so FillFilesRecursed creates the
        ' collection and hands it back through its argument.
        Dim All As clsCollection(Of String) = Nothing
        f.FillFilesRecursed(Root, "*.txt", All)
        ' Root & name is the file's full path, as the callers build it.
        Dim S As String = Path.DirectorySeparatorChar
        ' Each entry is the path below Root with a leading separator, e.g. "/Sub/d.txt" on Unix.
        Assert.Equal({S & "a.TXT", S & Path.Combine("Sub", "d.txt")}, All.ToArray)
        Assert.Equal(2, Folders.Count)
        Directory.Delete(Root, True)
    End Sub

    <Fact>
    Public Sub RunFileHandsAFileOrFolderToTheDesktopOpener()
        Dim Root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Directory.CreateDirectory(Root)
        Dim Opener As String = Path.Combine(Root, "xdg-open")
        File.WriteAllText(Opener, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & Opener & ".txt'" & vbLf)
        ' The script must be executable, or it cannot be started from PATH.
        Process.Start("chmod", "+x " & Opener).WaitForExit()
        File.WriteAllText(Path.Combine(Root, "log.txt"), "")
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Root & ":" & OldPath)
        Dim f As New clsFile
        f.RunFile(Path.Combine(Root, "log.txt"))
        f.RunFile(Root)
        Environment.SetEnvironmentVariable("PATH", OldPath)
        ' The opener runs apart from the test, so the log is polled for up to 10 seconds until
        ' both calls have written their line.
        Dim Deadline As Date = Now.AddSeconds(10)
        Do Until (File.Exists(Opener & ".txt") AndAlso File.ReadAllLines(Opener & ".txt").Length = 2) OrElse Now > Deadline
            Threading.Thread.Sleep(50)
        Loop
        ' The two launches can finish in either order, so lines are sorted by length: the log
        ' file's path is always longer than Root.
        Assert.Equal({Path.Combine(Root, "log.txt"), Root}, File.ReadAllLines(Opener & ".txt").OrderByDescending(Function(l) l.Length).ToArray)
        Directory.Delete(Root, True)
    End Sub
End Class
