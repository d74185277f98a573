Imports LibLorbeto.XMLClasses

Public Class XmlTests
    <Fact>
    Public Sub EachTypeReadsBackWhatWasWritten()
        Dim x As New clsXml
        Dim d As New Date(2023, 7, 1, 9, 30, 15)
        ' Every value is wrapped in its own opening and closing tags, and all are joined into one
        ' string; each Extract call below finds its own tag pair in that string.
        Dim s As String = x.Enclose("raw", "<R>", "</R>") &
            x.EncloseString("a < b & c", "<S>", "</S>") &
            x.EncloseCData("<b>bold</b>", "<C>", "</C>") &
            x.EncloseBool(True, "<B>", "</B>") &
            x.EncloseInt(-12, "<I>", "</I>") &
            x.EncloseFloat(1.0 / 3, "<F>", "</F>") &
            x.EncloseColour(Color.FromArgb(128, 1, 2, 3), "<K>", "</K>") &
            x.EncloseDate(d, "<D>", "</D>") &
            x.EncloseDateWithSeconds(d, "<DS>", "</DS>") &
            x.EncloseDateWithoutTime(d, "<DD>", "</DD>")

        Assert.Equal("raw", x.ExtractBetweenTags(s, "<R>", "</R>"))
        ' ExtractWithTags returns the tags together with the text between them.
        Assert.Equal("<R>raw</R>", x.ExtractWithTags(s, "<R>", "</R>"))
        Assert.Equal("a < b & c", x.ExtractString(s, "<S>", "</S>"))
        Assert.Equal("<b>bold</b>", x.ExtractCData(s, "<C>", "</C>"))
        Assert.True(x.ExtractBool(s, "<B>", "</B>"))
        Assert.Equal(-12, x.ExtractInt(s, "<I>", "</I>"))
        Assert.Equal(1.0 / 3, x.ExtractFloat(s, "<F>", "</F>"))
        Assert.Equal(Color.FromArgb(128, 1, 2, 3).ToArgb, x.ExtractColour(s, "<K>", "</K>").ToArgb)
        Assert.Equal(d, x.ExtractDate(s, "<D>", "</D>"))
        ' Seconds are written only when they are not zero: d, with 15 seconds, reads back exactly
        ' above, while d minus 15 seconds is written as "2023-07-01 09:30".
        Assert.Equal("<D>2023-07-01 09:30</D>", x.EncloseDate(d.AddSeconds(-15), "<D>", "</D>"))
        Assert.Equal(d, x.ExtractDate(s, "<DS>", "</DS>"))
        ' EncloseDateWithoutTime keeps only the day, so the value reads back at midnight.
        Assert.Equal(d.Date, x.ExtractDate(s, "<DD>", "</DD>"))
        ' A tag pair that is missing reads as 0 or False.
        Assert.Equal(0, x.ExtractInt(s, "<None>", "</None>"))
        Assert.False(x.ExtractBool(s, "<None>", "</None>"))
    End Sub

    <Fact>
    Public Sub XmlArrayCutsTheSectionAtEachItem()
        Dim x As New clsXml
        Dim s As String = "<W>" & vbCrLf & "<ID>1</ID>" & vbCrLf & "<ID>2</ID>" & vbCrLf & "</W>"
        Dim Items() As String = Nothing
        ' The section is cut after each "</ID>", giving the two items and then the leftover line
        ' break before "</W>": 3 pieces.
        Assert.True(x.ExtractXMLArray(s, "<W>", "</W>", "</ID>", Items))
        Assert.Equal(3, Items.Length)
        Assert.Equal(2, x.ExtractInt(Items(1), "<ID>", "</ID>"))
        ' The item tag matches in any letter case, and each piece keeps its own.
        Assert.True(x.ExtractXMLArray("<L><Line>1</Line><Line>2</Line></L>", "<L>", "</L>", "</LINE>", Items))
        ' Nothing follows the last "</Line>", so the third piece is "".
        Assert.Equal({"<Line>1</Line>", "<Line>2</Line>", ""}, Items)
        ' A missing section returns False and leaves Items as an empty array, not Nothing.
        Assert.False(x.ExtractXMLArray(s, "<X>", "</X>", "</ID>", Items))
        Assert.Empty(Items)
    End Sub
End Class
