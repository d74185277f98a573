' Computes a linearly weighted moving average of a price array and keeps one value per bar in an
' array that Value1 and WMA both return. Calc runs the range overload from FirstPrice to the last
' element. The range overload sizes the result array and calls the single-bar overload once for
' each index. Both overloads stop at once, returning False or 0, when Registered is False, and
' both log exceptions instead of raising them.
Imports LibLorbetoWin.Globals

Public Class clsCalcWMA
    Implements Indicator

    ''' <summary>
    ''' Holds the result of the latest range calculation; entries outside FirstPrice..LastPrice stay
    ''' 0.
    ''' </summary>
    Private mvarWMA() As Double ' local copy

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarWMA
        End Get
    End Property

    Public ReadOnly Property WMA() As Double()
        Get
            WMA = mvarWMA
        End Get
    End Property

    Public Function Calc(ByVal DataArray() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer) As Boolean
        Calc = CalcWMA(DataArray, Period, FirstPrice, DataArray.Length - 1)
    End Function

    Public Function CalcWMA(ByVal DataArray() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim n As Integer
        Dim i As Integer

        CalcWMA = False
        If Registered = False Then Exit Function

        Try
            n = DataArray.Length
            ' ReDim(n) gives indices 0..n, one element more than DataArray has.
            ReDim mvarWMA(n)

            For i = FirstPrice To LastPrice
                mvarWMA(i) = CalcWMA(DataArray, Period, i)
            Next i
            CalcWMA = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' The newest price gets weight Period and the oldest gets weight 1; with Period 3 at index 10
    ''' the result is (3*p10 + 2*p9 + 1*p8) / 6.
    ''' </summary>
    Public Function CalcWMA(ByVal DataArray() As Double, ByVal Period As Integer, ByVal CurrentPriceIndex As Integer) As Double
        Dim i As Integer
        Dim wSUM As Double = 0
        Dim wSUMweights As Integer = 0 'Sum of weights
        Dim wDATAindex As Integer = 0
        Dim wDivider As Integer = 0 'Sum of weights, divide function
        Dim wWeight As Integer
        Dim WMA As Double

        CalcWMA = 0
        If Registered = False Then Exit Function

        Try
            ' Period is clipped to the prices available, so index 0 averages only index 0, and
            ' index 2 with Period 5 averages indices 2, 1 and 0.
            If CurrentPriceIndex + 1 < Period Then Period = CurrentPriceIndex + 1 ' Get around not having enough prices

            ' A Period of 0 or below, or a negative index that clips Period to 0, leaves the
            ' result at 0.
            If Period > 0 Then
                For i = 0 To Period - 1
                    wWeight = Period - i
                    wDivider = wDivider + wWeight
                    wDATAindex = CurrentPriceIndex - i
                    wSUM = wSUM + (DataArray(wDATAindex) * wWeight)
                Next i
                WMA = wSUM / wDivider
                CalcWMA = WMA
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
End Class
