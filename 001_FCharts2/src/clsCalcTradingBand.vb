' Builds a trading band from a price series. The centre line is an exponential moving average, and
' the upper and lower lines sit a fixed percentage above and below it. Calc passes the start index
' through FirstPriceRequired with the period, then fills three arrays over FirstPrice..LastPrice.
' CenterBand, UpperBand, LowerBand and Value1 expose those arrays, so they hold the last
' successful Calc's results. Each EMA step is handed to a clsCalcEMA instance, which is fed the
' previous centre value.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Public Class clsCalcTradingBand
    Implements Indicator
    ' calculates a Trading Band, a form of of an
    ' Exponential Moving Average with an Upper and
    ' Lower Percentage.

    Private mvarPeriod As Integer
    Private mvarTicker As String
    Private mvarCenterBand() As Double
    Private mvarUpperBand() As Double
    Private mvarLowerBand() As Double
    Private cEMA As New clsCalcEMA

    Public Function Calc(ByVal PriceArray() As Double, ByVal Period As Integer, ByVal UpperPercent As Integer, ByVal LowerPercent As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim Count As Integer
        Dim i As Integer
        Dim SmoothingConstant As Double
        Dim UpperValue As Double
        Dim LowerValue As Double
        Dim Yesterday, Today, ThisValue, PreviousValue As Double
        Dim NumberProcessed As Integer

        ' set function return value to false
        Calc = False
        ' An unregistered run returns False without touching the band arrays, so earlier results
        ' stay in place.
        If FCVar.Registered = False Then
            Exit Function
        End If
        Try
            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {Period})
            Count = PriceArray.Length
            ' The arrays span the whole input, and bars outside FirstPrice..LastPrice stay 0.
            ReDim mvarCenterBand(Count - 1)
            ReDim mvarLowerBand(Count - 1)
            ReDim mvarUpperBand(Count - 1)

            ' set smoothing constant based on period
            SmoothingConstant = 2 / (Period + 1)
            ' calculate the upper amount and lower amount of
            ' percentage for the trading bands.
            LowerValue = 1 - (LowerPercent / 100)
            ' The / operator divides as Double, so an UpperPercent of 5 gives 1.05 and a
            ' LowerPercent of 5 gives 0.95; a centre of 10 then yields bands of 10.5 and 9.5.
            UpperValue = 1 + (UpperPercent / 100)

            ' prime the variables
            For i = FirstPrice To LastPrice
                If NumberProcessed >= 1 Then
                    Yesterday = PreviousValue
                    Today = PriceArray(i)
                    ThisValue = cEMA.CalcSingleEMA(Period, Yesterday, Today, SmoothingConstant)
                Else
                    ' The first processed bar has no prior average, so it seeds the EMA with its
                    ' own price.
                    ThisValue = PriceArray(i)
                End If
                mvarCenterBand(i) = ThisValue
                mvarUpperBand(i) = ThisValue * UpperValue
                mvarLowerBand(i) = ThisValue * LowerValue
                PreviousValue = ThisValue

                NumberProcessed = NumberProcessed + 1
            Next i
            Calc = True
        Catch ex As System.Exception

            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)


        End Try
    End Function


    Public ReadOnly Property Count() As Integer
        Get
            Return mvarCenterBand.Length
        End Get
    End Property

    Public ReadOnly Property CenterBand() As Double()
        Get
            Return mvarCenterBand
        End Get
    End Property

    Public ReadOnly Property LowerBand() As Double()
        Get
            Return mvarLowerBand
        End Get
    End Property

    Public ReadOnly Property UpperBand() As Double()
        Get
            Return mvarUpperBand
        End Get
    End Property
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarCenterBand
        End Get
    End Property

End Class
