' Draws a series as histogram bars, either thin vertical lines or filled rectangles, optionally
' joined by a line through the bar tops. The first Draw overload is a shortcut for the second with
' comparison switched off. The second overload takes the vertical range from the visible values
' when none is fixed and forces the low to zero for zero-based charts. It then recalculates the
' shared chart scaling and walks the visible records left to right. Bars get one colour, or a
' colour that shows whether the value, or a separate comparison series, rose or fell from the
' previous record.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawHistogram
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' Passes a two-element dummy comparison array, which is never read because DoCompare is False.
    ''' </summary>
    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Values1() As Double) As Boolean
        Dim Result As Boolean
        Dim CompareValues(1) As Double
        Result = Draw(G, chBorders, chOpt, Values1, CompareValues, False)
        Return Result
    End Function

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Values1() As Double, ByVal CompareWithValues() As Double, ByVal DoCompare As Boolean) As Boolean
        Dim Result As Boolean
        Dim CurrentValue As Double
        ' ZeroBase decides both the bar baseline and whether heights are measured from zero
        ' instead of from the chart low.
        Dim ZeroBase As Boolean = chOpt.ZeroBase
        Dim UpBrush As SolidBrush, DownBrush As SolidBrush
        Dim Exaggeration As Single = 1
        Dim BarBrush As New SolidBrush(chOpt.BarColour)
        Dim BarPen As New Pen(chOpt.BarColour)

        G.SmoothingMode = Drawing2D.SmoothingMode.None

        ' With Transparency, the up and down colours get alpha 128, about half opaque, so whatever
        ' lies underneath still shows through the bars.
        If chOpt.Transparency Then
            Dim TransColour As Color = Color.FromArgb(128, chOpt.UpColour)
            UpBrush = New SolidBrush(TransColour)
            TransColour = Color.FromArgb(128, chOpt.DownColour)
            DownBrush = New SolidBrush(TransColour)
        Else
            DownBrush = New SolidBrush(chOpt.DownColour)
            UpBrush = New SolidBrush(chOpt.UpColour)
        End If

        Try
            Result = False
            Dim BarHeight As Integer, Index As Integer
            Dim PrevValue As Double, PixelHeight As Double
            Dim BarRect As Rectangle

            ' Equal high and low means no fixed range was given. The range is then taken from
            ' Values1 between the first and last visible records and written back into chOpt,
            ' where later draws using the same options object will see it.
            If chOpt.FixedHigh = chOpt.FixedLow Then
                Dim cHighLow As New clsFindHighLow
                If cHighLow.FindHighLowBetween(Values1, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    Return Result
                End If
            End If
            ' Zero base overrides the low after the search, so bars grow from 0 even when every
            ' value is above it.
            If ZeroBase Then
                chOpt.FixedLow = 0
            End If
            ' Scaling must be recomputed after the range changes, because PxPerDollar, BarWidth
            ' and HalfBarWidth are read below.
            Call cVar.Recalc(chBorders, chOpt, G)

            If chOpt.ZeroCentre Then
                Using GridPen As New Pen(GridLinesColour)
                    G.DrawLine(GridPen, chBorders.LeftSide, chBorders.MidLine, chBorders.RightSide, chBorders.MidLine)
                End Using
            End If

            ' The slot counter restarts at zero, so the first visible record lands at the left
            ' side plus the offset.
            CurrentRecord = 0
            PrevValue = 0
            For Index = chOpt.FirstRecord To chOpt.LastRecord
                ' PrevValue takes the previous iteration's value. On the first record that is 0,
                ' the default of the local CurrentValue, so a first positive value counts as
                ' rising.
                PrevValue = CurrentValue
                CurrentValue = Values1(Index)
                If ZeroBase Then
                    PixelHeight = CurrentValue * cVar.PxPerDollar
                Else
                    ' Height above the chart low. Example: low 10, value 14 and 5 px per unit give
                    ' 20 px.
                    PixelHeight = (CurrentValue - cVar.ChartLow) * cVar.PxPerDollar
                End If
                PrevX1 = X1
                PrevY1 = Y1
                ' ChartOffsetPixels shifts the whole series sideways, which lets several
                ' histograms drawn in turn sit side by side within one slot.
                X1 = chBorders.ChartOffsetPixels + chBorders.LeftSide + cVar.PxPerDate * CurrentRecord
                ' Zero-based bars stand on the bottom border. Otherwise a bar spans from the
                ' value's row to the mid line, so a value whose row falls below the mid line gives
                ' a bar hanging downward from it.
                If ZeroBase Then
                    Y1 = CSng(chBorders.BotOfChart - PixelHeight)
                    Y2 = chBorders.BotOfChart
                Else
                    Y1 = CSng(chBorders.BotOfChart - PixelHeight * Exaggeration)
                    Y2 = chBorders.MidLine
                End If
                BarHeight = CInt(Y1 - Y2)
                If chOpt.SkinnyHistogramBars Then
                    G.DrawLine(BarPen, X1, Y1, X1, Y2)
                Else
                    ' A negative height means the value row is above the baseline row. The
                    ' rectangle then starts at the value row and the height is made positive,
                    ' because a rectangle needs a top-left corner. Example: Y1 60 and Y2 100 give
                    ' -40, which becomes top 60 and height 40.
                    If BarHeight < 0 Then
                        Y2 = Y1
                        BarHeight = Math.Abs(BarHeight)
                    End If
                    ' The bar is centred on the X position by starting half a bar width to its
                    ' left.
                    BarRect = New Rectangle(CInt(X1 - cVar.HalfBarWidth), CInt(Y2), CInt(cVar.BarWidth), BarHeight)
                    If chOpt.MultiColouredHistogram Then
                        If DoCompare Then
                            ' With comparison on, the colour shows whether the comparison series
                            ' rose at this index. Index 0 has no predecessor and is painted as up.
                            If Index = 0 Then
                                G.FillRectangle(UpBrush, BarRect)
                            ElseIf CompareWithValues(Index) >= CompareWithValues(Index - 1) Then
                                G.FillRectangle(UpBrush, BarRect)
                            Else
                                G.FillRectangle(DownBrush, BarRect)
                            End If
                        ElseIf CurrentValue >= PrevValue Then
                            G.FillRectangle(UpBrush, BarRect)
                        Else
                            G.FillRectangle(DownBrush, BarRect)
                        End If
                    Else
                        G.FillRectangle(BarBrush, BarRect)
                    End If
                End If
                ' The joining line is drawn only when the previous point has both coordinates
                ' positive. Anti-aliasing is switched on just for this line and off again so the
                ' bars stay crisp.
                If chOpt.HistogramWithLine AndAlso (PrevX1 > 0 And PrevY1 > 0) Then
                    G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    G.DrawLine(BarPen, PrevX1, PrevY1, X1, Y1)
                    G.SmoothingMode = Drawing2D.SmoothingMode.None
                End If
                CurrentRecord += 1
            Next
            Result = True
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        Finally
            ' Finally releases every brush and pen created above, including on the early Return
            ' after a failed range search.
            BarBrush.Dispose()
            BarPen.Dispose()
            UpBrush.Dispose()
            DownBrush.Dispose()
        End Try

        Return Result
    End Function

End Class
