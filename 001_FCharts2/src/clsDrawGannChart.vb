' Draws a Gann swing chart. Turns in the visible range are counted, and at least two are needed.
' The price scale is the low-high range widened by 5 percent. Each turn gets an equal-width
' horizontal segment at its price, joined to the previous segment's end by a line coloured by
' direction, plus a short black tick at GannTurnPrice. PrintGannLabel stacks three centred labels
' under or over the segment. If the last turn comes before the last visible record, a final leg to
' the last close is added.
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours.modColours
Imports LibLorbetoControls

Public Class clsDrawGannChart
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private LabelFont As Font
    Private FontSize As Integer = 7

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, PriceData As clsPriceData) As Boolean
        Dim Turns As Integer
        Dim DateOfTrade As Date
        Dim YOffset As Integer
        Dim PreviousInner As Integer
        Dim DaysDiff As Integer
        Dim TurnPrice As Decimal
        Dim PrevPrice As Decimal
        Dim PrevRange As Decimal
        Dim Swing As Decimal

        Draw = False
        If FCVar.Registered Then
            LabelFont = New Font("Arial", FontSize)

            For RecNum As Integer = chOpt.FirstRecord To chOpt.LastRecord
                If PriceData.GannTurn(RecNum) Then
                    Turns += 1
                End If
            Next RecNum
            ' With zero or one turn nothing is drawn and the function returns False.
            If Turns > 1 Then
                Dim cHighLow As New clsFindHighLow
                If cHighLow.FindHighLowBetween(PriceData.Low, PriceData.High, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    'Did not find valid data
                    cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodBase.GetCurrentMethod())
                    Exit Function
                End If
                ' The range is widened 5 percent each way; 10 to 20 becomes 9.5 to 21.
                chOpt.FixedHigh = chOpt.FixedHigh * 1.05
                chOpt.FixedLow = chOpt.FixedLow * 0.95
                cVar.Recalc(chBorders, chOpt, G)


                ' Every turn gets the same width, whatever its length in bars. For example, 600 px
                ' with 3 turns gives segments of 150 px.
                Dim SwingPXWidth As Single = chBorders.TotalXPx / (Turns + 1)
                Dim HalfSpan As Single = SwingPXWidth / 2
                Dim blackBar As New Pen(ForegroundColour)
                Dim UpPen As New Pen(GannUpColour)
                Dim DownPen As New Pen(GannDownColour)
                Dim b1 As New SolidBrush(GannUpColour)
                Dim b2 As New SolidBrush(GannDownColour)

                ' PrevX1 starts at LeftBorder and moves right one segment per turn.
                PrevX1 = chBorders.LeftBorder
                For RecNum As Integer = chOpt.FirstRecord To chOpt.LastRecord
                    CurrentRecord += 1
                    If PriceData.GannTurn(RecNum) Then
                        PrevPrice = TurnPrice
                        X1 = PrevX1
                        ' A down swing uses the swing high and places its label 50 px above. An up
                        ' swing uses the swing low and places its label 20 px below.
                        If PriceData.GannInDownSwing(RecNum) Then
                            TurnPrice = PriceData.GannHigh(RecNum)
                            ' The y mapping is linear from ChartHigh. With ChartHigh 21, a price
                            ' of 19 and PxPerDollar 10, it lands 20 px below TopOfChart.
                            Y1 = chBorders.TopOfChart + (cVar.ChartHigh - TurnPrice) * cVar.PxPerDollar
                            YOffset = -50
                            DateOfTrade = PriceData.DateOfTrade(RecNum)
                        ElseIf PriceData.GannInUpSwing(RecNum) Then
                            TurnPrice = PriceData.GannLow(RecNum)
                            Y1 = chBorders.TopOfChart + (cVar.ChartHigh - TurnPrice) * cVar.PxPerDollar
                            YOffset = 20
                            DateOfTrade = PriceData.DateOfTrade(RecNum)
                        End If
                        ' For the first turn PrevPrice is 0, so Swing equals the whole price, but
                        ' no label is printed for it.
                        Swing = TurnPrice - PrevPrice
                        Dim DashPen As Pen, LabelBrush As SolidBrush
                        ' A larger y is lower on screen, so the move from the previous turn is
                        ' down.
                        If Y1 > PrevY1 Then
                            DashPen = DownPen
                            LabelBrush = b2
                        Else
                            DashPen = UpPen
                            LabelBrush = b1
                        End If

                        ' Nothing compares as 0 for a number, so no connector is drawn while
                        ' PrevY1 is still 0.
                        If PrevY1 <> Nothing Then G.DrawLine(DashPen, PrevX1, PrevY1, X1, Y1)
                        G.DrawLine(DashPen, X1, Y1, X1 + SwingPXWidth, Y1)
                        If Not chOpt.NoTextLabels Then
                            ' PreviousInner is 0 until the first turn has been handled, so labels
                            ' start from the second turn.
                            If PreviousInner <> Nothing Then
                                Call PrintGannLabel(G, LabelBrush, PreviousInner, RecNum, DaysDiff, Y1, X1, YOffset, SwingPXWidth, HalfSpan, DateOfTrade, TurnPrice, PrevPrice, PrevRange, Swing)
                            End If
                        End If
                        PrevX1 = X1 + SwingPXWidth
                        ' PrevY1 is saved before Y1 is reused for the tick, so the next connector
                        ' starts at the segment level, not at the tick.
                        PrevY1 = Y1
                        Y1 = chBorders.TopOfChart + (cVar.ChartHigh - PriceData.GannTurnPrice(RecNum)) * cVar.PxPerDollar
                        ' The tick is centred on the segment's right end, spanning HalfBarWidth on
                        ' each side.
                        G.DrawLine(blackBar, (PrevX1 - cVar.HalfBarWidth), Y1, (PrevX1 + cVar.HalfBarWidth), Y1)
                        PreviousInner = RecNum
                    End If
                Next RecNum
                'Done all the turns now do the last caption if needed
                If PreviousInner < chOpt.LastRecord Then
                    X1 = PrevX1
                    Dim LastRecord As Integer = chOpt.LastRecord
                    PrevPrice = TurnPrice
                    TurnPrice = PriceData.Close(chOpt.LastRecord)

                    Swing = TurnPrice - PrevPrice
                    Dim dPen As Pen, LabelBrush As SolidBrush
                    If TurnPrice > PrevPrice Then
                        dPen = UpPen
                        LabelBrush = b1
                        Y1 = chBorders.TopOfChart + (cVar.ChartHigh - TurnPrice) * cVar.PxPerDollar
                        YOffset = -50
                    Else
                        dPen = DownPen
                        LabelBrush = b2
                        Y1 = chBorders.TopOfChart + (cVar.ChartHigh - TurnPrice) * cVar.PxPerDollar
                        YOffset = 20
                    End If
                    DateOfTrade = PriceData.DateOfTrade(chOpt.LastRecord)
                    G.DrawLine(dPen, X1, PrevY1, X1, Y1)
                    If Not chOpt.NoTextLabels Then Call PrintGannLabel(G, LabelBrush, PreviousInner, LastRecord, DaysDiff, Y1, X1, YOffset, SwingPXWidth, HalfSpan, DateOfTrade, TurnPrice, PrevPrice, PrevRange, Swing)
                End If
                blackBar.Dispose()
                UpPen.Dispose()
                DownPen.Dispose()
                b1.Dispose()
                b2.Dispose()
                Draw = True
            End If
            LabelFont.Dispose()
        End If
    End Function

    Private Sub PrintGannLabel(ByRef G As Graphics, ByRef B As SolidBrush, PreviousBar As Integer, Inner As Integer, ByRef DaysDiff As Integer, Y1 As Single, x1 As Single, LabelDiff As Single, PXPerSwing As Single, HalfPXPerSwing As Single, _
                               TurnDate As Date, TurnPrice As Decimal, PrevPrice As Decimal, PrevRange As Decimal, SwingRange As Decimal)

        ' DaysDiff is passed ByRef and changes only when PreviousBar is positive; otherwise the
        ' caller's last value is printed. Turns at records 40 and 52 give "12B".
        If PreviousBar > 0 Then DaysDiff = Inner - PreviousBar
        ' LabelDiff moves the first line above the level (negative) or below it (positive).
        Y1 += LabelDiff
        Dim Lbl As String = DaysDiff & "B " & MyRound(TurnPrice)
        Dim LabelPos As Integer
        Dim Tid As SizeF = G.MeasureString(Lbl, LabelFont)
        LabelPos = Tid.Width / 2
        ' Each line is centred on the segment's midpoint, x1 plus half the segment width.
        G.DrawString(Lbl, LabelFont, B, x1 + HalfPXPerSwing - LabelPos, Y1)

        Lbl = Format(TurnDate, "d/MMM")
        Tid = G.MeasureString(Lbl, LabelFont)
        LabelPos = Tid.Width / 2
        ' Each line is moved down by the measured height of its own text.
        Y1 += Tid.Height
        G.DrawString(Lbl, LabelFont, B, x1 + HalfPXPerSwing - LabelPos, Y1)

        ' The third line shows the price change from the previous turn.
        Lbl = "R:" & MyRound(SwingRange)
        Tid = G.MeasureString(Lbl, LabelFont)
        LabelPos = Tid.Width / 2
        Y1 += Tid.Height
        G.DrawString(Lbl, LabelFont, B, x1 + HalfPXPerSwing - LabelPos, Y1)
    End Sub

End Class
