Imports System.Globalization
Imports System.Net

Namespace XMLClasses
    ''' <summary>
    ''' Writes values between an opening and a closing tag, and reads them back. The data files are
    ''' plain text in this tag form, so values are found by searching for the tags, not by parsing.
    ''' Numbers and dates are written in an invariant form. A missing tag reads as the type's empty
    ''' value (0, False, "", Date.MinValue, black).
    ''' </summary>
    Public Class clsXml
        Private Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm"
        Private Const DATE_SECONDS_FORMAT As String = "yyyy-MM-dd HH:mm:ss"
        Private Const DATE_ONLY_FORMAT As String = "yyyy-MM-dd"
        Private Shared ReadOnly DateFormats() As String = {DATE_SECONDS_FORMAT, DATE_FORMAT, DATE_ONLY_FORMAT}

#Region "Writing"
        ''' <summary>The value as it is, between the tags.</summary>
        Public Function Enclose(Value As Object, OpenTag As String, CloseTag As String) As String
            Return OpenTag & CStr(Value) & CloseTag
        End Function

        ''' <summary>Text with &amp;, &lt; and &gt; escaped; ExtractString reads it back.</summary>
        Public Function EncloseString(Value As Object, OpenTag As String, CloseTag As String) As String
            Return OpenTag & WebUtility.HtmlEncode(CStr(Value)) & CloseTag
        End Function

        Public Function EncloseCData(Value As Object, OpenTag As String, CloseTag As String) As String
            Return OpenTag & "<![CDATA[" & CStr(Value) & "]]>" & CloseTag
        End Function

        Public Function EncloseBool(Value As Object, OpenTag As String, CloseTag As String) As String
            Return OpenTag & CBool(Value).ToString & CloseTag
        End Function

        Public Function EncloseInt(Value As Object, OpenTag As String, CloseTag As String) As String
            Return OpenTag & CLng(Value).ToString(CultureInfo.InvariantCulture) & CloseTag
        End Function

        Public Function EncloseFloat(Value As Object, OpenTag As String, CloseTag As String) As String
            Return OpenTag & CDbl(Value).ToString("R", CultureInfo.InvariantCulture) & CloseTag
        End Function

        Public Function EncloseColour(Value As Color, OpenTag As String, CloseTag As String) As String
            Return OpenTag & Value.ToArgb.ToString(CultureInfo.InvariantCulture) & CloseTag
        End Function

        ''' <summary>Date and time to the minute; seconds are added only when there are any.</summary>
        Public Function EncloseDate(Value As Date, OpenTag As String, CloseTag As String) As String
            If Value.Second <> 0 Then Return EncloseDateWithSeconds(Value, OpenTag, CloseTag)
            Return OpenTag & Value.ToString(DATE_FORMAT, CultureInfo.InvariantCulture) & CloseTag
        End Function

        Public Function EncloseDateWithSeconds(Value As Date, OpenTag As String, CloseTag As String) As String
            Return OpenTag & Value.ToString(DATE_SECONDS_FORMAT, CultureInfo.InvariantCulture) & CloseTag
        End Function

        Public Function EncloseDateWithoutTime(Value As Date, OpenTag As String, CloseTag As String) As String
            Return OpenTag & Value.ToString(DATE_ONLY_FORMAT, CultureInfo.InvariantCulture) & CloseTag
        End Function
#End Region

#Region "Reading"
        ''' <summary>The text between the first OpenTag and the CloseTag after it; "" if either is missing.</summary>
        Public Function ExtractBetweenTags(XMLData As String, OpenTag As String, CloseTag As String) As String
            If XMLData Is Nothing Then Return ""
            Dim p As Integer = XMLData.IndexOf(OpenTag, StringComparison.Ordinal)
            If p < 0 Then Return ""
            p += OpenTag.Length
            Dim q As Integer = XMLData.IndexOf(CloseTag, p, StringComparison.Ordinal)
            If q < 0 Then Return ""
            Return XMLData.Substring(p, q - p)
        End Function

        Public Function Extract(XMLData As String, OpenTag As String, CloseTag As String) As String
            Return ExtractBetweenTags(XMLData, OpenTag, CloseTag)
        End Function

        ''' <summary>The section including its own tags; "" if it is missing.</summary>
        Public Function ExtractWithTags(XMLData As String, OpenTag As String, CloseTag As String) As String
            If XMLData Is Nothing OrElse XMLData.IndexOf(OpenTag, StringComparison.Ordinal) < 0 Then Return ""
            Return OpenTag & ExtractBetweenTags(XMLData, OpenTag, CloseTag) & CloseTag
        End Function

        Public Function ExtractString(XMLData As String, OpenTag As String, CloseTag As String) As String
            Return WebUtility.HtmlDecode(ExtractBetweenTags(XMLData, OpenTag, CloseTag))
        End Function

        Public Function ExtractCData(XMLData As String, OpenTag As String, CloseTag As String) As String
            Dim s As String = ExtractBetweenTags(XMLData, OpenTag, CloseTag)
            If s.StartsWith("<![CDATA[") AndAlso s.EndsWith("]]>") Then s = s.Substring(9, s.Length - 12)
            Return s
        End Function

        Public Function ExtractBool(XMLData As String, OpenTag As String, CloseTag As String) As Boolean
            Dim s As String = ExtractBetweenTags(XMLData, OpenTag, CloseTag).Trim
            Return String.Equals(s, "True", StringComparison.OrdinalIgnoreCase) OrElse s = "1" OrElse s = "-1"
        End Function

        Public Function ExtractInt(XMLData As String, OpenTag As String, CloseTag As String) As Integer
            Return CInt(ExtractFloat(XMLData, OpenTag, CloseTag))
        End Function

        Public Function ExtractFloat(XMLData As String, OpenTag As String, CloseTag As String) As Double
            Dim d As Double
            Double.TryParse(ExtractBetweenTags(XMLData, OpenTag, CloseTag), NumberStyles.Float, CultureInfo.InvariantCulture, d)
            Return d
        End Function

        Public Function ExtractDate(XMLData As String, OpenTag As String, CloseTag As String) As Date
            Dim s As String = ExtractBetweenTags(XMLData, OpenTag, CloseTag).Trim
            Dim d As Date
            If Not Date.TryParseExact(s, DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                Date.TryParse(s, d)
            End If
            Return d
        End Function

        Public Function ExtractColour(XMLData As String, OpenTag As String, CloseTag As String) As Color
            Dim argb As Integer
            If Integer.TryParse(ExtractBetweenTags(XMLData, OpenTag, CloseTag), NumberStyles.Integer, CultureInfo.InvariantCulture, argb) Then
                Return Color.FromArgb(argb)
            End If
            Return Color.Black
        End Function

        ''' <summary>
        ''' Cuts the section between OpenTag and CloseTag after each ItemCloseTag, whatever its letter case. Each piece keeps its
        ''' own tags; the text after the last item is the final piece. False, with an empty array,
        ''' when the section is missing.
        ''' </summary>
        Public Function ExtractXMLArray(XMLData As String, OpenTag As String, CloseTag As String, ItemCloseTag As String, ByRef Items() As String) As Boolean
            Dim Section As String = ExtractBetweenTags(XMLData, OpenTag, CloseTag)
            If Section = "" Then
                Items = New String() {}
                Return False
            End If
            Items = Text.RegularExpressions.Regex.Split(Section, "(?<=" & Text.RegularExpressions.Regex.Escape(ItemCloseTag) & ")", Text.RegularExpressions.RegexOptions.IgnoreCase)
            Return True
        End Function
#End Region

#Region "Web text"
        ''' <summary>Escapes text for use in a URL (a ticker such as ^AORD in a query).</summary>
        Public Function HtmlEncode(Text As String) As String
            Return WebUtility.UrlEncode(Text)
        End Function

        Public Function HtmlDecode(Text As String) As String
            Return WebUtility.UrlDecode(Text)
        End Function

        ''' <summary>The text of a web page with its tags removed and entities decoded.</summary>
        Public Function StripHTMLF(Data As String) As String
            Return WebUtility.HtmlDecode(Text.RegularExpressions.Regex.Replace(Data, "<[^>]*>", ""))
        End Function

        ''' <summary>A fixed-length text field from an old binary file: the bytes up to the first zero, trimmed.</summary>
        Public Function ByteArrayToString(Bytes() As Byte) As String
            Dim s As String = Text.Encoding.Default.GetString(Bytes)
            Dim p As Integer = s.IndexOf(ControlChars.NullChar)
            If p >= 0 Then s = s.Substring(0, p)
            Return s.Trim
        End Function
#End Region
    End Class
End Namespace
