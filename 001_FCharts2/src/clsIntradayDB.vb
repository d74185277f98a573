''' <summary>
''' Price database rooted at INTRADAY_PRICE_PATH; RefreshDataPath copies that path into PriceDBPath
''' again.
''' </summary>
Public Class clsIntradayDB
    Inherits clsPriceDB

    Public Sub New()
        MyBase.New(INTRADAY_PRICE_PATH, True)
    End Sub

    Public Sub RefreshDataPath()
        PriceDBPath = INTRADAY_PRICE_PATH
    End Sub
End Class
