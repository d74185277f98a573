' Computes a smoothed RSI series over a price range. A ring of the last RSIPeriod + 1 prices seeds
' the first gain and loss sums. Each later bar updates those sums from the previous bar's values.
' The shared EMA object then turns the RSI series into the moving average exposed as MARSI.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals


Public Class clsCalcRSIAvg
    Inherits clsCalcRSICommon

    ''' <summary>
    ''' Returns True only when the EMA of the RSI succeeds. Results stay in the inherited RSI and
    ''' MARSI arrays, and any exception is logged, leaving the result False.
    ''' </summary>
    Public Overrides Function CalcRSI(ByVal DataArray() As Double, ByVal RSIPeriod As Integer, ByVal MARSIPeriod As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim pc As Integer, Pcount As Integer, BufferCount As Integer
        Dim RS As Double, AvgUp As Double, AvgDn As Double

        Try
            FirstPrice = FirstPriceRequired(FirstPrice, (RSIPeriod + MARSIPeriod))

            Pcount = DataArray.Length
            AvgUp = 0
            AvgDn = 0
            Dim PrevAvgUp As Double = 0
            Dim PrevAvgDn As Double = 0
            Dim Diff As Double
            ' The ring holds RSIPeriod + 1 prices so it spans RSIPeriod differences. The declared
            ' array has one extra slot, but only indexes 0 to BufferSize - 1 are used.
            Dim BufferSize As Integer = RSIPeriod + 1
            Dim Buffer(BufferSize) As Double
            Dim NewTail As Integer = 0
            ' PrevUp and PrevDn keep each bar's gain and loss sums so the next bar can smooth from
            ' them.
            Dim PrevUp(Pcount), PrevDn(Pcount) As Double

            ReDim mvarRSI(Pcount)

            Dim BufferHead As Integer = 0
            Dim c As Integer = 0
            For pc = FirstPrice To LastPrice
                Buffer(BufferHead) = DataArray(pc)
                If BufferHead = (BufferSize - 1) Then BufferHead = 0 Else BufferHead = BufferHead + 1
                If c >= RSIPeriod Then
                    ' BufferHead has already moved past the newest price, so it marks the oldest.
                    ' NewTail starts one after it, and each step below takes the difference from
                    ' the slot before it, walking from oldest to newest.
                    NewTail = NextIndex(BufferSize, BufferHead)
                    ' The sums are seeded from the whole ring; this repeats on any bar where both
                    ' sums are still zero, such as a flat start.
                    If AvgUp = 0 And AvgDn = 0 Then
                        For BufferCount = 0 To RSIPeriod - 1
                            Diff = Buffer(NewTail) - Buffer(PrevIndex(BufferSize, NewTail))
                            If Diff > 0 Then
                                AvgUp = AvgUp + Diff
                            ElseIf Diff < 0 Then
                                AvgDn = AvgDn + System.Math.Abs(Diff)
                            End If
                            NewTail = NewTail + 1
                            If NewTail = BufferSize Then NewTail = 0
                        Next
                    Else
                        ' AvgUp and AvgDn hold sums equal to RSIPeriod times the smoothed average,
                        ' so dividing recovers the average. For example, with period 14 a previous
                        ' up sum of 28 gives 2, and a gain of 1 yields 2 × 13 + 1 = 27.
                        PrevAvgUp = PrevUp(pc - 1) / RSIPeriod
                        PrevAvgDn = PrevDn(pc - 1) / RSIPeriod
                        Diff = DataArray(pc) - DataArray(pc - 1)
                        If Diff > 0 Then
                            AvgUp = (PrevAvgUp * (RSIPeriod - 1)) + Diff
                            AvgDn = (PrevAvgDn * (RSIPeriod - 1))
                        ElseIf Diff < 0 Then
                            AvgDn = (PrevAvgDn * (RSIPeriod - 1)) + System.Math.Abs(Diff)
                            AvgUp = (PrevAvgUp * (RSIPeriod - 1))
                        Else
                            AvgUp = (PrevAvgUp * (RSIPeriod - 1))
                            AvgDn = (PrevAvgDn * (RSIPeriod - 1))
                        End If

                    End If
                    ' The ratio of the sums equals the ratio of the averages. The 0.0001 keeps a
                    ' loss-free window from dividing by zero and pushes RSI toward 100.
                    RS = AvgUp / (AvgDn + 0.0001)
                    mvarRSI(pc) = 100 - (100 / (1 + RS))
                    PrevUp(pc) = AvgUp
                    PrevDn(pc) = AvgDn
                Else
                    ' Bars before the ring is full report 0.
                    mvarRSI(pc) = 0
                End If
                c = c + 1

            Next

            If cEMA.CalcEma(mvarRSI, MARSIPeriod, FirstPrice, LastPrice) = True Then
                mvarMARSI = cEMA.EMA
                Return True
            End If
        Catch ex As Exception
            Call cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

End Class
