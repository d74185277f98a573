' Computes Elder bull and bear power, each bar's high or low minus an EMA of closes over
' ElderPeriod, and stores them in two arrays. Value1 returns bull power, while BullPower and
' BearPower expose each array.
Imports LibLorbetoWin.Globals

Public Class clsCalcElderPower
    Implements Indicator

    Private cEMA As New clsCalcEMA

    Private mvarBearPower() As Double
    Private mvarBullPower() As Double

    Public Function CalcElder(ByVal Lows() As Double, _
       ByVal Highs() As Double, _
       ByVal Closes() As Double, _
       ByVal ElderPeriod As Integer, _
       ByVal FirstPrice As Integer, _
       ByVal LastPrice As Integer) As Boolean

        Dim EMAArray() As Double
        Dim i As Integer = 0
        Dim count As Integer

        Try

            count = Closes.Length
            ' ReDim takes an upper bound, so each array has one more element than Closes.
            ReDim mvarBearPower(count)
            ReDim mvarBullPower(count)

            ' This overload runs the EMA through the final close whatever LastPrice is. The loop
            ' below reads only up to LastPrice.
            If cEMA.CalcEma(Closes, ElderPeriod, FirstPrice) Then
                EMAArray = cEMA.EMA
                mvarBearPower(FirstPrice) = 0
                mvarBullPower(FirstPrice) = 0

                ' The FirstPrice bar is left at 0. For example, with a high of 11, a low of 9 and
                ' an EMA of 10, bull power is 1 and bear power is -1.
                For i = FirstPrice + 1 To LastPrice
                    mvarBearPower(i) = Lows(i) - EMAArray(i)
                    mvarBullPower(i) = Highs(i) - EMAArray(i)
                Next

                CalcElder = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

#Region ":: PROPERTIES"

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarBullPower
        End Get
    End Property

    Public ReadOnly Property BullPower() As Double()
        Get
            Return mvarBullPower
        End Get
    End Property

    Public ReadOnly Property BearPower() As Double()
        Get
            Return mvarBearPower
        End Get
    End Property

#End Region

End Class
