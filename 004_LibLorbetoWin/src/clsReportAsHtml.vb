''' <summary>
''' Builds a report as an HTML page, mostly as tables. Show writes it to a temporary file and
''' opens it in the browser, from where it can be printed.
''' </summary>
Public Class clsReportAsHtml

    Private Title As String
    Private Body As New Text.StringBuilder
    Private TableBorder As Integer = 1

    Public Sub New(Title As String)
        Me.Title = Title
    End Sub

    ''' <summary>
    ''' The whole page as built so far.
    ''' </summary>
    Public Function Html() As String
        Return "<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(Title) & "</title></head>" & vbCrLf &
               "<body>" & vbCrLf & Body.ToString & "</body></html>" & vbCrLf
    End Function

    Public Sub AddBR(Optional Count As Integer = 1)
        For i As Integer = 1 To Count
            Body.Append("<br>")
        Next
        Body.AppendLine()
    End Sub

    Public Sub AddCentered(Html As String)
        Body.AppendLine("<center>" & Html & "</center>")
    End Sub

    ''' <summary>
    ''' Sets the border width of the tables opened after this call.
    ''' </summary>
    Public Sub SetTableBorder(Width As Integer)
        TableBorder = Width
    End Sub

    Public Sub OpenTable(Optional Attributes As String = "")
        Body.AppendLine(("<table border=" & TableBorder & " " & Attributes).Trim & ">")
    End Sub

    Public Sub CloseTable()
        Body.AppendLine("</table>")
    End Sub

    Public Sub OpenRow(Optional Attributes As String = "")
        Body.Append(("<tr " & Attributes).Trim & ">")
    End Sub

    Public Sub CloseRow()
        Body.AppendLine("</tr>")
    End Sub

    ''' <summary>
    ''' Adds a cell holding Text, which may carry markup from H2, Bold or FontColour.
    ''' </summary>
    Public Sub AddCell(Optional Text As String = "", Optional Attributes As String = "")
        Body.Append(("<td " & Attributes).Trim & ">" & Text & "</td>")
    End Sub

    Public Function H2(Text As String) As String
        Return "<h2>" & Text & "</h2>"
    End Function

    Public Function Bold(Text As String) As String
        Return "<b>" & Text & "</b>"
    End Function

    Public Function FontColour(Text As String, C As Color) As String
        Return "<font color=""#" & C.R.ToString("X2") & C.G.ToString("X2") & C.B.ToString("X2") & """>" & Text & "</font>"
    End Function

    Public Sub Show()
        Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), "Report_" & Now.ToString("yyyyMMdd_HHmmss") & ".html")
        IO.File.WriteAllText(File, Html())
        cWWW.WebSiteVisit(New Uri(File).AbsoluteUri)
    End Sub

End Class
