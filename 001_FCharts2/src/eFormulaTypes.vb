''' <summary>
''' Starts at 1, so an unset variable (0) matches no member.
''' </summary>
Public Enum eFormulaTypes
  eC1 = 1
  eC2 = 2
  eC3 = 3
  eC4 = 4
  eUDI = 5        '   User defined indicator
  eScanner = 6    '   Scanning formula
  eTester = 7     '   Backtester Parse formulae
End Enum
