''' <summary>
''' Builds a one-row table through clsReportAsHtml's open, add and close calls, then checks that
''' Html() holds the title and the table markup line by line, with cell attributes and inline bold
''' and colour tags kept.
''' </summary>
Public Class ReportAsHtmlTests

    <Fact>
    Public Sub TableRowsAndCellsAreWrittenWithTheirAttributesAndMarkup()
        Dim R As New clsReportAsHtml("Holdings")
        R.SetTableBorder(0)
        R.OpenTable("")
        R.OpenRow()
        R.AddCell("BHP")
        R.AddCell(R.Bold("5"), "align=right")
        ' Red 128 with zero green and blue is expected to appear as the hex attribute #800000.
        R.AddCell(R.FontColour("-1.50", Color.FromArgb(128, 0, 0)), "align=right")
        R.CloseRow()
        R.CloseTable()

        Dim Html As String = R.Html()
        Assert.Contains("<title>Holdings</title>", Html)
        Assert.Contains("<table border=0>" & Environment.NewLine &
                        "<tr><td>BHP</td><td align=right><b>5</b></td><td align=right><font color=""#800000"">-1.50</font></td></tr>" & Environment.NewLine &
                        "</table>", Html)
    End Sub

End Class
