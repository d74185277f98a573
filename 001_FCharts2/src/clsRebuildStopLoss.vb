' Raises stop-loss levels across the company list. For each company that already has a stop loss,
' it loads a month of daily prices and evaluates the company's stop-loss formula at the last
' record. The result is kept only if it is higher than the current level. Progress events report
' each company, and the company list is written back only when marked dirty.
Option Strict On

Imports LibLorbeto
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin

Public Class clsRebuildStopLoss

    Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

    Public Sub RebuildStoploss()
        Dim Res As Double, Key As String, i As Integer
        Dim TotalCount As Integer
        Dim cLoad As clsPriceData
        Dim Parser As clsParser
        Dim C As clsCompany

        Try
            cLoad = New clsPriceData
            Parser = New clsParser("StopLossCalc")

            TotalCount = cCO.Count
            For Each C In cCO
                i = i + 1
                Key = Trim(C.Ticker)
                ' Companies with no stop loss are skipped but still counted, so progress numbers
                ' stay in step with TotalCount.
                If C.StopLoss = 0 Then Continue For

                RaiseEvent Progress("Recalculating stoploss: " & Key, i, TotalCount)

                ' A failure for one company is logged and reported, and the loop moves on to the
                ' next.
                Try
                    cLoad.LoadPrices(Key, eFrequency.pDAY, eSpan.OneMonth)
                    Parser.SetFormula(C.StopLossFormula)
                    Res = CDbl(Parser.Evaluate(cLoad, cLoad.AbsoluteLastRecord))
                    ' Stop losses only ever move up.
                    If Res > C.StopLoss Then
                        C.StopLoss = Res
                    End If
                Catch exCompany As Exception
                    Call cLog.AddAction(exCompany, Reflection.MethodBase.GetCurrentMethod())
                    RaiseEvent Progress("Failed to recalculate stoploss: " & Key, i, TotalCount)
                End Try
                cDelay.RegularDoEvents()
            Next C
            ' The final 1 of 1 signals completion.
            RaiseEvent Progress("Recalculated stoploss", 1, 1)

            Parser = Nothing

            cLoad = Nothing

            If cCO.Dirty Then
                CoDB.WriteDatabase(cCO, XML_COMPANY_FILENAME)
            End If
        Catch ex As Exception
            Call cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

End Class
