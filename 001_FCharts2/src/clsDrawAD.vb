Imports LibLorbetoWin.Globals

Public Class clsDrawAD
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' The vertical scale is fixed to the AD range between FirstRecord and LastRecord. The colour
    ''' and style settings are written into the caller's chOpt, so they remain after the call.
    ''' </summary>
    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef Pricedata As clsPriceData)
        Dim Prices() As Double = Pricedata.AD
        Draw = False

        Try
            Dim cDraw As New clsDrawHistogram(cVar)
            Dim cDrawLine As New clsDrawLinePlot(cVar)
            Dim cHighLow As New clsFindHighLow
            ' If no high/low is found, the function returns False without drawing anything.
            If cHighLow.FindHighLowBetween(Prices, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", Reflection.MethodInfo.GetCurrentMethod)
                Exit Function
            End If
            ' Recalc must run after FixedLow and FixedHigh are set so the scale uses them.
            cVar.Recalc(chBorders, chOpt, G)
            chOpt.SkinnyHistogramBars = True
            chOpt.LineStyle = modLinesColours.Solid
            chOpt.LineColour = LibLorbeto.cColours.modColours.BlueInk
            chOpt.BarColour = LibLorbeto.cColours.modColours.BlueInk
            chOpt.ZeroCentre = True
            chOpt.HistogramWithLine = True
            ' The label is drawn only when the histogram succeeds and the chart is not an overlay.
            ' It shows the rounded value at LastRecord, placed 15 pixels above the chart bottom.
            If cDraw.Draw(G, chBorders, chOpt, Prices) Then
                If Not chOpt.isOverlay Then
                    Dim DrawX As Integer = chBorders.MinX
                    Dim DrawY As Integer = chBorders.BotOfChart - 15
                    Dim CD As New clsDrawChartDetails
                    Dim s As String = "AD (" & MyRound(Prices(chOpt.LastRecord)) & ") "
                    CD.Add(s, LibLorbeto.cColours.modColours.BlueInk)
                    CD.DrawOnChart(G, DrawX, DrawY)
                End If
                Draw = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

End Class
