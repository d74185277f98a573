' AddSuffix appends a market suffix, adding a leading dot when needed, so BHP with AX gives
' BHP.AX, while an empty suffix or a ticker starting with ^ is returned unchanged.
Imports LibLorbeto.Strings

Module modDownloaderSubs

    Public Function AddSuffix(ByVal Ticker As String, ByVal MarketSuffix As String) As String

        If MarketSuffix <> "" Then
            If Ticker.StartsWith("^") = False Then
                If MarketSuffix.StartsWith(".") = False Then
                    MarketSuffix = "." & MarketSuffix
                End If
                Ticker &= MarketSuffix
            End If
        End If
        AddSuffix = Ticker
    End Function
End Module
