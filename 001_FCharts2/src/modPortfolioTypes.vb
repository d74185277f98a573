Module modPortfolioTypes
  ''' <summary>
  ''' In a new instance the char arrays are Nothing. Size them to 40, 2 and 194 to match their
  ''' declared fixed lengths.
  ''' </summary>
  Public Structure TranType
    Public iType As Integer               '1=Buy,2=Sell,3=Dividend received
    Public dEa As Double                  'Qty bought/sold or Dividend
    Public lQty As Integer
    Public dBrokerage As Double           'Brokerage paid
    Public iBrokercode As Integer         'Not in use currently
    Public dDuty As Double                'Duty paid
    <VBFixedString(40), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=40)> Public sDesc() As Char       'Price and broker
    Public dDate As Date
    <VBFixedString(2), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=2)> Public sPortfolio() As Char   'A B C etc.
    Public QtyStillHeld As Integer
    <VBFixedString(194), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=194)> Public sSpare() As Char
  End Structure
End Module
