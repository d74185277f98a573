' Computes a simple moving average over a price range with a running sum. The sum gains each new
' price and, once the window is full, loses the price Period bars earlier. The result array is
' exposed through Value1, SMA and the indexed SMA property, and it holds a single 0 until Calc
' runs.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals


Public Class clsCalcSMA
    Implements Indicator

    Private mvarPeriod As Integer
    Private mvarTicker As String
    Private mvarSMA() As Double = New Double() {0}

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarSMA
        End Get
    End Property
    ''' <summary>
    ''' Runs to the last element of PriceArray.
    ''' </summary>
    Public Function Calc(ByVal PriceArray() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer) As Boolean
        Return Calc(PriceArray, Period, FirstPrice, PriceArray.Length - 1)
    End Function

    Public Function Calc(ByVal PriceArray() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim i As Integer, SumOfCloses As Double = 0, Count As Integer = 0

        Try
            ' Bars outside FirstPrice to LastPrice stay 0.
            ReDim mvarSMA(PriceArray.Length - 1)
            For i = FirstPrice To LastPrice
                Count = Count + 1
                SumOfCloses = SumOfCloses + PriceArray(i)
                ' The window is full once Count exceeds Period. For example, Period 3 on prices 1,
                ' 2, 3, 4 gives 1, 1.5, 2, then (10 - 1) / 3 = 3.
                If Count > Period Then
                    SumOfCloses = SumOfCloses - PriceArray(i - Period)
                    mvarSMA(i) = SumOfCloses / Period
                Else
                    ' Not enough prices to compute SMA
                    mvarSMA(i) = SumOfCloses / Count
                End If
            Next
            Return True
        Catch ex As Exception
            Call cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ''' <summary>
    ''' Slides a caller-held window by one price: SMASum is updated in place for the next call, and
    ''' SMACount is the window length.
    ''' </summary>
    Public Function CalcSingleSMA(ByVal CurrentClose As Double, ByVal CloseToDrop As Double, ByRef SMASum As Double, ByVal SMACount As Integer) As Double
        SMASum = SMASum - CloseToDrop
        SMASum = SMASum + CurrentClose

        Return SMASum / SMACount

    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return mvarSMA.Length
        End Get
    End Property
    Public ReadOnly Property SMA() As Double()
        Get
            Return mvarSMA
        End Get
    End Property
    Public ReadOnly Property SMA(ByVal Index As Integer) As Double
        Get
            Return mvarSMA(Index)
        End Get
    End Property

End Class
