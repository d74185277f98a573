' Builds an HTML capital gains report for a date range the user picks. Each company in cCo is
' scanned, its sell transactions dated inside the range are summed into one row, and those rows
' feed running totals shown on a final line. The Progress event reports the title while the report
' is built and an empty string once it has been shown.
Option Explicit On 
Public Class clsPrintCapGains


    Public Event Progress(ProgressString As String)
    Public Sub CGReport()
        Dim cC As clsCompany
        Dim cT As clsTran
        Dim ProfitTotal As Double = 0
        Dim CostTotal As Double = 0
        Dim ValueTotal As Double = 0
        Dim Value As Double
        Dim Cost As Double
        Dim Profit As Double
        Dim TradeCount As Integer
        Dim QtySold As Integer
        Dim d1 As Date
        Dim d2 As Date

        ' If the date prompt returns False, the sub ends before any report is built or any
        ' Progress event is raised.
        If LibLorbetoWin.Globals.modGlobals.cGetDate.GetRange(d1, d2) = False Then
            Exit Sub
        End If

        Dim Title As String = "Capital Gains report between " & d1 & " and " & d2

        RaiseEvent Progress("Printing " & Title)
        Dim R As New LibLorbetoWin.clsReportAsHtml(Title)

        With R


            .AddCentered(R.H2(Title))
            .AddBR(1)
            .OpenTable("")
            .OpenRow("")
            .AddCell("Code")
            .AddCell("Qty Sold", "align=right")
            .AddCell("Value", "align=right")
            .AddCell("Cost", "align=right")
            .AddCell("Profit/Loss", "align=right")
            .CloseRow()

            ' The per-company sums are reset here so each row holds only that company's sells.
            For Each cC In cCo
                Value = 0
                Cost = 0
                Profit = 0
                TradeCount = 0
                QtySold = 0
                'note that we only count sells between these dates
                For Each cT In cC.colTrans
                    ' Both bounds are inclusive, and buys, dividends and other transaction types
                    ' inside the range add nothing.
                    If cT.TranDate >= d1 And cT.TranDate <= d2 Then
                        If cT.TranType = eTranTypes.eSell Then
                            TradeCount += 1
                            QtySold += cT.Qty
                            Value += cT.TranValue
                            Cost += cT.SoldSharesCost
                            Profit += cT.NetProfit
                        End If
                    End If
                Next

                ' A company whose in-range sells sum to a Value of zero or less gets no row and
                ' adds nothing to the totals, so the totals line equals the sum of the rows shown.
                If Value > 0 Then

                    CostTotal += Cost
                    ValueTotal += Value
                    ProfitTotal += Profit

                    .OpenRow("")
                    .AddCell(cC.Ticker)
                    .AddCell(QtySold, "align=right")
                    .AddCell(MoneyFormat(Value, "0"), "align=right")
                    .AddCell(MoneyFormat(Cost, "0"), "align=right")
                    Dim clr As Color
                    ' Zero profit counts as a gain and is shown in green.
                    If Profit >= 0 Then
                        clr = LibLorbeto.cColours.modColours.GreenInk
                    Else
                        clr = LibLorbeto.cColours.modColours.DarkRedInk
                    End If
                    .AddCell(.FontColour(MoneyFormat(Profit, "0.00"), clr), "align=right")
                    .CloseRow()
                End If
            Next

            .OpenRow("")
            .AddCell(.Bold("Totals"))
            ' This blank cell keeps the totals aligned under the five header columns, since no
            ' quantity total is kept.
            .AddCell("")
            .AddCell(.Bold(MoneyFormat(ValueTotal, "0")), "align=right")
            .AddCell(.Bold(MoneyFormat(CostTotal, "0")), "align=right")
            Dim clr2 As Color
            If ProfitTotal >= 0 Then
                clr2 = LibLorbeto.cColours.modColours.DarkGreenInk
            Else
                clr2 = LibLorbeto.cColours.modColours.DarkRedInk
            End If
            .AddCell(.FontColour(MoneyFormat(ProfitTotal, "0.00"), clr2), "align=right")
            .CloseRow()
            .CloseTable()
            .Show()
        End With
        RaiseEvent Progress("")
    End Sub

End Class
