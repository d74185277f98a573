Module modVarPro
  Public SwingBars As Integer                       'Bars on either side of swing
  Public SecondStockCode As String                  'Company code for 2nd stock
  ''' <summary>
  ''' Holds Nothing until assigned.
  ''' </summary>
  Public cRegFC As clsDetails
End Module
