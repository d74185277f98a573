' Converts between screen positions and chart values: prices to Y, dates to X, X back to a record
' or date, and Y back to a price. Each method reads the current scale from clsChartVariables, the
' visible record range from clsChartOptions and the drawing edges from clsChartBorders, so all
' three must describe the layout that was drawn. Dates beyond the data are extrapolated using the
' fixed span Stepping gives for the data's frequency.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsConvertCoords
    Public Function ConvertPriceToYCoord(Pricedata As clsPriceData, _
                                         cY1 As Double, _
                                         cVar As clsChartVariables, _
                                         ByRef chOpt As clsChartOptions, _
                                         chBorders As clsChartBorders) As Single
        Return CSng(chBorders.TopOfChart + cVar.YFromTop(cY1, chOpt.isLogscale))
    End Function
    Public Function ConvertDateToXCoord(Pricedata As clsPriceData, _
                                        DateToCompare As Date, _
                                        cVar As clsChartVariables, _
                                        ByRef chOpt As clsChartOptions, _
                                        ByRef chBorders As clsChartBorders) As Single

        Dim dtX As Single = 0.0!
        Dim dtFirst As Date
        Dim dtLast As Date
        Dim I As Integer

        If chOpt.LastRecord = 0 Then Return 0

        If chOpt.NumberRecords = 0 Then Return 0

        Try
            dtFirst = Pricedata.DateOfTrade(chOpt.FirstRecord)
            dtLast = Pricedata.DateOfTrade(chOpt.LastRecord)

            If DateToCompare = dtLast Then
                dtX = chBorders.RightSide - cVar.BarWidth
            ElseIf DateToCompare = dtFirst Then
                dtX = chBorders.LeftSide
            Else
                ' Future dates step forward from the last date one bar at a time, up to 250 steps,
                ' and are placed that many bars past NumberBars. With PxPerDate 4, NumberBars 50
                ' and 3 steps, X is LeftSide + 212. The cap also ends the loop when Stepping
                ' returns a zero span.
                If DateToCompare > dtLast Then
                    Dim dtStep = Stepping(Pricedata.Frequency)
                    Dim dtCurrent As Date = dtLast
                    Do Until dtCurrent >= DateToCompare Or I >= 250
                        I = I + 1
                        dtCurrent = dtCurrent.Add(dtStep)
                    Loop
                    dtX = chBorders.LeftSide + (cVar.PxPerDate * (cVar.NumberBars + I))
                ElseIf DateToCompare >= dtFirst Then
                    Dim intRecord As Integer = Pricedata.SeekDateOrFirstHigher(DateToCompare)
                    If intRecord >= 0 Then
                        Dim dtCurrent As Date = Pricedata.DateOfTrade(intRecord)
                        dtX = chBorders.LeftSide + (cVar.PxPerDate * (intRecord - chOpt.FirstRecord))
                    End If
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return dtX


    End Function
    Public Function PriceAtY(
                             cVar As clsChartVariables, _
                             chOpt As clsChartOptions, _
                             chBorders As clsChartBorders, _
                             YPos As Integer _
                             ) As Double

        Dim Range, RangeTop As Double

        If chOpt.isLogscale Then
            Range = cVar.LogChartRange
            RangeTop = cVar.LogChartHigh
        Else
            Range = cVar.ChartRange
            RangeTop = cVar.ChartHigh
        End If

        If Range = 0 Then
            PriceAtY = 0
        Else
            If chOpt.NumberRecords = 0 Then
                PriceAtY = 0
            Else
                If chOpt.isLogscale Then
                    ' Back from the log scale that clsLogScale sets (1 + Log10 of the price).
                    PriceAtY = 10 ^ (RangeTop - (YPos - chBorders.TopBorder) / cVar.LogPxPerDollar - 1)
                Else
                    ' This is the linear inverse of the price-to-Y mapping. RangeTop 20, TopBorder
                    ' 10, PxPerDollar 50 and YPos 110 give 20 - 100 / 50 = 18.
                    PriceAtY = RangeTop - (YPos - chBorders.TopBorder) / cVar.PxPerDollar
                End If
            End If
        End If
    End Function
    Public Function RecordAtX(cVar As clsChartVariables, Pricedata As clsPriceData, _
                               chBorders As clsChartBorders, CurrentPos As Integer) As Integer
        Dim xRecord As Integer = 0

        ' A negative PxPerDate also skips the calculation below and gives record 0.
        If cVar.PxPerDate = 0 Then Return 0
        If Pricedata.NumRecordsInSpan = 0 Then Return 0
        If cVar.PxPerDate > 0 Then
            ' Math.Round sends exact halves to the even number. FirstRecordInSpan 200, LeftBorder
            ' 30, CurrentPos 70 and PxPerDate 8 give record 205, which is then clamped into the
            ' span.
            xRecord = Math.Round(Pricedata.FirstRecordInSpan + ((CurrentPos - chBorders.LeftBorder) / cVar.PxPerDate))
            If xRecord < Pricedata.FirstRecordInSpan Then
                xRecord = Pricedata.FirstRecordInSpan
            ElseIf xRecord > Pricedata.LastRecordInSpan Then
                xRecord = Pricedata.LastRecordInSpan
            End If
        End If
        Return xRecord
    End Function

    Public Function DateAtX(cVar As clsChartVariables, chBorders As clsChartBorders, Pricedata As clsPriceData, chOpt As clsChartOptions, XPos As Integer) As Date

        Dim intRecord As Integer
        Dim dtStep As TimeSpan
        Dim dtCurrent As Date
        Dim dtMilliSeconds As Long
        Dim tsAdd As TimeSpan

        ' An empty data set returns the OLE Automation base date, while a zero PxPerDate leaves
        ' the result at Date's default value.
        If Pricedata.AbsoluteLastRecord = 0 Then Return Date.FromOADate(0)

        If cVar.PxPerDate = 0 Then Exit Function

        dtStep = Stepping(Pricedata.Frequency)
        ' The Double offset is rounded when it is stored in the Integer, so X maps to the nearest
        ' bar.
        intRecord = chOpt.FirstRecord + ((XPos - chBorders.LeftSide) / cVar.PxPerDate)
        ' Past the data, the date is extrapolated forward from the last visible record, one step
        ' per bar. Before record 0 it is extrapolated backward from the first visible record's
        ' date. In every other case the stored trade date is used.
        If intRecord > Pricedata.AbsoluteLastRecord Then
            dtCurrent = Pricedata.DateOfTrade(chOpt.LastRecord)
            tsAdd = New TimeSpan(dtStep.Ticks * (intRecord - chOpt.LastRecord))
            DateAtX = dtCurrent.Add(tsAdd)
        ElseIf intRecord < chOpt.FirstRecord Then
            If intRecord >= 0 Then
                DateAtX = Pricedata.DateOfTrade(intRecord)
            Else
                dtCurrent = Pricedata.DateOfTrade(chOpt.FirstRecord)
                dtMilliSeconds = dtStep.Ticks * (chOpt.FirstRecord - intRecord)
                tsAdd = New TimeSpan(dtMilliSeconds)
                DateAtX = dtCurrent.Subtract(tsAdd)
            End If
        Else
            DateAtX = Pricedata.DateOfTrade(intRecord)
        End If

        ' For data that is not intraday, the time of day is dropped.
        If Not Pricedata.Intraday Then
            DateAtX = DateAtX.Date
        End If

    End Function
    ''' <summary>
    ''' Gives the fixed span of one bar for each frequency, for example 7 days for weekly and 30
    ''' days for monthly. A frequency not listed returns TimeSpan.Zero.
    ''' </summary>
    Friend Function Stepping(Freq As eFrequency) As TimeSpan

        Select Case Freq
            Case eFrequency.pONEMIN, eFrequency.pRAWDATA
                Return New TimeSpan(0, 1, 0)
            Case eFrequency.pDAY
                Return New TimeSpan(17, 8, 0)
            Case eFrequency.pWEEK
                Return New TimeSpan(7, 0, 0, 0)
            Case eFrequency.pMONTH
                Return New TimeSpan(30, 0, 0, 0)
            Case eFrequency.pYEAR
                Return New TimeSpan(365, 0, 0, 0)
            Case eFrequency.pTWOMIN
                Return New TimeSpan(0, 2, 0)
            Case eFrequency.pTHREEMIN
                Return New TimeSpan(0, 3, 0)
            Case eFrequency.pFIVEMIN
                Return New TimeSpan(0, 5, 0)
            Case eFrequency.pTENMIN
                Return New TimeSpan(0, 10, 0)
            Case eFrequency.pFIFTEENMIN
                Return New TimeSpan(0, 15, 0)
            Case eFrequency.pTHIRTYMIN
                Return New TimeSpan(0, 30, 0)
            Case eFrequency.pONEHOUR
                Return New TimeSpan(1, 0, 0)
            Case eFrequency.pTWOHOUR
                Return New TimeSpan(2, 0, 0)
            Case eFrequency.pTWELVEHOUR
                Return New TimeSpan(12, 0, 0)
        End Select

    End Function
End Class
