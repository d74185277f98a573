Imports System.Globalization
Imports System.IO

''' <summary>
''' Named settings kept in a plain text file, one "Key=Value" a line. Keys ignore case. Line breaks
''' and ampersands in values are written as &#13; &#10; &amp;. Lines starting with [ or ; are skipped,
''' so an old INI file reads too. A control is stored as its text. sGet returns a value of the
''' same type as its default.
''' </summary>
Public Class clsSettings
    ''' <summary>
    ''' Keys compare without regard to case, so "Width" and "WIDTH" are the same setting. Values are
    ''' held as text; ToText writes them and FromText reads them back.
    ''' </summary>
    Private Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
    Private Const MAX_RECENT As Integer = 10

    ''' <summary>The file last loaded or saved.</summary>
    Public Property CurrentSettingsFile As String = ""

    Public ReadOnly Property SettingsCount As Integer
        Get
            Return Values.Count
        End Get
    End Property

    '-----------------------------------------------------------------
    Public Sub LoadSettings(FileName As String)
        ' Clearing first makes a load replace every setting instead of merging with the old ones.
        ' A missing file leaves the store empty and raises no error.
        Values.Clear()
        CurrentSettingsFile = FileName
        If Not File.Exists(FileName) Then Exit Sub
        For Each Line As String In File.ReadAllLines(FileName)
            ' Only the first "=" splits the line, so "Path=a=b" gives key "Path" and value "a=b".
            ' A line starting with "=" has no key and is skipped. If a key appears twice, the
            ' later line wins.
            Dim p As Integer = Line.IndexOf("="c)
            If p > 0 AndAlso Not Line.StartsWith("[") AndAlso Not Line.StartsWith(";") Then
                ' Decoding runs in the reverse order of saving, with &amp; last. A literal "&#13;"
                ' is saved as "&amp;#13;", and decoding gives back "&#13;" instead of a carriage
                ' return.
                Values(Line.Substring(0, p).Trim) = Line.Substring(p + 1).Replace("&#13;", vbCr).Replace("&#10;", vbLf).Replace("&amp;", "&")
            End If
        Next
    End Sub

    Public Sub SaveSettings(FileName As String)
        Dim sb As New Text.StringBuilder
        For Each kv In Values
            ' "&" is escaped before the line breaks so the ampersands of the new entities are not
            ' escaped again.
            sb.Append(kv.Key).Append("=").AppendLine(kv.Value.Replace("&", "&amp;").Replace(vbCr, "&#13;").Replace(vbLf, "&#10;"))
        Next
        ' GetFullPath gives a relative name a folder, and creating that folder lets a save go to a
        ' new location.
        Dim Folder As String = Path.GetDirectoryName(Path.GetFullPath(FileName))
        Directory.CreateDirectory(Folder)
        File.WriteAllText(FileName, sb.ToString)
        CurrentSettingsFile = FileName
    End Sub

    '-----------------------------------------------------------------
    ''' <summary>The stored value converted to the type of DefaultValue; DefaultValue when missing or unreadable.</summary>
    Public Function sGet(Of T)(Key As String, DefaultValue As T) As T
        Dim s As String = Nothing
        ' A missing key returns the default as it is, without conversion.
        If Not Values.TryGetValue(Key, s) Then Return DefaultValue
        Try
            ' T comes from the default, so sGet("Count", 0) returns an Integer. Any failed
            ' conversion falls back to the default.
            Return CType(FromText(s, GetType(T)), T)
        Catch ex As Exception
            Return DefaultValue
        End Try
    End Function

    Public Sub sSet(Key As String, Value As Object)
        Values(Key) = ToText(Value)
    End Sub

    Public Sub DeleteSettingByName(Key As String)
        Values.Remove(Key)
    End Sub

    '-----------------------------------------------------------------
    ' A set is a numbered run of settings: SetName_1, SetName_2 ...
    Public Function SetCount(SetName As String) As Integer
        Dim n As Integer = 0
        ' The count stops at the first gap: with _1 and _3 stored, it is 1, and _3 is never
        ' reached.
        While Values.ContainsKey(SetName & "_" & (n + 1))
            n += 1
        End While
        Return n
    End Function

    Public Sub AddToSet(SetName As String, Value As Object)
        sSet(SetName & "_" & (SetCount(SetName) + 1), Value)
    End Sub

    Public Sub DeleteASet(SetName As String)
        ' Only the unbroken run from _1 is removed; entries after a gap stay.
        For i As Integer = SetCount(SetName) To 1 Step -1
            Values.Remove(SetName & "_" & i)
        Next
    End Sub

    '-----------------------------------------------------------------
    ''' <summary>Puts FileName at the top of the named recent-file list, which keeps the last ten.</summary>
    Public Sub AddToRecentFileList(ListName As String, FileName As String)
        Dim Files As New List(Of String)(LoadRecentFileList(ListName))
        ' Example: with the list a, b, c, adding "B" gives B, a, c. The match ignores case and the
        ' new spelling is kept.
        Files.RemoveAll(Function(f) String.Equals(f, FileName, StringComparison.OrdinalIgnoreCase))
        Files.Insert(0, FileName)
        ' The set is deleted and rewritten from _1 so no old entries remain. Only the first ten
        ' entries are written back.
        DeleteASet("Recent" & ListName)
        For i As Integer = 0 To Math.Min(Files.Count, MAX_RECENT) - 1
            AddToSet("Recent" & ListName, Files(i))
        Next
    End Sub

    Public Function LoadRecentFileList(ListName As String) As clsCollection(Of String)
        Dim Files As New clsCollection(Of String)
        For i As Integer = 1 To SetCount("Recent" & ListName)
            Files.Add(sGet("Recent" & ListName & "_" & i, ""))
        Next
        Return Files
    End Function

    '-----------------------------------------------------------------
    Private Function ToText(Value As Object) As String
        ' Nothing is stored as "", so it reads back as "" and not as Nothing.
        If Value Is Nothing Then Return ""
        ' A control is stored as its text and reads back only as text.
        If TypeOf Value Is Control Then Return CType(Value, Control).Text
        If TypeOf Value Is Color Then Return CType(Value, Color).ToArgb.ToString(CultureInfo.InvariantCulture)
        If TypeOf Value Is Date Then Return CDate(Value).ToString(DATE_FORMAT, CultureInfo.InvariantCulture)
        If TypeOf Value Is [Enum] Then Return Convert.ToInt64(Value).ToString(CultureInfo.InvariantCulture)
        If TypeOf Value Is IConvertible Then Return CType(Value, IConvertible).ToString(CultureInfo.InvariantCulture)
        Return Value.ToString
    End Function

    Private Function FromText(s As String, ToType As Type) As Object
        If ToType Is GetType(String) OrElse ToType Is GetType(Object) Then Return s
        If ToType Is GetType(Boolean) Then
            Dim b As Boolean
            If Boolean.TryParse(s, b) Then Return b
            ' A number counts as True when it is not zero, so "-1" gives True. Other text throws
            ' here, and sGet then returns the default.
            Return Double.Parse(s, CultureInfo.InvariantCulture) <> 0
        End If
        If ToType Is GetType(Color) Then
            Dim argb As Integer
            If Integer.TryParse(s, NumberStyles.Integer, CultureInfo.InvariantCulture, argb) Then Return Color.FromArgb(argb)
            ' Any text that is not a whole number is passed to ColorTranslator.FromHtml.
            Return ColorTranslator.FromHtml(s)
        End If
        If ToType Is GetType(Date) Then
            Dim d As Date
            If Date.TryParseExact(s, DATE_FORMAT, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
            Return Date.Parse(s, CultureInfo.InvariantCulture)
        End If
        If ToType.IsEnum Then Return [Enum].Parse(ToType, s, True)
        Try
            ' "2.5" read as an Integer raises FormatException here. The catch parses it as a
            ' Double and converts that, which gives 2.
            Return Convert.ChangeType(s, ToType, CultureInfo.InvariantCulture)
        Catch ex As FormatException
            ' A whole-number setting stored with a fraction, or the other way round.
            Return Convert.ChangeType(Double.Parse(s, CultureInfo.InvariantCulture), ToType, CultureInfo.InvariantCulture)
        End Try
    End Function
End Class
