' Draws price bars colour-coded by the volatility series, then overlays that series as a solid
' orange line. FixedHigh and FixedLow are cleared between the two steps so no fixed range from the
' bar draw carries into the line plot. The function returns the line plot's result.
Imports System.Drawing
Imports LibLorbeto.cColours

Public Class clsDrawVolatility
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByRef PriceData As clsPriceData)
        Dim DOC As New clsDrawOHLCChart(cVar)

        'Draw ohlc with coloured trend marker
        chOpt.UseTrendArray = True
        DOC.DrawWithColourCoding(G, chBorders, chOpt, PriceData, PriceData.Volatility)
        chOpt.FixedHigh = 0
        chOpt.FixedLow = 0

        'Draw plot
        Dim DL As New clsDrawLinePlot(cVar)

        chOpt.isOverlay = True
        chOpt.LineStyle = Solid
        chOpt.LineColour = OrangeInk
        Draw = DL.Draw(G, chBorders, chOpt, PriceData.Volatility)

        If Not chOpt.isOverlay Then
            'Chart Info Display
            Dim X1 As Integer = chBorders.MinX
            Dim Y1 As Integer = chBorders.BotOfChart
            Dim cChartD As New clsDrawChartDetails
            Dim LineDesc As String
            If chOpt.ZeroCentre Then
                LineDesc = "Zero Centreline"
            Else
                LineDesc = "Avg Centreline"
            End If
            cChartD.Add(LineDesc, ForegroundColour)
        End If
    End Function
End Class
