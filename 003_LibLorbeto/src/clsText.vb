''' <summary>Text clean-up helpers. Text that is Nothing counts as "", as in VB's own string functions.</summary>
Public Class clsText
    Public Function AddQuotes(Text As String) As String
        Return """" & Text & """"
    End Function

    ''' <summary>Drops the double quotes around a field.</summary>
    Public Function RemoveQuotes(Text As String) As String
        Text = If(Text, "")
        Return Text.Trim.Trim(""""c)
    End Function

    ''' <summary>Removes control characters (tabs, line breaks, nulls) and trims spaces.</summary>
    Public Function cTrim(DirtyString As String) As String
        DirtyString = If(DirtyString, "")
        Return New String(DirtyString.Where(Function(c) AscW(c) >= 32).ToArray).Trim
    End Function

    Public Function TrimcTrim(Text As String) As String
        Return cTrim(Text)
    End Function

    ''' <summary>Removes line breaks, spaces and other control characters from the end.</summary>
    Public Function EatJunkFromEndF(Text As String) As String
        Text = If(Text, "")
        Dim i As Integer = Text.Length
        While i > 0 AndAlso AscW(Text(i - 1)) <= 32
            i -= 1
        End While
        Return Text.Substring(0, i)
    End Function

    Public Function RemoveDblSpaces(Text As String) As String
        Text = If(Text, "")
        While Text.Contains("  ")
            Text = Text.Replace("  ", " ")
        End While
        Return Text
    End Function

    ''' <summary>First letter upper case, the rest lower case.</summary>
    Public Function SentenceCase(Text As String) As String
        If Text = "" Then Return ""
        Return Text.Substring(0, 1).ToUpper & Text.Substring(1).ToLower
    End Function

    ''' <summary>Equal apart from case and surrounding spaces.</summary>
    Public Function StringsEqual(A As String, B As String) As Boolean
        Return String.Equals(Trim(A), Trim(B), StringComparison.OrdinalIgnoreCase)
    End Function
End Class
