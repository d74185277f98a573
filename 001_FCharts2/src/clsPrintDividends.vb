' Lists, as an HTML table, every dividend transaction dated within a user-chosen range. There is
' one row per payment, grouped by company in cCo order, and no totals. Progress names each company
' as it is scanned and announces completion once the report is shown.
Option Explicit On 
Public Class clsPrintDividends


    Public Event Progress(ProgressString As String)
    Public Sub PrintDivs()
        Dim d1 As Date
        Dim d2 As Date
        Dim thistran As clsTran
        Dim thisCo As clsCompany

        ' Cancelling the date prompt exits without building a report.
        If LibLorbetoWin.Globals.modGlobals.cGetDate.GetRange(d1, d2) = False Then
            Exit Sub
        End If
        Dim Title As String = "Dividend Report " & d1 & " to " & d2
        RaiseEvent Progress("Printing " & Title)

        Dim R As New LibLorbetoWin.clsReportAsHtml(Title)

        With R
            .AddCentered(.H2(Title))
            .AddBR(1)
            .OpenTable("")
            .OpenRow("")
            .AddCell("Code")
            ' The <BR> tags split each heading over two lines in the HTML cell.
            .AddCell("Payment<BR>Date")
            .AddCell("Participating<BR>Holding")
            .AddCell("Dividend<BR>Per Share")
            .AddCell("Unfranked<BR>Amount")
            .AddCell("Franked<BR>Amount")
            .AddCell("Franking<BR>Credit")
            .AddCell("Tax")
            .AddCell("Total<BR>Amount")

            .CloseRow()
            For Each thisCo In cCo
                ' Companies with no transactions are skipped, so no Progress message is raised for
                ' them.
                If thisCo.TranCount > 0 Then
                    RaiseEvent Progress("Printing " & thisCo.Title)
                    For Each thistran In thisCo.colTrans
                        If thistran.TranType = eTranTypes.eDividend Then
                            ' The range test is inclusive at both ends.
                            If thistran.TranDate >= d1 And thistran.TranDate <= d2 Then
                                .OpenRow("")
                                .AddCell(thisCo.Ticker)
                                .AddCell(thistran.TranDate)
                                ' The transaction's Qty goes under the Participating Holding
                                ' heading.
                                .AddCell(thistran.Qty)
                                ' Amounts are formatted to two decimals with Format rather than
                                ' MoneyFormat.
                                .AddCell(Format(thistran.DividendPerShare, "0.00"))
                                .AddCell(Format(thistran.UnfrankedAmount, "0.00"))
                                .AddCell(Format(thistran.FrankedAmount, "0.00"))
                                .AddCell(Format(thistran.FrankingCredit, "0.00"))
                                .AddCell(Format(thistran.Tax, "0.00"))
                                .AddCell(Format(thistran.TotalDividendAmount, "0.00"))
                                .CloseRow()
                            End If
                        End If
                    Next
                End If
            Next

            .CloseTable()
            .Show()
        End With
        RaiseEvent Progress("Printing complete")

    End Sub
End Class
