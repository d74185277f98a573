''' <summary>
''' Zero-based indexes of the four trading-rule formulas: long and short entries and exits.
''' </summary>
Public Enum eParsers
  LongEntry = 0
  LongExit = 1
  ShortEntry = 2
  ShortExit = 3
End Enum
