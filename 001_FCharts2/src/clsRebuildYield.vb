''' <summary>
''' Recomputes price-to-earnings and dividend yield for every company from its last close, earnings
''' and dividend, using Decimal arithmetic. When the stored close is zero, the last price is read
''' first.
''' </summary>
Public Class clsRebuildYield

    Public Sub RebuildPEYield(ByVal UseBothDiv As Boolean)
        Dim dcEarn As Decimal, dcDiv As Decimal, dcYield As Decimal, dcPE As Decimal, Key As String
        Dim dcPrice As Decimal
        Dim C As clsCompany

        For Each C In cCO

            Key = C.Ticker
            dcEarn = CDec(C.Earnings)
            dcDiv = CDec(C.Dividend)
            ' With UseBothDiv, the second dividend is added into the yield.
            If UseBothDiv Then
                dcDiv = CDec(dcDiv + C.Dividend2)
            End If

            ' Errors are logged per company, so the rest still update.
            Try
                If C.LastClose = 0 Then
                    ReadLastPriceIntoCompany(Key)
                End If
                dcPrice = CDec(C.LastClose)
                ' Zero earnings leave PE unchanged, and a zero dividend or price leaves Yield
                ' unchanged. For example, a price of 20 and a dividend of 1 give a yield of 5.
                If dcEarn <> 0 Then
                    dcPE = dcPrice / dcEarn
                    If C.PE <> dcPE Then
                        C.PE = CDbl(dcPE)
                    End If
                End If
                If dcDiv <> 0 And dcPrice <> 0 Then
                    dcYield = dcDiv / dcPrice * 100
                    If C.Yield <> dcYield Then
                        C.Yield = CDbl(dcYield)
                    End If
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        Next

    End Sub

End Class
