Option Strict Off
Option Explicit On

''' <summary>
''' The lines drawn parallel to a trendline, placed by percentages of the line's rise. All
''' coordinates are screen (drawing) coordinates.
''' </summary>
Public Class clsCalcParallelLines


#Region "Implementing base class"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

    ''' <summary>
    ''' Two lines over the same X range as the trendline from point 0 to point 1: one above it by
    ''' Percent(1) of its rise (screen Y distance between the points) in Colours(1), one below it
    ''' by Percent(0) in Colours(0). Example: Y 300 to 200 with 10 and 20 gives lines 10 pixels
    ''' below and 20 pixels above.
    ''' </summary>
    Public Function CalcParallel(ByVal cLine As clsLine) As Collection
        Dim Lines As New Collection
        Dim Y1 As Single = cLine.DY(0)
        Dim Y2 As Single = cLine.DY(1)
        Dim Below As Single = CalcDownFibY(Y1, Y2, cLine.Percent(0)) - Math.Min(Y1, Y2)
        Dim Above As Single = Math.Max(Y1, Y2) - CalcUpFibY(Y1, Y2, cLine.Percent(1))

        Lines.Add(ShiftedLine(cLine, Below, cLine.Colours(0)))
        Lines.Add(ShiftedLine(cLine, -Above, cLine.Colours(1)))
        Return Lines
    End Function

    Private Function ShiftedLine(ByVal cLine As clsLine, ByVal ShiftY As Single, ByVal Colour As Color) As clsLine
        Dim ln As New clsLine
        ln.Mode = eLineModes.ePlain
        ln.ChartType = cLine.ChartType
        ln.DashStyle = cLine.DashStyle
        ln.Colour = Colour
        For i As Integer = 0 To 1
            ln.DX(i) = cLine.DX(i)
            ln.DY(i) = cLine.DY(i) + ShiftY
        Next
        Return ln
    End Function

#Region "Private functions"
    ''' <summary>
    ''' ((Y2 + Y1) - |Y2 - Y1|) / 2 is the lower of the two values, so argument order does not
    ''' matter. Example: 10, 20 and 38.2 give 13.82, measured up from the lower value.
    ''' </summary>
    Private Function CalcDownFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single
        'Y2 Must be > Y1 due to FLIPPING
        'This function is called by the Parallel lines indicator
        Return Math.Abs(Y2 - Y1) * (FibValue / 100) + ((((Y2 + Y1) - Math.Abs(Y2 - Y1)) / 2))
    End Function
    ''' <summary>
    ''' Measured down from the higher value: 10, 20 and 38.2 give 16.18.
    ''' </summary>
    Private Function CalcUpFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single
        'Y2 Must be > Y1 due to FLIPPING
        'This function is called by the Parallel lines indicator
        Return Math.Abs(Y2 - Y1) * (1 - FibValue / 100) + ((((Y2 + Y1) - Math.Abs(Y2 - Y1)) / 2))
    End Function
#End Region


End Class
