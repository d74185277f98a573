''' <summary>
''' Abstract base that holds shared Friend fields: a current record index, two X/Y coordinate pairs
''' and a previous point, plus open, high, low and close prices with matching difference values.
''' </summary>
Public MustInherit Class clsCommon
    Friend CurrentRecord As Integer
    Friend X1 As Single
    Friend X2 As Single
    Friend Y1 As Single
    Friend Y2 As Single
    Friend PrevX1 As Single
    Friend PrevY1 As Single
    Friend Price As Double
    Friend OpenPrice As Double
    Friend HighPrice As Double
    Friend LowPrice As Double
    Friend ClosePrice As Double
    Friend PriceDiff As Double
    Friend ClosePriceDiff As Double
    Friend HighPriceDiff As Double
    Friend LowPriceDiff As Double
    Friend OpenPriceDiff As Double
End Class
