Option Strict Off
Option Explicit On

''' <summary>
''' The three lines of an Andrews pitchfork. All coordinates are screen (drawing) coordinates.
''' </summary>
Public Class clsCalcPitchforkLines

    ''' <summary>
    ''' How far the lines run past the midpoint of points 0 and 1, in handle lengths.
    ''' </summary>
    Private Const Reach As Single = 2


#Region "Implementing base class"
    Public Sub New()
        MyBase.New()
    End Sub

#End Region

    ''' <summary>
    ''' Point 2 is the handle's start and points 0 and 1 the two pivots. Returns the median line
    ''' from point 2 through the midpoint of 0 and 1, then the tines from point 0 and from point 1
    ''' parallel to it, all ending Reach handle lengths past the midpoint. A handle with no width
    ''' gives no lines. Example: pivots (100, 100) and (100, 200), handle at (50, 150): the median
    ''' runs (50, 150) to (200, 150) and the tines from each pivot to X 200.
    ''' </summary>
    Public Function CalcPitchforks(ByVal cLine As clsLine) As Collection
        Dim Lines As New Collection
        Dim MidX As Single = (cLine.DX(0) + cLine.DX(1)) / 2
        Dim MidY As Single = (cLine.DY(0) + cLine.DY(1)) / 2
        Dim HandleX As Single = MidX - cLine.DX(2)

        If HandleX = 0 Then Return Lines

        Dim Slope As Single = (MidY - cLine.DY(2)) / HandleX
        Dim EndX As Single = MidX + HandleX * Reach

        For Each i As Integer In {2, 0, 1}
            Dim ln As New clsLine
            ln.Mode = eLineModes.ePlain
            ln.ChartType = cLine.ChartType
            ln.Colour = cLine.Colour
            ln.DashStyle = cLine.DashStyle
            ln.DX(0) = cLine.DX(i)
            ln.DY(0) = cLine.DY(i)
            ln.DX(1) = EndX
            ln.DY(1) = cLine.DY(i) + Slope * (EndX - cLine.DX(i))
            Lines.Add(ln)
        Next
        Return Lines
    End Function


End Class
