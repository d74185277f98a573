Imports System.IO
Imports System.Text

Namespace SJFile
    ''' <summary>
    ''' File and path helpers. Paths may use either \ or / as separator; a path that is Nothing
    ''' counts as "", as in VB's own string functions. Text is written as UTF-8; in the text routines
    ''' the Boolean Unicode argument adds a byte-order mark. Reading always honours a byte-order mark.
    ''' </summary>
    Public Class clsFile
        ''' <summary>Raised for each folder that FillFilesRecursed enters.</summary>
        Public Event FillingFolder(FolderName As String)
        ''' <summary>Set True to end a running FillFiles/FillFilesRecursed early.</summary>
        Public Property StopFill As Boolean

        Private ReadOnly Log As clsLog

        Public Sub New(Optional ProgramLog As clsLog = Nothing)
            Log = ProgramLog
        End Sub

#Region "Paths and names"
        Private Shared ReadOnly Separators() As Char = {"\"c, "/"c}

        Public Function FileExists(Filename As String) As Boolean
            Return Filename <> "" AndAlso File.Exists(Filename)
        End Function

        Public Function FolderExists(Folder As String) As Boolean
            Return Folder <> "" AndAlso Directory.Exists(Folder)
        End Function

        ''' <summary>True when a file named Name (any case) lies in Folder or below it.</summary>
        Public Function FileExistsRecursed(Folder As String, Name As String) As Boolean
            If Not FolderExists(Folder) Then Return False
            Try
                Return Directory.EnumerateFiles(Folder, "*", SearchOption.AllDirectories).Any(Function(f) String.Equals(FileOnly(f), Name, StringComparison.OrdinalIgnoreCase))
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>The folder part of a path, without the final separator.</summary>
        Public Function PathOnly(Filename As String) As String
            Filename = If(Filename, "")
            Dim p As Integer = Filename.LastIndexOfAny(Separators)
            If p < 0 Then Return ""
            Return Filename.Substring(0, p)
        End Function

        ''' <summary>The file name with its extension, without the folder.</summary>
        Public Function FileOnly(Filename As String) As String
            Filename = If(Filename, "")
            Return Filename.Substring(Filename.LastIndexOfAny(Separators) + 1)
        End Function

        Public Function FileExPath(Filename As String) As String
            Return FileOnly(Filename)
        End Function

        ''' <summary>The file name without folder and extension.</summary>
        Public Function Fileroot(Filename As String) As String
            Return FileWithoutExt(FileOnly(Filename))
        End Function

        ''' <summary>The whole path less the extension and its dot.</summary>
        Public Function FileWithoutExt(Filename As String) As String
            Filename = If(Filename, "")
            Dim p As Integer = Filename.LastIndexOf("."c)
            If p <= Filename.LastIndexOfAny(Separators) Then Return Filename
            Return Filename.Substring(0, p)
        End Function

        ''' <summary>The extension without its dot; "" when there is none.</summary>
        Public Function ExtOnly(Filename As String) As String
            Filename = If(Filename, "")
            Dim f As String = FileWithoutExt(Filename)
            If f.Length = Filename.Length Then Return ""
            Return Filename.Substring(f.Length + 1)
        End Function

        Public Function AddSlashIfMissing(Folder As String) As String
            Folder = If(Folder, "")
            If Folder.EndsWith("\") OrElse Folder.EndsWith("/") Then Return Folder
            Return Folder & Path.DirectorySeparatorChar
        End Function

        Public Function AddForwardSlashIfMissing(Url As String) As String
            Url = If(Url, "")
            If Url.EndsWith("/") Then Return Url
            Return Url & "/"
        End Function

        Public Function RemoveSlashFromEnd(Folder As String) As String
            Folder = If(Folder, "")
            Return Folder.TrimEnd(Separators)
        End Function

        ''' <summary>The parent of a folder: C:\A\B\ gives C:\A.</summary>
        Public Function RemoveLastFolder(Folder As String) As String
            Return PathOnly(RemoveSlashFromEnd(Folder))
        End Function

        ''' <summary>Drops the characters a file name may not hold.</summary>
        Public Function StripBadFileChar(Name As String) As String
            Name = If(Name, "")
            Dim sb As New StringBuilder
            For Each c As Char In Name
                If "\/:*?""<>|".IndexOf(c) < 0 AndAlso Not Path.GetInvalidFileNameChars.Contains(c) Then sb.Append(c)
            Next
            Return sb.ToString
        End Function

        Public Sub CleanString(ByRef Name As String)
            Name = StripBadFileChar(Name).Trim
        End Sub

        ''' <summary>The drive type of a drive letter, numbered as System.IO.DriveType (0 Unknown, 1 no root folder).</summary>
        Public Function DriveType(DriveLetter As String) As Integer
            Try
                Dim Root As String = DriveLetter & ":\"
                If Not Directory.Exists(Root) Then Return IO.DriveType.NoRootDirectory
                Return New DriveInfo(Root).DriveType
            Catch ex As Exception
                Return IO.DriveType.NoRootDirectory
            End Try
        End Function

        Public Function FileModifiedDate(Filename As String) As Date
            Return File.GetLastWriteTime(Filename)
        End Function
#End Region

#Region "Reading and writing"
        Private Function FileEncoding(Unicode As Boolean) As Encoding
            Return New UTF8Encoding(Unicode)
        End Function

        ''' <summary>Reads the whole file into Contents; False when it cannot be read.</summary>
        Public Function LoadTextFile(Filename As String, ByRef Contents As String, Optional Unicode As Boolean = False) As Boolean
            Try
                Contents = File.ReadAllText(Filename, FileEncoding(Unicode))
                Return True
            Catch ex As Exception
                Contents = ""
                Return False
            End Try
        End Function

        Public Function ReadTextFile(Filename As String, ByRef Contents As String, Optional Unicode As Boolean = False) As Boolean
            Return LoadTextFile(Filename, Contents, Unicode)
        End Function

        ''' <summary>Reads a file whatever its encoding (a byte-order mark decides, else UTF-8).</summary>
        Public Function ReadTextAuto(Filename As String, ByRef Contents As String, Unicode As Boolean) As Boolean
            Return LoadTextFile(Filename, Contents, Unicode)
        End Function

        Public Function TextFileIntoArray(Filename As String, Unicode As Boolean) As String()
            Dim s As String = ""
            LoadTextFile(Filename, s, Unicode)
            Return s.Replace(vbCrLf, vbLf).Split(New Char() {ControlChars.Lf})
        End Function

        ''' <summary>Writes Data as the whole file, or after its end with Append, creating its folder; False on failure.</summary>
        Public Function WriteTextFile(Filename As String, Data As String, Optional Unicode As Boolean = False, Optional Append As Boolean = False) As Boolean
            Try
                MkMissingDir(PathOnly(Filename))
                If Append Then File.AppendAllText(Filename, Data, FileEncoding(Unicode)) Else File.WriteAllText(Filename, Data, FileEncoding(Unicode))
                Return True
            Catch ex As Exception
                If Log IsNot Nothing Then Log.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
                Return False
            End Try
        End Function

        Public Sub SaveTextFile(Filename As String, Data As String, Unicode As Boolean)
            WriteTextFile(Filename, Data, Unicode)
        End Sub

        ''' <summary>Writes over the file even if it is marked read-only.</summary>
        Public Sub WriteAsciiForced(Filename As String, Data As String)
            If File.Exists(Filename) Then File.SetAttributes(Filename, FileAttributes.Normal)
            WriteTextFile(Filename, Data, False)
        End Sub

        ''' <summary>Adds Message as a line at the end of the file.</summary>
        Public Sub AppendToTextFile(Filename As String, Message As String, Optional Unicode As Boolean = False)
            Try
                File.AppendAllText(Filename, Message & vbCrLf, FileEncoding(Unicode))
            Catch ex As Exception
                If Log IsNot Nothing Then Log.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            End Try
        End Sub

        Public Function CreateOutputAsciiFile(Filename As String) As StreamWriter
            Return New StreamWriter(Filename, False, FileEncoding(False))
        End Function

        Public Function OpenOutputAsciiStream(Filename As String) As StreamWriter
            Return CreateOutputAsciiFile(Filename)
        End Function

        Public Function CreateOutputUnicodeFile(Filename As String) As StreamWriter
            Return New StreamWriter(Filename, False, FileEncoding(True))
        End Function

        Public Function OpenAppendAsciiFile(Filename As String) As StreamWriter
            Return New StreamWriter(Filename, True, FileEncoding(False))
        End Function
#End Region

#Region "Files and folders"
        Public Sub EraseFile(Filename As String)
            Try
                If File.Exists(Filename) Then File.Delete(Filename)
                ' A name with wildcards erases every file in its folder that it matches.
                If Filename.Contains("*") Then MatchingFiles(PathOnly(Filename), FileOnly(Filename)).ForEach(AddressOf File.Delete)
            Catch ex As Exception
                If Log IsNot Nothing Then Log.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            End Try
        End Sub

        ''' <summary>Deletes everything in Folder; with RemoveFolder the folder itself goes too.</summary>
        Public Sub EraseFolder(Folder As String, RemoveFolder As Boolean)
            If Not Directory.Exists(Folder) Then Exit Sub
            Try
                If RemoveFolder Then
                    Directory.Delete(Folder, True)
                Else
                    For Each f As String In Directory.GetFiles(Folder)
                        File.Delete(f)
                    Next
                    For Each d As String In Directory.GetDirectories(Folder)
                        Directory.Delete(d, True)
                    Next
                End If
            Catch ex As Exception
                If Log IsNot Nothing Then Log.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            End Try
        End Sub

        Public Sub MkMissingDir(Folder As String)
            If Folder <> "" AndAlso Not Directory.Exists(Folder) Then Directory.CreateDirectory(Folder)
        End Sub

        Public Function CopyFile(Source As String, Target As String) As Boolean
            Try
                File.Copy(Source, Target, True)
                Return True
            Catch ex As Exception
                If Log IsNot Nothing Then Log.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
                Return False
            End Try
        End Function

        ''' <summary>Runs a program, or opens a file or folder with the system's handler (on Unix, xdg-open).</summary>
        Public Sub RunFile(Filename As String)
            Try
                Dim FullName As String = Path.GetFullPath(Filename.Replace("\"c, Path.DirectorySeparatorChar))
                Try
                    Process.Start(FullName)
                Catch ex As ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
                    ' Mono starts only programs: a file or folder that is not one goes to the desktop's opener.
                    Process.Start("xdg-open", """" & FullName & """")
                End Try
            Catch ex As Exception
                If Log IsNot Nothing Then Log.AddAction("Cannot open " & Filename & ": " & ex.Message, Reflection.MethodBase.GetCurrentMethod)
            End Try
        End Sub
#End Region

#Region "Filling file lists"
        ''' <summary>Adds the names (no folder) of the files in Folder matching Patterns ("*.txt;*.csv").</summary>
        Public Sub FillFiles(Folder As String, Patterns As String, ByRef Files As clsCollection(Of String))
            FillFilesAfterDate(Folder, Patterns, Files, Date.MinValue)
        End Sub

        ''' <summary>As FillFiles, only files written after AfterDate.</summary>
        Public Sub FillFilesAfterDate(Folder As String, Patterns As String, ByRef Files As clsCollection(Of String), AfterDate As Date)
            StopFill = False
            If Files Is Nothing Then Files = New clsCollection(Of String)
            For Each f As String In MatchingFiles(Folder, Patterns)
                If StopFill Then Exit For
                If File.GetLastWriteTime(f) > AfterDate Then Files.Add(FileOnly(f), FileOnly(f))
            Next
        End Sub

        ''' <summary>Adds the matching files in Folder and all folders below it, as their paths below Folder as given (Folder & name is the full path).</summary>
        Public Sub FillFilesRecursed(Folder As String, Patterns As String, ByRef Files As clsCollection(Of String))
            StopFill = False
            If Files Is Nothing Then Files = New clsCollection(Of String)
            FillFolder(Folder, Len(Folder), Patterns, Files)
        End Sub

        Private Sub FillFolder(Folder As String, RootLength As Integer, Patterns As String, Files As clsCollection(Of String))
            If StopFill Then Exit Sub
            RaiseEvent FillingFolder(Folder)
            For Each f As String In MatchingFiles(Folder, Patterns)
                If StopFill Then Exit Sub
                Files.Add(f.Substring(RootLength), f.Substring(RootLength))
            Next
            Dim SubFolders() As String = {}
            Try
                SubFolders = Directory.GetDirectories(Folder)
            Catch ex As Exception
                ' Folders that cannot be read are skipped.
            End Try
            For Each d As String In SubFolders
                FillFolder(d, RootLength, Patterns, Files)
            Next
        End Sub

        ' Names are matched without regard to case, as on Windows.
        Private Function MatchingFiles(Folder As String, Patterns As String) As List(Of String)
            Dim Found As New List(Of String)
            If Not FolderExists(Folder) Then Return Found
            Dim AllFiles() As String = {}
            Try
                AllFiles = Directory.GetFiles(Folder)
            Catch ex As Exception
                Return Found
            End Try
            Dim Wanted As New List(Of String)
            For Each p As String In Patterns.Split(";"c)
                p = p.Trim.ToLower
                If p = "*.*" Then p = "*"
                If p <> "" Then Wanted.Add(p)
            Next
            Array.Sort(AllFiles, StringComparer.OrdinalIgnoreCase)
            For Each f As String In AllFiles
                Dim Name As String = FileOnly(f).ToLower
                If Wanted.Any(Function(p) Name Like p) Then Found.Add(f)
            Next
            Return Found
        End Function
#End Region
    End Class
End Namespace
