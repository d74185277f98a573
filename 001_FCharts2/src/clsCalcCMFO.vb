'------------------------------------------------------------------------------------
'   clsCalcCMFO.cls
'newCMFO= [1,000,000 x (Sum of analysis measure for each period)] / 
'           (Sum of volume for each period)
Option Explicit On

Imports LibLorbeto.sjtechnical
Imports LibLorbeto.clsMath
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsCalcCMFO
    Implements Indicator
    ''' <summary>
    ''' Holds the CMFOPeriod series, sized Closes.Length + 1 by ReDim. Entries outside
    ''' FirstPrice..LastPrice, and the warm-up entries, stay 0.
    ''' </summary>
    Private mvarCMFO() As Double
    Private mvarCMFO2() As Double
    'cAD is used by Calc
    Private cAD As New clsCalcAD
    ''' <summary>
    ''' Runs the full calculation up to the last index of Closes.
    ''' </summary>
    Public Function Calc(ByVal Volumes() As Double, ByVal Highs() As Double, ByVal Lows() As Double _
            , ByVal Closes() As Double, ByVal CMFOPeriod As Integer, ByVal CMFO2Period As Integer _
            , ByVal FirstPrice As Integer) As Boolean
        Return (Calc(Volumes, Highs, Lows, Closes, CMFOPeriod, CMFO2Period, FirstPrice, Closes.Length - 1))
    End Function
    ''' <summary>
    ''' Uses running window sums instead of re-summing each bar. Returns False when unregistered or
    ''' on an exception. If cAD.Calc returns False, both arrays stay zeroed and True is still
    ''' returned.
    ''' </summary>
    Public Function Calc(ByVal Volumes() As Double, ByVal Highs() As Double, ByVal Lows() As Double _
            , ByVal Closes() As Double, ByVal CMFOPeriod As Integer, ByVal CMFO2Period As Integer _
            , ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        'Inputs:    Volume, High, Low and Close arrays
        'Output:    Calculates properties.
        Dim i As Integer
        ' Counts the bars processed since FirstPrice, so intPer always equals i - FirstPrice. This
        ' keeps i - CMFOPeriod at or above FirstPrice once the window is full.
        Dim intPer As Integer
        Dim dblAD() As Double
        Dim dblSumAD As Double
        Dim dblSumVolume As Double
        Dim dblSumAD2 As Double
        Dim dblSumVolume2 As Double

        Const CONSTANT = 1000000
        If FCVar.Registered Then

            Try
                ' Both the AD calculation and the loop start from the FirstPrice that
                ' FirstPriceRequired returns for the two periods.
                FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {CMFOPeriod, CMFO2Period})

                Dim lngArraySize As Integer

                lngArraySize = Closes.Length
                ReDim mvarCMFO(lngArraySize)
                ReDim mvarCMFO2(lngArraySize)

                If cAD.Calc(Highs, Lows, Closes, Volumes, FirstPrice, LastPrice) Then
                    dblAD = cAD.AD

                    ' Worked example with CMFOPeriod 3 and FirstPrice 0: bars 0 to 2 only
                    ' accumulate and output 0. At i = 3, bar 0 leaves and bar 3 enters, so the sum
                    ' covers bars 1 to 3. The first non-zero output therefore appears at
                    ' FirstPrice + period.
                    For i = FirstPrice To LastPrice
                        If intPer >= CMFOPeriod Then
                            dblSumVolume = dblSumVolume - Volumes(i - CMFOPeriod)
                            dblSumVolume = dblSumVolume + Volumes(i)
                            dblSumAD = dblSumAD - dblAD(i - CMFOPeriod)
                            dblSumAD = dblSumAD + dblAD(i)
                            ' A total volume of zero or less yields 0 rather than dividing by it.
                            If dblSumVolume > 0 Then
                                mvarCMFO(i) = dblSumAD * CONSTANT / dblSumVolume
                            Else
                                mvarCMFO(i) = 0
                            End If
                        Else
                            dblSumVolume = dblSumVolume + Volumes(i)
                            dblSumAD = dblSumAD + dblAD(i)
                            mvarCMFO(i) = 0
                        End If
                        ' The second window slides independently over the same AD and volume data,
                        ' so the two periods may differ freely.
                        If intPer >= CMFO2Period Then
                            dblSumVolume2 = dblSumVolume2 - Volumes(i - CMFO2Period)
                            dblSumVolume2 = dblSumVolume2 + Volumes(i)
                            dblSumAD2 = dblSumAD2 - dblAD(i - CMFO2Period)
                            dblSumAD2 = dblSumAD2 + dblAD(i)
                            If dblSumVolume2 > 0 Then
                                mvarCMFO2(i) = dblSumAD2 * CONSTANT / dblSumVolume2
                            Else
                                mvarCMFO2(i) = 0
                            End If
                        Else
                            dblSumVolume2 = dblSumVolume2 + Volumes(i)
                            dblSumAD2 = dblSumAD2 + dblAD(i)
                            mvarCMFO2(i) = 0
                        End If
                        intPer = intPer + 1
                    Next
                End If

                Calc = True
            Catch Ex As Exception
                ' Logged, after which the method returns False. The arrays may be partly filled.
                cLog.AddAction(Ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Returns the same array instance as CMFO, as the Indicator interface's primary series.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarCMFO
        End Get
    End Property
    Public ReadOnly Property CMFO() As Double()
        Get
            Return mvarCMFO
        End Get
    End Property
    Public ReadOnly Property CMFO2() As Double()
        Get
            Return mvarCMFO2
        End Get
    End Property
End Class
