''' <summary>
''' One point-and-figure column: start price, date, box count and direction.
''' </summary>
Public Class clsPFCol
    Public DrawFrom As Double
    Public DateOfTrade As Date
    Public BoxCount As Integer
    Public GoingUp As Boolean
End Class
