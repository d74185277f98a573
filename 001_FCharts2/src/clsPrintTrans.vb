' Lists every buy and sell dated within a user-chosen range as rows of a ten-column HTML table,
' company by company in cCo order. Each company's transactions are read through its 1-based
' indexer. A horizontal rule follows each company that printed any rows. NetProfit from every
' listed transaction is summed into a final Net Profit row.
Imports LibLorbetoWin.Globals

Public Class clsPrintTrans
    Public Event Progress(ByVal ProgressString As String)
    Public Sub PrintTrans()
        Dim lngTran As Integer
        Dim co As clsCompany
        Dim Tran As clsTran
        Dim longThisCoTrans As Integer
        Dim dblTotalProfit As Double = 0
        Dim datStart As Date
        Dim datEnd As Date
        Dim strTitle As String


        If cGetDate.GetRange(datStart, datEnd) Then


            strTitle = "Transaction List between " & CStr(datStart.Date) & " and " & CStr(datEnd.Date)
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
            rptReport.AddCell("Price Ea", "align=right")
            rptReport.AddCell("Avg Paid", "align=right")
            rptReport.AddCell("Breakeven", "align=right")
            rptReport.AddCell("Profit", "align=right")
            rptReport.CloseRow()

            For Each co In cCo
                ' Progress is raised for any company that has transactions, even if none fall
                ' within the range.
                If co.TranCount > 0 Then
                    RaiseEvent Progress("Printing " & co.Title)
                End If
                longThisCoTrans = 0
                ' Transactions are indexed from 1 to TranCount.
                For lngTran = 1 To co.TranCount
                    Tran = co(lngTran)
                    ' Dividends and any other types are left out of the listing and the total.
                    If (Tran.TranType = eTranTypes.eBuy Or Tran.TranType = eTranTypes.eSell) Then
                        If Tran.TranDate >= datStart And Tran.TranDate <= datEnd Then
                            longThisCoTrans += 1
                            rptReport.OpenRow()
                            rptReport.AddCell(co.Ticker)
                            rptReport.AddCell(CStr(Tran.TranDate))

                            If Tran.TranType = eTranTypes.eBuy Then
                                rptReport.AddCell(CStr(Tran.Qty), "align=right")
                                rptReport.AddCell(MoneyFormat(Tran.TranValue, 0), "align=right")
                                rptReport.AddCell("&nbsp;")
                                rptReport.AddCell("&nbsp;")
                            Else
                                rptReport.AddCell("&nbsp;")
                                rptReport.AddCell("&nbsp;")
                                ' For sells, the quantity is printed negated in the Sold column.
                                rptReport.AddCell(CStr(-Tran.Qty), "align=right")
                                rptReport.AddCell(MoneyFormat(Tran.TranValue, 0), "align=right")
                            End If
                            rptReport.AddCell(MoneyFormat(Tran.Ea, 3), "align=right")
                            rptReport.AddCell(MoneyFormat(Tran.AvgPaid, 3), "align=right")
                            If Tran.TranType = eTranTypes.eBuy Then
                                ' Breakeven per share for a buy adds the costs spread over the
                                ' quantity. Example: an AvgPaid of 2.50 with costs of 10 on 100
                                ' shares gives 2.60.
                                rptReport.AddCell(MoneyFormat(Tran.AvgPaid + (Tran.Costs / Tran.Qty), 2), "align=right")
                                rptReport.AddCell("&nbsp")
                            Else

                                rptReport.AddCell("&nbsp")
                                rptReport.AddCell(MoneyFormat(Tran.NetProfit, 2), "align=right")
                            End If

                            ' NetProfit is added for buys as well as sells, even though buy rows
                            ' leave the Profit cell blank.
                            dblTotalProfit += Tran.NetProfit

                            rptReport.CloseRow()
                        End If
                    End If
                Next
                If longThisCoTrans > 0 Then
                    rptReport.OpenRow()
                    ' The rule spans all ten columns so it separates one company's rows from the
                    ' next.
                    rptReport.AddCell("<hr>", "colspan=10")
                    rptReport.CloseRow()
                End If
            Next
            rptReport.OpenRow()
            ' The first eight columns are spanned by one empty cell, so the label and total land
            ' under Breakeven and Profit.
            rptReport.AddCell("", "colspan=8")
            rptReport.AddCell(rptReport.Bold("Net Profit"), "align=right")
            rptReport.AddCell(rptReport.Bold(MoneyFormat(dblTotalProfit)), "align=right")
            rptReport.CloseRow()
            rptReport.CloseTable()

            rptReport.Show()
            RaiseEvent Progress("Transaction list printed")
            cDelay.DoEventsForced()

        End If

    End Sub
End Class
