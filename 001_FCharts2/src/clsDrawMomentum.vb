' Draws momentum as histograms. Draw shows a single series, while Draw3WayChart shows three series
' side by side within each bar slot. Both find the range from the data, recalculate the scaling,
' draw, and finish with a legend of periods and latest values built by DrawChartDetails.
' Draw3WayChart borrows chBorders.ChartOffsetPixels and chOpt.isOverlay to shift the second and
' third series, and sets them back to 0 and False before the legend.
Imports LibLorbetoWin.Globals.modGlobals

Friend Class clsDrawMomentum
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As clsPriceData) As Boolean
        Dim Result As Boolean

        If cHighLow.FindHighLowBetween(PriceData.Mom1, chOpt.FirstRecord, chOpt.LastRecord) Then
            chOpt.FixedLow = cHighLow.LowestLow
            chOpt.FixedHigh = cHighLow.HighestHigh
        Else
            cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
            ' Returns False without drawing when no range is found.
            Return Result
        End If
        chOpt.ResetChartOptions()

        Dim cHist As New clsDrawHistogram(cVar)
        Call cVar.Recalc(chBorders, chOpt, G)
        chOpt.BarColour = MOM1Colour
        cHist.Draw(G, chBorders, chOpt, PriceData.Mom1)

        ' False limits the legend to MOM1.
        Call DrawChartDetails(G, chBorders, chOpt, PriceData, False)

        Result = True
        Return Result
    End Function

    Public Function Draw3WayChart(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As clsPriceData) As Boolean
        Dim Result As Boolean

        ' The range spans all three series, so one scale fits every bar.
        If cHighLow.FindHighLowBetween(PriceData.Mom1, PriceData.Mom2, PriceData.Mom3, chOpt.FirstRecord, chOpt.LastRecord) Then
            chOpt.FixedLow = cHighLow.LowestLow
            chOpt.FixedHigh = cHighLow.HighestHigh
        Else
            cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
            Return Result
        End If

        Dim cHist As New clsDrawHistogram(cVar)
        Call cVar.Recalc(chBorders, chOpt, G)

        chOpt.BarColour = MOM1Colour
        cHist.Draw(G, chBorders, chOpt, PriceData.Mom1)

        chOpt.BarColour = MOM2Colour
        chOpt.isOverlay = True
        ' Each later series is shifted 2 more pixels, so the three bars at each record sit next to
        ' one another rather than on top of each other.
        chBorders.ChartOffsetPixels = 2
        cHist.Draw(G, chBorders, chOpt, PriceData.Mom2)

        chOpt.BarColour = MOM3Colour
        chOpt.isOverlay = True
        chBorders.ChartOffsetPixels = 4
        cHist.Draw(G, chBorders, chOpt, PriceData.Mom3)

        chBorders.ChartOffsetPixels = 0
        chOpt.isOverlay = False

        Call DrawChartDetails(G, chBorders, chOpt, PriceData, True)

        Result = True
        Return Result
    End Function

    Private Sub DrawChartDetails(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As clsPriceData, ByVal ThreeWay As Boolean)
        ' Legend errors are logged and absorbed here, so they never change the drawing's result.
        Try
            Dim MinX As Integer = chBorders.MinX
            Dim BotOfChart As Integer = chBorders.BotOfChart - 15
            Dim Str As String
            Dim cDCD As New clsDrawChartDetails

            ' Values are read at the last visible record and shown in each series' bar colour.
            Str = "MOM1 (" & MOM1Period & "p, " & FCSubs.MyRound(PriceData.Mom1(chOpt.LastRecord)) & ")"
            cDCD.Add(Str, MOM1Colour)

            If ThreeWay Then
                Str = " MOM2 (" & MOM2Period & "p, " & FCSubs.MyRound(PriceData.Mom2(chOpt.LastRecord)) & ")"
                cDCD.Add(Str, MOM2Colour)
                Str = " MOM3 (" & MOM3Period & "p, " & FCSubs.MyRound(PriceData.Mom3(chOpt.LastRecord)) & ")"
                cDCD.Add(Str, MOM3Colour)
            End If

            cDCD.DrawOnChart(G, MinX, BotOfChart)
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

End Class
