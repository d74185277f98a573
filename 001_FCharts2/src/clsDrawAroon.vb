Imports LibLorbeto.SJFont
Imports LibLorbeto.SJText

Public Class clsDrawAroon
    Inherits clsCommon

    Private cVar As clsChartVariables

    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' chOpt is passed ByVal but is an object, so the reset and the fixed 0–100 scale still change
    ''' the caller's options.
    ''' </summary>
    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean
        Dim cDrawLine As New clsDrawLinePlot(cVar)
        chOpt.ResetChartOptions()
        chOpt.FixedHigh = 100
        chOpt.FixedLow = 0
        cVar.Recalc(chBorders, chOpt, G)

        chOpt.isOverlay = False
        chOpt.LineColour = modLinesColours.AroonUColour
        cDrawLine.Draw(G, chBorders, chOpt, PriceData.AroonU)

        ' The second line is marked as an overlay so it plots on the same panel and scale as the
        ' first.
        chOpt.isOverlay = True
        chOpt.LineColour = modLinesColours.AroonDColour
        cDrawLine.Draw(G, chBorders, chOpt, PriceData.AroonD)

        Dim DrawX As Integer = chBorders.MinX
        Dim DrawY As Integer = chBorders.BotOfChart - 15
        Dim CD As New clsDrawChartDetails
        ' The labels use the last element of each array, not chOpt.LastRecord, so they show the
        ' latest values even when the view ends earlier. The function returns True whatever the
        ' line draws report.
        Dim s As String = "Aroon U (" & MyRound(PriceData.AroonU(PriceData.AroonU.Length - 1)) & ") "
        CD.Add(s, modLinesColours.AroonUColour)
        s = "Aroon D (" & MyRound(PriceData.AroonD(PriceData.AroonD.Length - 1)) & ") "
        CD.Add(s, modLinesColours.AroonDColour)
        CD.DrawOnChart(G, DrawX, DrawY)
        Return True
    End Function
End Class
