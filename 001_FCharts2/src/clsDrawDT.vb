' Plots DT3 in blue and DT7 in red on one vertical scale, taken from their combined high and low
' across the visible records. If no range is found, it logs and returns False without drawing. The
' legend is added only when both lines draw.
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours.modColours

Public Class clsDrawDT
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Dim ReturnValue As Boolean = False 'Assume that this one will fail
        Try
            Dim cLine As New clsDrawLinePlot(cVar)
            Dim cHighLow As New clsFindHighLow

            ' Searches both arrays together between FirstRecord and LastRecord, so both lines
            ' share one scale.
            If cHighLow.FindHighLowBetween(PriceData.DT3, PriceData.DT7, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                'Did not find valid data
                cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodBase.GetCurrentMethod())
                Return ReturnValue
            End If
            ' Recalc uses the fixed range just set. It runs before ResetChartOptions, so the scale
            ' comes from that range whatever the reset clears.
            cVar.Recalc(chBorders, chOpt, G)
            chOpt.ResetChartOptions()
            chOpt.LineStyle = Solid
            chOpt.LineColour = BlueInk
            If cLine.Draw(G, chBorders, chOpt, PriceData.DT3) Then
                chOpt.LineColour = RedInk
                chOpt.isOverlay = True
                ' DT7 is drawn only after DT3 succeeds, as an overlay. Success of both gives True
                ' and the legend.
                If cLine.Draw(G, chBorders, chOpt, PriceData.DT7) Then
                    ReturnValue = True

                    Dim X As Integer = chBorders.MinX
                    Dim Y As Integer = chBorders.BotOfChart - 15
                    Dim Details As New clsDrawChartDetails

                    Details.Add("DT3: (" & MyRound(PriceData.DT3(chOpt.LastRecord)) & ")", BlueInk)
                    Details.Add("/ DT7: (" & MyRound(PriceData.DT7(chOpt.LastRecord)) & ")", RedInk)
                    Details.DrawOnChart(G, X, Y)
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        Return ReturnValue
    End Function

End Class
