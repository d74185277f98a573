' Shared module-level arrays hold percentage, colour, dotted and angle settings for ten Fib and
' Fan lines.
Option Strict Off
Option Explicit On
Public Module modLinesArrays
	
	''' <summary>
	''' In VB an upper bound of 9 gives ten elements, indexed 0 through 9.
	''' </summary>
	Public FibPercent(9) As Single
	Public FibColour(9) As System.Drawing.Color
	Public FibDotted(9) As Boolean
	Public FanAngle(9) As Single
	Public FanColour(9) As System.Drawing.Color
End Module
