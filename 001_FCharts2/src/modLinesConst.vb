''' <summary>
''' Integer line-style codes; value 1 is skipped between solid and dot.
''' </summary>
Public Module modLinesConst
  'Linestyles
  Public Const vbSolid As Integer = 0
  Public Const vbDot As Integer = 2
  Public Const vbDashDot As Integer = 3
  Public Const vbDashDotDot As Integer = 4
End Module
