' Draws a dash-dot horizontal line across the plot area at the CBL value of the newest record. A
' semi-transparent box holding the rounded value is placed at the right edge. Drawing only happens
' when FCVar.Registered is true; otherwise the function ends without a Return and gives the
' default False.
Imports LibLorbetoWin.Globals
Imports LibLorbeto
Imports LibLorbetoControls
Imports LibLorbeto.cColours
Imports LibLorbeto.cColours.modColours

Public Class clsDrawCountbackLines
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private CPen As New Pen(DarkGreenInk)
    Private F As New Font("Arial", 7, FontStyle.Regular)
    ''' <summary>
    ''' The background colour at alpha 180 of 255, so the line behind the label stays partly
    ''' visible.
    ''' </summary>
    Private TransBrush As New SolidBrush(Color.FromArgb(180, BackgroundColour))
    Private B As Brush = New SolidBrush(ForegroundColour)

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData) As Boolean

        If FCVar.Registered Then
            Dim V As Double

            ' Reads AbsoluteLastRecord, not chOpt.LastRecord, so the level does not follow the
            ' visible range.
            V = PriceData.CBL(PriceData.AbsoluteLastRecord)

            X1 = chBorders.MinX + chBorders.LeftBorder
            X2 = chBorders.MaxX - chBorders.RightBorder
            CPen.DashStyle = DashDot
            Y1 = chBorders.TopOfChart + cVar.YFromTop(V, chOpt.isLogscale)
            Y2 = Y1

            ' A value outside the vertical scale draws nothing, but the function still returns
            ' True.
            If Y1 > chBorders.MinY And Y1 < chBorders.MaxY Then
                G.DrawLine(CPen, X1, Y1, X2, Y2)

                Dim S As String
                Dim Size As SizeF

                S = "CBL  (" & MyRound(V) & ")"
                Size = G.MeasureString(S, F)
                ' The box is the text width plus 10 and ends at RightSide, and the text starts 5
                ' px inside it. For example, 60 px of text gives a box from RightSide-70 with the
                ' text at RightSide-65.
                G.FillRectangle(TransBrush, New Rectangle(chBorders.RightSide - (Size.Width + 10), Y1 + 1, Size.Width + 10, Size.Height + 4))
                G.DrawString(S, F, B, chBorders.RightSide - (Size.Width + 5), Y1 + 2)
            End If
            Return True
        End If
    End Function

End Class
