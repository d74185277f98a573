''' <summary>
''' Plain record of one trade event: ticker, date, action flags, price, stop loss and formula index.
''' </summary>
Class clsTTEvent
    Public Ticker As String
    Public DateOfTrade As Date
    Public EnterTrade As Boolean
    Public ExitTrade As Boolean
    Public CloseTrade As Boolean
    Public ShortTrade As Boolean
    Public Price As Double
    Public StopLoss As Double
    Public WhichFormula As Integer
End Class
