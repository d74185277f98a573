' Builds an RVol series from two EMA series, a volume RSI and its average, and the typical price.
' It then smooths the series with a new EMA object, and nothing is computed unless registration is
' set.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals


Public Class clsCalcRVol
    Implements Indicator

    Private mvarRVol() As Double
    Private mvarRVolMA() As Double

    ''' <summary>
    ''' Every input array must be at least as long as EMA1. Each bar adds to the typical price the
    ''' EMA spread, scaled by the percent gap between the volume RSI and its average; for example, a
    ''' gap of 10 and a spread of 2 add 0.2. Returns True only when the EMA succeeds.
    ''' </summary>
    Public Function Calc(ByRef EMA1() As Double, ByRef EMA2() As Double, ByRef RSIVolumes() As Double, ByRef MARSIVolumes() As Double, ByRef Typical() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer) As Boolean
        Dim i As Integer, Pcount As Integer
        Dim EMAdiff As Double
        Dim cEMA As clsCalcEMA


        If FCVar.Registered = True Then
            Try
                Pcount = EMA1.Length
                ReDim mvarRVol(Pcount - 1)
                ReDim mvarRVolMA(Pcount - 1)

                For i = FirstPrice To Pcount - 1
                    EMAdiff = EMA1(i) - EMA2(i)
                    mvarRVol(i) = (RSIVolumes(i) - MARSIVolumes(i)) / 100 * EMAdiff + Typical(i)
                Next

                cEMA = New clsCalcEMA
                If cEMA.CalcEma(mvarRVol, Period, FirstPrice) = True Then
                    mvarRVolMA = cEMA.EMA
                    Calc = True
                End If
            Catch ex As Exception
                Call cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
            End Try
        End If

    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarRVol
        End Get
    End Property
    Public ReadOnly Property RVol() As Double()
        Get
            Return mvarRVol
        End Get
    End Property

    Public ReadOnly Property RVolMA() As Double()
        Get
            Return mvarRVolMA
        End Get
    End Property
End Class
