''' <summary>
''' Values 1 to 3 match the iType codes noted in TranType.
''' </summary>
Public Enum eTranTypes
  eBuy = 1
  eSell = 2
  eDividend = 3
  eCapitalReturn = 4
  ePayment = 5      'eg Interest paid or some such
  eReceipt = 6      'eg Interest received or some such
  eOther = 7        'eg Sale value when sold Share Plan Fund shares on exiting plan
End Enum
