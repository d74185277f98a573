''' <summary>
''' Returns the ticker company's LastClose, calling ReadLastPriceIntoCompany first when it is zero;
''' an empty ticker gives 0.
''' </summary>
Public Class clsPortfolioSubs
    Public Function ReadLastClose(ByVal Ticker As String) As Double
        If Ticker = "" Then Return 0
        If cCo.CompanyByCode(Ticker).LastClose = 0 Then ReadLastPriceIntoCompany(Ticker)
        ReadLastClose = cCo.CompanyByCode(Ticker).LastClose
    End Function
End Class
