''' <summary>
''' One price bar holding open, high, low, close, volume, open interest and trade date, together
''' with integer flags, five spare values and a counter.
''' </summary>
Friend Structure PriceRecord
  Public Deleted As Integer
  Public Open As Double
  Public High As Double
  Public Low As Double
  Public Close As Double
  Public Volume As Double
  Public VolDiv As Integer
  Public OpenInt As Double
  Public DateofTrade As Date
  Public Intraday As Integer
  Public Spare1 As Double
  Public Spare2 As Double
  Public Spare3 As Double
  Public Spare4 As Double
  Public Spare5 As Double
  Public RecNum As Integer  'Just a counter used in some calculations
End Structure
