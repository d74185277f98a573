''' <summary>
''' Holds one project-wide Integer that any module can read or set.
''' </summary>
Public Module modGlobalsIndicators
  Public LongestPeriod As Integer
End Module
