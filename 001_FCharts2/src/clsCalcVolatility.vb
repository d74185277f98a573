' Builds a volatility stop line from true range. The inherited CalcTR fills mvarTR, a clsCalcWMA
' smooths it over VolatilityPeriod, and the smoothed values are then overwritten in place with a
' trailing level. While trending up, that level sits three smoothed ranges below the highest
' close; while trending down, it sits three above the lowest close. Calc is the public entry
' point, and it computes only when FCVar.Registered is true; otherwise it returns False and leaves
' the arrays untouched.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCalcVolatility
    Inherits clsCalcTR
    Implements Indicator
    Private mvarVolatility() As Double
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarVolatility
        End Get
    End Property
    Public ReadOnly Property Volatility() As Double()
        Get
            Return mvarVolatility
        End Get
    End Property
    Public ReadOnly Property TR() As Double()
        Get
            Return mvarTR
        End Get
    End Property
    Public Function Calc(ByRef Highs() As Double, ByRef Lows() As Double, ByRef Closes() As Double, ByVal VolatilityPeriod As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim OK As Boolean = CalcVolatility(Highs, Lows, Closes, VolatilityPeriod, FirstPrice, LastPrice)
        Return OK
    End Function
    Private Function CalcVolatility(ByRef Highs() As Double, ByRef Lows() As Double, ByRef Closes() As Double, ByVal VolatilityPeriod As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim OK As Boolean = False
        If FCVar.Registered Then
            Try
                ' FirstPriceRequired adjusts FirstPrice from the period, so the start can differ
                ' from what the caller passed. TR, the WMA and the stop loop all use the adjusted
                ' value.
                FirstPrice = modIndicatorSubs.FirstPriceRequired(FirstPrice, VolatilityPeriod)
                If Me.CalcTR(Highs, Lows, Closes, FirstPrice, LastPrice) Then
                    mvarVolatility = Nothing
                    Dim UBound As Integer = Closes.Length
                    ' Exit Function returns the function's default value, False, with
                    ' mvarVolatility already set to Nothing.
                    If UBound <= 0 Then Exit Function
                    Dim WMA As New clsCalcWMA
                    Dim ValueHigh As Double = 0
                    Dim ValueLow As Double = 0
                    Dim Up As Boolean = True
                    If WMA.CalcWMA(mvarTR, VolatilityPeriod, FirstPrice, LastPrice) Then
                        ' From here each index is read as a smoothed range and then replaced by
                        ' the stop level, so every bar must use its own smoothed value before
                        ' overwriting it.
                        mvarVolatility = WMA.WMA
                        ValueHigh = Closes(FirstPrice)
                        ' Seeds the up-trend stop from the first bar. For example, a close of 50
                        ' with a smoothed range of 2 gives a starting stop of 44.
                        mvarVolatility(FirstPrice) = Closes(FirstPrice) - (mvarVolatility(FirstPrice) * 3)
                        For i As Integer = FirstPrice + 1 To LastPrice
                            If Up = True Then
                                ' While up, a higher close raises ValueHigh. Otherwise, a close
                                ' below the previous bar's stop switches to down and resets
                                ' ValueLow to zero, yet this bar still gets an up-side stop on the
                                ' next line.
                                If Closes(i) > ValueHigh Then ValueHigh = Closes(i) Else If Closes(i) < mvarVolatility(i - 1) Then Up = False : ValueLow = 0
                                mvarVolatility(i) = ValueHigh - (mvarVolatility(i) * 3)
                            Else
                                ' While down, ValueLow tracks the lowest close, with zero meaning
                                ' not yet set. A close above ValueLow plus one smoothed range
                                ' switches to up and zeroes ValueHigh, so the next positive close
                                ' becomes the new high. For example, with a low of 100 and a range
                                ' of 2, a close of 103 switches to up, and this bar's stop is
                                ' still 100 + 6 = 106.
                                If ValueLow = 0 Or Closes(i) < ValueLow Then ValueLow = Closes(i) Else If Closes(i) > ValueLow + mvarVolatility(i) Then Up = True : ValueHigh = 0
                                mvarVolatility(i) = ValueLow + (mvarVolatility(i) * 3)
                            End If
                        Next
                        OK = True
                    End If
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            End Try
        End If
        Return OK
    End Function
End Class
