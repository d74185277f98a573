' Draws the directional movement panel when FCVar.Registered is true. ADX is plotted on a fixed 0
' to 75 scale, then -DI and +DI are laid over it, and a legend shows the periods and the values at
' the last visible record. Any exception is logged and the function returns whatever result had
' been set so far.
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours.modColours

Public Class clsDrawDMI
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Dim ReturnValue As Boolean = False 'Assume that this one will fail
        If FCVar.Registered Then
            Try
                Dim cLine As New clsDrawLinePlot(cVar)

                ' The options are reset first, so earlier panels' settings do not carry over
                ' before the fixed scale and the ADX style are applied.
                chOpt.ResetChartOptions()
                chOpt.isOverlay = False
                chOpt.FixedLow = 0
                chOpt.FixedHigh = 75
                chOpt.LineColour = ADxColour
                chOpt.LineStyle = ADxStyle
                chOpt.LineThickness = ADxThickness
                ' Recalc runs once, after the 0 to 75 range is set. The three lines are then drawn
                ' with no further Recalc.
                cVar.Recalc(chBorders, chOpt, G)
                ReturnValue = cLine.Draw(G, chBorders, chOpt, PriceData.ADX)
                chOpt.isOverlay = True
                chOpt.LineColour = MDIColour
                chOpt.LineStyle = MDIStyle
                chOpt.LineThickness = MDIThickness
                ' The ADX result stored just before is overwritten here, and the final result
                ' depends only on the +DI plot below.
                ReturnValue = cLine.Draw(G, chBorders, chOpt, PriceData.mDISum)
                chOpt.isOverlay = True
                chOpt.LineColour = PDIColour
                chOpt.LineStyle = PDIStyle
                chOpt.LineThickness = PDIThickness
                ' The legend is drawn only when the +DI plot reports success. It sits 15 px above
                ' the chart bottom at MinX.
                If cLine.Draw(G, chBorders, chOpt, PriceData.pDISum) Then
                    ReturnValue = True

                    Dim X As Integer = chBorders.MinX
                    Dim Y As Integer = chBorders.BotOfChart - 15
                    Dim Details As New clsDrawChartDetails

                    Details.Add("DI:" & DIPeriod & "p", ForegroundColour)
                    Details.Add(" +DI: (" & MyRound(PriceData.pDISum(chOpt.LastRecord)) & ")", PDIColour)
                    Details.Add(" -DI: (" & MyRound(PriceData.mDISum(chOpt.LastRecord)) & ")", MDIColour)
                    Details.Add(" ADX: " & ADXPeriod & "p (" & MyRound(PriceData.ADX(chOpt.LastRecord)) & ")", ADxColour)
                    Details.DrawOnChart(G, X, Y)
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End If
        Return ReturnValue
    End Function


End Class
