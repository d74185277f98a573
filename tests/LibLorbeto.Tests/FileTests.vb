Imports System.IO
Imports LibLorbeto.SJFile

' The tests run one at a time: under MONO_IOMAP=all, Mono's path mapping crashes now and then
' when several threads use the file system at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FileTests
    <Fact>
    Public Sub PathPartsWithEitherSeparator()
        Dim f As New clsFile
        Assert.Equal("C:\Data\Prices", f.PathOnly("C:\Data\Prices\BHP.fcp"))
        Assert.Equal("BHP.fcp", f.FileOnly("/data/prices/BHP.fcp"))
        Assert.Equal("fcp", f.ExtOnly("C:\Data\BHP.fcp"))
        Assert.Equal("", f.ExtOnly("C:\Data.old\BHP"))
        Assert.Equal("C:\Data.old\BHP", f.FileWithoutExt("C:\Data.old\BHP"))
        Assert.Equal("BHP", f.Fileroot("/d/BHP.txt"))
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
        f.FillFiles(Root, "*.txt;*.csv", Files)
        Assert.Equal({"a.TXT", "b.csv"}, Files.ToArray)

        Dim Folders As New List(Of String)
        AddHandler f.FillingFolder, Sub(Folder) Folders.Add(Folder)
        Dim All As clsCollection(Of String) = Nothing
        f.FillFilesRecursed(Root, "*.txt", All)
        Assert.Equal({"a.TXT", Path.Combine("Sub", "d.txt")}, All.ToArray)
        Assert.Equal(2, Folders.Count)
        Directory.Delete(Root, True)
    End Sub
End Class
