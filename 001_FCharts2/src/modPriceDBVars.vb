Module modPriceDBVars
  ''' <summary>
  ''' Byte length of one stored record; reads and writes must use this same size.
  ''' </summary>
  Public Const RecSize As Integer = 108             'Record size
End Module
