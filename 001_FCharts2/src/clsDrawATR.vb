' Draws the ATR series from PriceData as a red dashed line using the line plotter. When the
' options do not mark the pane as an overlay, it then writes a caption at the bottom-left of the
' chart with the ATR period and the value at LastRecord. The result of the line plotter is
' returned unchanged.
Imports LibLorbeto.cColours

Public Class clsDrawATR : Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Dim cLine As New clsDrawLinePlot(cVar)
        ' The options are reset first, so the dash style and colour set next start from the reset
        ' state rather than from whatever the previous indicator left in chOpt.
        chOpt.ResetChartOptions()
        chOpt.LineStyle = Drawing2D.DashStyle.Dash
        chOpt.LineColour = RedInk
        Dim functionReturnValue = cLine.Draw(G, chBorders, chOpt, PriceData.ATR)

        If chOpt.isOverlay = False Then
            If chOpt.isOverlay = False Then
                Dim X As Integer = chBorders.MinX
                ' The caption baseline sits 15 pixels above the bottom of the chart, at the left
                ' edge.
                Dim Y As Integer = chBorders.BotOfChart - 15

                Dim chDetail As New clsDrawChartDetails
                Dim s As String = "ATR (" & ATRPeriod & "p," & MyRound(PriceData.ATR(chOpt.LastRecord)) & ") "
                chDetail.Add(s, ATRColour)
                chDetail.DrawOnChart(G, X, Y)
            End If
        End If
        Return functionReturnValue
    End Function
End Class
