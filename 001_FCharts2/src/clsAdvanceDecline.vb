Imports LibLorbetoWin.Globals

''' <summary>
''' Counts advancing, declining and unchanged stocks per day across every company into Ratios
''' columns 2, 3 and 4.
''' </summary>
Public Class clsAdvanceDecline

    Event Progress(CurrentRecord As Integer, TotalRecords As Integer)
    Event Started()
    Event Finished()

    ''' <summary>
    ''' Ratios and Volumes are only added to, never cleared, so the caller must zero them.
    ''' Ratios needs column 4 and a row for every in-range price of the longest history.
    ''' Otherwise the out-of-range error is logged and False is returned.
    ''' </summary>
    Public Function CalcAD(ByRef Ratios(,) As Integer, ByRef Volumes() As Long,
                           NumberDays As Integer, StartDate As Date, EndDate As Date,
                           FirstPrice As Integer, LastPrice As Integer) As Boolean

        Dim oPrice As clsPrice
        Dim dblNewPrice As Decimal
        Dim dblPreviousPrice As Decimal
        Dim lngElement As Integer
        Dim lngDayCount As Integer
        Dim db As New clsEODDB

        Try
            Dim ticker As String
            Dim oDS As Collection
            Dim lngCompanyCount As Integer
            Dim lngTotalCount As Integer = FCVar.cCo.Count
            'get the list of historical prices for each stock
            oDS = New Collection
            For Each cCo As clsCompany In FCVar.cCo
                'set the progress and percent complete
                lngDayCount = 0
                ' Resetting to 0 makes each stock's first in-range close a baseline only, so
                ' it is never compared with another company's last close.
                dblNewPrice = 0
                lngCompanyCount = lngCompanyCount + 1

                'the prices are read from the database
                ticker = Trim(cCo.Ticker)
                If cCo.Deleted = False AndAlso cFile.FileExists(db.PriceFileWithPath(ticker)) Then
                    oDS = db.ReadPricesAfter(ticker, StartDate)
                    ' ReadPricesAfter gives the newest first; each close is compared with the day before.
                    For Each oPrice In oDS.Cast(Of clsPrice).OrderBy(Function(p) p.DateOfTrade)
                        ' Prices after EndDate are skipped and do not advance the day count.
                        If oPrice.DateOfTrade <= EndDate Then
                            'compare each price with the previous price and
                            'add this count to the ratios array
                            dblPreviousPrice = dblNewPrice
                            dblNewPrice = CDec(oPrice.Close)
                            ' The row is this stock's own count of in-range prices, so rows
                            ' line up across stocks only when their trading dates match.
                            lngElement = lngDayCount
                            ' A previous close of 0 counts as no previous price, so that day
                            ' is not classified. Volume is added in billions and rounded to a
                            ' whole number after each addition.
                            If dblPreviousPrice <> 0 Then
                                'If this is not the first price then
                                If dblNewPrice > dblPreviousPrice Then
                                    'This is an ADVANCE
                                    'Increment the advance count by one
                                    Ratios(lngElement, 2) = Ratios(lngElement, 2) + 1
                                    'Increment the up volume by the volume
                                    Volumes(1) = CLng(Volumes(1) + (oPrice.Volume / 1000000000))
                                ElseIf dblNewPrice < dblPreviousPrice Then
                                    'This is a DECLINE
                                    'Increment the decline count by one
                                    Ratios(lngElement, 3) = Ratios(lngElement, 3) + 1
                                    'Increment the decline volume by the volume
                                    Volumes(2) = CLng(Volumes(2) + (oPrice.Volume / 1000000000))
                                Else
                                    'it is UNCHANGED
                                    Ratios(lngElement, 4) = Ratios(lngElement, 4) + 1
                                    'Increment the up volume by the volume
                                    Volumes(1) = CLng(Volumes(1) + (oPrice.Volume / 1000000000))
                                End If
                            End If
                            ' The baseline price also advances the count, so row 0 never
                            ' receives a count.
                            lngDayCount = lngDayCount + 1
                        End If
                        ' This fires once per price but reports the company position. Deleted
                        ' companies still count toward the total.
                        RaiseEvent Progress(lngCompanyCount, lngTotalCount)
                    Next
                End If
            Next
            'end of collating the volumes for each day
            CalcAD = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            CalcAD = False
        End Try
    End Function

End Class
