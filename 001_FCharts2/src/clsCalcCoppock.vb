' Produces a Coppock-style line from closing prices. For each bar, the sum of a 14-bar and an
' 11-bar rate of change is stored in CoppockSum and pushed into a ring buffer. A linearly weighted
' average of that buffer becomes Coppock, also exposed as Value1. clsCalcROC supplies each rate of
' change and calcWMA does the weighting, and nothing is computed unless FCVar.Registered is set.
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCalcCoppock
    Implements Indicator


    Private mvarCoppock() As Double
    Private mvarCoppockSum() As Double
    Private cROC As New clsCalcROC

    Public Function Calc(Closes() As Double, _
                                 CoppockPeriod As Integer, _
                                 FirstPrice As Integer, _
                                 LastPrice As Integer) As Boolean

        Dim PricesROC1, PricesROC2, PricesSum As Double
        Dim I, ArraySize As Integer
        Dim WMADivisor As Integer
        Dim PricesROCSum() As Double
        Dim CalcCount As Integer

        Calc = False

        If Not FCVar.Registered Then Exit Function

        FirstPrice = modIndicatorSubs.FirstPriceRequired(FirstPrice, {CoppockPeriod, 14})


        Try
            ArraySize = Closes.Length
            I = 0
            WMADivisor = 0
            ' WMADivisor is the sum of the weights 1 to CoppockPeriod, for example 10 for a period
            ' of 4.
            For Day As Integer = 1 To CoppockPeriod
                WMADivisor = WMADivisor + Day
            Next
            ReDim mvarCoppock(ArraySize)
            ReDim mvarCoppockSum(ArraySize)
            ReDim PricesROCSum(CoppockPeriod - 1)
            For cRecord As Integer = FirstPrice To LastPrice

                ' CalcCount counts bars from the adjusted FirstPrice, so the first 14 bars stay
                ' zero and cRecord - 14 never falls below FirstPrice.
                If CalcCount >= 14 Then
                    PricesROC1 = cROC.Calc(Closes(cRecord), Closes(cRecord - 14))
                    PricesROC2 = cROC.Calc(Closes(cRecord), Closes(cRecord - 11))
                    PricesSum = PricesROC1 + PricesROC2
                    mvarCoppockSum(cRecord) = PricesSum
                    PricesROCSum(I) = PricesSum
                    I = I + 1
                    If I >= CoppockPeriod Then I = 0
                    mvarCoppock(cRecord) = calcWMA(PricesROCSum, CoppockPeriod, I, WMADivisor)
                Else
                    mvarCoppockSum(cRecord) = 0
                    mvarCoppock(cRecord) = 0
                End If
                CalcCount += 1
            Next
            Calc = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ''' <summary>
    ''' Walks the ring buffer from NextIndex (the oldest slot) to the end and then from 0, giving
    ''' weight 1 to the oldest value up to Period for the newest, then divides by SumOfDays. With
    ''' period 3 and values 2, 4, 6 from oldest to newest, the result is (2 + 8 + 18) / 6 = 4.67.
    ''' </summary>
    Private Function calcWMA(ArrayData As Double(), _
                            Period As Integer, _
                            NextIndex As Integer, _
                            SumOfDays As Integer) As Object

        Dim I, CalcCount As Integer
        Dim RunningTotal As Double

        'Calculate initial values for moving average
        RunningTotal = 0
        For I = NextIndex To Period - 1
            CalcCount = CalcCount + 1
            RunningTotal = RunningTotal + (ArrayData(I) * CalcCount)
        Next

        For I = 0 To NextIndex - 1
            CalcCount = CalcCount + 1
            RunningTotal = RunningTotal + (ArrayData(I) * CalcCount)
        Next

        RunningTotal = RunningTotal / SumOfDays

        calcWMA = RunningTotal

    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarCoppock
        End Get
    End Property

    Public ReadOnly Property Coppock() As Double()
        Get
            Coppock = mvarCoppock
        End Get
    End Property

    Public ReadOnly Property CoppockSum() As Double()
        Get
            CoppockSum = mvarCoppockSum
        End Get
    End Property
End Class
