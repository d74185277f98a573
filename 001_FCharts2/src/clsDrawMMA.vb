' Draws twelve moving-average lines on one shared vertical scale, followed by a legend of each
' line's latest value in its own colour. The range is accumulated over all twelve series before
' any line is drawn, so every line fits the same scale.
Option Strict On

Imports LibLorbeto.cColours.modColours
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawMMA
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub


    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As clsPriceData) As Boolean
        Dim Result As Boolean = False
        Dim Index As Integer
        Dim cDraw As New clsDrawLinePlot(cVar)
        Dim cHighLow As New clsFindHighLow
        Dim MinX As Integer, BotOfChart As Integer
        Dim cDCD As clsDrawChartDetails

        Index = 1
        ' Index takes the values 1, 4, 7 and 10, passing three series per call to cover series 1
        ' to 12. One clsFindHighLow serves all four calls, and its LowestLow and HighestHigh are
        ' read once afterwards.
        Do While Index <= 12
            If cHighLow.FindHighLowBetweenNoReset(PriceData.MMA(Index), PriceData.MMA(Index + 1), PriceData.MMA(Index + 2), chOpt.FirstRecord, chOpt.LastRecord) Then
            Else
                cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                ' Exit Function returns the default False and draws nothing if any group fails.
                Exit Function
            End If
            Index = Index + 3
        Loop
        chOpt.FixedLow = cHighLow.LowestLow
        chOpt.FixedHigh = cHighLow.HighestHigh

        chOpt.ResetChartOptions()
        Call cVar.Recalc(chBorders, chOpt, G)

        chOpt.isOverlay = True

        ' Every line is drawn with the same chOpt, changing only its colour and style.
        For Index = 1 To 12
            chOpt.LineColour = MMAColour(Index)
            chOpt.LineStyle = Solid
            cDraw.Draw(G, chBorders, chOpt, PriceData.MMA(Index))
        Next Index

        MinX = chBorders.MinX
        BotOfChart = chBorders.BotOfChart - 15
        cDCD = New clsDrawChartDetails


        For Index = 1 To 12
            ' Each label pairs M and the line number with that line's value at the last visible
            ' record.
            cDCD.Add("M" & Index & ":" & FCSubs.MyRound(PriceData.MMA(Index)(chOpt.LastRecord)) & " ", MMAColour(Index))
        Next
        cDCD.DrawOnChart(G, MinX, BotOfChart)
        Result = True

        Return Result
    End Function

End Class
