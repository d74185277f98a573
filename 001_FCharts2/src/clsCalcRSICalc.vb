' Computes a plain RSI series by recounting, for every bar, the gains and losses across a ring of
' the last RSIPeriod + 1 closes. Each value depends only on the closes in its window, with nothing
' carried between bars. The shared EMA object then smooths the series for the MARSI property.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals


Public Class clsCalcRSICalc
    Inherits clsCalcRSICommon

    ''' <summary>
    ''' If the EMA fails, MARSI falls back to the RSI array itself, an error is logged, and the
    ''' function returns False.
    ''' </summary>
    Public Overrides Function CalcRSI(ByVal DataArray() As Double, ByVal RSIPeriod As Integer, ByVal MARSIPeriod As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim pc As Integer, Pcount As Integer, RSI As Double
        Dim RS As Double, AvgUp As Double, AvgDn As Double
        Dim i As Integer, Index As Integer, Index2 As Integer, Index3 As Integer
        Dim CloseBuffer() As Double
        Dim c As Integer

        Try
            FirstPrice = FirstPriceRequired(FirstPrice, (RSIPeriod + MARSIPeriod))

            Pcount = DataArray.Length
            AvgUp = 0
            AvgDn = 0

            ' RSIPeriod changes need RSIPeriod + 1 closes in the ring.
            ReDim CloseBuffer(RSIPeriod)
            ReDim mvarRSI(Pcount)

            Index = 0
            c = 0
            For pc = FirstPrice To LastPrice
                CloseBuffer(Index) = DataArray(pc)
                ' Until RSIPeriod + 1 closes have been seen the ring is not full, so RSI stays 0.
                If c >= RSIPeriod Then
                    AvgUp = 0
                    AvgDn = 0
                    ' Index is where the newest close was just written, so the next slot holds the
                    ' oldest. Index2 and Index3 walk adjacent pairs from oldest to newest, giving
                    ' RSIPeriod differences in all.
                    Index2 = NextIndex(RSIPeriod + 1, Index)
                    Index3 = NextIndex(RSIPeriod + 1, Index2)
                    For i = 0 To RSIPeriod - 1
                        If CloseBuffer(Index2) < CloseBuffer(Index3) Then
                            AvgUp = AvgUp + CloseBuffer(Index3) - CloseBuffer(Index2)
                        ElseIf CloseBuffer(Index2) > CloseBuffer(Index3) Then
                            AvgDn = AvgDn + CloseBuffer(Index2) - CloseBuffer(Index3)
                        End If
                        Index2 = Index3
                        Index3 = NextIndex(RSIPeriod + 1, Index2)
                    Next
                    ' The 0.0001 keeps all-gain windows from dividing by zero. For example, gains
                    ' of 3 and losses of 1 give RS of about 3 and RSI of about 75.
                    RS = AvgUp / (AvgDn + 0.0001)
                    RSI = 100 - (100 / (1 + RS))
                    mvarRSI(pc) = RSI
                ElseIf c >= 0 Then
                    mvarRSI(pc) = 0
                End If
                ' Index advances after the write so the next close overwrites the oldest.
                Index = NextIndex(RSIPeriod + 1, Index)
                c = c + 1
            Next

            If cEMA.CalcEma(mvarRSI, MARSIPeriod, FirstPrice, LastPrice) = True Then
                mvarMARSI = cEMA.EMA
                Return True
            Else
                mvarMARSI = mvarRSI
                cLog.AddError("Error calculating EMA of RSI", Reflection.MethodBase.GetCurrentMethod())
            End If

        Catch ex As Exception
            Call cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

End Class
