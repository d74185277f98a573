Imports System.IO

Public Class ZipTests
    <Fact>
    Public Sub FilesSurviveZipAndUnzip()
        Dim Root As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString)
        Dim Prices As String = Path.Combine(Root, "Prices")
        Directory.CreateDirectory(Path.Combine(Prices, "Sub"))
        File.WriteAllText(Path.Combine(Root, "Details.ini"), "settings")
        File.WriteAllText(Path.Combine(Prices, "BHP.fcp"), "bhp")
        File.WriteAllText(Path.Combine(Prices, "Sub", "CBA.fcp"), "cba")
        Dim ZipName As String = Path.Combine(Root, "backup.zip")

        ' Entries are collected first, and MakeZipFile writes them all, returning 0 when the zip
        ' is made.
        Dim z As New clsZip(ZipName)
        z.AddEntry(Path.Combine(Root, "Details.ini"))
        z.AddEntry(Path.Combine(Root, "missing.ini"))     ' skipped
        ' True searches the subfolders as well; entries are named from the zip's folder, so after
        ' unpacking, CBA.fcp sits under Out/Prices/Sub.
        z.AddEntries(Prices, "*.fcp", True)
        Assert.Equal(0, z.MakeZipFile())

        Dim Out As String = Path.Combine(Root, "Out")
        Call New clsUnZip(ZipName).UnPackAll(Out)
        Assert.Equal("settings", File.ReadAllText(Path.Combine(Out, "Details.ini")))
        Assert.Equal("cba", File.ReadAllText(Path.Combine(Out, "Prices", "Sub", "CBA.fcp")))
        ' Entry names inside the zip use "/"; a name not in the zip gives "".
        Assert.Equal("bhp", New clsUnzipToString().UnzipToString(ZipName, "Prices/BHP.fcp"))
        Assert.Equal("", New clsUnzipToString().UnzipToString(ZipName, "DetailsW.ini"))
        Directory.Delete(Root, True)
    End Sub
End Class
