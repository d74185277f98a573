' Draws the date axis under the chart: a bottom and a right border line, then ticks or dashed grid
' lines with date labels. Draw picks the label format from frequency and span. It sets DateFormat,
' DateOffset, the font, pen and brush, then walks the visible records and hands candidates to
' DrawDate. DrawDate spaces the labels using Static memory of the last label position. The pen,
' font and brush are created at the start of each Draw and disposed at its end, so DrawDate is
' only usable inside Draw.
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours.modColours
Imports LibLorbetoControls

Public Class clsDrawDateAxis
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private LinePen As Pen
    Private LabelFont As Font
    Private FontSize As Integer = 7
    Private LabelBrush As SolidBrush
    Private DateOffset As Single
    Private DateFormat As String

    Public Sub New(VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Sub Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As clsPriceData)
        Dim RecNum As Integer
        Dim DateOfTrade As Date
        Dim PrevMonth As Integer
        Dim PrevYear As Integer
        Dim ShowGrid As Boolean = chOpt.GridLines

        LinePen = New Pen(GridLinesColour)
        LabelFont = New Font("Arial", FontSize)
        LabelBrush = New SolidBrush(SystemColors.WindowText)
        G.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

        ' Daily data up to six months shows the day; longer daily spans and monthly data show
        ' month-year. Weekly data uses a full date, yearly data the year. Any other frequency
        ' shows hours and minutes.
        Select Case PriceData.Frequency
            Case eFrequency.pDAY
                If PriceData.Span <= eSpan.SixMonths Then
                    DateFormat = "dd-MMM-yy"
                Else
                    DateFormat = "MMM-yy"
                End If
            Case eFrequency.pWEEK
                DateFormat = "dd-MMM-yy"
            Case eFrequency.pMONTH
                DateFormat = "MMM-yy"
            Case eFrequency.pYEAR
                DateFormat = "yyyy"
            Case Else
                DateFormat = "HH:mm"
        End Select

        ' Half the measured width of the format pattern itself, such as "MMM-yy", stands in for
        ' half a label's width. It is used both to centre labels on ticks and to space them.
        DateOffset = G.MeasureString(DateFormat, LabelFont).Width / 2

        LinePen.DashStyle = Drawing2D.DashStyle.Solid

        ' Border lines are drawn only when there are records. The tick loop runs either way.
        If chOpt.NumberRecords > 0 Then
            G.DrawLine(LinePen, chBorders.LeftSide, chBorders.BotOfChart, chBorders.RightSide, chBorders.BotOfChart)
            G.DrawLine(LinePen, chBorders.RightSide, chBorders.TopOfChart, chBorders.RightSide, chBorders.BotOfChart)
        End If

        LinePen.DashStyle = Drawing2D.DashStyle.Dash
        Try
            ' CurrentRecord counts from 0 at FirstRecord. DrawDate turns it into an x offset of
            ' PxPerDate times CurrentRecord.
            CurrentRecord = 0
            For RecNum = chOpt.FirstRecord To chOpt.LastRecord
                DateOfTrade = PriceData.DateOfTrade(RecNum)
                ' Intraday data and spans up to six months offer every record to DrawDate, which
                ' filters them. Longer spans offer only the first record of each new month.
                If PriceData.Intraday Or PriceData.Span <= eSpan.SixMonths Then
                    DrawDate(G, chBorders, PriceData.Frequency, PriceData.Span, DateOfTrade, ShowGrid)
                    PrevMonth = DateOfTrade.Month
                    PrevYear = DateOfTrade.Year
                Else
                    ' PrevMonth starts at 0, which no month equals, so the first visible record
                    ' always qualifies.
                    If DateOfTrade.Month <> PrevMonth Or DateOfTrade.Year <> PrevYear Then
                        DrawDate(G, chBorders, PriceData.Frequency, PriceData.Span, DateOfTrade, ShowGrid)
                        PrevMonth = DateOfTrade.Month
                        PrevYear = DateOfTrade.Year
                    End If
                End If

                CurrentRecord += 1
            Next RecNum
        Catch e As Exception
            'Just exits the Sub
        End Try
        LinePen.Dispose()
        LabelFont.Dispose()
        LabelBrush.Dispose()
    End Sub


    Private Sub DrawDate(ByRef G As Graphics, ByRef chBorders As clsChartBorders, Frequency As eFrequency, Span As eSpan, DateOfTrade As Date, ShowGrid As Boolean)
        ' These keep their values between calls, so spacing is measured against the last label
        ' drawn, even one from an earlier Draw.
        Static PrevPosition As Single
        Static PrevRecord As Integer
        Dim ShowLabel As Boolean
        Dim DateString As String
        Dim DatePos As Single
        Dim XStart As Single

        ' CurrentRecord restarting lower means a new pass, so the spacing memory is cleared.
        If PrevRecord > CurrentRecord Then
            PrevPosition = 0
        End If
        PrevRecord = CurrentRecord

        DateString = ""
        DatePos = cVar.PxPerDate * CurrentRecord
        Try
            ' A label is skipped when its centre is closer than 2 × DateOffset + 50 px to the
            ' previous label. With DateOffset 20 and PrevPosition 100, the next label needs
            ' DatePos of at least 190. DatePos 0 is never skipped.
            If (DatePos <> 0 And (DatePos - DateOffset < PrevPosition + DateOffset + 50)) Then
                'It would be too crowded
            Else
                Select Case Frequency
                    Case eFrequency.pDAY
                        'Daily charts 6 months and below show days of the week
                        If Span <= eSpan.SixMonths Then
                            ' On short daily spans only Fridays are labelled.
                            If DateOfTrade.DayOfWeek = DayOfWeek.Friday Then
                                ShowLabel = True
                            End If
                        Else
                            ' Sunday through Thursday pass this test. Since long spans only pass
                            ' month starts, a month whose first record falls on Friday or Saturday
                            ' gets no label.
                            If DateOfTrade.DayOfWeek <= DayOfWeek.Thursday Then
                                ShowLabel = True
                            End If
                        End If
                    Case eFrequency.pWEEK, eFrequency.pMONTH, eFrequency.pYEAR
                        ShowLabel = True
                    Case Else
                        ShowLabel = True
                End Select

                If ShowLabel Then
                    DateString = Format(DateOfTrade, DateFormat)
                    ' The label is centred on the tick, 4 px below the chart bottom.
                    G.DrawString(DateString, LabelFont, LabelBrush, chBorders.LeftSide + (DatePos - DateOffset), chBorders.BotOfChart + 4)
                    ' PrevPosition moves only when a label is drawn, so skipped records do not
                    ' shift the spacing.
                    PrevPosition = DatePos
                    XStart = chBorders.LeftSide + DatePos
                    ' With grid lines on, a dashed line runs from just above the axis to the chart
                    ' top; otherwise a 6 px tick straddles the axis.
                    If ShowGrid Then
                        G.DrawLine(LinePen, XStart, chBorders.BotOfChart - 3, XStart, chBorders.TopOfChart)
                    Else
                        G.DrawLine(LinePen, XStart, chBorders.BotOfChart - 3, XStart, chBorders.BotOfChart + 3)
                    End If
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
