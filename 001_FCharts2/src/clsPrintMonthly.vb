' Builds an HTML report of realised sales, one row per calendar month in a user-chosen range, plus
' a grand total. For each month it sums TranValue, SoldSharesCost and NetProfit over every sell
' transaction of every company in cCo. Months with no positive sale value are left out of both the
' table and the totals. Profit cells are green when zero or above and red below zero.
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsPrintMonthly

    Public Event Progress(ByVal ProgressString As String)

    Public Sub MonthlyReport()
        Dim co As clsCompany
        Dim Tran As clsTran
        Dim c As Color
        Dim dblThisCost As Double
        Dim dblThisValue As Double
        Dim dblThisProfit As Double
        Dim dblCostTotal As Double
        Dim dblValueTotal As Double
        Dim dblProfitTotal As Double
        Dim dblGrandCost As Double
        Dim dblGrandValue As Double
        Dim dblGrandProfit As Double
        Dim datStart As Date
        Dim datEnd As Date
        Dim datOfMonth As Date
        Dim datEndOfMonth As Date
        Dim strTitle As String
        Dim rptReport As LibLorbetoWin.clsReportAsHtml
        Dim i As Integer
        Dim months As Integer

        ' GetRange fills datStart and datEnd by reference; if it returns False, no report is
        ' produced.
        If cGetDate.GetRange(datStart, datEnd) Then
            ' The range is counted in calendar months, inclusive. Example: a start in January and
            ' an end in March give a DateDiff of 2, so 3 months.
            months = (DateDiff(DateInterval.Month, datStart, datEnd)) + 1

            strTitle = "Monthly Capital Gains report between " & Format(datStart, "MMMM-yy") & " and " & Format(datEnd, "MMMM-yy")
            RaiseEvent Progress("Printing " & strTitle)
            rptReport = New LibLorbetoWin.clsReportAsHtml(strTitle)
            rptReport.AddCentered(rptReport.H2(strTitle))
            rptReport.AddBR()

            rptReport.OpenTable("")
            rptReport.OpenRow()
            rptReport.AddCell("Date")
            rptReport.AddCell("Sold For", "align=right")
            rptReport.AddCell("Cost", "align=right")
            rptReport.AddCell("Profit/Loss", "align=right")
            rptReport.CloseRow()

            For i = 0 To months - 1
                datOfMonth = datStart.AddMonths(i)
                ' Each month is normalised to its first day. A whole month is therefore covered,
                ' including sales earlier in the first month than datStart.
                datOfMonth = DateSerial(datOfMonth.Year, datOfMonth.Month, 1)
                datEndOfMonth = datOfMonth.AddMonths(1)
                ' Adding one month and subtracting one day gives that month's last day. Example:
                ' the first of a 30-day month gives day 30.
                datEndOfMonth = datEndOfMonth.AddDays(-1)
                dblCostTotal = 0
                dblValueTotal = 0
                dblProfitTotal = 0
                For Each co In cCo
                    dblThisCost = 0
                    dblThisValue = 0
                    dblThisProfit = 0
                    For Each Tran In co.colTrans
                        If Tran.TranDate >= datOfMonth And Tran.TranDate <= datEndOfMonth Then
                            ' Only sells contribute; buys and dividends are ignored.
                            If Tran.TranType = eTranTypes.eSell Then
                                dblThisValue += Tran.TranValue
                                dblThisCost += Tran.SoldSharesCost
                                dblThisProfit += Tran.NetProfit
                            End If
                        End If
                    Next 'Tran
                    ' A company's figures join the month total only if its summed sale value is
                    ' positive.
                    If dblThisValue > 0 Then
                        dblCostTotal += dblThisCost
                        dblValueTotal += dblThisValue
                        dblProfitTotal += dblThisProfit
                    End If
                Next 'company
                ' Grand totals are accumulated only from the months that print a row.
                If dblValueTotal > 0 Then
                    rptReport.OpenRow()
                    rptReport.AddCell(datOfMonth)
                    rptReport.AddCell(rptReport.Bold(MoneyFormat(dblValueTotal, "0")), "align=right")
                    rptReport.AddCell(rptReport.Bold(MoneyFormat(dblCostTotal, "0")), "align=right")
                    ' A profit of exactly zero is shown in green.
                    If dblProfitTotal >= 0 Then
                        c = cColours.DarkGreenInk
                    Else
                        c = cColours.DarkRedInk
                    End If
                    rptReport.AddCell(rptReport.FontColour(MoneyFormat(dblProfitTotal, "0.00"), c), "align=right")
                    rptReport.CloseRow()

                    dblGrandCost += dblCostTotal
                    dblGrandValue += dblValueTotal
                    dblGrandProfit += dblProfitTotal
                End If
            Next i

            rptReport.OpenRow()
            rptReport.AddCell(rptReport.Bold("Grand Total"))
            rptReport.AddCell(rptReport.Bold(MoneyFormat(dblGrandValue, "0")), "align=right")
            rptReport.AddCell(rptReport.Bold(MoneyFormat(dblGrandCost, "0")), "align=right")
            If dblGrandProfit >= 0 Then
                c = cColours.DarkGreenInk
            Else
                c = cColours.DarkRedInk
            End If
            rptReport.AddCell(rptReport.FontColour(MoneyFormat(dblGrandProfit, "0.00"), c), "align=right")
            rptReport.CloseRow()

            rptReport.CloseTable()
            rptReport.Show()
            RaiseEvent Progress("")
        End If
    End Sub

End Class
