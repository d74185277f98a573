Imports System.IO
Imports System.IO.Compression

''' <summary>Builds a zip file from single files and from folders of files.</summary>
Public Class clsZip
    Private ZipFileName As String
    ' Entry name in the zip -> file on disk.
    Private Entries As New List(Of KeyValuePair(Of String, String))

    Public Sub New(ZipFile As String)
        ZipFileName = ZipFile
    End Sub

    ''' <summary>Adds one file under its own name; a file that does not exist is skipped when the zip is made.</summary>
    Public Sub AddEntry(FileName As String)
        Entries.Add(New KeyValuePair(Of String, String)(Path.GetFileName(FileName), FileName))
    End Sub

    ''' <summary>Adds the files in Folder matching Pattern (and below it with Recurse), kept under the folder's name.</summary>
    Public Sub AddEntries(Folder As String, Pattern As String, Recurse As Boolean)
        If Not Directory.Exists(Folder) Then Exit Sub
        Dim Parent As String = Path.GetDirectoryName(Path.GetFullPath(Folder).TrimEnd(Path.DirectorySeparatorChar))
        Dim Opt As SearchOption = If(Recurse, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
        For Each f As String In Directory.GetFiles(Folder, Pattern, Opt)
            Dim Full As String = Path.GetFullPath(f)
            Entries.Add(New KeyValuePair(Of String, String)(Full.Substring(Parent.Length + 1).Replace("\"c, "/"c), Full))
        Next
    End Sub

    ''' <summary>Writes the zip file. 0 on success, 1 on failure.</summary>
    Public Function MakeZipFile() As Integer
        Try
            If File.Exists(ZipFileName) Then File.Delete(ZipFileName)
            Using Archive As ZipArchive = ZipFile.Open(ZipFileName, ZipArchiveMode.Create)
                For Each e In Entries
                    If File.Exists(e.Value) Then Archive.CreateEntryFromFile(e.Value, e.Key)
                Next
            End Using
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function
End Class

''' <summary>Unpacks a zip file.</summary>
Public Class clsUnZip
    Private ZipFileName As String

    Public Sub New(ZipFile As String)
        ZipFileName = ZipFile
    End Sub

    ''' <summary>Extracts every entry into ToFolder, replacing files of the same name.</summary>
    Public Sub UnPackAll(ToFolder As String)
        Directory.CreateDirectory(ToFolder)
        Using Archive As ZipArchive = ZipFile.OpenRead(ZipFileName)
            For Each e As ZipArchiveEntry In Archive.Entries
                If e.Name = "" Then Continue For
                Dim Target As String = Path.Combine(ToFolder, e.FullName.Replace("/"c, Path.DirectorySeparatorChar))
                Directory.CreateDirectory(Path.GetDirectoryName(Target))
                e.ExtractToFile(Target, True)
            Next
        End Using
    End Sub
End Class

''' <summary>Reads one entry of a zip file as text.</summary>
Public Class clsUnzipToString
    ''' <summary>The text of the entry named EntryName (its byte-order mark decides the encoding); "" if missing.</summary>
    Public Function UnzipToString(ZipFileName As String, EntryName As String) As String
        Try
            Using Archive As ZipArchive = ZipFile.OpenRead(ZipFileName)
                Dim e As ZipArchiveEntry = Archive.Entries.FirstOrDefault(Function(x) String.Equals(x.FullName, EntryName, StringComparison.OrdinalIgnoreCase))
                If e Is Nothing Then Return ""
                Using r As New StreamReader(e.Open(), Text.Encoding.Default, True)
                    Return r.ReadToEnd
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
