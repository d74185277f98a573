' Declares an RSI-volume chart entry point whose DrawChart takes a bitmap, chart borders and price
' data but draws nothing.
Imports System.Drawing.Drawing2D
Imports LibLorbeto.cColours
Imports FCharts2.FCSubs
Imports FCharts2.modLinesColours
Imports LibLorbetoWin.Globals.modGlobals
Imports FCharts2.modIndicatorsProSubs


Public Class clsDrawRSIVOL


    Public Sub DrawChart(ByRef pbChart As Bitmap, ByRef chBorders As clsChartBorders, _
                         ByRef PriceData As clsPriceData)

    End Sub
End Class
