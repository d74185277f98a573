' Draws the indicator series stored under cUDI.ID in the price data, either as a histogram or as a
' line plot in the indicator's own colours and styles. DrawUdiChart resets the chart options and
' sets the vertical scale from the series' high and low over the visible records, unless both
' FixToScale and MatchZeroPoint are set. It then calls Recalc and hands the array to
' clsDrawHistogram or clsDrawLinePlot.
Imports System.Drawing
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours

Public Class clsDrawUDI
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private cHighLow As New clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Function DrawUdiChart(ByRef G As Graphics, _
                                 ByRef chBorders As clsChartBorders, _
                                 ByRef chOpt As clsChartOptions, _
                                 ByVal cUDI As clsUDI, _
                                 ByRef PriceData As clsPriceData) As Boolean
        Dim UDIArray() As Double
        UDIArray = PriceData.UDI(cUDI.ID)

        DrawUdiChart = False

        'Reset Highs/Lows
        chOpt.ResetChartOptions()
        ' Not A Or Not B means the scan runs unless both flags are on, e.g. FixToScale True with
        ' MatchZeroPoint False still scans; a failed scan is logged and returns False before
        ' anything is drawn.
        If Not cUDI.FixToScale Or Not cUDI.MatchZeroPoint Then
            chOpt.ResetHiLo()
            If cHighLow.FindHighLowBetween(UDIArray, chOpt.FirstRecord, chOpt.LastRecord) = True Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodBase.GetCurrentMethod)
                Exit Function
            End If
        End If
        cVar.Recalc(chBorders, chOpt, G)

        'Draw UDI
        If cUDI.DrawHist Or cUDI.DrawZCHist Then
            Dim DH As New clsDrawHistogram(cVar)
            chOpt.MultiColouredHistogram = cUDI.ColourPosNeg
            chOpt.UpColour = cUDI.UpColour
            chOpt.DownColour = cUDI.DownColour
            chOpt.BarColour = cUDI.LineColour
            chOpt.LineColour = cUDI.LineColour
            chOpt.ZeroCentre = cUDI.DrawZCHist
            DH.Draw(G, chBorders, chOpt, UDIArray)
            ' The colouring flags are switched back off after drawing so they do not stay set in
            ' the caller's chOpt.
            chOpt.MultiColouredHistogram = False
        Else
            Dim DL As New clsDrawLinePlot(cVar)
            chOpt.LineThickness = cUDI.LineThickness
            chOpt.LineStyle = CType(cUDI.LineStyle, Drawing2D.DashStyle)
            chOpt.UpColour = cUDI.UpColour
            chOpt.DownColour = cUDI.DownColour
            chOpt.isOverlay = True
            chOpt.LineColour = cUDI.LineColour
            chOpt.DistinguishPosNeg = cUDI.ColourPosNeg
            DL.Draw(G, chBorders, chOpt, UDIArray)
            chOpt.DistinguishPosNeg = False
        End If

        If Not chOpt.isOverlay Then
            'Chart Info Display
            Dim X1 As Integer = chBorders.MinX
            Dim Y1 As Integer = chBorders.BotOfChart

            Dim cChartD As New clsDrawChartDetails
            Dim LineDesc As String
            ' The label follows ZeroCentre, which in this method is set only in the histogram
            ' branch.
            If chOpt.ZeroCentre Then
                LineDesc = "Zero Centreline"
            Else
                LineDesc = "Avg Centreline"
            End If
            cChartD.Add(LineDesc, ForegroundColour)
        End If

        DrawUdiChart = True
    End Function

End Class
