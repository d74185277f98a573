' Rolls daily open, high, low, close and volume bars up into weekly bars. Calc walks the daily
' range, keeping the running high, low, volume and last close, and closes a week when a bar is a
' Monday or falls on an earlier weekday than the bar before it. Each finished week is stored as a
' clsPrice in a Collection. Those are then copied into parallel arrays, with each date moved
' forward to the Friday of its week. The properties return those arrays, and Value1 returns the
' weekly closes, so Calc must succeed before they are read.
Imports LibLorbetoWin.Globals

Public Class clsCalcWeekly
    Implements Indicator


    ''' <summary>
    ''' Only this array is preallocated, with two zero entries; the other arrays stay Nothing until
    ''' Calc reaches its ReDim step.
    ''' </summary>
    Private mvarWeeklyOpen() As Double = New Double(1) {}
    Private mvarWeeklyHigh() As Double
    Private mvarWeeklyLow() As Double
    Private mvarWeeklyClose() As Double
    Private mvarWeeklyVolume() As Double
    Private mvarWeeklyDate() As DateTime
    Private mvarWeeklyOI() As Integer

    Public Function Calc(ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal Volumes() As Double, ByVal Dates() As DateTime, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim i As Integer
        Dim [cDate] As Date, wDate As Date
        Dim wOpen As Double, wHigh As Double, wLow As Double, wClose As Double
        Dim wVolume As Long
        ' Index of the first daily bar of the current week; the weekly open comes from this bar.
        Dim FirstWOc As Integer
        Dim cDailyPrice As clsPrice, wWeeklyPrices As Collection

        Calc = False

        Try
            ' FirstPrice is adjusted by FirstPriceRequired before any bar is read.
            FirstPrice = FirstPriceRequired(FirstPrice, 1)

            cDailyPrice = New clsPrice
            wWeeklyPrices = New Collection
            FirstWOc = FirstPrice

            For i = FirstPrice To LastPrice
                [cDate] = Dates(i)

                ' Friday then Monday starts a week, and so does Friday then Tuesday, because
                ' Tuesday (2) is less than Friday (5). A Sunday bar never starts a week and joins
                ' the running one. The i > FirstPrice test stops a week being flushed before any
                ' bar has been added to it.
                If (i > FirstPrice) AndAlso ([cDate].DayOfWeek = DayOfWeek.Monday Or ([cDate].DayOfWeek <> DayOfWeek.Sunday And [cDate].DayOfWeek < wDate.DayOfWeek)) Then
                    ' New week
                    cDailyPrice.Open = Opens(FirstWOc)
                    ' These are the totals of the week that ended with the previous bar; wDate is
                    ' that week's last trading date.
                    cDailyPrice.High = wHigh
                    cDailyPrice.Low = wLow
                    cDailyPrice.Close = wClose
                    cDailyPrice.DateOfTrade = wDate
                    cDailyPrice.Volume = wVolume
                    cDailyPrice.OpenInt = 0
                    wWeeklyPrices.Add(cDailyPrice)
                    cDailyPrice = New clsPrice
                    ' wLow goes back to 0 as an "unset" marker so that the next bar seeds it.
                    ' wClose and wDate need no reset because every bar overwrites them.
                    wLow = 0
                    wHigh = 0
                    wVolume = 0
                    FirstWOc = i
                End If

                ' Without this seed, the minimum against the starting 0 would hold the weekly low
                ' at 0.
                If wLow = 0 Then wLow = Lows(i)
                wLow = cMath.SetToMin(New Double() {wLow, Lows(i)})
                ' wHigh starts at 0, so the first positive high of the week replaces it.
                wHigh = cMath.SetToMax(New Double() {wHigh, Highs(i)})
                wVolume = wVolume + Volumes(i)
                wClose = Closes(i)
                wDate = [cDate]
            Next i

            ' The week still open when the loop ends is the last bar.
            If LastPrice >= FirstPrice Then
                cDailyPrice.Open = Opens(FirstWOc)
                cDailyPrice.High = wHigh
                cDailyPrice.Low = wLow
                cDailyPrice.Close = wClose
                cDailyPrice.DateOfTrade = wDate
                cDailyPrice.Volume = wVolume
                wWeeklyPrices.Add(cDailyPrice)
            End If
            Dim n As Integer = wWeeklyPrices.Count

            ' With no prices n is 0, and ReDim(-1) leaves every array empty.
            ReDim mvarWeeklyOpen(n - 1)
            ReDim mvarWeeklyHigh(n - 1)
            ReDim mvarWeeklyLow(n - 1)
            ReDim mvarWeeklyClose(n - 1)
            ReDim mvarWeeklyVolume(n - 1)
            ReDim mvarWeeklyDate(n - 1)
            ReDim mvarWeeklyOI(n - 1)

            i = 0
            For Each cDailyPrice In wWeeklyPrices
                mvarWeeklyOpen(i) = cDailyPrice.Open
                mvarWeeklyHigh(i) = cDailyPrice.High
                mvarWeeklyLow(i) = cDailyPrice.Low
                mvarWeeklyClose(i) = cDailyPrice.Close
                mvarWeeklyVolume(i) = cDailyPrice.Volume
                ' This moves the last trading date forward to Friday, so a week ending Wednesday
                ' the 3rd is dated Friday the 5th. A Saturday date moves to the following Friday.
                ' The change is made on the clsPrice object in the collection.
                Do While cDailyPrice.DateOfTrade.DayOfWeek <> DayOfWeek.Friday
                    cDailyPrice.DateOfTrade = cDailyPrice.DateOfTrade.AddDays(1)
                Loop

                mvarWeeklyDate(i) = cDailyPrice.DateOfTrade
                ' Open interest is always 0 for weekly bars.
                mvarWeeklyOI(i) = 0
                i = i + 1
            Next cDailyPrice
            Calc = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public ReadOnly Property WeeklyOpen() As Double()
        Get
            WeeklyOpen = mvarWeeklyOpen
        End Get
    End Property

    Public ReadOnly Property WeeklyHigh() As Double()
        Get
            WeeklyHigh = mvarWeeklyHigh
        End Get
    End Property

    Public ReadOnly Property WeeklyLow() As Double()
        Get
            WeeklyLow = mvarWeeklyLow
        End Get
    End Property

    Public ReadOnly Property WeeklyClose() As Double()
        Get
            WeeklyClose = mvarWeeklyClose
        End Get
    End Property

    Public ReadOnly Property WeeklyVolume() As Double()
        Get
            WeeklyVolume = mvarWeeklyVolume
        End Get
    End Property

    Public ReadOnly Property WeeklyDate() As DateTime()
        Get
            WeeklyDate = mvarWeeklyDate
        End Get
    End Property
    ''' <summary>
    ''' The Indicator interface sees the weekly closes as this indicator's values.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarWeeklyClose
        End Get
    End Property
End Class
