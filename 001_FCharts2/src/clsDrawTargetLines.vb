' Draws horizontal price reference lines (stop loss, target buy, paid, breakeven and target sell)
' for the company whose code matches the price data's ticker. Draw looks the company up and calls
' DrawLine with a fixed colour and label for each line whose chart setting is on and whose company
' value is nonzero. DrawLine places the line at the value's Y position. When the value is outside
' ChartHigh/ChartLow, it draws a coloured banner at the top or bottom edge that names the line and
' its value. Lines are drawn in the order listed, so later labels paint over earlier ones where
' they overlap.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals

Public Class clsDrawTargetLines
    Inherits clsCommon
    Private cVar As clsChartVariables
    ''' <summary>
    ''' A label font and a background brush at alpha 180 of 255, created once per instance and used
    ''' by every DrawLine call.
    ''' </summary>
    Private F As New Font("Arial", 7, FontStyle.Regular)
    Private TransBrush As New SolidBrush(Color.FromArgb(180, BackgroundColour))

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New()
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics,
                         ByVal ChartSettings As clsChartSettings,
                         ByRef chBorders As clsChartBorders,
                         ByRef chOpt As clsChartOptions,
                         ByVal cOverlays As clsOverlays,
                         ByVal PriceData As clsPriceData) As Boolean
        ' An unknown ticker is logged and makes Draw return False; when not Registered, nothing is
        ' drawn and the function's default False is returned.
        Dim cCo As clsCompany = FCVar.cCo.CompanyByCode(PriceData.Ticker)
        Dim Description As String

        If cCo Is Nothing Then
            cLog.AddAction("Company is nothing (" & PriceData.Ticker & _
                     ") in DrawPaidSellLines", System.Reflection.MethodBase.GetCurrentMethod)
            Draw = False
        ElseIf Registered Then
            If ChartSettings.ShowStopLossLine Then
                If Not cCo.StopLoss = 0 Then
                    DrawLine(G, cCo.StopLoss, RedInk, ChartSettings, chOpt, chBorders, "Stoploss")
                End If
            End If

            'Show target buy
            If ChartSettings.ShowTargetBuyLine Then
                If cCo.TargetBuy <> 0 Then
                    Description = "Target Buy"
                    DrawLine(G, cCo.TargetBuy, PurpleInk, ChartSettings, chOpt, chBorders, Description)
                End If
            End If

            If ChartSettings.ShowPaidLine Then
                If Not cCo.Paid = 0 Then
                    Description = "Paid"
                    DrawLine(G, cCo.Paid, BlueInk, ChartSettings, chOpt, chBorders, Description)
                End If
            End If

            'Show breakeven
            If ChartSettings.ShowBreakevenLine Then
                If cCo.BreakEven <> 0 Then
                    Description = "Breakeven"
                    DrawLine(G, cCo.BreakEven, BrownInk, ChartSettings, chOpt, chBorders, Description)
                End If
            End If

            'Show target
            If ChartSettings.ShowTargetSellLine Then
                If Not cCo.TargetSell = 0 Then
                    Description = "Target Sell"
                    ' A nonzero gap percent is appended to the label, e.g. a gap of 5 gives
                    ' "Target Sell (5%)".
                    If cCo.TargetSellGapPercent <> 0 Then
                        Description = Description & " (" & cCo.TargetSellGapPercent & "%)"
                    End If
                    DrawLine(G, cCo.TargetSell, DarkGreenInk, ChartSettings, chOpt, chBorders, Description)
                End If
            End If
            Draw = True
        End If
    End Function

    Private Sub DrawLine(ByRef G As Graphics,
                         ByVal LineValue As Double,
                         ByVal LineColour As Color,
                         ByVal ChartSettings As clsChartSettings,
                         ByRef chOpt As clsChartOptions,
                         ByVal chBorders As clsChartBorders,
                         ByVal LineDesc As String)
        ' The pen and brush take this line's colour and are disposed at the end of each call,
        ' including when LineValue is 0 and nothing is drawn.
        Dim BlackPen As New Pen(LineColour) With {
            .DashStyle = Drawing2D.DashStyle.Dash
        }
        Dim SolidBrush1 As New SolidBrush(LineColour)

        If Not LineValue = 0 Then
            X1 = chBorders.LeftSide
            X2 = chBorders.RightSide
            ' Off the top: a 13 px strip TotalXPx wide is filled from TopOfChart+2 to
            ' TopOfChart+15 and white text gives the line name and value, so the level is still
            ' reported when it cannot be plotted.
            If LineValue > cVar.ChartHigh Then
                Y1 = chBorders.TopOfChart + 15
                Y2 = Y1
                G.FillRectangle(SolidBrush1, X1, Y1 - 13, chBorders.TotalXPx, 13)
                G.DrawString(LineDesc & " line off top of chart (" & MyRound(LineValue) & ")", F, Brushes.White, chBorders.LeftSide, Y1 - 13)
            ElseIf LineValue < cVar.ChartLow Then
                ' Off the bottom: the same strip occupies the 13 px directly above BotOfChart.
                Y1 = chBorders.BotOfChart
                Y2 = Y1
                G.FillRectangle(SolidBrush1, X1, Y1 - 13, chBorders.TotalXPx, 13)
                G.DrawString(LineDesc & " line off bottom of chart (" & MyRound(LineValue) & ")", F, Brushes.White, chBorders.LeftSide, Y1 - 13)
            Else
                ' Larger prices give smaller Y. Example: ChartLow 10, ChartRange 5, PxPerDollar
                ' 40, value 12 gives Y = TopOfChart + 3 * 40 = TopOfChart + 120.
                Y1 = chBorders.TopOfChart + cVar.YFromTop(LineValue, chOpt.isLogscale)
                Y2 = Y1
                G.DrawLine(BlackPen, X1, Y1, X2, Y2)

                Dim LineStr = LineDesc & ": " & MyRound(LineValue)
                ' The label box is centred vertically on the line, starts 1 px inside LeftSide and
                ' is 10 px wider than the text; the text starts at LeftSide+5, so it sits inside
                ' the translucent box.
                Dim textSize = G.MeasureString(LineStr, F)
                G.FillRectangle(TransBrush, New Rectangle(chBorders.LeftSide + 1, _
                       Y1 - textSize.Height / 2, textSize.Width + 10, textSize.Height))
                G.DrawString(LineStr, F, SolidBrush1, chBorders.LeftSide + 5, Y1 - textSize.Height / 2)
            End If
        End If
        BlackPen.Dispose()
        SolidBrush1.Dispose()
    End Sub

End Class
