''' <summary>
''' Computes a money flow index from typical prices and volumes. Each bar's typical price times its
''' volume goes into a positive or a negative running total, depending on whether the typical price
''' rose or fell from the previous bar. Once the window is full, the oldest bar's contribution is
''' taken back out, so the totals cover the last Period bars. Each bar's value is 100 - 100/(1 +
''' positive/negative).
''' </summary>
Public Class clsCalcMFI
    Implements Indicator

    '-------------------------------------------------
    '| Class      :  clsCalcMFI
    '| Purpose    :  Class responsible for calculating MFI data
    '-------------------------------------------------
    Private mvarMFI() As Double

    Public Function CalcMFI(ByVal Typicals() As Double, _
                            ByVal Volumes() As Double, _
                            ByVal Period As Integer, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Boolean

        Dim I As Integer
        Dim PriceCount As Integer
        Dim MFIPrime As Double
        Dim TypicalPrime As Double
        Dim TypicalDiff As Double
        Dim posTotal As Decimal
        Dim negTotal As Decimal
        Dim Typical As Double
        Dim period_count As Integer

        Try
            FirstPrice = modIndicatorSubs.FirstPriceRequired(FirstPrice, New Integer() {Period})
            PriceCount = Typicals.Length
            ReDim mvarMFI(PriceCount - 1)

            period_count = 0
            posTotal = 0
            negTotal = 0
            ' The bar at the start index only serves as the first comparison price, so its own
            ' value is zero. Bars before it keep the zero left by ReDim.
            TypicalPrime = Typicals(FirstPrice)
            mvarMFI(FirstPrice) = 0
            For I = FirstPrice + 1 To LastPrice

                period_count = period_count + 1

                Typical = Typicals(I)
                ' Rounding the change to three decimals means tiny differences count as no change,
                ' so that bar adds to neither total.
                TypicalDiff = Math.Round(Typical - TypicalPrime, 3)
                If TypicalDiff > 0 Then
                    posTotal = posTotal + Typical * Volumes(I)
                ElseIf TypicalDiff < 0 Then
                    negTotal = negTotal + Typical * Volumes(I)
                End If
                ' Once more than Period steps have run, the flow from Period bars back is
                ' taken off the total that bar went into when it was added.
                If period_count > Period Then
                    ' The removed bar is classified again against its own predecessor, just as
                    ' when it was added. For Period 14 at I = start+15, bar start+1 leaves, so the
                    ' totals hold bars start+2 to start+15.
                    TypicalDiff = Math.Round(Typicals(I - Period) - Typicals(I - Period - 1), 3)
                    If TypicalDiff > 0 Then
                        posTotal = posTotal - Typicals(I - Period) * Volumes(I - Period)
                    ElseIf TypicalDiff < 0 Then
                        negTotal = negTotal - Typicals(I - Period) * Volumes(I - Period)
                    End If
                End If
                TypicalPrime = Typical
                ' The 0.0001 keeps the division defined when there is no negative flow. For
                ' example, pos 300 and neg 100 give a ratio near 3 and an MFI near 75. Negative
                ' flow of zero with positive flow pushes the value close to 100.
                MFIPrime = (posTotal / (negTotal + 0.0001))
                mvarMFI(I) = Math.Round(100 - (100 / (1 + MFIPrime)), 3)
            Next I
            CalcMFI = True

        Catch ex As Exception
            ' Any exception is logged and CalcMFI returns False.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarMFI
        End Get
    End Property

End Class
