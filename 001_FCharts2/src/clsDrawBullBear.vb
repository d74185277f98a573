' Draws Elder Ray bull and bear power as two histograms on one vertical scale, then adds a caption
' with the period and both values at LastRecord. The scale comes from the combined high and low of
' both series over the visible records. cVar.Recalc turns that range into the pixel mapping before
' either histogram draws. Work runs only when Registered is True. An exception is logged and
' returns False, and so does a failure to find a range.
Imports LibLorbetoWin.Globals

Public Class clsDrawBullBear : Inherits clsCommon
    Private cVar As clsChartVariables
    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean
        Dim b As Boolean = False
        If Registered = True Then
            Try
                ' Both series are scanned together between FirstRecord and LastRecord, so neither
                ' histogram is clipped. For example, bull values from 0 to 3 and bear values from
                ' -5 to 0 give a range of -5 to 3.
                If cHighLow.FindHighLowBetween(PriceData.BullPower, PriceData.BearPower, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    ' This jump skips all drawing and leaves b False.
                    GoTo ExitHere
                End If
                cVar.Recalc(chBorders, chOpt, G)

                Dim cHist As New clsDrawHistogram(cVar)
                chOpt.ZeroCentre = True
                chOpt.MultiColouredHistogram = False
                chOpt.BarColour = BullColour
                cHist.Draw(G, chBorders, chOpt, PriceData.BullPower)

                ' The bear histogram is drawn as a transparent overlay, shifted by
                ' ChartOffsetPixels, so its bars do not land exactly on the bull bars.
                chOpt.Transparency = True
                chOpt.BarColour = BearColour
                chOpt.isOverlay = True
                chBorders.ChartOffsetPixels = 4
                cHist.Draw(G, chBorders, chOpt, PriceData.BearPower)
                ' The offset is set back to 0 because chBorders belongs to the caller and is used
                ' by whatever draws next.
                chBorders.ChartOffsetPixels = 0

                Dim X As Integer = chBorders.MinX
                Dim Y As Integer = chBorders.BotOfChart - 15

                Dim chDetail As New clsDrawChartDetails
                Dim s As String = "Elder Ray: " & ElderRayPeriod & "p "
                chDetail.Add(s, ForegroundColour)
                s = "Bull Power: " & MyRound(PriceData.BullPower(chOpt.LastRecord))
                chDetail.Add(s, BullColour)
                s = "Bear Power: " & MyRound(PriceData.BearPower(chOpt.LastRecord))
                chDetail.Add(s, BearColour)
                chDetail.DrawOnChart(G, X, Y)
                b = True
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If
ExitHere:
        Return b
    End Function
End Class
