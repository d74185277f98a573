' Draws the force index as a zero-centred histogram, scaled to its own visible range. It then
' overlays its two moving averages against their combined range and adds a legend. Each range
' lookup that fails logs and returns False; a failure at the second lookup leaves the histogram
' already drawn. This only happens when FCVar.Registered is true.
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours.modColours

Public Class clsDrawForceIndex
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private cHighLow As New clsFindHighLow

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean
        Draw = False
        If FCVar.Registered Then
            Try
                If cHighLow.FindHighLowBetween(PriceData.FI, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    'Did not find valid data
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodBase.GetCurrentMethod())
                    Exit Function
                End If
                ' Recalc runs only here, so the scale comes from the FI range.
                cVar.Recalc(chBorders, chOpt, G)
                Dim cHisto As New clsDrawHistogram(cVar)

                chOpt.ZeroCentre = True
                chOpt.BarColour = FiColour
                ' The histogram's return value is not checked.
                cHisto.Draw(G, chBorders, chOpt, PriceData.FI)
                ' The histogram's bounds are cleared before the moving-average range is stored.
                ' Recalc is not called again before the lines are drawn.
                chOpt.ResetHiLo()
                If cHighLow.FindHighLowBetween(PriceData.FIMA1, PriceData.FIMA2, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    'Did not find valid data
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodBase.GetCurrentMethod())
                    Exit Function
                End If


                Dim cLine As New clsDrawLinePlot(cVar)

                ' ZeroCentre is switched off again so the line plots do not inherit the histogram
                ' setting.
                chOpt.ZeroCentre = False
                chOpt.LineColour = Fima1Colour
                chOpt.isOverlay = True
                cLine.Draw(G, chBorders, chOpt, PriceData.FIMA1)
                chOpt.LineColour = Fima2Colour
                cLine.Draw(G, chBorders, chOpt, PriceData.FIMA2)

                Dim X As Integer = chBorders.MinX
                Dim Y As Integer = chBorders.BotOfChart - 15
                Dim Details As New clsDrawChartDetails

                ' Legend values come from the last visible record, with the configured periods.
                Details.Add("FIMA1: (" & FIMA1Period & "p, " & MyRound(PriceData.FIMA1(chOpt.LastRecord)) & ")", Fima1Colour)
                Details.Add(" FIMA2: (" & FIMA2Period & "p, " & MyRound(PriceData.FIMA2(chOpt.LastRecord)) & ")", Fima2Colour)
                Details.Add(" FI: " & MyRound(PriceData.FI(chOpt.LastRecord)), FiColour)
                Details.DrawOnChart(G, X, Y)
                ' True is set only after both lines and the legend are drawn without an exception.
                Draw = True
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End If
    End Function
End Class
