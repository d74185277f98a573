' Produces an HTML profit-and-loss table for transactions dated within a user-chosen range,
' grouped by company in cCo order. Each buy, sell or dividend row fills different columns of an
' eight-column table: Code, Tran Date, Bought, Paid, Sold, Received, Profit/Loss and Holding.
' Per-company subtotals, printed only when a company has more than one transaction in range, draw
' on the sell and dividend figures only. The grand totals accumulate the same figures across all
' companies and appear in the last row.
Imports LibLorbetoWin.Globals

Public Class clsPrintPL
    Public Event Progress(ByVal ProgressString As String)


    Public Sub PLReport()
        Dim co As clsCompany
        Dim Tran As clsTran
        Dim lngTransCount As Integer
        Dim dblThisCost As Double
        Dim dblThisLongCost As Double
        Dim dblThisShortCost As Double
        Dim dblThisShortTotal As Double
        Dim dblThisValue As Double
        Dim dblThisProfit As Double
        Dim dblTotalLongCost As Double
        Dim dblTotalShortCost As Double
        Dim dblTotalValue As Double
        Dim datStart As Date
        Dim datEnd As Date
        Dim co1stWrite As Boolean
        Dim strTitle As String


        ' When GetRange returns False, no report is built.
        If cGetDate.GetRange(datStart, datEnd) Then

            strTitle = "Profit & Loss between " & CStr(datStart) & " and " & CStr(datEnd)
            Dim rptReport As New LibLorbetoWin.clsReportAsHtml(strTitle)


            RaiseEvent Progress("Printing " & strTitle)
            rptReport.AddCentered(rptReport.H2(strTitle))
            rptReport.AddBR()
            rptReport.OpenTable()
            rptReport.OpenRow()
            rptReport.AddCell("Code")
            rptReport.AddCell("Tran Date")
            rptReport.AddCell("Bought", "align=right")
            rptReport.AddCell("Paid", "align=right")
            rptReport.AddCell("Sold", "align=right")
            rptReport.AddCell("Received", "align=right")
            rptReport.AddCell("Profit/Loss", "align=right")
            rptReport.AddCell("Holding", "align=right")
            rptReport.CloseRow()

            For Each co In cCo

                ' Per-company accumulators are reset for each company. The report-wide totals are
                ' not reset, so they run across all companies.
                co1stWrite = False
                dblThisShortTotal = 0
                dblThisValue = 0
                dblThisCost = 0
                lngTransCount = 0
                For Each Tran In co.colTrans
                    If Tran.TranDate >= datStart And Tran.TranDate <= datEnd Then
                        lngTransCount += 1
                        rptReport.OpenRow()
                        ' The ticker appears only on the company's first printed row; later rows
                        ' leave the Code cell empty.
                        If Not co1stWrite Then
                            rptReport.AddCell(co.Ticker)
                            co1stWrite = True
                        Else
                            rptReport.AddCell()
                        End If
                        rptReport.AddCell(CStr(Tran.TranDate))
                        Select Case Tran.TranType
                            Case eTranTypes.eBuy
                                ' Buy cost is shown but never added to any total. Example: 100
                                ' shares at 2.50 with costs of 10 gives 260.
                                dblThisLongCost = (Tran.Ea * Tran.Qty) + Tran.Costs
                                rptReport.AddCell(CStr(Tran.Qty), "align=right")
                                rptReport.AddCell(MoneyFormat(dblThisLongCost, 0), "align=right")

                                rptReport.AddCell()
                                rptReport.AddCell()
                                rptReport.AddCell()

                            Case eTranTypes.eSell
                                ' Sell proceeds are net of costs and compared against the average
                                ' price paid. Example: 100 sold at 3.00 with costs of 10 gives
                                ' 290; with AvgPaid of 2.60 the cost basis is 260, so profit is
                                ' 30.
                                dblThisShortCost = (Tran.Ea * Tran.Qty) - Tran.Costs
                                dblThisLongCost = Tran.Qty * Tran.AvgPaid
                                rptReport.AddCell()
                                ' On sell rows the Paid column carries only the over-12-months
                                ' marker, not an amount.
                                If Tran.Over12Months Then
                                    rptReport.AddCell(">12 mth")
                                Else
                                    rptReport.AddCell()
                                End If
                                rptReport.AddCell(CStr(Tran.Qty), "align=right")
                                rptReport.AddCell(MoneyFormat(dblThisShortCost, 0), "align=right")
                                dblThisProfit = dblThisShortCost - dblThisLongCost
                                rptReport.AddCell(MoneyFormat(dblThisProfit, 0), "align=right")

                                dblThisCost += dblThisLongCost
                                dblThisValue += dblThisProfit
                                dblThisShortTotal += dblThisShortCost
                                dblTotalLongCost += dblThisLongCost
                                dblTotalValue += dblThisProfit
                                dblTotalShortCost += dblThisShortCost
                            ' The four empty cells put the net dividend under Profit/Loss. The
                            ' dividend is added to profit totals but not to cost or proceeds.
                            Case eTranTypes.eDividend
                                rptReport.AddCell()
                                rptReport.AddCell()
                                rptReport.AddCell()
                                rptReport.AddCell()
                                rptReport.AddCell(CurrencySymbol & Tran.NetDividendAmount, "align=right")
                                dblThisValue += Tran.NetDividendAmount
                                dblTotalValue += Tran.NetDividendAmount
                        End Select
                        ' Every in-range row ends with the quantity still held.
                        rptReport.AddCell(CStr(Tran.QtyStillHeld), "align=right")
                        rptReport.CloseRow()
                    End If
                Next 'Tran
                ' The subtotal puts the sold shares' cost basis under Paid, the sale proceeds
                ' under Received, and profit plus dividends under Profit/Loss.
                If lngTransCount > 1 Then
                    rptReport.OpenRow()
                    rptReport.AddCell()
                    rptReport.AddCell()
                    rptReport.AddCell()
                    rptReport.AddCell(rptReport.Bold(MoneyFormat(dblThisCost, 0)), "align=right")
                    rptReport.AddCell()
                    rptReport.AddCell(rptReport.Bold(MoneyFormat(dblThisShortTotal, 0)), "align=right")
                    rptReport.AddCell(rptReport.Bold(MoneyFormat(dblThisValue, 0)), "align=right")
                    rptReport.AddCell()
                    rptReport.CloseRow()
                End If

            Next 'co
            ' This row uses the same column layout as the subtotals, summed over all companies.
            rptReport.OpenRow()
            rptReport.AddCell("Totals")
            rptReport.AddCell()
            rptReport.AddCell()
            rptReport.AddCell(MoneyFormat(dblTotalLongCost, 0), "align=right")
            rptReport.AddCell()
            rptReport.AddCell(MoneyFormat(dblTotalShortCost, 0), "align=right")
            rptReport.AddCell(MoneyFormat(dblTotalValue, 0), "align=right")
            rptReport.AddCell()
            rptReport.CloseRow()

            rptReport.CloseTable()
            rptReport.Show()
            RaiseEvent Progress("")
        End If

    End Sub

End Class
