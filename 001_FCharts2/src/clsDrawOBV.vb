' Plots the OBV series on a supplied Graphics surface, optionally with its moving average and
' trigger line, and labels it with a legend. Draw first finds the joint high and low of all three
' series over the visible record range and stores them as the fixed scale in the chart options.
' The shared chart-variables object then recomputes positions before any line is drawn. One line
' plotter draws each series, and the legend prints the values at the last visible record.
Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawOBV
    Inherits clsCommon

#Region "Param classes"

    Private cHighLow As New clsFindHighLow

    Private cVar As clsChartVariables

#End Region

    Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass

    End Sub

    ''' <summary>
    ''' Returns False if no range is found or if an exception occurs before the lines finish. With
    ''' JustOBV True only the base line is drawn, though the legend still lists all three series.
    ''' </summary>
    Public Function Draw(ByRef G As Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData, ByVal JustOBV As Boolean) As Boolean

        Draw = False

        Try

            Dim OBVValues() As Double = PriceData.OBV
            Dim MAValues() As Double = PriceData.MAOBV
            Dim TriggerValues() As Double = PriceData.OBVTrigger

            Dim isOverlay As Boolean = chOpt.isOverlay

            'Get the fixedhi and fixedlo
            If cHighLow.FindHighLowBetween(OBVValues, MAValues, TriggerValues, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh

            Else
                cLog.AddAction("Aborted FindHighLowBetween", Reflection.MethodBase.GetCurrentMethod)

                Exit Function

            End If

            'Recalc the positions
            cVar.Recalc(chBorders, chOpt, G)

            'Set up the chart options
            chOpt.ResetChartOptions()

            Dim LC As New clsDrawLinePlot(cVar)
            chOpt.LineStyle = modLinesColours.Solid
            chOpt.LineColour = cColours.modColours.BlueInk
            Draw = LC.Draw(G, chBorders, chOpt, OBVValues)

            If JustOBV = False Then

                'Draw the MA line
                chOpt.isOverlay = True
                chOpt.LineColour = cColours.modColours.PinkInk
                Draw = LC.Draw(G, chBorders, chOpt, MAValues)

                'And the trigger line
                chOpt.isOverlay = True
                chOpt.LineColour = cColours.modColours.LightBlueInk
                chOpt.LineStyle = Drawing2D.DashStyle.Dash
                Draw = LC.Draw(G, chBorders, chOpt, TriggerValues)

            End If

            ' This assignment overrides the individual plot results, so a later exception in the
            ' legend code is logged but the method still returns True.
            Draw = True

            'Add in the indicator details
            Dim cX As Integer = chBorders.MinX
            Dim cY As Integer = chBorders.BotOfChart - 15
            Dim DrawDetails As New clsDrawChartDetails

            'Print the line details
            DrawDetails.Add("OBV: " & MyRound(OBVValues(chOpt.LastRecord)), modLinesColours.OBVColour)
            DrawDetails.Add(" MA: " & OBVMAPeriod & "p, " & MyRound(MAValues(chOpt.LastRecord)), modLinesColours.OBVMAColour)
            DrawDetails.Add(" Trigger: " & OBVTriggerPeriod & "p, " & MyRound(TriggerValues(chOpt.LastRecord)), modLinesColours.OBVTriggerColour)

            DrawDetails.DrawOnChart(G, cX, cY)

        Catch Ex As Exception

            cLog.AddAction(Ex, Reflection.MethodBase.GetCurrentMethod)

        End Try

    End Function

End Class
