' Holds PicFloatMultiplier, a shared writable setting that starts at 4.5.
Option Explicit On

Module modChartingConst

    Public PicFloatMultiplier As Double = 4.5

End Module
