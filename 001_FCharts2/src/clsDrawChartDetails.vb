' Collects coloured text fragments and draws them left to right as a caption on a chart. It starts
' a new line after any fragment that contains a CRLF. Callers Add fragments in display order and
' then call DrawOnChart. The font name and size come from settings, defaulting to Arial at size 7.
Imports LibLorbetoWin.Globals

Public Class clsDrawChartDetails
    ''' <summary>
    ''' Fragments are drawn in the order they were added.
    ''' </summary>
    Private colElements As New Collection
    Public Sub Clear()
        colElements.Clear()
    End Sub

    Public Sub Add(ByRef Element As clsElement)
        colElements.Add(Element)
    End Sub
    Public Sub Add(ByVal strText As String, ByVal Colour As Color)
        Dim Element As New clsElement
        Element.strText = strText
        Element.Colour = Colour
        colElements.Add(Element)
    End Sub

    Public Sub DrawOnChart(ByRef G As Graphics, ByVal X As Integer, ByVal Y As Integer, ByRef Elements As Collection)
        Dim ce As clsElement
        ' The collection passed in replaces anything added earlier rather than adding to it.
        colElements.Clear()
        For Each ce In Elements
            colElements.Add(ce)
        Next
        DrawOnChart(G, X, Y)
    End Sub


    Public Sub DrawOnChart(ByRef G As Graphics, ByVal X As Integer, ByVal Y As Integer)
        Dim Xpos As Integer = X
        Dim Ypos As Integer = Y
        Dim FontSize As Single = cSettings.sGet("AxisFontSize", 7)
        Dim Name As String = cSettings.sGet("AxisFontName", "Arial")
        ' A new font is built on every draw from the current settings and disposed at the end.
        Dim Font As Font = New Font(Name, FontSize)
        Dim SBrush As SolidBrush

        Dim Linefeed As Boolean
        For Each ce As clsElement In colElements
            Linefeed = False
            SBrush = New SolidBrush(ce.Colour)
            ' The CRLF is removed from the element itself, so its stored text changes after
            ' drawing. The line break takes effect after this fragment is drawn.
            If ce.strText.Contains(vbCrLf) Then
                Linefeed = True
                ce.strText = Replace(ce.strText, vbCrLf, "")
            End If
            G.DrawString(ce.strText, Font, SBrush, Xpos, Ypos)
            SBrush.Dispose()
            ' Each fragment starts where the measured width of the previous one ends.
            Xpos += G.MeasureString(ce.strText, Font).Width

            If Linefeed = True Then
                Xpos = X
                ' The next line starts back at X, 1.2 times the text height lower. For example, a
                ' fragment 10 pixels high moves Ypos down by 12.
                Ypos += G.MeasureString(ce.strText, Font).Height * 1.2
            End If
        Next
        Font.Dispose()
    End Sub
End Class

''' <summary>
''' One caption fragment: the text and the colour it is drawn in.
''' </summary>
Public Class clsElement
    Public strText As String = ""
    Public Colour As Color
End Class
