' Computes Aroon Up, Aroon Down and their difference, the Aroon Oscillator, from high and low
' arrays over a lookback of AroonPeriod bars. For each bar from FirstPrice to LastPrice, it asks
' the shared highest-high and lowest-low finders where the extreme lies in the window and turns
' its age into a percentage. Value1 returns the oscillator for the Indicator interface, and the
' named properties return each series.
Imports LibLorbetoWin.Globals

Public Class clsCalcAroon
    Inherits clsCalcTR
    Implements Indicator
    Private mvarAroonU() As Double
    Private mvarAroonD() As Double
    Private mvarAroonO() As Double
    ''' <summary>
    ''' These finder objects are reused for every bar. Each result is read from IndexOfHigh or
    ''' IndexOfLow right after the matching call.
    ''' </summary>
    Private cHighest As New clsFindHighestHigh
    Private cLowest As New clsFindLowestLow
    Public Function Calc(ByRef Highs() As Double, ByRef Lows() As Double,
                         AroonPeriod As Integer, FirstPrice As Integer, LastPrice As Integer) As Boolean
        Calc = False
        ' When unregistered, no arrays are resized or filled and the result is False.
        If FCVar.Registered = True Then
            Try


                FirstPrice = FirstPriceRequired(FirstPrice, {AroonPeriod})

                Dim lngNumberPrices As Integer = Highs.Length
                If lngNumberPrices <= 0 Then Return False

                ReDim mvarAroonD(lngNumberPrices - 1)
                ReDim mvarAroonU(lngNumberPrices - 1)
                ReDim mvarAroonO(lngNumberPrices - 1)
                Dim i As Integer
                Dim lngStartPrice As Integer
                For i = FirstPrice To LastPrice
                    ' The window ends at i and starts AroonPeriod - 1 bars earlier. For early bars
                    ' the start is clamped to index 0, so the window is shorter.
                    lngStartPrice = i - AroonPeriod + 1
                    If lngStartPrice < 0 Then lngStartPrice = 0
                    'find the highest price
                    If cHighest.FindHighestHigh(Highs, lngStartPrice, i) = True Then
                        ' Example: with AroonPeriod 25, bar 30 and the highest high at bar 28, the
                        ' value is (25 - 2) / 25 * 100 = 92. The more recent the high, the closer
                        ' the value is to 100.
                        mvarAroonU(i) = ((AroonPeriod - (i - cHighest.IndexOfHigh)) / AroonPeriod) * 100
                    Else
                        mvarAroonU(i) = 0
                    End If
                    'find the lowest low
                    If cLowest.FindLowestLow(Lows, lngStartPrice, i) = True Then
                        mvarAroonD(i) = ((AroonPeriod - (i - cLowest.IndexOfLow)) / AroonPeriod) * 100
                    Else
                        mvarAroonD(i) = 0
                    End If
                    'subtract the AroonDown from the AroonUp
                    mvarAroonO(i) = mvarAroonU(i) - mvarAroonD(i)
                Next i

                Calc = True
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Function
    Public ReadOnly Property Value1 As Double() Implements Indicator.Value1
        Get
            Value1 = mvarAroonO
        End Get
    End Property
    Public ReadOnly Property AroonD() As Double()
        Get
            'Returns the AroonDown
            AroonD = mvarAroonD
        End Get
    End Property
    Public ReadOnly Property AroonU() As Double()
        Get
            'Returns the AroonUp
            AroonU = mvarAroonU
        End Get
    End Property

    Public ReadOnly Property AroonO() As Double()
        Get
            'Returns the AroonOscillator
            AroonO = mvarAroonO
        End Get
    End Property


End Class
