' Draws the MACD panel: the histogram first, then the MACD line and the signal line on top, then a
' legend of periods and latest values near the bottom. DrawZeroCentred and DrawNormal reset the
' options and differ only in the ZeroCentre flag they set before the shared private Draw runs.
' Draw passes one chOpt through all three plots and calls ResetHiLo before the lines, so whatever
' range and colours each step leaves on chOpt carry into the next. chOpt is passed ByVal, but it
' is an object, so every change here is visible to the caller.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawMACD
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private ZeroCenterChart As Boolean
    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function DrawZeroCentred(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByVal PriceData As clsPriceData) As Boolean
        chOpt.ResetHiLo()
        chOpt.ResetChartOptions()
        chOpt.ZeroCentre = True
        Dim Result As Boolean = Draw(G, chBorders, chOpt, PriceData)
        Return Result
    End Function

    Public Function DrawNormal(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByVal PriceData As clsPriceData) As Boolean
        chOpt.ResetHiLo()
        chOpt.ResetChartOptions()
        chOpt.ZeroCentre = False
        Dim Result As Boolean = Draw(G, chBorders, chOpt, PriceData)
        Return Result
    End Function

    Private Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByVal PriceData As clsPriceData) As Boolean
        Dim Result As Boolean = False

        Try
            Dim cLine As New clsDrawLinePlot(cVar)
            Dim cHist As New clsDrawHistogram(cVar)

            ' Multi-colour bars follow the MACDMultiColour setting, which defaults to on, and use
            ' the MACD histogram colours for rising and falling bars.
            chOpt.MultiColouredHistogram = cSettings.sGet("MACDMultiColour", True)
            chOpt.UpColour = MACDHistUpColour
            chOpt.DownColour = MACDHistDownColour
            chOpt.BarColour = MACDHistColour
            cHist.Draw(G, chBorders, chOpt, PriceData.MACDHist)

            chOpt.ResetHiLo()
            chOpt.isOverlay = True
            chOpt.LineColour = MACDLineColour
            cLine.Draw(G, chBorders, chOpt, PriceData.MACDLine)

            chOpt.isOverlay = True
            chOpt.LineColour = MACDSignalColour
            ' The signal line reuses the range and scaling left by the MACD line plot, with only
            ' its colour changed.
            cLine.Draw(G, chBorders, chOpt, PriceData.MACDSignal)
            Result = True
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        ' The legend has its own Try, so a failure in the plots still lets the legend be
        ' attempted. The result reflects only the plots.
        Try
            Dim MinX As Integer = chBorders.MinX
            ' The legend starts at MinX, 15 pixels up from the bottom of the chart.
            Dim BotOfChart As Integer = chBorders.BotOfChart - 15
            Dim Str As String
            Dim cDCD As New clsDrawChartDetails

            If chOpt.ZeroCentre Then
                Str = "Zero Centreline"
            Else
                Str = "Avg Centreline"
            End If
            cDCD.Add(Str, ForegroundColour)

            Str = " MACD (" & MACD1Period & "p - " & MACD2Period & "p)"
            cDCD.Add(Str, MACDLineColour)

            Str = " MACD Signal (" & MACDSignalPeriod & "p)"
            cDCD.Add(Str, MACDSignalColour)

            If MACDHistExagg <> 1 Then
                Str = " Histogram Exaggerated by:" & MACDHistExagg
                cDCD.Add(Str, ForegroundColour)
            End If

            ' The latest MACD and signal values, read at the last visible record, are shown in
            ' their line colours.
            Str = "  (" & FCSubs.MyRound(PriceData.MACDLine(chOpt.LastRecord)) & ", "
            cDCD.Add(Str, MACDLineColour)

            Str = FCSubs.MyRound(PriceData.MACDSignal(chOpt.LastRecord)) & ") "
            cDCD.Add(Str, MACDSignalColour)

            If chOpt.MultiColouredHistogram Then
                Str = "(Blue bars = up, Red = down)"
                cDCD.Add(Str, ForegroundColour)
            End If

            cDCD.DrawOnChart(G, MinX, BotOfChart)
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        ' Multi-colour is switched off on the way out, so a later histogram using this chOpt gets
        ' single-colour bars unless it sets the flag again.
        chOpt.MultiColouredHistogram = False
        Return Result
    End Function

End Class
