' Draws the right-hand price scale. After checking that the chart has height and a price range, it
' draws the top and bottom border lines and chooses a pixel gap between labels so they do not
' crowd. It picks a price step from the chart range, then walks up from the chart low, labelling
' prices snapped to that step with a grid line or tick. It can box the latest close at its level
' and always writes the ticker under the scale. The pen, font and brush are fields shared with the
' two helpers for one Draw.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports FCharts2.FCSubs
Imports FCharts2.modLinesColours
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsDrawPriceAxis
    Inherits clsCommon

    'PRIVATE VARIABLES
    Private cVar As clsChartVariables
    ''' <summary>
    ''' LinePen, LabelFont and LabelBrush are created at the start of each Draw and disposed at its
    ''' end, so DrawPriceLine and DrawPriceLabel are only usable from within Draw.
    ''' </summary>
    Private LinePen As Pen
    Private LabelFont As Font
    Private FontSize As Integer = 7
    Private LabelBrush As SolidBrush

    'CONSTRUCTOR
    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Sub Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, _
                    PriceData As clsPriceData, DrawLatestClose As Boolean)
        Dim Price As Double
        Dim LineYPosition As Double
        Dim LabelYPosition As Double
        Dim YInc As Double

        'Test to see if chart is big enough to draw on...if not, then no need to calculate anything
        If chBorders.TotalYPx <= 0 Then
            cLog.AddAction("Not drawing - Chart size <= 0", System.Reflection.MethodBase.GetCurrentMethod())
            Exit Sub
        End If

        'Test to see if chart has a range, if not, then we're screwed as we'll get a div by zero
        If cVar.ChartRange = 0 Then
            cLog.AddAction("Not drawing - Chartrange = 0", System.Reflection.MethodBase.GetCurrentMethod())
            Exit Sub
        End If

        Dim GridLines As Boolean = chOpt.GridLines

        'Setup pens and fonts to use
        LinePen = New Pen(GridLinesColour)
        LabelFont = New Font("Arial", FontSize)


        LabelBrush = New SolidBrush(SystemColors.WindowText)
        G.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        LinePen.DashStyle = DashStyle.Solid

        'Draw the (possibly invisible) bars at top and bottom of chart area
        DrawPriceLine(G, chBorders.BotOfChart, GridLinesColour, chBorders)
        DrawPriceLine(G, chBorders.TopOfChart, GridLinesColour, chBorders)


        Dim ScaleRange As Double

        Dim TestFontSize As Double

        Dim NumberLines As Integer = 20

        ' TestFontSize is the pixel gap between lines. A 150 px chart gives 7.5 px with 20 lines,
        ' under the 9.1 px minimum (1.3 x 7), so it drops to 10 lines at 15 px. An 80 px chart
        ' goes 20, then 10, then 8 lines at 10 px. If the count reaches 0, the loop stops with the
        ' gap from 2 lines.
        TestFontSize = chBorders.TotalYPx / NumberLines

        'shrink down no of gridlines until there is a minimum 1.3 times the size of the font between them
        If TestFontSize <= FontSize * 1.3 Then
            NumberLines = 10
            TestFontSize = chBorders.TotalYPx / NumberLines
        End If
        Do While TestFontSize <= FontSize * 1.3
            NumberLines -= 2
            If NumberLines <= 0 Then Exit Do
            TestFontSize = chBorders.TotalYPx / NumberLines
        Loop

        Dim OldPrice As Double
        ' The 0 to 100 scale set by the RSI chart skips this, leaving ScaleRange at 0 so labels
        ' are not snapped. Otherwise the step grows with the range; a range of 3 gives 0.25.
        If Not (chOpt.FixedHigh = 100 And chOpt.FixedLow = 0) Then
            Select Case cVar.ChartRange
                Case Is < 0.03
                    ScaleRange = 0.002
                Case Is < 0.05
                    ScaleRange = 0.004
                Case Is < 0.1
                    ScaleRange = 0.0075
                Case Is < 0.2
                    ScaleRange = 0.02
                Case Is < 0.3
                    ScaleRange = 0.03
                Case Is < 0.5
                    ScaleRange = 0.04
                Case Is < 1
                    ScaleRange = 0.05
                Case Is < 2
                    ScaleRange = 0.1
                Case Is < 5
                    ScaleRange = 0.25
                Case Is < 10
                    ScaleRange = 0.5
                Case Is < 25
                    ScaleRange = 1
                Case Is < 50
                    ScaleRange = 2.5
                Case Is < 500
                    ScaleRange = 20
                Case Else
                    ScaleRange = 50
            End Select
        End If

        LinePen.DashStyle = DashStyle.Dash
        For YInc = 0 To chBorders.TotalYPx Step TestFontSize
            OldPrice = Price
            ' Each label is the chart low plus the pixel offset converted back to price, then
            ' snapped down to a multiple of ScaleRange, so 12.37 with step 0.25 becomes 12.25. A
            ' label that repeats the previous one is moved one step lower, and prices below
            ' ChartLow are not drawn.
            Price = Math.Round(cVar.ChartLow + YInc / cVar.PxPerDollar, 4)
            If ScaleRange <> 0 Then Price -= Price Mod ScaleRange
            If Price = OldPrice Then
                Price -= ScaleRange
                OldPrice = Price
            End If

            If Price >= cVar.ChartLow Then
                LineYPosition = chBorders.TopOfChart + cVar.YFromTop(Price, chOpt.isLogscale)
                ' The label sits FontSize pixels above its line; without grid lines, only a 10 px
                ' tick at the right edge marks the level.
                LabelYPosition = LineYPosition - FontSize

                Call DrawPriceLabel(G, LabelYPosition, Price, chBorders)
                If GridLines Then
                    Call DrawPriceLine(G, LineYPosition, GridLinesColour, chBorders)
                Else
                    G.DrawLine(LinePen, CInt(chBorders.RightSide), CSng(LineYPosition), CInt(chBorders.RightSide - 10), CSng(LineYPosition))
                End If
            End If

        Next

        If DrawLatestClose Then
            Dim Close As Double = MyRound(PriceData.Close(chOpt.LastRecord))


            Dim strMeasureCloseLabel As SizeF = G.MeasureString(Format(Close, ""), LabelFont)


            ' Centres the close box on the close price.
            LabelYPosition = chBorders.TopOfChart + cVar.YFromTop(Close, chOpt.isLogscale)
            LabelYPosition -= strMeasureCloseLabel.Height / 2


            Using BorderPen As New Pen(Color.Gray, 2)
                G.DrawRectangle(BorderPen, New Rectangle(chBorders.RightSide + 2, LabelYPosition, strMeasureCloseLabel.Width + 12, strMeasureCloseLabel.Height + 4))
            End Using
            G.FillRectangle(Brushes.WhiteSmoke, New Rectangle(chBorders.RightSide + 3, LabelYPosition + 1, strMeasureCloseLabel.Width + 10, strMeasureCloseLabel.Height + 2))
            G.DrawString(CStr(Close), LabelFont, Brushes.Blue, chBorders.RightSide + 9, LabelYPosition + 2)
        End If

        'Draw Ticker at Bottom Right - above and below the gridline at the bottom
        G.DrawString(PriceData.Ticker, LabelFont, Brushes.Blue, chBorders.RightSide + 9, chBorders.BotOfChart + 4)


        ' The early exits above return before these objects exist, so they are disposed here only
        ' at the end of a completed draw.
        LinePen.Dispose()
        LabelFont.Dispose()
        LabelBrush.Dispose()
    End Sub


    ''' <summary>
    ''' The line takes its colour and dash style from the shared LinePen set up in Draw, not from
    ''' LineColour. A drawing error is logged and the axis carries on.
    ''' </summary>
    Private Sub DrawPriceLine(ByRef G As Graphics, ByVal LinePosition As Double, ByVal LineColour As Color, ByRef chBorders As clsChartBorders)
        Try
            G.DrawLine(LinePen, CInt(chBorders.LeftSide), CSng(LinePosition), CInt(chBorders.RightSide), CSng(LinePosition))
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub DrawPriceLabel(ByRef G As Graphics, ByVal LabelPosition As Double, _
                                ByVal LineValue As Double, ByRef chBorders As clsChartBorders)

        G.DrawString(MyRound(LineValue), LabelFont, LabelBrush, chBorders.RightSide + 10, CSng(LabelPosition))
    End Sub


End Class
