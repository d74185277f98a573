Imports System.IO

Public Class SettingsTests
    <Fact>
    Public Sub ValuesSurviveTheFileWithTheirDefaultsTypes()
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString, "Test.ini")
        Dim s As New clsSettings
        ' A line break and an "&" check that text is stored in a form the file reads back
        ' unchanged.
        s.sSet("Text", "two" & vbCrLf & "lines & more")
        s.sSet("Flag", True)
        s.sSet("Count", 42)
        s.sSet("Ratio", 0.125)
        s.sSet("Colour", Color.FromArgb(255, 10, 20, 30))
        s.sSet("When", New Date(2024, 2, 29, 13, 45, 10))
        s.sSet("Column", New TextBox With {.Text = "A"})   ' a box passed itself stands for its text
        ' Each AddToSet adds a numbered entry, so the second value is read back as Watch_2.
        s.AddToSet("Watch", 7)
        s.AddToSet("Watch", 9)
        s.AddToRecentFileList("Main", "/a.db")
        s.AddToRecentFileList("Main", "/b.db")
        ' Adding "/a.db" again keeps a single copy, and the list reads back as "/a.db" then
        ' "/b.db".
        s.AddToRecentFileList("Main", "/a.db")
        ' The test never creates the folder for FileName, so SaveSettings must create it.
        s.SaveSettings(FileName)

        Dim r As New clsSettings
        r.LoadSettings(FileName)
        Assert.Equal(FileName, r.CurrentSettingsFile)
        ' Setting names match in any letter case: "text" finds "Text".
        Assert.Equal("two" & vbCrLf & "lines & more", r.sGet("text", ""))
        ' sGet converts the stored text to the type of its default, so each call below gets a
        ' Boolean, Integer, Double, Color or Date back.
        Assert.True(r.sGet("Flag", False))
        Assert.Equal(42, r.sGet("Count", 0))
        Assert.Equal(0.125, r.sGet("Ratio", 0.0))
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, r.sGet("Colour", Color.Black).ToArgb)
        Assert.Equal(New Date(2024, 2, 29, 13, 45, 10), r.sGet("When", Date.MinValue))
        Assert.Equal("A", r.sGet("Column", ""))
        Assert.Equal(5, r.sGet("Missing", 5))
        Assert.Equal(3, r.sGet("Text", 3))            ' unreadable as the default's type gives the default
        Assert.Equal(2, r.SetCount("Watch"))
        Assert.Equal(9, r.sGet("Watch_2", 0))
        Assert.Equal({"/a.db", "/b.db"}, r.LoadRecentFileList("Main").ToArray)

        ' DeleteASet removes every numbered entry, so SetCount drops to 0, and a deleted setting
        ' falls back to the default.
        r.DeleteASet("Watch")
        r.DeleteSettingByName("Flag")
        Assert.Equal(0, r.SetCount("Watch"))
        Assert.False(r.sGet("Flag", False))
        Directory.Delete(Path.GetDirectoryName(FileName), True)
    End Sub
End Class
