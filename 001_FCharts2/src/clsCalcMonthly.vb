' Condenses a run of daily price bars into one bar per calendar month and keeps the result in
' parallel arrays that read-only properties expose. Calc walks the daily arrays from FirstPrice to
' LastPrice and builds each month in a clsPrice held in a Collection. It then copies that
' collection into the arrays, replacing any earlier result. Value1 gives the monthly closes to
' code that works through the Indicator interface.
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsCalcMonthly
    Implements Indicator

    Private mvarMonthlyOpen() As Double
    Private mvarMonthlyHigh() As Double
    Private mvarMonthlyLow() As Double
    Private mvarMonthlyClose() As Double
    Private mvarMonthlyVolume() As Double
    Private mvarMonthlyDate() As Date
    Private mvarMonthlyOI() As Integer

    ''' <summary>
    ''' Returns True once the monthly arrays are rebuilt. On any exception the error is logged and
    ''' False is returned, and the arrays may hold the previous call's result or a partly filled new
    ''' one.
    ''' </summary>
    Public Function Calc(Opens() As Double, Highs() As Double, Lows() As Double, Closes() As Double, Volumes() As Double, Dates() As Date, FirstPrice As Integer, LastPrice As Integer) As Boolean
        Dim OK As Boolean = False
        Try

            FirstPrice = FirstPriceRequired(FirstPrice, {1})

            Dim DayNo As Date
            Dim MonthHigh, MonthLow, MonthClose As Double
            Dim MonthStartDate As Date
            Dim MonthVol As Long
            Dim MonthIdx As Integer
            Dim Idx As Integer
            Dim Tot As Integer
            Dim cPrice As New clsPrice

            Dim MonthCol As New Collection

            ' Idx marks the first daily bar of the current month, and that bar's open becomes the
            ' month's open.
            Idx = FirstPrice
            For n As Integer = FirstPrice To LastPrice
                DayNo = Dates(n)
                ' MonthStartDate holds the previous bar's date at this point, so a month ends when
                ' the day number falls below that bar's day. A bar on day 2 after one on day 30
                ' closes the earlier month. The first bar only starts a month.
                If (n > FirstPrice) AndAlso (DayNo.Day < MonthStartDate.Day) Then
                    cPrice.Open = Opens(Idx)
                    cPrice.High = MonthHigh
                    cPrice.Low = MonthLow
                    cPrice.Close = MonthClose
                    cPrice.DateOfTrade = MonthStartDate
                    cPrice.Volume = MonthVol
                    cPrice.OpenInt = 0
                    MonthCol.Add(cPrice)
                    ' The Collection holds a reference, so a fresh object is needed here; reusing
                    ' cPrice would make every stored month the same object.
                    cPrice = New clsPrice
                    ' Zero marks the low and high as unset for the month that starts with this
                    ' bar.
                    MonthLow = 0.0#
                    MonthHigh = 0.0#
                    MonthVol = 0
                    Idx = n
                End If

                ' A zero low means no bar has been seen yet this month, so the first low seeds the
                ' minimum; otherwise the minimum would stay at zero.
                If MonthLow = 0.0# Then MonthLow = Lows(n)

                MonthLow = cMath.SetToMin(MonthLow, Lows(n))
                MonthHigh = cMath.SetToMax(MonthHigh, Highs(n))
                ' Volume is summed into a Long, so each addition is rounded to a whole number.
                MonthVol += Volumes(n)
                MonthClose = Closes(n)
                ' Each bar overwrites this, so a finished month is dated by its last daily bar,
                ' not its first.
                MonthStartDate = DayNo
            Next n

            ' The month still open when the loop ends is the last bar. With no prices Tot is 0
            ' and every array is empty.
            If LastPrice >= FirstPrice Then
                ' As in the loop, the final month's open comes from its first daily bar, at Idx.
                cPrice.Open = Opens(Idx)
                cPrice.High = MonthHigh
                cPrice.Low = MonthLow
                cPrice.Close = MonthClose
                cPrice.DateOfTrade = MonthStartDate
                cPrice.Volume = MonthVol
                MonthCol.Add(cPrice)
            End If
            Tot = MonthCol.Count

            ReDim mvarMonthlyOpen(Tot - 1)
            ReDim mvarMonthlyHigh(Tot - 1)
            ReDim mvarMonthlyLow(Tot - 1)
            ReDim mvarMonthlyClose(Tot - 1)
            ReDim mvarMonthlyVolume(Tot - 1)
            ReDim mvarMonthlyDate(Tot - 1)
            ReDim mvarMonthlyOI(Tot - 1)

            ' Months are copied in insertion order, so index 0 is the earliest month, and open
            ' interest is always 0.
            MonthIdx = 0
            For Each cPrice In MonthCol
                mvarMonthlyOpen(MonthIdx) = cPrice.Open
                mvarMonthlyHigh(MonthIdx) = cPrice.High
                mvarMonthlyLow(MonthIdx) = cPrice.Low
                mvarMonthlyClose(MonthIdx) = cPrice.Close
                mvarMonthlyVolume(MonthIdx) = cPrice.Volume
                mvarMonthlyDate(MonthIdx) = cPrice.DateOfTrade
                mvarMonthlyOI(MonthIdx) = 0
                MonthIdx += 1
            Next

            OK = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return OK
    End Function

    ''' <summary>
    ''' These properties return the stored array itself, not a copy, so a caller that changes it
    ''' alters this object's result.
    ''' </summary>
    Public ReadOnly Property MonthlyOpen() As Double()
        Get
            MonthlyOpen = mvarMonthlyOpen
        End Get
    End Property

    Public ReadOnly Property MonthlyHigh() As Double()
        Get
            MonthlyHigh = mvarMonthlyHigh
        End Get
    End Property

    Public ReadOnly Property MonthlyLow() As Double()
        Get
            MonthlyLow = mvarMonthlyLow
        End Get
    End Property

    Public ReadOnly Property MonthlyClose() As Double()
        Get
            MonthlyClose = mvarMonthlyClose
        End Get
    End Property

    Public ReadOnly Property MonthlyVolume() As Double()
        Get
            MonthlyVolume = mvarMonthlyVolume
        End Get
    End Property

    Public ReadOnly Property MonthlyDate() As Date()
        Get
            MonthlyDate = mvarMonthlyDate
        End Get
    End Property

    ''' <summary>
    ''' Reports the monthly closes as this indicator's main series.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarMonthlyClose
        End Get
    End Property
End Class
