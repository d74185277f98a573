' Draws a grid-coloured histogram of CoppockSum with the Coppock series as a blue line on top,
' both on a scale fitted to the pair over the visible records. The caption gives the Coppock value
' at LastRecord and adds a red note when the price data is not monthly. Unlike the drawers above
' that check Registered, this one always runs. Exceptions are logged and return False.
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals

Public Class clsDrawCoppock : Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Draw = False
        Try


            Dim cHist As New clsDrawHistogram(cVar)
            Dim cLine As New clsDrawLinePlot(cVar)

            Dim cHighLow As New clsFindHighLow
            ' The range covers both series so the overlay line stays within the histogram's scale.
            ' If no range is found, nothing is drawn.
            If cHighLow.FindHighLowBetween(PriceData.Coppock, PriceData.CoppockSum, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                GoTo ExitHere
            End If
            cVar.Recalc(chBorders, chOpt, G)

            ' The reset comes after Recalc, so the fixed range has already been applied to the
            ' scale before the style fields are cleared.
            chOpt.ResetChartOptions()
            chOpt.SkinnyHistogramBars = True
            chOpt.LineStyle = Solid
            chOpt.BarColour = GridLinesColour
            chOpt.LineColour = GridLinesColour
            chOpt.ZeroCentre = True
            chOpt.HistogramWithLine = True
            If cHist.Draw(G, chBorders, chOpt, PriceData.CoppockSum) = True Then
                chOpt.LineStyle = Solid
                chOpt.LineColour = BlueInk
                chOpt.ZeroCentre = True
                chOpt.isOverlay = True

                ' The caption appears only when the line also drew.
                If cLine.Draw(G, chBorders, chOpt, PriceData.Coppock) = True Then
                    Dim X As Integer = chBorders.MinX
                    Dim Y As Integer = chBorders.BotOfChart - 15

                    Dim chDetail As New clsDrawChartDetails
                    chDetail.Add("ROC14 + ROC11: (" & MyRound(PriceData.Coppock(chOpt.LastRecord)) & ")", BlueInk)
                    ' Any frequency other than pMONTH adds a red warning after the value. Drawing
                    ' goes ahead either way.
                    If PriceData.Frequency <> eFrequency.pMONTH Then
                        chDetail.Add(" Designed for Monthly price charts", RedInk)
                    End If
                    chDetail.DrawOnChart(G, X, Y)
                End If
                ' Draw becomes True once the histogram has drawn, even if the line failed and no
                ' caption appeared.
                Draw = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

ExitHere:
    End Function
End Class
