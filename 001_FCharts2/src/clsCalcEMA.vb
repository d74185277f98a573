' Computes an exponential moving average of a price array into mvarEMA, which is exposed both as
' EMA and as Value1 for the Indicator interface. The two public CalcEma overloads differ only in
' whether the range ends at the last element or at a given LastPrice, and both go through the
' private Calc. CalcSingleEMA applies one step of the same recurrence for callers that keep their
' own running value and weight.
Imports LibLorbetoWin.Globals

Public Class clsCalcEMA
    Implements Indicator

    Private mvarEMA() As Double
    '###############################################################################

    Public Sub New()

    End Sub

    '###############################################################################

    Public Function CalcEma(ByVal PriceArray() As Double, _
                     ByVal Period As Integer, _
                     ByVal FirstPrice As Integer) As Boolean

        Return Calc(PriceArray, Period, FirstPrice, PriceArray.Length - 1)

    End Function

    Public Function CalcEma(ByVal PriceArray() As Double, _
                        ByVal Period As Integer, _
                        ByVal FirstPrice As Integer, _
                        ByVal LastPrice As Integer) As Boolean

        Return Calc(PriceArray, Period, FirstPrice, LastPrice)

    End Function

    '###############################################################################

    Private Function Calc(ByVal PriceArray() As Double, _
                     ByVal Period As Integer, _
                     ByVal FirstPrice As Integer, _
                     ByVal LastPrice As Integer) As Boolean

        Dim factor As Double
        Dim price As Double
        Dim PrevEmaPrice As Double
        Dim i As Integer

        Try

            ' The seed value and the loop both start from this adjusted index, not from the value
            ' the caller passed.
            FirstPrice = FirstPriceRequired(FirstPrice, Period)

            PrevEmaPrice = 0
            ReDim mvarEMA(PriceArray.Length - 1)
            ' The weight given to each new price, e.g. Period 9 gives 2 / 10 = 0.2.
            factor = 2 / (Period + 1)
            ' Seeding with the first price makes the first iteration reproduce that price, because
            ' previous and current are equal.
            mvarEMA(FirstPrice) = PriceArray(FirstPrice)
            PrevEmaPrice = PriceArray(FirstPrice)

            For i = FirstPrice To LastPrice

                ' With factor 0.2, a previous EMA of 10 and a price of 12 give 10 * 0.8 + 12 * 0.2
                ' = 10.4. A previous EMA of exactly 0 restarts the average at the current price.
                price = PriceArray(i)

                'Calculate EMA
                If PrevEmaPrice = 0 Then
                    'We don't have an EMA yet
                    mvarEMA(i) = price
                Else
                    'We have an EMA
                    mvarEMA(i) = (PrevEmaPrice * (1 - factor)) + (price * factor)
                End If

                'Store the current EMA for use next time.
                PrevEmaPrice = mvarEMA(i)
            Next

            ' This is reached only if the whole loop ran. A LastPrice beyond the array throws, is
            ' logged, and returns False.
            Calc = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function
    '###############################################################################

    Public Function CalcSingleEMA(ByVal Period As Integer, ByVal OldEMA As Double, ByVal LatestValue As Double, ByVal k As Double) As Double

        Dim retval As Double

        Try

            ' k is supplied by the caller rather than derived from Period. An OldEMA of 0 starts
            ' the chain at LatestValue, as in Calc.
            If OldEMA = 0 Then
                retval = LatestValue
            Else
                retval = OldEMA * (1 - k) + LatestValue * k
            End If

            CalcSingleEMA = retval

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    '###############################################################################

#Region ":: PROPERTIES"

    Public ReadOnly Property EMA() As Double()
        Get
            EMA = mvarEMA
        End Get
    End Property

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarEMA
        End Get
    End Property

#End Region

End Class
