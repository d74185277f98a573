' Draws a price chart as a single line of closing prices. When chOpt has no fixed range, the range
' comes from the lows and highs of the visible records, so the full bar range fits. The shared
' scaling is then recalculated and the close series is handed to clsDrawLinePlot.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawLineChart
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Pricedata As clsPriceData) As Boolean
        Dim Result As Boolean

        If chOpt.FixedHigh = chOpt.FixedLow Then
            Dim cHighLow As New clsFindHighLow
            If cHighLow.FindHighLowBetween(Pricedata.Low, Pricedata.High, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                ' Returns False without drawing when no range could be found.
                Return Result
            End If
        End If
        Call cVar.Recalc(chBorders, chOpt, G)

        Dim cDraw As New clsDrawLinePlot(cVar)
        Result = cDraw.Draw(G, chBorders, chOpt, Pricedata.Close)

        Return Result
    End Function

End Class
