' Plots the money flow index as a solid dark red line, scaled to the range of its visible values,
' followed by a legend with the period and the latest value. The range is recomputed from the MFI
' values on every call, replacing any fixed range, and Recalc runs before the options are reset
' and the line settings are applied. Returns False if no range is found or an exception is logged,
' and otherwise the line plot's result.
Imports LibLorbeto.cColours.modColours
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawMFI
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Object
        Dim Result As Object
        Dim Values() As Double = PriceData.MFI

        Result = False
        Try
            If cHighLow.FindHighLowBetween(Values, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                Return Result
            End If
            Call cVar.Recalc(chBorders, chOpt, G)
            chOpt.ResetChartOptions()

            Dim cDraw As New clsDrawLinePlot(cVar)
            chOpt.ZeroCentre = False
            chOpt.ZeroBase = False
            chOpt.LineStyle = Solid
            chOpt.LineColour = DarkRedInk
            chOpt.OnePercentMargins = False
            Result = cDraw.Draw(G, chBorders, chOpt, Values)

            Dim MinX As Integer = chBorders.MinX
            Dim BotOfChart As Integer = chBorders.BotOfChart - 15
            Dim cDCD As New clsDrawChartDetails
            ' The legend value is read at the last visible record.
            cDCD.Add("MFI: " & MFIPeriod & "p, " & FCSubs.MyRound(Values(chOpt.LastRecord)), DarkRedInk)
            cDCD.DrawOnChart(G, MinX, BotOfChart)
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Return Result
    End Function

End Class
