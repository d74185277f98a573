' Draws MATopShadow as a blue dashed line and MABottomShadow as a brown dashed line, on a scale
' fitted to both over the visible records. When the pane is not an overlay, it adds a caption with
' both values at LastRecord and the period. Runs only when Registered is True. Exceptions are
' logged, and the result keeps whatever the line plots had returned so far.
Imports LibLorbetoControls.cConstants
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals

Public Class clsDrawCandleShadow : Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Draw = False
        If Registered = True Then
            Try
                ' Both zero settings are cleared before Recalc, so Recalc sees them off when it
                ' builds the scale from the shadow range.
                chOpt.ZeroCentre = False
                chOpt.ZeroBase = False


                Dim cLine As New clsDrawLinePlot(cVar)
                Dim cHighLow As New clsFindHighLow
                ' The two shadow series are searched together so both lines share one scale.
                If cHighLow.FindHighLowBetween(PriceData.MATopShadow, PriceData.MABottomShadow, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    GoTo ExitHere
                End If
                cVar.Recalc(chBorders, chOpt, G)

                chOpt.ZeroBase = False
                chOpt.ZeroCentre = False

                chOpt.LineColour = BlueInk
                chOpt.LineStyle = Drawing2D.DashStyle.Dash
                Draw = cLine.Draw(G, chBorders, chOpt, PriceData.MATopShadow)

                chOpt.LineColour = BrownInk
                chOpt.LineStyle = Drawing2D.DashStyle.Dash
                ' The And with the earlier result makes Draw True only when both lines drew. VB's
                ' And does not short-circuit, so the second line is drawn even if the first
                ' failed.
                Draw = cLine.Draw(G, chBorders, chOpt, PriceData.MABottomShadow) And Draw

                ' The style goes back to Solid because chOpt belongs to the caller, and a dashed
                ' style would otherwise carry into later plots.
                chOpt.LineStyle = Drawing2D.DashStyle.Solid

                If chOpt.isOverlay = False Then
                    Dim X As Integer = chBorders.MinX
                    Dim Y As Integer = chBorders.BotOfChart - 15

                    Dim chDetail As New clsDrawChartDetails
                    chDetail.Add("Upper " & MyRound(PriceData.MATopShadow(chOpt.LastRecord)), BlueInk)
                    chDetail.Add(" Lower " & MyRound(PriceData.MABottomShadow(chOpt.LastRecord)), BrownInk)
                    chDetail.Add(" " & CandleShadowMAPeriod & "p", ForegroundColour)
                    chDetail.DrawOnChart(G, X, Y)
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If
ExitHere:
    End Function
End Class
