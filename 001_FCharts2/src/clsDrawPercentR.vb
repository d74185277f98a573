' Draws the PercentR indicator, in normal or reversed form, as a red dashed line with a legend
' near the bottom-left. Each public entry resets the chart options, pins a fixed vertical range
' and has the shared chart-variables object recompute positions. It then passes its series to the
' private Draw, which plots it and prints the period and latest value.
Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawPercentR
    Inherits clsCommon

#Region "Class option parameters"

    Private cVar As clsChartVariables

#End Region

    Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass

    End Sub

    Public Function DrawNormal(ByRef G As Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean

        Dim Values() As Double = PriceData.PercentR()

        Try


            chOpt.ResetChartOptions()
            chOpt.ResetHiLo()
            ' The scale is pinned to -100..0 rather than searched from the data. Recalc must
            ' follow these assignments so positions use this range.
            chOpt.FixedHigh = 0
            chOpt.FixedLow = -100

            cVar.Recalc(chBorders, chOpt, G)
            DrawNormal = Draw(G, chBorders, chOpt, Values, PriceData, False)

        Catch Ex As Exception

            cLog.AddAction(Ex, Reflection.MethodBase.GetCurrentMethod)

        End Try


    End Function

    Public Function DrawReversed(ByRef G As Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean

        Dim Values() As Double = PriceData.PercentRR()

        Try

            chOpt.ResetChartOptions()
            chOpt.ResetHiLo()
            ' Reversed values get 0..100 with ZeroBase set, the mirror of the normal range.
            chOpt.FixedHigh = 100
            chOpt.FixedLow = 0
            chOpt.ZeroBase = True
            cVar.Recalc(chBorders, chOpt, G)

            DrawReversed = Draw(G, chBorders, chOpt, Values, PriceData, True)

        Catch Ex As Exception
            cLog.AddAction(Ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Reversed changes only the legend text; the caller's choice of series decides what is
    ''' plotted. Returns the plotter's result, or False if an exception occurs before plotting.
    ''' </summary>
    Private Function Draw(ByRef G As Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions,
                          ByRef Values() As Double, ByRef PriceData As clsPriceData, Reversed As Boolean) As Boolean

        Try

            Dim LC As New clsDrawLinePlot(cVar)
            'Set up the chart options
            chOpt.OnePercentMargins = False
            chOpt.LineStyle = Drawing2D.DashStyle.Dash
            chOpt.LineColour = cColours.modColours.RedInk
            Draw = LC.Draw(G, chBorders, chOpt, Values)

            'Add in the indicator name on the chart
            Dim cX As Integer = chBorders.MinX
            Dim cY As Integer = chBorders.BotOfChart - 15

            Dim DrawDetails As New clsDrawChartDetails
            DrawDetails.Add("PercentR " & IIf(Reversed, "(Reversed): ", ": ") & PCRPeriod & "p", cColours.modColours.RedInk)
            ' The legend reads the value at LastRecord. An exception here is logged after the line
            ' is drawn and leaves the plot's result as the return value.
            DrawDetails.Add(" (" & MyRound(Values(chOpt.LastRecord)) & ")", cColours.modColours.RedInk)

            DrawDetails.DrawOnChart(G, cX, cY)


        Catch Ex As Exception
            cLog.AddAction(Ex, Reflection.MethodBase.GetCurrentMethod)

        End Try

    End Function

End Class
