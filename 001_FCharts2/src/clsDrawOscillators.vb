' Draws fast and slow stochastic oscillator panels on a fixed 0 to 100 scale. Each class resets
' the shared chart options and fixes the scale. It then calls Recalc on the shared chart variables
' and plots the %D series dashed with isOverlay off. Next it plots the %K series solid with
' isOverlay on. Last it writes a legend with the periods and the last visible values. Both Draw
' methods return False without drawing unless Registered, and True once the legend has been drawn.
Imports System.Drawing
Imports LibLorbetoWin.Globals

Public Class clsDrawSTOFast
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics,
                         ByRef chBorders As clsChartBorders,
                         ByRef chOpt As clsChartOptions,
                         ByRef PriceData As clsPriceData) As Boolean
        ' Stays False when Registered is off; the results of the two plots assigned below are
        ' replaced by True at the end.
        Draw = False
        If Registered Then
            Dim DLP As New clsDrawLinePlot(cVar)

            chOpt.ResetChartOptions()
            chOpt.LineColour = PercentDColour
            chOpt.LineStyle = Drawing2D.DashStyle.Dash
            chOpt.isOverlay = False

            ' These limits and the record span are set before Recalc, which is passed these
            ' options, so that the mapping it builds works from 0..100 rather than from the data's
            ' own range.
            chOpt.FixedLow = 0
            chOpt.FixedHigh = 100
            chOpt.SetFirstLast(PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan)
            cVar.Recalc(chBorders, chOpt, G)

            'Draw %D
            Draw = DLP.Draw(G, chBorders, chOpt, PriceData.PercentD)

            ' isOverlay is switched on only for the second series, after %D has been drawn with it
            ' off and the same options object is reused.
            chOpt.isOverlay = True
            chOpt.LineColour = PercentKColour
            chOpt.LineStyle = Drawing2D.DashStyle.Solid
            Draw = DLP.Draw(G, chBorders, chOpt, PriceData.PercentK)

            'Chart Info Display
            Dim X1 As Integer
            Dim Y1 As Integer
            X1 = chBorders.MinX
            ' The legend sits 15 px above the chart bottom at MinX; values come from the last
            ' visible record, e.g. LastRecord 250 shows PercentK(250) passed through MyRound.
            Y1 = chBorders.BotOfChart - 15

            Dim cChartD As New clsDrawChartDetails
            cChartD.Add("STO %K: " & STOPeriod & "p, " & _
                        MyRound(PriceData.PercentK(chOpt.LastRecord)), PercentKColour)
            cChartD.Add("%D: " & PercentDSmoothing & "p, " & _
                        MyRound(PriceData.PercentD(chOpt.LastRecord)), PercentDColour)
            cChartD.DrawOnChart(G, X1, Y1)
            Draw = True
        End If
    End Function

End Class
''' <summary>
''' Draws the %D Slow and %K Slow lines on the chart
''' </summary>
Public Class clsDrawSTOSlow
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics,
                         ByRef chBorders As clsChartBorders,
                         ByRef chOpt As clsChartOptions,
                         ByRef PriceData As clsPriceData) As Boolean
        Draw = False
        If Registered Then
            Dim DLP As New clsDrawLinePlot(cVar)

            chOpt.ResetChartOptions()
            chOpt.FixedLow = 0
            chOpt.FixedHigh = 100
            cVar.Recalc(chBorders, chOpt, G)

            'Draw %D Slow
            chOpt.isOverlay = False
            chOpt.LineColour = PercentDColour
            chOpt.LineStyle = Drawing2D.DashStyle.Dash
            Draw = DLP.Draw(G, chBorders, chOpt, PriceData.PercentDSlow)

            chOpt.isOverlay = True
            chOpt.LineColour = PercentKColour
            chOpt.LineStyle = Drawing2D.DashStyle.Solid
            Draw = DLP.Draw(G, chBorders, chOpt, PriceData.PercentKSlow)

            'ChartInfo Area
            Dim X1 As Integer
            Dim Y1 As Integer
            X1 = chBorders.MinX
            Y1 = chBorders.BotOfChart - 15

            Dim cChartD As New clsDrawChartDetails
            ' The %K Slow label shows PercentDSmoothing as its period, while the %D Slow label
            ' shows PercentDSlowSmoothing.
            cChartD.Add("STO %K Slow: (" & PercentDSmoothing & "p, " & _
                        MyRound(PriceData.PercentKSlow(chOpt.LastRecord)) & ")", PercentKColour)
            cChartD.Add(" %D Slow: (" & PercentDSlowSmoothing & "p, " & _
            MyRound(PriceData.PercentDSlow(chOpt.LastRecord)) & ")", PercentDColour)
            cChartD.DrawOnChart(G, X1, Y1)
            Draw = True
        End If
    End Function
End Class
