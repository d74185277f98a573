' Draws candlesticks bar by bar from parallel open, high, low and close arrays, from FirstRecord
' to LastRecord. DrawChart wraps Draw for a PictureBox by drawing onto its bitmap. Draw first sets
' the vertical range from the lows and highs unless ProtectHiLo is set, then calls cVar.Recalc.
' After that it draws, for each record, a wick from high to low and a body between open and close.
' Pens and brushes are created on each call and disposed in Finally, whether drawing succeeded or
' not.
Imports LibLorbetoWin.Globals

Public Class clsDrawCandle : Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function DrawChart(ByRef pbChart As PictureBox, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double) As Boolean

        ' The picture box must already hold a Bitmap, because Graphics.FromImage needs an image to
        ' draw on. The bitmap is assigned back to the control after drawing.
        Dim B As Bitmap = pbChart.Image
        Dim G As Graphics = Graphics.FromImage(B)
        G.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        DrawChart = Draw(G, chBorders, chOpt, Opens, Highs, Lows, Closes)
        pbChart.Image = B
        ' Draw logs its own exceptions, so in normal use control returns here and the Graphics is
        ' released.
        G.Dispose()
    End Function

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double) As Boolean
        Dim b As Boolean = False
        Dim PenDown As Pen = Nothing, PenUp As Pen = Nothing, PenGrid As Pen = Nothing
        Dim BrushDown As SolidBrush = Nothing, BrushUp As SolidBrush = Nothing, BrushGrid As SolidBrush = Nothing, BrushBack As SolidBrush = Nothing
        Try
            PenDown = New Pen(Drawing.Color.Red)
            PenUp = New Pen(Drawing.Color.Green)
            PenGrid = New Pen(ForegroundColour)
            BrushDown = New SolidBrush(Drawing.Color.Red)
            BrushUp = New SolidBrush(Drawing.Color.Green)
            BrushGrid = New SolidBrush(ForegroundColour)
            BrushBack = New SolidBrush(BackgroundColour)
            Dim j As Integer
            Dim CPen As Pen
            Dim CBrush As SolidBrush

            Dim cHighLow As New clsFindHighLow
            ' When ProtectHiLo is True, the FixedLow and FixedHigh already in chOpt are kept.
            ' Otherwise the range runs from the lowest Low to the highest High over the visible
            ' records, so every wick fits.
            If chOpt.ProtectHiLo = False Then
                If cHighLow.FindHighLowBetween(Lows, Highs, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    ' A GoTo out of the Try still runs Finally, so the pens and brushes are
                    ' disposed and the result is False.
                    GoTo ExitHere
                End If
            End If
            cVar.Recalc(chBorders, chOpt, G)

            ' CurrentRecord counts bars from 0 for horizontal placement, while j indexes the
            ' arrays. For example, with FirstRecord at 100, record 100 is drawn at LeftSide and
            ' record 101 one PxPerDate further right.
            CurrentRecord = 0
            For j = chOpt.FirstRecord To chOpt.LastRecord
                ClosePrice = Closes(j)
                LowPrice = Lows(j)
                HighPrice = Highs(j)
                OpenPrice = Opens(j)

                ' The candle centre is LeftSide + PxPerDate * CurrentRecord. With PxPerDate of 6,
                ' the third bar (CurrentRecord 2) is centred at LeftSide + 12.
                X1 = chBorders.LeftSide + cVar.PxPerDate * CurrentRecord
                X2 = X1

                'Work out charting variables for Price
                Y1 = chBorders.TopOfChart + cVar.YFromTop(HighPrice, chOpt.isLogscale)
                Y2 = chBorders.TopOfChart + cVar.YFromTop(LowPrice, chOpt.isLogscale)

                ' A close equal to the open counts as an up candle for colouring. In
                ' black-and-white mode, up candles use the grid pen with a background fill, and
                ' down candles are filled with the foreground colour.
                If ClosePrice >= OpenPrice Then
                    If chOpt.BWCandles = True Then
                        CPen = PenGrid
                        CBrush = BrushBack
                    Else
                        CPen = PenUp
                        CBrush = BrushUp
                    End If
                Else
                    If chOpt.BWCandles = True Then
                        CPen = PenGrid
                        CBrush = BrushGrid
                    Else
                        CPen = PenDown
                        CBrush = BrushDown
                    End If
                End If
                G.DrawLine(CPen, X1, Y1, X2, Y2)

                ' The body's top edge Y1 always comes from the higher of open and close, and Y2
                ' from the lower. For example, open 10 and close 12 take Y1 from 12 and Y2 from
                ' 10.
                If ClosePrice < OpenPrice Then
                    Y1 = chBorders.TopOfChart + cVar.YFromTop(OpenPrice, chOpt.isLogscale)
                    Y2 = chBorders.TopOfChart + cVar.YFromTop(ClosePrice, chOpt.isLogscale)
                ElseIf ClosePrice > OpenPrice Then
                    Y1 = chBorders.TopOfChart + cVar.YFromTop(ClosePrice, chOpt.isLogscale)
                    Y2 = chBorders.TopOfChart + cVar.YFromTop(OpenPrice, chOpt.isLogscale)
                Else
                    ' When close equals open, the body is still given a height of 2 pixels so the
                    ' candle shows as a visible bar.
                    Y1 = chBorders.TopOfChart + cVar.YFromTop(ClosePrice, chOpt.isLogscale)
                    Y2 = Y1 + 2F
                End If
                ' Hollow candles fill every body with the background colour, so only the pen
                ' colour shows direction. Otherwise the body takes CBrush.
                If chOpt.HollowCandles = True Then
                    ' Both the fill and the outline are centred on X1 by starting HalfBarWidth to
                    ' its left and spanning BarWidth.
                    Dim Rf As New RectangleF(X1 - cVar.HalfBarWidth, Y1, cVar.BarWidth, Y2 - Y1)
                    G.FillRectangle(BrushBack, Rf)
                    Dim R As New Rectangle(X1 - cVar.HalfBarWidth, Y1, cVar.BarWidth, Y2 - Y1)
                    G.DrawRectangle(CPen, R)
                Else
                    Dim Rf As New RectangleF(X1 - cVar.HalfBarWidth, Y1, cVar.BarWidth, Y2 - Y1)
                    G.FillRectangle(CBrush, Rf)
                    Dim R As New Rectangle(X1 - cVar.HalfBarWidth, Y1, cVar.BarWidth, Y2 - Y1)
                    G.DrawRectangle(CPen, R)
                End If
                If chOpt.CandleCentreLine = True Then
                    ' The centre line sits at the body's midpoint and extends one pixel beyond
                    ' each side. For example, Y1 of 40 and Y2 of 60 put the line at 50.
                    Y1 = Y1 + (Y2 - Y1) / 2
                    G.DrawLine(PenGrid, X1 - cVar.HalfBarWidth - 1, Y1, X1 + cVar.HalfBarWidth + 1, Y1)
                End If
                CurrentRecord += 1
            Next
            ' b is set only after every record has been drawn. An exception part way through
            ' leaves the earlier candles on the Graphics and returns False.
            b = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        Finally
            If PenDown IsNot Nothing Then PenDown.Dispose()
            If PenUp IsNot Nothing Then PenUp.Dispose()
            If PenGrid IsNot Nothing Then PenGrid.Dispose()
            If BrushDown IsNot Nothing Then BrushDown.Dispose()
            If BrushUp IsNot Nothing Then BrushUp.Dispose()
            If BrushGrid IsNot Nothing Then BrushGrid.Dispose()
            If BrushBack IsNot Nothing Then BrushBack.Dispose()
        End Try
ExitHere:
        Draw = b
    End Function
End Class
