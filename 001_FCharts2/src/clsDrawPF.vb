' Draws a point-and-figure chart. DrawChart pins the chart's fixed high and low to the P&F data's
' extremes and recalculates the shared chart variables. It then sizes a grid whose boxes it widens
' toward square and draws each column as crosses when it rises and noughts when it falls. It ends
' with a header showing box size and reversal boxes. DrawChart stores the graphics, borders, P&F
' data, column width and row height in fields, so DrawCrosses and DrawNoughts only work after it
' has set them.
Imports System.Drawing.Text
Imports FCharts2.FCSubs
Imports LibLorbeto.cColours
Imports FCharts2.modLinesColours

Public Class clsDrawPF
    Inherits clsCommon


    'PRIVATE VARIABLES
    Private cVar As clsChartVariables

    'Month for the draw loop
    Private Month As Integer
    ''' <summary>
    ''' PrevMonth is a field that DrawChart never resets, so it keeps the month of the last box
    ''' drawn, even from an earlier chart. On the very first draw it is 0, which matches no month,
    ''' so the first box shows a letter.
    ''' </summary>
    Private PrevMonth As Integer

    Private Boxsize As Integer

    'CONSTRUCTOR

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Private Cols As Integer
    Private Rows As Integer

    Private ColWidth As Double
    Private RowHeight As Double

    Private LocalBorders As clsChartBorders
    Private LocalPFData As clsCalcPointAndFigure
    Private LocalG As Graphics

    Private F As New Font("Times New Roman", 10)
    Private Br As SolidBrush

    Public Sub DrawChart(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef cPF As clsCalcPointAndFigure)

        Br = New SolidBrush(ForegroundColour)

        ' Pinning the fixed high and low before Recalc makes PxPerDollar map exactly the P&F price
        ' span onto the chart height, which DrawCrosses and DrawNoughts rely on to place boxes.
        chOpt.FixedHigh = cPF.HighestHigh
        chOpt.FixedLow = cPF.LowestLow

        cVar.Recalc(chBorders, chOpt, G)

        LocalBorders = chBorders
        LocalPFData = cPF
        LocalG = G


        Boxsize = CInt(cPF.BoxSize)
        Cols = cPF.Columns
        Rows = cPF.Rows

        ' With no columns or rows there is nothing to size the grid from, and the divisions below
        ' would be by zero.
        If Cols <= 0 Or Rows <= 0 Then
            Exit Sub
        End If

        ColWidth = chBorders.TotalXPx / Cols
        RowHeight = chBorders.TotalYPx / Rows

        'To make a square box, increase the number of cols when the rows are shorter than the cols are wide
        If RowHeight < ColWidth Then
            ' Example: 600 px wide with 10 columns gives 60 px columns, and 300 px high with 20
            ' rows gives 15 px rows. The ratio 4 makes 40 columns of 15 px, so each box is square.
            ' The product is rounded to an integer on assignment.
            Cols = Cols * (ColWidth / RowHeight)
        End If

        If Cols < cPF.Columns Then Cols = cPF.Columns

        ColWidth = chBorders.TotalXPx / Cols

        Dim GridPen As New Pen(GridLinesColour)
        ' Lines mark only the left edge of each column and the top of each row, starting from
        ' LeftSide and TopOfChart.
        For x = 0 To Cols - 1
            Dim CurX As Integer = chBorders.LeftSide + x * ColWidth
            G.DrawLine(GridPen, CInt(CurX), CInt(chBorders.TopOfChart), CInt(CurX), CInt(chBorders.BotOfChart))
        Next

        For y = 0 To Rows - 1
            Dim CurY As Integer = chBorders.TopOfChart + y * RowHeight
            G.DrawLine(GridPen, CInt(chBorders.LeftSide), CInt(CurY), CInt(chBorders.RightSide), CInt(CurY))
        Next
        GridPen.Dispose()

        ' Column index i sets the horizontal position, so the data's columns fill the leftmost
        ' part of the widened grid.
        For i = 0 To cPF.PointAndFigure.Length - 1
            Dim curCol As clsPFCol = cPF.PointAndFigure(i)
            If curCol.GoingUp Then
                Call DrawCrosses(i, curCol)
            Else
                Call DrawNoughts(i, curCol)
            End If
        Next

        Dim X1 As Integer = chBorders.MinX
        Dim Y1 As Integer = chBorders.BotOfChart - 15

        Dim cDraw As clsDrawChartDetails = New clsDrawChartDetails
        Dim ChartHeader As String = "P&F chart (NOT WORKING YET - STILL UNDER DEVELOPMENT) "
        cDraw.Add(ChartHeader, ForegroundColour)
        ChartHeader = "(Box Size: " & LocalPFData.BoxSize & " "
        cDraw.Add(ChartHeader, ForegroundColour)
        ChartHeader = ", Reversal Boxes: " & LocalPFData.ReversalBoxes & ") "
        cDraw.Add(ChartHeader, ForegroundColour)
        cDraw.DrawOnChart(G, X1, Y1)

    End Sub

    ''' <summary>
    ''' The starting Y is one row above the pixel for DrawFrom, the top of the box whose bottom sits
    ''' at DrawFrom, and each box steps one row up. Crosses are inset 5% on each side, so with 20 px
    ''' columns a cross spans X+1 to X+19.
    ''' </summary>
    Private Sub DrawCrosses(ByVal Col As Integer, cCol As clsPFCol)
        Dim X As Integer = LocalBorders.LeftSide + Col * ColWidth
        Dim Y As Integer = LocalBorders.TopOfChart + (LocalPFData.HighestHigh - cCol.DrawFrom) * cVar.PxPerDollar - RowHeight
        Dim cPOINT1 As Point, cPoint2 As Point, cPoint3 As Point, cPoint4 As Point
        For i = 0 To cCol.BoxCount - 1
            cPOINT1 = New Point(X + ColWidth * 0.05, Y + RowHeight * 0.05)
            cPoint2 = New Point(X + ColWidth * 0.95, Y + RowHeight * 0.95)
            cPoint3 = New Point(X + ColWidth * 0.95, Y + RowHeight * 0.05)
            cPoint4 = New Point(X + ColWidth * 0.05, Y + RowHeight * 0.95)
            Month = cCol.DateOfTrade.Month
            ' DateOfTrade belongs to the column, so within a column only the first box can differ
            ' from PrevMonth, and that box shows the month letter instead of a cross.
            If Month <> PrevMonth Then
                Call DrawMonthLetterInstead(X, Y, cCol.DateOfTrade)
            Else
                Using UpPen As New Pen(PFUpColour)
                    LocalG.DrawLine(UpPen, cPOINT1, cPoint2)
                    LocalG.DrawLine(UpPen, cPoint3, cPoint4)
                End Using
            End If
            Y -= RowHeight
            PrevMonth = Month
        Next

    End Sub

    ''' <summary>
    ''' Uses the same start position as DrawCrosses, but each nought steps one row down instead of
    ''' up.
    ''' </summary>
    Private Sub DrawNoughts(ByVal Col As Integer, cCol As clsPFCol)
        Dim X As Integer = LocalBorders.LeftSide + Col * ColWidth
        Dim Y As Integer = LocalBorders.TopOfChart + (LocalPFData.HighestHigh - cCol.DrawFrom) * cVar.PxPerDollar - RowHeight
        For i = 0 To cCol.BoxCount - 1
            Month = cCol.DateOfTrade.Month
            If Month <> PrevMonth Then
                Call DrawMonthLetterInstead(X, Y, cCol.DateOfTrade)
            Else
                Using DownPen As New Pen(PFDownColour)
                    LocalG.DrawEllipse(DownPen, CInt(X + ColWidth * 0.05), CInt(Y + RowHeight * 0.05), CInt(ColWidth * 0.9), CInt(RowHeight * 0.9))
                End Using

            End If
            Y += RowHeight
            PrevMonth = Month
        Next

    End Sub

    ''' <summary>
    ''' Takes the first character of the full month name in the current culture. F and Br are
    ''' fields, and Br is created at the start of DrawChart.
    ''' </summary>
    Private Sub DrawMonthLetterInstead(ByVal X As Integer, Y As Integer, ByVal DateOfTrade As DateTime)
        LocalG.DrawString(Format(DateOfTrade, "MMMM").Substring(0, 1), F, Br, X, Y)
    End Sub

End Class
