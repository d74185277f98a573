' Computes the Average True Range as an exponential moving average of the true range produced by
' the inherited clsCalcTR code. Calc passes straight to CalcATR, which fills the base class's
' mvarTR through CalcTR and then smooths it with clsCalcEMA over ATRPeriod bars. The smoothed
' series is read through Value1 or ATR, and the unsmoothed one through TR.
Imports LibLorbetoWin.Globals

Public Class clsCalcATR
    Inherits clsCalcTR
    Implements Indicator
    Private mvarATR() As Double
    Public Function Calc(ByRef Highs() As Double, ByRef Lows() As Double,
                         ByRef Closes() As Double, ATRPeriod As Integer,
                         FirstPrice As Integer, LastPrice As Integer) As Boolean
        Calc = CalcATR(Highs, Lows, Closes, ATRPeriod, FirstPrice, LastPrice)
    End Function
    Private Function CalcATR(ByRef Highs() As Double, ByRef Lows() As Double,
                             ByRef Closes() As Double, ATRPeriod As Integer,
                             FirstPrice As Integer, LastPrice As Integer) As Boolean

        CalcATR = False

        ' When FCVar.Registered is not True, nothing is computed and the result stays False.
        If FCVar.Registered = True Then
            Try


                FirstPrice = FirstPriceRequired(FirstPrice, {ATRPeriod})

                CalcTR(Highs, Lows, Closes, FirstPrice, LastPrice)

                'ATR = X day EMA of TR
                mvarATR = Nothing
                ' mvarATR was cleared just above, so an empty Closes array leaves no earlier
                ' result behind and returns False.
                If Closes.Length <= 0 Then Exit Function

                Dim cEMA As New clsCalcEMA
                ' mvarATR is set only when the EMA step reports success; otherwise it stays
                ' Nothing and CalcATR returns False.
                If cEMA.CalcEma(mvarTR, ATRPeriod, FirstPrice, LastPrice) = True Then
                    mvarATR = cEMA.EMA
                    CalcATR = True
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Function
    Public ReadOnly Property Value1 As Double() Implements Indicator.Value1
        Get
            Value1 = mvarATR
        End Get
    End Property
    Public ReadOnly Property ATR As Double()
        Get
            'Returns the calculated Average True Range array
            ATR = mvarATR
        End Get
    End Property
    Public ReadOnly Property TR() As Double()
        Get
            TR = mvarTR
        End Get
    End Property
End Class
