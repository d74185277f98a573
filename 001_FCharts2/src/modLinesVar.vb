''' <summary>
''' Both counts read 0 until assigned.
''' </summary>
Public Module modLinesVar
  Public TotalFibLines As Integer '    Total number of fib lines per chart screen
  Public TotalFanLines As Integer
End Module
