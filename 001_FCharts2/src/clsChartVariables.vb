' Turns the record range, fixed high and low and option flags from clsChartOptions, together with
' the plot size from clsChartBorders, into the drawing scale: price limits and range, pixels per
' price unit and per record, bar width, and the log-scale equivalents. Recalc reads TotalXPx and
' TotalYPx, so clsChartBorders.Recalc must run first. YFromTop depends on the fields Recalc sets.
' RoundLowHigh is called only from Recalc and snaps the limits to a step chosen from the range.
Option Strict On
Option Explicit On

Public Class clsChartVariables

    Friend ChartHigh As Double
    Friend ChartLow As Double
    Friend ChartRange As Double
    Friend NumberBars As Integer
    Friend PxPerDate As Single
    Friend PxPerDollar As Single
    Friend LogChartHigh As Double
    Friend LogChartLow As Double
    Friend LogChartRange As Double
    Friend LogPxPerDollar As Double

    Dim BarOffset1 As Single, BarOffset2 As Single, BarOffset3 As Single, BarOffset4 As Single, BarOffset5 As Single, BarOffset6 As Single
    Public RoundedStep As Single
    Friend LowestLow As Double
    Friend HighestHigh As Double
    Friend BarWidth As Single
    Friend HalfBarWidth As Single

    Public Sub New()
    End Sub

    Public Function Recalc(ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByRef G As Drawing.Graphics) As Boolean
        'Optimal Setting for Barwidth

        HighestHigh = chOpt.FixedHigh
        LowestLow = chOpt.FixedLow

        ' Inclusive count: records 10 to 59 give 50 bars, and equal indexes give 1.
        If chOpt.LastRecord = chOpt.FirstRecord And chOpt.FirstRecord <> 0 Then NumberBars = 1 Else NumberBars = chOpt.LastRecord - chOpt.FirstRecord + 1

        ChartLow = LowestLow : ChartHigh = HighestHigh

        ' Makes the limits symmetric about zero. For example, a high of 3 and a low of -1 become 3
        ' and -3.
        If chOpt.ZeroCentre Then
            If Math.Abs(ChartHigh) > Math.Abs(ChartLow) Then
                ChartLow = -(Math.Abs(ChartHigh))
            ElseIf (Math.Abs(ChartLow) > Math.Abs(ChartHigh)) Then
                ChartHigh = Math.Abs(ChartLow)
            End If
        Else
            If chOpt.ProtectHiLo = False Then
                ' Widens the limits, for example a low of 100 and a high of 200 become 98 and 202.
                If chOpt.OnePercentMargins Then
                    ChartLow *= 0.98
                    ChartHigh *= 1.01
                End If
            End If
        End If
        ChartRange = ChartHigh - ChartLow

        ' RoundLowHigh chooses its step from ChartRange, so the range is computed before the call
        ' and again after it.
        If chOpt.ProtectHiLo = False Then
            RoundLowHigh()
            ChartRange = ChartHigh - ChartLow
        End If

        ' Applied after rounding, so a zero base overrides the rounded low.
        If chOpt.ZeroBase Then
            ChartLow = 0 : ChartRange = ChartHigh
        End If

        ' A zero range returns False before any per-pixel value is updated, so earlier scale
        ' values stay in place.
        If ChartRange = 0 Then Return False

        ' Example: 270 px of height over a range of 90 gives 3 px per price unit.
        PxPerDollar = CSng(chBorders.TotalYPx / ChartRange)
        If NumberBars > 0 Then
            PxPerDate = CSng(chBorders.TotalXPx / NumberBars)
        Else

            PxPerDate = chBorders.TotalXPx
        End If

        'NOTE BarOffset controlled by size of graph, so as not to jam together. # bars in chart display controlled by firstrecord/lastrecord

        Dim BarOffset As Integer
        ' Fewer than 30 bars are spaced as if there were 30. For example, 340 px with 10 bars
        ' gives CInt(11.33)=11, then BarWidth 11/1.4 ≈ 7.86 and HalfBarWidth ≈ 3.93.
        If NumberBars < 30 Then BarOffset = CInt(chBorders.TotalXPx / 30) Else BarOffset = CInt(chBorders.TotalXPx / NumberBars)

        BarOffset1 = CSng(BarOffset)
        BarOffset2 = CSng(BarOffset / 1.4)
        BarOffset3 = CSng(BarOffset / 1.8)
        BarOffset4 = CSng(BarOffset / 2.5)
        BarOffset5 = CSng(BarOffset / 4)
        BarOffset6 = CSng(BarOffset / 5)

        BarWidth = BarOffset2

        ' The cap is applied second, so 12 px wins even when twice the line thickness is larger.
        If BarWidth < chOpt.LineThickness * 2 Then BarWidth = chOpt.LineThickness * 2
        If BarWidth > 12 Then BarWidth = 12
        HalfBarWidth = BarWidth / 2

        Recalc = True

        ' Any exception from the log values is discarded, and Recalc still returns True with the
        ' log fields as they last stood.
        Try

            LogChartHigh = LogOrNot(ChartHigh, True)
            LogChartLow = LogOrNot(ChartLow, True)
            LogChartRange = LogChartHigh - LogChartLow

            ' A zero log range falls back to the full plot height as the scale.
            If LogChartRange = 0 Then LogPxPerDollar = chBorders.TotalYPx Else LogPxPerDollar = chBorders.TotalYPx / LogChartRange
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Pixels from the top of the chart down to Price. On the log scale the distance follows the
    ''' price's log as clsLogScale gives it, otherwise the price itself.
    ''' </summary>
    Friend Function YFromTop(ByVal Price As Double, ByVal LogScale As Boolean) As Double
        If LogScale Then Return (LogChartHigh - LogOrNot(Price, True)) * LogPxPerDollar
        ' Example: ChartLow 100, ChartRange 90 and 3 px per unit put a price of 160 at (90-60)*3 =
        ' 90 px below the top.
        Return (ChartRange - (Price - ChartLow)) * PxPerDollar
    End Function

    Private Sub RoundLowHigh()
        Dim HighMod As Single, LowMod As Single
        Dim DecPlaces As Integer
        Dim Step0 As Single

        Dim Rng = ChartRange
        ' The step and the number of decimals grow with the range. For example, a range of 40 uses
        ' a step of 1 and whole numbers.
        If Rng <= 0.05 Then
            Step0 = 0.0005
            DecPlaces = 4
        ElseIf Rng <= 0.1 Then
            Step0 = 0.005
            DecPlaces = 3
        ElseIf Rng <= 0.5 Then
            Step0 = 0.01
            DecPlaces = 2
        ElseIf Rng <= 1 Then
            Step0 = 0.05
            DecPlaces = 2
        ElseIf Rng <= 5 Then
            Step0 = 0.1
            DecPlaces = 2
        ElseIf Rng <= 25 Then
            Step0 = 0.5
            DecPlaces = 2
        Else
            Step0 = 1
            DecPlaces = 0
        End If

        ' The high moves up by a full step only when its remainder exceeds half a step. With step
        ' 1, a high of 202.3 keeps its value and then Math.Ceiling gives 203.
        HighMod = CSng(ChartHigh Mod Step0)
        If HighMod > Step0 / 2 Then HighMod = Step0 Else HighMod = 0
        ChartHigh += HighMod
        If DecPlaces = 0 Then ChartHigh = Math.Ceiling(ChartHigh) Else ChartHigh = Math.Round(ChartHigh, DecPlaces)


        Dim RawLow As Double = ChartLow
        LowMod = CSng(ChartLow Mod Step0)
        ' The low moves down by one step only when its remainder exceeds half a step. Otherwise it
        ' is just rounded, though a whole-number low never ends above its starting value.
        If LowMod > Step0 / 2 Then LowMod = Step0 Else LowMod = 0
        ChartLow -= LowMod
        ChartLow = Math.Round(ChartLow, DecPlaces)
        ' With step 1, a low of 97.5 has remainder 0.5, which is not above half a step, so it is
        ' only rounded. Math.Round gives the even 98, which is above 97.5, so the floor 97 is
        ' used.
        If DecPlaces = 0 AndAlso ChartLow > RawLow Then ChartLow = Math.Floor(RawLow)

    End Sub

End Class
