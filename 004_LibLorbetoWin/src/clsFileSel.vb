''' <summary>
''' The file and folder dialogs. Each returns the chosen name, or "" when the user cancels
''' (GetPath: see there). Filters are given as patterns such as "*.CSV;*.TXT".
''' </summary>
Public Class clsFileSel

    ''' <summary>
    ''' Asks for a file to open. Path may be a folder or a file that is then offered.
    ''' </summary>
    Public Function AskForFilename(Title As String, Path As String, Filter As String) As String
        Dim FileName As String = ""
        If Not IO.Directory.Exists(Path) AndAlso IO.Path.GetFileName(Path) <> "" Then
            FileName = IO.Path.GetFileName(Path)
            Path = IO.Path.GetDirectoryName(Path)
        End If
        Return OpenFile(Title, Path, FileName, MakeFilter(Filter))
    End Function

    ''' <summary>
    ''' Asks for a file to save, offering FileName in Path.
    ''' </summary>
    Public Function AskForFilename(Title As String, FileName As String, Path As String, Filter As String) As String
        Return GetOutputFilename(Title, Path, FileName, Filter)
    End Function

    Public Function GetFile(Path As String, Filter As String) As String
        Return OpenFile("Select a file", Path, "", MakeFilter(Filter))
    End Function

    ''' <summary>
    ''' Asks for a file to open, offering FileName. NamedFilter ("Description|Pattern") is listed
    ''' first, then the Filter patterns.
    ''' </summary>
    Public Function GetFileWithFilter(Path As String, FileName As String, Title As String, Filter As String, NamedFilter As String) As String
        Return OpenFile(Title, Path, FileName, NamedFilter & "|" & MakeFilter(Filter))
    End Function

    Public Function GetOutputFilename(Title As String, Path As String, DefaultName As String, Filter As String, Optional OverwritePrompt As Boolean = True) As String
        Using D As New SaveFileDialog
            D.Title = Title
            D.InitialDirectory = Path
            D.FileName = DefaultName
            D.Filter = MakeFilter(Filter)
            D.OverwritePrompt = OverwritePrompt
            If D.ShowDialog() = DialogResult.OK Then Return D.FileName
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' Asks for a folder and returns it with a closing separator. On cancel it returns "" when
    ''' BlankOnCancel is set, else the folder it was given.
    ''' </summary>
    Public Function GetPath(Path As String, Prompt As String, BlankOnCancel As Boolean) As String
        Using D As New FolderBrowserDialog
            D.Description = Prompt
            D.SelectedPath = Path
            If D.ShowDialog() = DialogResult.OK Then
                If D.SelectedPath.EndsWith(IO.Path.DirectorySeparatorChar) Then Return D.SelectedPath
                Return D.SelectedPath & IO.Path.DirectorySeparatorChar
            End If
        End Using
        If BlankOnCancel Then Return ""
        Return Path
    End Function

    Public Function GetPath(Path As String, BlankOnCancel As Boolean) As String
        Return GetPath(Path, "Select a folder", BlankOnCancel)
    End Function

    Private Function OpenFile(Title As String, Path As String, FileName As String, Filter As String) As String
        Using D As New OpenFileDialog
            D.Title = Title
            D.InitialDirectory = Path
            D.FileName = FileName
            D.Filter = Filter
            D.CheckFileExists = True
            If D.ShowDialog() = DialogResult.OK Then Return D.FileName
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' "*.CSV;*.TXT" becomes "Files (*.CSV;*.TXT)|*.CSV;*.TXT|All files (*.*)|*.*".
    ''' </summary>
    Private Function MakeFilter(Patterns As String) As String
        If Patterns Is Nothing OrElse Patterns.Trim = "" Then Return "All files (*.*)|*.*"
        Return "Files (" & Patterns & ")|" & Patterns & "|All files (*.*)|*.*"
    End Function

End Class
