''' <summary>
''' Builds a volume-weighted line and its exponential moving average. For each bar in the range, it
''' takes the gap between two supplied averages, scales it by how far that bar's volume sits from
''' its volume average, and adds the result to the typical price. The finished line is passed to
''' clsCalcEMA, whose EMA array becomes CVolMA. Calc must run before Value1 or CVolMA are read.
''' </summary>
Public Class clsCalcCVol
    Implements Indicator


    Private mvarCVol() As Double
    Private mvarCVolMA() As Double


    Public Function Calc(ByRef EMA1() As Double, _
                         ByRef EMA2() As Double, _
                         ByRef Volumes() As Double, _
                         ByRef MAVolumes() As Double, _
                         ByRef Typical() As Double, _
                         FirstPrice As Integer, _
                         LastPrice As Integer, _
                         Period As Integer) As Boolean
        Dim I, ArraySize As Integer
        Dim CVol, Factor, CurrVolume, CurrMAVolume As Double
        Dim MyEMA As clsCalcEMA
        Calc = False
        Try
            ArraySize = Typical.Length
            MyEMA = New clsCalcEMA
            ReDim mvarCVol(ArraySize)
            For I = FirstPrice To LastPrice
                CVol = EMA1(I) - EMA2(I)
                CurrVolume = Volumes(I)
                CurrMAVolume = MAVolumes(I)
                ' Factor is always 0 or has a magnitude of at least 1. Volume 300 against an
                ' average of 100 gives 3, which is capped to 2. Volume 80 against 100 gives -1.25.
                If CurrVolume = 0 Or CurrMAVolume = 0 Then
                    Factor = 0
                Else
                    If CurrVolume > CurrMAVolume Then
                        Factor = CurrVolume / CurrMAVolume
                    ElseIf CurrVolume < CurrMAVolume Then
                        Factor = -(CurrMAVolume / CurrVolume)
                    Else
                        Factor = 0
                    End If
                    If Factor > 2 Then
                        Factor = 2
                    ElseIf Factor < -2 Then
                        Factor = -2
                    End If
                End If
                ' With a negative factor the term always pulls the line down. CVol 0.5 with factor
                ' -2 gives -1, and CVol -0.5 has its factor flipped to 2, which also gives -1.
                If CVol < 0 And Factor < 0 Then Factor = -Factor
                mvarCVol(I) = Typical(I) + (CVol * Factor)
            Next
            ' When the EMA step fails, CVolMA keeps its previous array and Calc returns False.
            If MyEMA.CalcEma(mvarCVol, Period, FirstPrice) = True Then
                mvarCVolMA = MyEMA.EMA
                Calc = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarCVol
        End Get
    End Property

    Public ReadOnly Property CVolMA() As Double()
        Get
            CVolMA = mvarCVolMA
        End Get
    End Property

End Class
