' Draws the RSI panel. It resets the chart options to a fixed 0 to 100 scale, recalculates the
' shared chart variables, then plots the RSI series in green and its moving average in blue
' through clsDrawLinePlot. It then draws the configured oversold and overbought lines. Unless the
' chart is an overlay, a header shows both periods with their values at the last record. It
' returns True when drawing finishes and False if an exception was logged.
Imports System.Drawing.Drawing2D
Imports LibLorbeto.cColours
Imports FCharts2.FCSubs
Imports FCharts2.modLinesColours
Public Class clsDrawRSI
    Inherits clsCommon


    'PRIVATE VARIABLES
    Private cVar As clsChartVariables

    'CONSTRUCTOR
    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, _
                     ByRef PriceData As clsPriceData, ByRef aInd() As Double, ByRef aMA() As Double, ByVal RSIPeriod As Integer, _
                     ByVal MARSIPeriod As Integer) As Boolean
        Dim RetVal As Boolean = False
        Try
            Dim DrawLinePlot As New clsDrawLinePlot(cVar)

            ' Fixing the scale at 0 to 100 with no margins before Recalc makes PxPerDollar the
            ' pixels per RSI point. The price axis also recognises exactly this 0 and 100 pair and
            ' skips its price snapping.
            chOpt.ResetChartOptions()
            chOpt.FixedLow = 0
            chOpt.FixedHigh = 100
            chOpt.OnePercentMargins = False

            cVar.Recalc(chBorders, chOpt, G)

            chOpt.LineStyle = Solid
            chOpt.LineColour = GreenInk
            RetVal = DrawLinePlot.Draw(G, chBorders, chOpt, aInd)

            chOpt.LineStyle = Solid
            chOpt.LineColour = BlueInk
            RetVal = DrawLinePlot.Draw(G, chBorders, chOpt, aMA)

            Dim RSILow As Integer = cSettings.sGet("RSIlow", 30)
            Dim RSIHigh As Integer = cSettings.sGet("RSIHigh", 70)


            Dim LineYPosition As Single
            ' The oversold level (default 30) is drawn red and the overbought level (default 70)
            ' green. If PxPerDollar is 2, level 30 sits 140 px below the top.
            LineYPosition = chBorders.TopOfChart + (100 - RSILow) * cVar.PxPerDollar
            Using RedPen As New Pen(RedInk)
                G.DrawLine(RedPen, CInt(chBorders.LeftSide), LineYPosition, CInt(chBorders.RightSide), LineYPosition)
            End Using

            LineYPosition = chBorders.TopOfChart + (100 - RSIHigh) * cVar.PxPerDollar
            Using GreenPen As New Pen(GreenInk)
                G.DrawLine(GreenPen, CInt(chBorders.LeftSide), LineYPosition, CInt(chBorders.RightSide), LineYPosition)
            End Using


            If Not chOpt.isOverlay Then
                If Not chOpt.isOverlay Then
                    Dim X As Integer = chBorders.MinX
                    Dim Y As Integer = chBorders.BotOfChart - 15

                    Dim ChartHeader As String
                    Dim cDraw As clsDrawChartDetails = New clsDrawChartDetails

                    ChartHeader = "RSI (" & RSIPeriod & "p, " & MyRound(aInd(chOpt.LastRecord)) & ") "
                    cDraw.Add(ChartHeader, DarkGreenInk)
                    ChartHeader = "MARSI (" & MARSIPeriod & "p, " & MyRound(aMA(chOpt.LastRecord)) & ") "
                    cDraw.Add(ChartHeader, BlueInk)
                    cDraw.DrawOnChart(G, X, Y)
                End If

            End If

            ' The result only shows whether an exception occurred, because it is set to True here
            ' whatever the two plots returned.
            RetVal = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return RetVal

    End Function

End Class
