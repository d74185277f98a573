' Plots the Aroon oscillator on a fixed scale from -100 to 100, centred on zero, and labels it
' with its value at LastRecord. The scale settings go into chOpt before cVar.Recalc, so the shared
' chart variables map that range to pixels before the line plotter runs. Draw always returns True.
Imports LibLorbeto.cColours

Public Class clsDrawAroonOsc : Inherits clsCommon
    Private cVar As clsChartVariables
    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean
        Dim cLine As New clsDrawLinePlot(cVar)

        chOpt.ResetChartOptions()
        chOpt.FixedHigh = 100
        chOpt.FixedLow = -100
        chOpt.ZeroCentre = True
        ' Recalc must follow the FixedHigh, FixedLow and ZeroCentre settings, because the line
        ' drawn next is placed using the values it computes.
        cVar.Recalc(chBorders, chOpt, G)

        chOpt.isOverlay = False
        chOpt.LineColour = AroonOColour
        cLine.Draw(G, chBorders, chOpt, PriceData.AroonO)

        Dim X As Integer = chBorders.MinX
        Dim Y As Integer = chBorders.BotOfChart - 15

        Dim chDetail As New clsDrawChartDetails
        Dim s As String = "Aroon (" & MyRound(PriceData.AroonO(chOpt.LastRecord)) & ") "
        chDetail.Add(s, AroonOColour)
        chDetail.DrawOnChart(G, X, Y)

        Return True
    End Function
End Class
