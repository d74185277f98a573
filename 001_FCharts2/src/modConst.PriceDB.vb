''' <summary>
''' Holds a single constant, a self-closing XML-style marker tag string.
''' </summary>
Public Module modConstPriceDB
  Public Const SortedToHereHeader As String = "<Sorted to here />"
End Module
