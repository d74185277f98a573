Option Strict On
Imports LibLorbeto.cMath
Public Class clsDrawHFibLines
    Public Sub New()
    End Sub
    ''' <summary>
    ''' No statements run here, so pbChart and HFib2 return unchanged.
    ''' </summary>
    Public Sub DrawHFibLines2(ByRef pbChart As Bitmap, ByRef HFib2 As Collection, ByVal mMode As eModes, ByRef chBorders As clsChartBorders, ByVal Inverse As Boolean)
    End Sub
    ''' <summary>
    ''' The coordinate pairs are not read; HFib2 keeps its items.
    ''' </summary>
    Public Sub CalcHFibLines2(ByRef HFib2 As Collection, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double)
    End Sub
End Class
