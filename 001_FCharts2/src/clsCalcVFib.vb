Option Strict Off
Option Explicit On

''' <summary>
''' Fibonacci levels between two Y values. All coordinates are screen (drawing) coordinates.
''' </summary>
Public Class clsCalcVFib


#Region "Implementing base class"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

    ''' <summary>
    ''' One level line per slot of cLine (Percent(i), Colours(i), dotted when FibDotted(i)),
    ''' spanning the X range of points 0 and 1. The levels retrace the move from point 0 to point
    ''' 1: 0% lies at point 1's Y and 100% at point 0's, so levels past 100 extend beyond the
    ''' start. Example: Y 300 to 200 with 38.2 gives a line at Y 238.2.
    ''' </summary>
    Public Function CalcFib(ByVal cLine As clsLine) As Collection
        Dim Lines As New Collection
        Dim Y1 As Single = cLine.DY(0)
        Dim Y2 As Single = cLine.DY(1)
        Dim Y As Single

        For i As Integer = 0 To cLine.Count - 1
            If Y1 > Y2 Then
                Y = CalcDownFibY(Y1, Y2, cLine.Percent(i))
            Else
                Y = CalcUpFibY(Y1, Y2, cLine.Percent(i))
            End If

            Dim ln As New clsLine
            ln.Mode = eLineModes.ePlain
            ln.ChartType = cLine.ChartType
            ln.Colour = cLine.Colours(i)
            ln.DashStyle = If(FibDotted(i), Drawing2D.DashStyle.Dot, Drawing2D.DashStyle.Solid)
            ln.DX(0) = Math.Min(cLine.DX(0), cLine.DX(1))
            ln.DX(1) = Math.Max(cLine.DX(0), cLine.DX(1))
            ln.DY(0) = Y
            ln.DY(1) = Y
            Lines.Add(ln)
        Next
        Return Lines
    End Function

#Region "Private functions"
    ''' <summary>
    ''' ((Y2 + Y1) - |Y2 - Y1|) / 2 is the lower value, so order does not matter. Example: 10, 20
    ''' and 38.2 give 13.82.
    ''' </summary>
    Private Function CalcDownFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single
        'Y2 Must be > Y1 due to FLIPPING
        'This function is called by the Vertical Fibonumber indicator
        Return Math.Abs(Y2 - Y1) * (FibValue / 100) + ((((Y2 + Y1) - Math.Abs(Y2 - Y1)) / 2))
    End Function
    ''' <summary>
    ''' Measured down from the higher value: 10, 20 and 38.2 give 16.18.
    ''' </summary>
    Private Function CalcUpFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single
        'Y2 Must be > Y1 due to FLIPPING
        'This function is called by the Vertical Fibonumber indicator
        Return Math.Abs(Y2 - Y1) * (1 - FibValue / 100) + ((((Y2 + Y1) - Math.Abs(Y2 - Y1)) / 2))
    End Function
#End Region

End Class
