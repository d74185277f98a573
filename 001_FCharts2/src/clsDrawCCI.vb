' Draws two CCI series in one pane. CCI appears as thin histogram bars with a line, and CCI2 as a
' line overlaid on the same scale. A caption follows with both values at LastRecord and their
' periods. The scale is the joint high and low of both series over the visible records, applied
' through cVar.Recalc before any drawing. Runs only when Registered is True, and exceptions are
' logged and give False.
Imports LibLorbetoWin.Globals

Public Class clsDrawCCI : Inherits clsCommon
    Private cVar As clsChartVariables
    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean
        Dim b As Boolean = False
        If Registered = True Then
            Try

                Dim cHist As New clsDrawHistogram(cVar)
                Dim cLine As New clsDrawLinePlot(cVar)

                ' Both arrays are searched together so the overlay line and the histogram share
                ' one range. If no range is found, nothing is drawn.
                If cHighLow.FindHighLowBetween(PriceData.CCI, PriceData.CCI2, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    GoTo ExitHere
                End If
                cVar.Recalc(chBorders, chOpt, G)

                ' The reset comes after Recalc, so the scale has already been worked out from
                ' FixedLow and FixedHigh before the style fields are cleared.
                chOpt.ResetChartOptions()
                chOpt.SkinnyHistogramBars = True
                chOpt.LineStyle = CCIStyle
                chOpt.LineColour = CCIColour
                chOpt.BarColour = CCIColour
                chOpt.ZeroCentre = True
                chOpt.HistogramWithLine = True

                ' CCI2 is drawn only if the histogram succeeded, and the caption only if both
                ' plots succeeded.
                If cHist.Draw(G, chBorders, chOpt, PriceData.CCI) Then
                    chOpt.LineStyle = CCI2Style
                    chOpt.LineColour = CCI2Colour
                    chOpt.ZeroCentre = True
                    chOpt.isOverlay = True
                    If cLine.Draw(G, chBorders, chOpt, PriceData.CCI2) Then

                        Dim X As Integer = chBorders.MinX
                        Dim Y As Integer = chBorders.BotOfChart - 15

                        Dim chDetail As New clsDrawChartDetails
                        chDetail.Add("CCI: " & MyRound(PriceData.CCI(chOpt.LastRecord)), CCIColour)
                        chDetail.Add(" (" & CCI1Period & "p, SMA " & CCISMA1Period & "p)", CCIColour)
                        chDetail.Add(" CCI2: " & MyRound(PriceData.CCI2(chOpt.LastRecord)), CCI2Colour)
                        chDetail.Add(" (" & CCI2Period & "p, SMA " & CCISMA2Period & "p)", CCI2Colour)
                        chDetail.DrawOnChart(G, X, Y)
                    End If
                    ' b becomes True once the histogram has drawn, even if the CCI2 line failed
                    ' and no caption was written.
                    b = True
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If
ExitHere:
        Return b
    End Function


End Class
