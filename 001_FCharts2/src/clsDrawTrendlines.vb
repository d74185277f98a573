' Draws the lines stored on a company: trend lines, shapes, comments, target levels, parallel
' channels, pitchforks and VFib sets. Each line holds chart coordinates (dates in cX, prices in
' cY) and display points. DrawAll refreshes the scale with Recalc and marks every matching line
' for conversion. DrawTrendLine rebuilds the display points with ConvertCtoD and then draws by
' mode. Compound modes build helper lines through the calc classes, give those lines chart
' coordinates with ConvertLineCoords, and draw each by calling DrawTrendLine recursively.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports LibLorbetoWin.Globals

Partial Public Class clsDrawTrendlines
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private cConv As New clsConvertCoords

    Private CommentFont As New System.Drawing.Font("MS Sans Serif", 8)
    Private cVFib As New clsCalcVFib
    Private cCP As New clsCalcParallelLines
    Private cAPF As New clsCalcPitchforkLines

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' Returns True once every line has been processed; an exception in the loop is logged, skips
    ''' the remaining lines and leaves False.
    ''' </summary>
    Public Function DrawAll(ByRef G As Graphics,
                            ByRef chBorders As clsChartBorders,
                            ByRef chOpt As clsChartOptions,
                            ByVal ChartType As eChartTypes,
                            ByRef cCompany As clsCompany,
                            ByVal PriceData As clsPriceData) As Boolean
        Dim cLine As clsLine
        DrawAll = False
        cVar.Recalc(chBorders, chOpt, G)
        Try
            'Draw only the lines that match the chart type
            For Each cLine In cCompany.Lines
                If Not cLine.Deleted Then
                    ' A line is drawn when its chart type equals the current one, or when both are
                    ' price chart types, so a line drawn on one price chart style also shows on
                    ' another.
                    If (cLine.ChartType = ChartType) Or (IsPriceChart(cLine.ChartType) And IsPriceChart(ChartType)) Then
                        'Recalc position on screen:
                        cLine.NeedConv = True
                        DrawTrendLine(G, chBorders, chOpt, cLine, PriceData)
                    End If
                End If
            Next cLine
            DrawAll = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public Sub DrawTrendLine(ByRef G As Graphics,
                             ByVal chBorders As clsChartBorders,
                             ByVal chOpt As clsChartOptions,
                             ByRef cLine As clsLine,
                             ByVal PriceData As clsPriceData)
        'Draws the specified trend line on screen, using the specified Window
        Dim DP1 As Point
        Dim DP2 As Point
        Dim DP3 As Point
        Dim DP4 As Point
        Dim lPen As Pen
        Dim lBrush As SolidBrush
        Dim sideX As Single
        Dim sideY As Single
        Dim sideX2 As Single
        Dim sideY2 As Single
        Dim LineMode As eLineModes
        Dim cVFibLines As Collection
        Dim cLnParallel As Collection
        Dim cLnAPF As Collection

        If Not cLine Is Nothing Then
            ' Display points are rebuilt from cX/cY on every call; ConvertCtoD also clears
            ' NeedConv, which is the flag tested next.
            ConvertCtoD(G, chBorders, chOpt, cLine, PriceData)
            If cLine.NeedConv Then
                cLog.AddAction("Cannot draw trendline - attempting to draw before screen coordinates have been calculated")
                Exit Sub
            End If

            '0 = START
            '1 = END
            '2 = HEIGHT
            '3 = WIDTH
            DP1 = cLine.dP(0)
            DP2 = cLine.dP(1)
            DP3 = cLine.dP(2)
            DP4 = cLine.dP(3)
            Try
                ' A start X of 0 counts as not visible in the current period and nothing is drawn;
                ' so does a line whose two points are both left of MinX and above MinY.
                If DP1.X = 0 Then
                    'Has become invisible in alternate period
                ElseIf DP1.X < chBorders.MinX And DP2.X < chBorders.MinX And _
                        DP1.Y < chBorders.MinY And DP2.Y < chBorders.MinY Then
                    'Has become invisible in alternate period
                Else
                    lPen = New Pen(cLine.Colour) With {
                        .DashStyle = cLine.DashStyle
                    }
                    lBrush = New SolidBrush(lPen.Color)
                    ' Bounding box of the two points: DP1 (100,50) and DP2 (60,80) give sideX 40,
                    ' sideY 30 and top-left (60,50); arc and circle use sideX for both sides, so
                    ' their box is square.
                    sideX = Math.Abs(DP2.X - DP1.X)
                    sideY = Math.Abs(DP2.Y - DP1.Y)
                    sideX2 = Math.Min(DP1.X, DP2.X)
                    sideY2 = Math.Min(DP1.Y, DP2.Y)
                    LineMode = cLine.Mode
                    Select Case LineMode
                        Case eLineModes.eComment
                            ' The comment text is anchored at DP1, with a 3x3 marker ellipse whose
                            ' corner is at DP1.X - BarWidth, DP1.Y - 2.
                            G.DrawString(cLine.Desc, CommentFont, lBrush, DP1)
                            G.DrawEllipse(lPen, DP1.X - cVar.BarWidth, DP1.Y - 2, 3, 3)
                        Case eLineModes.eAPF
                            G.DrawLine(lPen, DP1, DP2)

                            ' Helper lines come back with display points. ConvertLineCoords gives
                            ' them chart coordinates first, because the recursive DrawTrendLine
                            ' rebuilds display points from cX/cY via ConvertCtoD and would
                            ' otherwise overwrite them.
                            cLnAPF = cAPF.CalcPitchforks(cLine)
                            For Each ln As clsLine In cLnAPF
                                ConvertLineCoords(ln, chBorders, PriceData, chOpt)
                                DrawTrendLine(G, chBorders, chOpt, ln, PriceData)
                            Next
                        Case eLineModes.eArc
                            ' A quarter arc, 0 to 90 degrees, inside the square of side sideX.
                            G.DrawArc(lPen, sideX2, sideY2, sideX, sideX, 0, 90)
                        Case eLineModes.eBox
                            G.DrawRectangle(lPen, New Rectangle(sideX2, sideY2, sideX, sideY))
                        Case eLineModes.eCircle
                            G.DrawEllipse(lPen, New Rectangle(sideX2, sideY2, sideX, sideX))
                        Case eLineModes.eEllipse
                            G.DrawEllipse(lPen, New Rectangle(sideX2, sideY2, sideX, sideY))
                        Case eLineModes.eTargets
                            Dim Low As Integer
                            Dim High As Integer
                            lPen.DashStyle = Dot
                            ' The larger Y of the two points, lower on screen, is drawn purple and
                            ' the smaller Y green, each as a dotted line across the full chart
                            ' width.
                            If DP1.Y < DP2.Y Then
                                High = DP2.Y
                                Low = DP1.Y
                            Else
                                High = DP1.Y
                                Low = DP2.Y
                            End If
                            lPen.Color = Color.Purple
                            G.DrawLine(lPen, New Point(chBorders.LeftSide, High), New Point(chBorders.RightSide, High))
                            lPen.Color = Color.Green
                            G.DrawLine(lPen, New Point(chBorders.LeftSide, Low), New Point(chBorders.RightSide, Low))
                        Case eLineModes.eInfinite
                            ' A horizontal line at the start point's Y across the full chart
                            ' width; DP2 is not used.
                            G.DrawLine(lPen, chBorders.LeftSide, DP1.Y, chBorders.RightSide, DP1.Y)
                        Case eLineModes.eParallel, eLineModes.eFixedParallel
                            'Draw current trendline
                            Dim ParHighPercent As Double = cSettings.sGet("ParallelHighPercent", 3)
                            Dim ParLowPercent As Double = cSettings.sGet("ParallelLowPercent", 3)

                            G.DrawLine(lPen, DP1, DP2)

                            ConvertCtoD(G, chBorders, chOpt, cLine, PriceData)
                            cLine.Count = 2
                            cLine.Colours(0) = cLine.Colour
                            cLine.Colours(1) = cLine.Colour
                            cLine.Percent(0) = ParLowPercent
                            cLine.Percent(1) = ParHighPercent

                            cLnParallel = cCP.CalcParallel(cLine)
                            For Each ln As clsLine In cLnParallel
                                ConvertLineCoords(ln, chBorders, PriceData, chOpt)
                                DrawTrendLine(G, chBorders, chOpt, ln, PriceData)
                            Next

                        Case eLineModes.ePlain, eLineModes.ePeak, eLineModes.eTrough
                            G.DrawLine(lPen, DP1, DP2)
                        Case eLineModes.eVFib
                            ' One helper entry is prepared for each index 0 to TotalFibLines - 1,
                            ' taking colour and percent from the FibColour and FibPercent tables
                            ' before CalcFib runs.
                            cLine.Count = TotalFibLines
                            For i As Integer = 0 To TotalFibLines - 1
                                cLine.Colours(i) = FibColour(i)
                                cLine.Percent(i) = FibPercent(i)
                            Next
                            cVFibLines = cVFib.CalcFib(cLine)

                            For Each ln As clsLine In cVFibLines
                                ConvertLineCoords(ln, chBorders, PriceData, chOpt)
                                DrawTrendLine(G, chBorders, chOpt, ln, PriceData)
                            Next
                    End Select
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            Finally
                ' The pen and brush are disposed here whether drawing succeeded, failed or was
                ' skipped.
                If lBrush IsNot Nothing Then lBrush.Dispose()
                If lPen IsNot Nothing Then lPen.Dispose()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Fills the drawing points 0 through HighestPair from their chart date and value, the reverse
    ''' of ConvertLineCoords, and clears NeedConv.
    ''' </summary>
    Private Sub ConvertCtoD(ByRef G As Graphics,
                            ByVal chBorders As clsChartBorders,
                            ByVal chOpt As clsChartOptions,
                            ByRef CL As clsLine,
                            ByVal Pricedata As clsPriceData)
        ' Each index up to HighestPair is converted, with the X going into the line's default
        ' indexer CL(i) and the Y into DY(i).
        For i As Integer = 0 To CL.HighestPair
            CL(i) = cConv.ConvertDateToXCoord(Pricedata, CL.cX(i), cVar, chOpt, chBorders)
            CL.DY(i) = cConv.ConvertPriceToYCoord(Pricedata, CL.cY(i), cVar, chOpt, chBorders)
        Next i
        CL.NeedConv = False
    End Sub

    ''' <summary>
    ''' Turns each display point back into a date (DateAtX) and a price (PriceAtY), so a line built
    ''' in screen space survives the ConvertCtoD at the start of DrawTrendLine.
    ''' </summary>
    Private Sub ConvertLineCoords(ByRef CL As clsLine,
                                  ByVal chBorders As clsChartBorders,
                                  ByVal Pricedata As clsPriceData,
                                  ByVal chOpt As clsChartOptions)
        For i As Integer = 0 To CL.HighestPair
            CL.cX(i) = cConv.DateAtX(cVar, chBorders, Pricedata, chOpt, CL(i))
            CL.cY(i) = cConv.PriceAtY(cVar, chOpt, chBorders, CL.DY(i))
        Next i
    End Sub
End Class
