' Computes on-balance volume over a price range, then smooths it with an exponential moving
' average and smooths that again to give a trigger line. Calc fills the running OBV series through
' CalcOBV. The two EMA passes then run in order through the one shared clsCalcEMA, and each pass
' takes the previous result as its input.
Imports LibLorbetoWin.Globals

Public Class clsCalcOBV
    Implements Indicator

    ''' <summary>
    ''' Until Calc runs, each series is a single zero.
    ''' </summary>
    Private mvarOBV() As Double = {0.0}
    Private mvarOBVMA() As Double = {0.0}
    Private mvarOBVTrigger() As Double = {0.0}
    Private cEMA As New clsCalcEMA

    Public Function Calc(Closes() As Double, Volumes() As Double, OBVMAPeriod As Integer, OBVTriggerPeriod As Integer, FirstPrice As Integer, LastPrice As Integer) As Boolean
        Dim OK As Boolean = False

        Try
            ' FirstPriceRequired is given the two periods added together, because the trigger is
            ' an average of an average.
            FirstPrice = FirstPriceRequired(FirstPrice, {OBVMAPeriod + OBVTriggerPeriod})

            ' The arrays match the full length of Closes, and entries at or before FirstPrice stay
            ' 0.
            Dim Tot As Integer = Closes.Length
            ReDim mvarOBV(Tot - 1)
            ReDim mvarOBVTrigger(Tot - 1)
            ReDim mvarOBVMA(Tot - 1)

            Dim i As Integer

            Dim OldOBV As Double = 0.0#
            Dim PrevClose As Double = 0.0#
            ' OBV starts at 0 on the FirstPrice bar, which only supplies the first previous close.
            PrevClose = Closes(FirstPrice)
            For i = FirstPrice + 1 To LastPrice
                mvarOBV(i) = CalcOBV(OldOBV, Closes(i), PrevClose, Volumes(i))
                OldOBV = mvarOBV(i)
                PrevClose = Closes(i)
            Next i
            ' Returns True only if both EMA passes succeed; the OBV series is kept even when they
            ' do not.
            If cEMA.CalcEma(mvarOBV, OBVMAPeriod, FirstPrice) Then
                mvarOBVMA = cEMA.EMA
                If cEMA.CalcEma(mvarOBVMA, OBVTriggerPeriod, FirstPrice) Then
                    mvarOBVTrigger = cEMA.EMA
                    OK = True
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return OK
    End Function

    ''' <summary>
    ''' Moves the running total by the volume in thousands, in the direction of the close. With a
    ''' previous close of 10, a close of 11 and a volume of 5000, the total rises by 5; an unchanged
    ''' close leaves the total as it is.
    ''' </summary>
    Private Function CalcOBV(OldOBV As Double, CurrentClose As Double, PrevClose As Double, Volume As Double) As Double
        Dim RV As Double

        Try
            If CurrentClose < PrevClose Then
                RV = OldOBV - (Volume / 1000)
            Else
                If CurrentClose > PrevClose Then
                    RV = OldOBV + (Volume / 1000)
                Else
                    RV = OldOBV
                End If
            End If
        Catch ex As Exception
            RV = 0.0#
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return RV
    End Function

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Value1 = mvarOBV
        End Get
    End Property

    Public ReadOnly Property OBV() As Double()
        Get
            OBV = mvarOBV
        End Get
    End Property

    Public ReadOnly Property OBVMA() As Double()
        Get
            OBVMA = mvarOBVMA
        End Get
    End Property

    Public ReadOnly Property OBVTrigger() As Double()
        Get
            OBVTrigger = mvarOBVTrigger
        End Get
    End Property

End Class
