' Marks trade signals on the price chart with numbered, filled, black-edged circles. Long entries
' get a green 1 below the bar's low, and long exits a red 2 above its high. When
' Draw3And4MarkersInstead is set and FCVar.Registered is true, short entries and exits get a blue
' 3 and a purple 4 further out. Draw sets ChartFont and CircleDiam, which DrawMarker depends on.
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours.modColours

Public Class clsDrawEntryExit
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private C1Colour As Color = DarkGreenInk
    Private C2Colour As Color = RedInk
    Private C3Colour As Color = BlueInk
    Private C4Colour As Color = PurpleInk
    Private C1Brush As New SolidBrush(C1Colour)
    Private C2Brush As New SolidBrush(C2Colour)
    Private C3Brush As New SolidBrush(C3Colour)
    Private C4Brush As New SolidBrush(C4Colour)
    Private WhiteBrush As New SolidBrush(Color.White)
    '10 Oct 2022 add support for draw3 and Draw4
    Private CircleDiam As Single
    Private FontWidth As Single
    Private ChartFont As Font
    Private FontSize As Integer = 8

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData, ByVal Draw3And4MarkersInstead As Boolean) As Boolean
        Dim EntrySignal() As Boolean
        Dim ExitSignal() As Boolean
        Dim Prices() As Double
        Dim LowPrices() As Double
        Dim LowOffset As Integer = 5
        Dim HighOffset As Integer = 25

        ' This is set on the caller's options before any check, so it stays set even on early
        ' exit.
        chOpt.isOverlay = True

        ' When not registered, the long arrays and the 5/25 offsets are used. If the flag is still
        ' set, those long signals are drawn with numerals 3 and 4.
        If FCVar.Registered Then
            If Draw3And4MarkersInstead Then
                EntrySignal = PriceData.ShortEntry
                ExitSignal = PriceData.ShortExit
                ' Larger offsets place the 3 and 4 markers further from the bar than the 1 and 2
                ' markers.
                LowOffset = 22
                HighOffset = 42
            Else
                EntrySignal = PriceData.LongEntry
                ExitSignal = PriceData.LongExit
            End If
        Else
            EntrySignal = PriceData.LongEntry
            ExitSignal = PriceData.LongExit
        End If
        Prices = PriceData.High
        LowPrices = PriceData.Low

        Try
            Draw = False
            ' Equal bounds give no vertical scale. The function logs and returns False before
            ' creating the font.
            If chOpt.FixedHigh = chOpt.FixedLow Then
                cLog.AddAction("FixedHigh and FixedLow are equal. Cannot draw overlay", System.Reflection.MethodBase.GetCurrentMethod())
                Exit Function
            End If
            ChartFont = New Font("Arial", FontSize, FontStyle.Bold)
            ' The circle diameter is the width of "0" plus 3 px, so a single digit fits inside
            ' with a 2 px inset.
            FontWidth = G.MeasureString("0", ChartFont).Width + 2
            CircleDiam = FontWidth + 1

            'Begin code
            CurrentRecord = 0
            For RecNum As Integer = chOpt.FirstRecord To chOpt.LastRecord
                ' If a bar has both an entry and an exit, only the entry is drawn, because of the
                ' ElseIf below.
                If EntrySignal(RecNum) Or ExitSignal(RecNum) Then
                    X1 = chBorders.LeftSide + cVar.PxPerDate * CurrentRecord
                    If EntrySignal(RecNum) Then
                        'Entry signal
                        LowPrice = LowPrices(RecNum)
                        Y1 = chBorders.TopOfChart + cVar.YFromTop(LowPrice, chOpt.isLogscale)
                        ' The y value is the circle's top edge, so entry markers start 5 px (or 22
                        ' px) below the low. Exit markers start 25 px (or 42 px) above the high
                        ' and hang down toward it.
                        Y1 += LowOffset
                        If Draw3And4MarkersInstead Then
                            DrawMarker(G, X1, Y1, 3, C3Brush)
                        Else
                            DrawMarker(G, X1, Y1, 1, C1Brush)
                        End If

                    ElseIf ExitSignal(RecNum) Then
                        'Exit signal
                        HighPrice = Prices(RecNum)
                        Y1 = chBorders.TopOfChart + cVar.YFromTop(HighPrice, chOpt.isLogscale)
                        Y1 -= HighOffset
                        If Draw3And4MarkersInstead Then
                            DrawMarker(G, X1, Y1, 4, C4Brush)
                        Else
                            DrawMarker(G, X1, Y1, 2, C2Brush)
                        End If
                    End If
                End If
                CurrentRecord += 1
            Next RecNum
            ' True is reached only if every record was processed without an exception.
            Draw = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        If ChartFont IsNot Nothing Then ChartFont.Dispose()
    End Function

    Private Sub DrawMarker(ByRef G As Graphics, ByVal x As Single, ByVal y As Single, Numeral As Integer, CircleBrush As SolidBrush)

        Try
            ' The x value is shifted left by the radius so the circle is centred on the bar.
            x -= CircleDiam / 2
            'purpose of this sub is to draw a numbered marker.
            G.FillEllipse(CircleBrush, x, y, CircleDiam, CircleDiam)
            G.DrawEllipse(Pens.Black, x, y, CircleDiam, CircleDiam)
            ' Numeral is converted to text for DrawString and painted in white over the fill.
            G.DrawString(Numeral, ChartFont, WhiteBrush, x + 2, y)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub


End Class
