' Aggregates a range of price inputs into one bar per calendar year, with open, high, low, close,
' volume, date and a zero open-interest array. Calc walks the inputs once and closes the bar in
' progress whenever an input falls in a later year than the input before it. It collects the
' finished bars in order, then copies them into the arrays returned by the properties. Value1
' exposes the yearly closes.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals

Public Class clsCalcYearly
    Implements Indicator

    Private mvarYearlyOpen() As Double
    Private mvarYearlyHigh() As Double
    Private mvarYearlyLow() As Double
    Private mvarYearlyClose() As Double
    Private mvarYearlyVolume() As Double
    Private mvarYearlyDate() As Date
    Private mvarYearlyOI() As Integer


#Region "Public methods and Properties, Implementing base class"
    Public Sub New()
        MyBase.New()
        ' Before the first Calc only YearlyOpen exists, with two zero elements; the other arrays
        ' are Nothing.
        ReDim mvarYearlyOpen(1)
    End Sub

    Public Function Calc(ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal Volumes() As Double, ByVal Dates() As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

        Dim RetVal As Boolean = False

        Dim Price As Integer
        Dim DateOfTrade As Date
        Dim High, Low, Open, Close As Double
        Dim Volume As Long
        Dim LastDate As Date
        Dim firstPriceOfBar As Integer
        Dim N As Integer
        Dim cPrice As clsPrice

        Try
            FirstPrice = FirstPriceRequired(FirstPrice, {1})
            cPrice = New clsPrice
            Dim colYearly As New Collection 'Array with a collection to add new records
            firstPriceOfBar = FirstPrice
            For Price = FirstPrice To LastPrice
                DateOfTrade = Dates(Price)
                If Price > FirstPrice Then
                    ' The check compares with the previous input's year, so a later year opens a
                    ' new bar, while a date that falls back into an earlier year stays in the
                    ' current bar.
                    If DateOfTrade.Year > LastDate.Year Then
                        cPrice.Open = Opens(firstPriceOfBar)
                        cPrice.High = High
                        cPrice.Low = Low
                        cPrice.Close = Close
                        ' Each yearly bar is dated by its last input.
                        cPrice.DateOfTrade = LastDate
                        cPrice.Volume = Volume
                        cPrice.OpenInt = 0
                        colYearly.Add(cPrice)
                        cPrice = New clsPrice
                        ' Low goes back to 0 as an unset marker, so a real low of 0 is replaced by
                        ' the next input's low.
                        Low = 0
                        High = 0
                        Volume = 0
                        firstPriceOfBar = Price
                    End If
                End If
                If Low = 0 Then Low = Lows(Price)
                Low = cMath.SetToMin(Low, Lows(Price))
                High = cMath.SetToMax(High, Highs(Price))
                ' Volume is a Long, so each added Double volume is rounded to a whole number.
                Volume = Volume + Volumes(Price)
                Close = Closes(Price)
                LastDate = DateOfTrade
            Next
            ' The year still open at the end is the last bar. With no prices N is 0 and the
            ' arrays are empty.
            If LastPrice >= FirstPrice Then
                cPrice.Open = Opens(firstPriceOfBar)
                cPrice.High = High
                cPrice.Low = Low
                cPrice.Close = Close
                cPrice.DateOfTrade = LastDate
                cPrice.Volume = Volume
                colYearly.Add(cPrice)
            End If
            N = colYearly.Count
            'Stuff the collection into the array
            ReDim mvarYearlyOpen(N - 1)
            ReDim mvarYearlyHigh(N - 1)
            ReDim mvarYearlyLow(N - 1)
            ReDim mvarYearlyClose(N - 1)
            ReDim mvarYearlyVolume(N - 1)
            ReDim mvarYearlyDate(N - 1)
            ' Open interest is not aggregated; every element is set to 0 below.
            ReDim mvarYearlyOI(N - 1)
            Dim count As Integer = 0
            For Each cPrice In colYearly
                mvarYearlyOpen(count) = cPrice.Open
                mvarYearlyHigh(count) = cPrice.High
                mvarYearlyLow(count) = cPrice.Low
                mvarYearlyClose(count) = cPrice.Close
                mvarYearlyVolume(count) = cPrice.Volume
                mvarYearlyDate(count) = cPrice.DateOfTrade
                mvarYearlyOI(count) = 0
                count += 1
            Next cPrice

            RetVal = True
        Catch ex As Exception
            ' The exception is logged and False is returned.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Calc = RetVal


    End Function
#End Region

    Public ReadOnly Property YearlyOpen() As Double()
        Get
            Return mvarYearlyOpen
        End Get
    End Property
    Public ReadOnly Property YearlyHigh() As Double()
        Get
            Return mvarYearlyHigh
        End Get
    End Property
    Public ReadOnly Property YearlyLow() As Double()
        Get
            Return mvarYearlyLow
        End Get
    End Property
    Public ReadOnly Property YearlyClose() As Double()
        Get
            Return mvarYearlyClose
        End Get
    End Property
    Public ReadOnly Property YearlyVolume() As Double()
        Get
            Return mvarYearlyVolume
        End Get
    End Property
    Public ReadOnly Property YearlyDate() As Date()
        Get
            Return mvarYearlyDate
        End Get
    End Property
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarYearlyClose
        End Get
    End Property
End Class
