' Draws the CHO series as a blue histogram with a line, scaled to its own high and low over the
' visible records. It then captions the series with its value at LastRecord and its two periods.
' Runs only when Registered is True. The result stays False if no range is found, if the histogram
' fails, or if an exception is logged.
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals

Public Class clsDrawCHO : Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        ' The function name holds the return value, so every path that reaches ExitHere returns
        ' False unless the histogram set it to True.
        Draw = False
        If Registered = True Then
            Try


                Dim CHOHist As New clsDrawHistogram(cVar)
                Dim CHOL As New clsDrawLinePlot(cVar)

                Dim cHighLow As New clsFindHighLow
                ' This overload takes a single array, so the range covers CHO alone.
                If cHighLow.FindHighLowBetween(PriceData.CHO, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    GoTo ExitHere
                End If

                cVar.Recalc(chBorders, chOpt, G)

                ' The reset happens after Recalc, so the fixed range has already been applied to
                ' the scale before the style fields are cleared.
                chOpt.ResetChartOptions()
                chOpt.SkinnyHistogramBars = True
                chOpt.LineStyle = Solid
                chOpt.BarColour = BlueInk
                chOpt.LineColour = BlueInk
                chOpt.ZeroCentre = True
                chOpt.HistogramWithLine = True
                ' The caption is written only when the histogram reports success.
                If CHOHist.Draw(G, chBorders, chOpt, PriceData.CHO) = True Then
                    Draw = True

                    Dim X As Integer = chBorders.MinX
                    Dim Y As Integer = chBorders.BotOfChart - 15

                    Dim chDetail As New clsDrawChartDetails
                    chDetail.Add("CHO: " & MyRound(PriceData.CHO(chOpt.LastRecord)), BlueInk)
                    chDetail.Add(" (" & CHOAD1Period & "p," & CHOAD2Period & "p)", BlueInk)
                    chDetail.DrawOnChart(G, X, Y)
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If
ExitHere:
    End Function
End Class
