Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class clsDrawOHLCChart
    Inherits clsCommon

#Region "Class option parameters"

    Private cVar As clsChartVariables

    ''' <summary>
    ''' Set only by DrawWithColourCoding and kept between calls. It is read when chOpt.UseTrendArray
    ''' is on, at the same record index as the price arrays, so it must cover LastRecord.
    ''' </summary>
    Private mvarColourCodingArray() As Double

#End Region

    Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass

    End Sub

    Public Function DrawWithColourCoding(ByRef G As Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, Pricedata As clsPriceData, CodingArray() As Double) As Boolean


        mvarColourCodingArray = CodingArray

        Return Draw(G, chBorders, chOpt, Pricedata)

    End Function

    ''' <summary>
    ''' Draws one bar per record from FirstRecord to LastRecord: a high-to-low line, an open tick to
    ''' the left and a close tick to the right. Any exception returns False and nothing is logged
    ''' here.
    ''' </summary>
    Public Function Draw(ByRef G As Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions,
                               Pricedata As clsPriceData) As Boolean

        'Purpose: Plot a normal Open High Low Close (OHLC) bar chart.

        '
        Dim NoOpen As Boolean = chOpt.NoOpenTick
        Dim BlackBars As Boolean

        Draw = False

        Dim RedPen As New Pen(cColours.modColours.RedInk)
        Dim GreenPen As New Pen(cColours.modColours.DarkGreenInk)
        Dim BluePen As New Pen(cColours.modColours.BlueInk)
        Dim DarkRedPen As New Pen(cColours.modColours.DarkRedInk)
        Dim ChartPen As Pen = Nothing

        Try

            'Stock or index?
            BlackBars = cSettings.sGet("BlackPriceBars", False)

            'If using trend arrays then no black bars
            Dim useTrendArray As Boolean = chOpt.UseTrendArray
            Dim useOldOHLCStyle As Boolean = chOpt.UseOldOHLCStyle
            If useTrendArray Then BlackBars = False

            Dim cX As Integer

            'Method using dash marks for open and close
            'Use lines and dash for "open", "High and low" and "close"

            'Set the line for the open positioning
            'If the line has gapped down from yesterday, the line
            'needs to begin at today's high (this is why we have to
            'recalculate top position from being yesterday's close).
            'If the line has gapped up, then the line needs to begin
            'at day's low.

            'OK - declare the pen colour, red for a down day, green for an up day
            'and BLACK for the stock price charts only and false is passed
            If BlackBars Then
                ChartPen = New Pen(Drawing.Color.Black)
            Else
                ChartPen = GreenPen ' Will change in the loop for each bar
            End If

            ' Equal high and low, such as both 0, mean no fixed range was given, so the range
            ' comes from the visible lows and highs. Otherwise the caller must already have called
            ' Recalc.
            If chOpt.FixedHigh = chOpt.FixedLow Then

                Dim cHighLow As New clsFindHighLow
                If cHighLow.FindHighLowBetween(Pricedata.Low, Pricedata.High, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", Reflection.MethodBase.GetCurrentMethod)
                    Exit Function
                End If
                cVar.Recalc(chBorders, chOpt, G)
            End If

            'Set up the chart
            chOpt.ResetChartOptions()

            ' X positions count from the first visible record, not from record 0. With LeftSide 50
            ' and PxPerDate 4, the third bar (CurrentRecord 2) sits at X 58.
            CurrentRecord = 0
            'Loop round pricearray *asc* plotting a line for the day's range
            For cX = chOpt.FirstRecord To chOpt.LastRecord
                ClosePrice = Pricedata.Close(cX)
                LowPrice = Pricedata.Low(cX)
                HighPrice = Pricedata.High(cX)
                OpenPrice = Pricedata.Open(cX)

                'Work out the X co-ords for the lines
                X1 = chBorders.LeftSide + (cVar.PxPerDate * CurrentRecord)
                X2 = X1

                'Work out the Y points for each line
                Y1 = chBorders.TopOfChart + cVar.YFromTop(HighPrice, chOpt.isLogscale)
                Y2 = chBorders.TopOfChart + cVar.YFromTop(LowPrice, chOpt.isLogscale)

                Dim topOfChart As Single = Y1
                Dim leftOfChart As Single = chBorders.TopOfChart

                If BlackBars = False Then
                    If useTrendArray Then
                        ' Trend colouring shows blue while the coding value holds or rises and
                        ' dark red when it falls. Record 0 has nothing to compare with.
                        If cX = 0 Then
                            ChartPen = BluePen
                        Else
                            If mvarColourCodingArray(cX) >= mvarColourCodingArray(cX - 1) Then
                                ChartPen = BluePen
                            Else
                                ChartPen = DarkRedPen
                            End If
                        End If
                    Else
                        If useOldOHLCStyle Then
                            ' Old style compares the close with the previous close rather than
                            ' with the same bar's open.
                            If cX > 0 Then
                                If ClosePrice >= Pricedata.Close(cX - 1) Then
                                    ChartPen = GreenPen
                                Else
                                    ChartPen = RedPen
                                End If
                            Else
                                ChartPen = GreenPen
                            End If
                        Else
                            'Is it a up day or a down day?
                            If ClosePrice >= OpenPrice Then
                                ChartPen = GreenPen
                            Else
                                ChartPen = RedPen
                            End If
                        End If
                    End If
                End If

                'Draw the high to low line
                ChartPen.Width = chOpt.LineThickness
                G.DrawLine(ChartPen, X1, Y1, X2, Y2)

                'Draw the open tick
                If NoOpen = False Then

                    Y1 = chBorders.TopOfChart + cVar.YFromTop(OpenPrice, chOpt.isLogscale)
                    Y2 = Y1
                    ' The open tick reaches HalfBarWidth to the left of the bar, and the close
                    ' tick reaches the same distance to the right.
                    G.DrawLine(ChartPen, X1 - cVar.HalfBarWidth, Y1, X2, Y2)
                    'Make a note for later
                    PrevX1 = X1
                    PrevY1 = Y1

                End If

                Y1 = chBorders.TopOfChart + cVar.YFromTop(ClosePrice, chOpt.isLogscale)
                Y2 = Y1
                G.DrawLine(ChartPen, X1, Y1, X2 + cVar.HalfBarWidth, Y2)
                'Make a note for later
                PrevX1 = X1
                PrevY1 = Y1

                CurrentRecord += 1
            Next

            Draw = True

        Catch Ex As Exception

        Finally
            RedPen.Dispose()
            GreenPen.Dispose()
            BluePen.Dispose()
            DarkRedPen.Dispose()
            If BlackBars AndAlso ChartPen IsNot Nothing Then ChartPen.Dispose()
        End Try

    End Function

End Class
