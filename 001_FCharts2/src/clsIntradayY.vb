' Downloads intraday quote text for one ticker and turns one comma-separated row into a clsPrice.
' GrabData puts the suffixed ticker in place of the "@@@" placeholder in the URL. It returns
' either the downloaded text or a string starting with "ERROR:", so callers check that prefix
' instead of catching exceptions.
Imports LibLorbeto

Public Class clsIntradayY
    Public Function GrabData(ByVal URL As String, ByVal Ticker As String,
                             ByVal MarketSuffix As String) As String
        Dim cNet As New clsInternet
        Ticker = AddSuffix(Ticker, MarketSuffix)

        'http://chartapi.finance.yahoo.com/instrument/1.0/IBM.L/chartdata;type=quote;range=1d/csv
        URL = Replace(URL, "@@@", Ticker)
        Try
            GrabData = cNet.DownloadToString(URL)
            If GrabData = "" Then GrabData = "ERROR: No data from " & URL
        Catch ex As Exception
            GrabData = "ERROR: " & ex.Message
        End Try
    End Function

    Public Function DataRowToPrice(ByVal strData As String) As clsPrice
        DataRowToPrice = New clsPrice()
        strData = Replace(strData, """", "")
        Dim objData() As String = Split(strData, ",")
        ' Field 1 holds the day range as low-high; for example, "10.5-11.2" gives Low 10.5 and
        ' High 11.2.
        Dim objHL() As String = Split(objData(1), "-")
        With DataRowToPrice
            .Open = CDbl(objData(0))
            .Low = CDbl(objHL(0))
            .High = CDbl(objHL(1))
            ' No date is read from the row, so today's date is stamped instead.
            .DateOfTrade = Now().Date
            .Close = CDbl(objData(4))
            .Volume = CDbl(objData(5))
            .ForceReplaceEarlier = True
        End With
    End Function
End Class
