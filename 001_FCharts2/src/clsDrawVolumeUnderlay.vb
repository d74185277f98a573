' Draws volume and, optionally, the MAVol series as overlays. It uses its own chart options set to
' the price data's current span, so the main chart's options are left untouched. Whether overlay
' 22 is active decides whether the volume bars are coloured. When overlay 21 is active, a solid
' MAVol line is drawn on top. The function always returns True.
Imports System.Drawing
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals

Public Class clsDrawVolumeUnderlay
    Inherits clsCommon
    Private cVar As clsChartVariables

    Private cHist As clsDrawHistogram
    Private LC As clsDrawLinePlot

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Function DrawVolumeUnderlay(ByRef G As Graphics,
                                       ByRef chBorders As clsChartBorders,
                                       ByRef cOverlays As clsOverlays,
                                       ByRef PriceData As clsPriceData) As Boolean
        Dim ChartOptUnderlay As New clsChartOptions

        'Draw volume underlays
        ChartOptUnderlay.SetFirstLast(PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan)
        ChartOptUnderlay.ResetHiLo()
        ChartOptUnderlay.ResetChartOptions()
        ChartOptUnderlay.isOverlay = True

        cHist = New clsDrawHistogram(cVar)
        LC = New clsDrawLinePlot(cVar)

        Dim cDrawVolume As New clsDrawVolume(cVar)
        Dim MAIsActive As Boolean = cOverlays.IsActive(22)

        ' The same options object is handed to clsDrawVolume, which sets ZeroBase and clears
        ' MultiColouredHistogram on it before the MAVol line reuses it.
        cDrawVolume.Draw(G, chBorders, ChartOptUnderlay, PriceData, MAIsActive)

        If cOverlays.IsActive(21) Then
            'Draw MAVolume
            ChartOptUnderlay.LineColour = MAVolColour
            ChartOptUnderlay.LineStyle = Solid
            ChartOptUnderlay.LineThickness = DefaultThickness
            ChartOptUnderlay.isOverlay = True
            LC.Draw(G, chBorders, ChartOptUnderlay, PriceData.MAVol())
        End If

        DrawVolumeUnderlay = True
    End Function
End Class
