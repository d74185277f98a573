' Plots a value series as a polyline across the visible records, with one point per record slot. A
' range is searched, and the scaling recomputed, only when no range is fixed, so callers that set
' a range themselves must call Recalc first. Each point is joined to the previous one. With
' DistinguishPosNeg, each segment takes the up or down colour from the sign of its newer value.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawLinePlot
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Values() As Double) As Boolean
        Dim Result As Boolean
        ' SolidPen keeps the original pen because LinePen may later be pointed at UpPen or
        ' DownPen, and Finally disposes by these names.
        Dim LinePen As Pen = Nothing, UpPen As Pen = Nothing, DownPen As Pen = Nothing, SolidPen As Pen = Nothing

        ' Setting the smoothing mode has its own Try, so a failure there is logged and drawing
        ' still goes ahead.
        Try
            G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Try
            Result = False
            Dim Index As Integer

            If chOpt.FixedHigh = chOpt.FixedLow Then
                Dim cHighLow As New clsFindHighLow
                If cHighLow.FindHighLowBetween(Values, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    Return Result
                End If
                Call cVar.Recalc(chBorders, chOpt, G)
            End If

            ' Zero previous coordinates mean no point has been placed yet, so the first record
            ' only records its position.
            PrevX1 = 0
            PrevY1 = 0
            LinePen = New Pen(chOpt.LineColour)
            SolidPen = LinePen
            UpPen = Nothing
            DownPen = Nothing
            If chOpt.DistinguishPosNeg Then
                UpPen = New Pen(chOpt.UpColour)
                DownPen = New Pen(chOpt.DownColour)
            End If
            LinePen.DashStyle = chOpt.LineStyle
            LinePen.Width = CSng(chOpt.LineThickness)

            CurrentRecord = 0
            For Index = chOpt.FirstRecord To chOpt.LastRecord
                Price = Values(Index)
                X1 = chBorders.LeftSide + cVar.PxPerDate * CurrentRecord
                X2 = PrevX1
                ' YFromTop converts the value into a row offset from the top border and takes the
                ' log scale option into account.
                Y1 = CSng(chBorders.TopOfChart + cVar.YFromTop(Price, chOpt.isLogscale))
                Y2 = PrevY1
                If chOpt.DistinguishPosNeg Then
                    ' Negative values use the down colour, while zero and positive values use the
                    ' up colour.
                    If Price < 0 Then
                        LinePen = DownPen
                    Else
                        LinePen = UpPen
                    End If
                End If
                ' The segment runs from the current point back to the previous one and is skipped
                ' while either previous coordinate is zero.
                If PrevX1 <> 0 And PrevY1 <> 0 Then
                    G.DrawLine(LinePen, X1, Y1, X2, Y2)
                End If
                PrevX1 = X1
                PrevY1 = Y1
                CurrentRecord += 1
            Next
            Result = True
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        Finally
            If SolidPen IsNot Nothing Then SolidPen.Dispose()
            If UpPen IsNot Nothing Then UpPen.Dispose()
            If DownPen IsNot Nothing Then DownPen.Dispose()
        End Try

        Return Result
    End Function

End Class
