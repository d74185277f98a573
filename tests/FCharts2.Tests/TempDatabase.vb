Imports System.IO

''' <summary>
''' A new database in a temp folder for each test, set up as the program sets one up.
''' </summary>
Public MustInherit Class TempDatabase
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "FC" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        SetDatabasePaths(Path.Combine(Folder, "Test.FCharts2"))
        cCo = New clsCompanies
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

End Class
