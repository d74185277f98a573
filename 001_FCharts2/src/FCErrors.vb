''' <summary>
''' Numeric codes for formula and out-of-bounds errors, starting at 23500.
''' </summary>
Public Enum FCErrors
  FORMULA_ERROR = 23500
  OUTOFBOUNDS_ERROR = 23505
End Enum
