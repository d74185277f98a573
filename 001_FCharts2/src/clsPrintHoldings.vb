' Builds an HTML summary of shares still held. For each company in cCo with a nonzero held
' quantity, every buy transaction with shares still held gets a row valuing those shares at the
' company's last close. A subtotal row follows when there are several such buys, and grand totals
' of cost, profit and value close the table. Cost per buy is the held quantity times the price
' paid each plus its proportional costs, and profit is value minus that cost. An optional date
' range limits which buys are listed.
Option Explicit On 

Public Class clsPrintHoldings

    Public Event Progress(ProgressString As String)
    Public Sub PrintHoldings()

        ' prints a summary of the shares still held
        ' as an HTML report
        Dim cC As clsCompany
        Dim myTran As clsTran
        Dim b As Double
        Dim pTotal As Double 'profit in total
        Dim Qty As Integer
        Dim pTC As Double 'profit total cost
        Dim pTA As Double 'profit total value
        Dim p As Double 'total profit
        Dim c As Double ' portfolio value
        Dim V As Double ' Portfolio value
        Dim BuyBrokerage As Double
        Dim CapitalGainTitleShown As Boolean
        Dim FirstOne As Boolean
        Dim d1 As Date
        Dim d2 As Date
        Dim Range As Boolean
        Dim AvgPaid As Double
        Dim HoldingCost As Double

        Dim ReturncolTrans() As clsTran


        ' Answering No, or answering Yes and then cancelling the date prompt, leaves Range False
        ' and lists all qualifying buys regardless of date.
        If MsgBox("Specify a range of dates?", MsgBoxStyle.YesNo) = vbYes Then
            If LibLorbetoWin.Globals.modGlobals.cGetDate.GetRange(d1, d2) = False Then
                Range = False
            Else
                Range = True
            End If
        End If

        BuyBrokerage = LibLorbetoWin.Globals.modGlobals.cSettings.sGet("Brokerage", 19.95)

        'report heading
        Dim Title As String = "Portfolio summary on " & Now.Date
        If Range = True Then
            Title = Title & "  Transactions between " & d1 & " and " & d2 & " only"
        End If

        Dim R As LibLorbetoWin.clsReportAsHtml = New LibLorbetoWin.clsReportAsHtml(Title)
        RaiseEvent Progress("Printing " & Title)

        With R

            .AddCentered(R.H2(Title))
            .AddBR(1)
            .SetTableBorder(0)
            .OpenTable("cellpadding=2 cellspacing=1")
            .OpenRow("")
            .AddCell("Code")
            .AddCell("Current<BR>Price", "align=right")
            .AddCell("Transaction<BR>Date", "align=center")
            .AddCell("Bought", "align=right")
            .AddCell("Paid Ea", "align=right")
            .AddCell("Total<BR>Paid", "align=right")
            .AddCell("Still<BR>Held", "align=right")
            .AddCell("Average<BR>Paid", "align=right")
            .AddCell("Cost", "align=right")
            .AddCell("Net<BR>Profit", "align=right")
            .AddCell("Value", "align=right")
            .CloseRow()

            Qty = 0
            AvgPaid = 0
            Dim CostTotalOutstanding As Double = 0

            Dim TotalQty As Integer
            Dim TotalProfitTotal As Double
            Dim ValueTotal As Double
            Dim ProfitTotal As Double

            Dim ValueThisTran As Double
            Dim ProfitThisTran As Double
            Dim myValue As Double
            Dim LastClose As Double
            Dim SharesOutstanding As Boolean

            'loop through shares
            For Each cC In cCo
                ' These flags are per company. CapitalGainTitleShown puts the ticker and price on
                ' the first row only, and SharesOutstanding decides whether the separator is drawn
                ' and the grand totals are updated.
                CapitalGainTitleShown = False
                SharesOutstanding = False
                'only print shares with a qty held
                If cC.QtyHeld <> 0 Then
                    ' TotalProfitTotal accumulates the cost of held shares, not profit; it is
                    ' later divided by TotalQty for the average and added to HoldingCost.
                    TotalProfitTotal = 0
                    TotalQty = 0
                    ValueTotal = 0
                    ProfitTotal = 0

                    RaiseEvent Progress("Printing " & cC.Ticker)

                    'read the latest price if there isn't one
                    If cC.LastClose = 0 Then
                        ReadLastPriceIntoCompany(cC.Ticker)
                    End If

                    LastClose = cC.LastClose

                    Qty = 0
                    For Each myTran In cC.colTrans
                        ' Only buys with shares still held are listed; sells and fully sold buys
                        ' are skipped.
                        If myTran.TranType = eTranTypes.eBuy And myTran.QtyStillHeld > 0 Then
                            If (Not Range) Or (Range And myTran.TranDate >= d1 And myTran.TranDate <= d2) Then
                                Qty += 1
                                SharesOutstanding = True
                                myValue = Math.Round(myTran.TranValue, 2)
                                ' Worked example with LastClose 2.50: a buy with 100 still held at
                                ' Ea 2.00 plus 0.10 proportional costs costs 210 and is worth 250,
                                ' a profit of 40. A second buy with 50 held at 3.00 plus 0.20
                                ' costs 160 and is worth 125, a profit of -35. The running totals
                                ' become qty 150, cost 370, value 375 and profit 5, and AvgPaid is
                                ' 370/150, about 2.467.
                                CostTotalOutstanding = myTran.QtyStillHeld * (myTran.Ea + myTran.ProportionalCosts)
                                ValueThisTran = myTran.QtyStillHeld * LastClose
                                ProfitThisTran = ValueThisTran - CostTotalOutstanding
                                TotalQty += myTran.QtyStillHeld
                                TotalProfitTotal += CostTotalOutstanding
                                ValueTotal += ValueThisTran
                                ProfitTotal += ProfitThisTran
                                ' The guard avoids dividing by zero, although TotalQty is already
                                ' positive here because QtyStillHeld was checked above.
                                If TotalQty > 0 Then AvgPaid = TotalProfitTotal / TotalQty Else AvgPaid = 0


                                .OpenRow("")
                                If Not CapitalGainTitleShown Then
                                    CapitalGainTitleShown = True
                                    .AddCell(cC.Ticker)
                                    .AddCell(MyRound(LastClose), "align=right")
                                Else
                                    .AddCell("")
                                    .AddCell("")
                                End If
                                .AddCell(myTran.TranDate, "align=center")
                                .AddCell(myTran.Qty, "align=right")
                                .AddCell(MoneyFormat(myTran.Ea, "0.000"), "align=right")
                                ' Total Paid shows the whole original transaction value rounded to
                                ' cents, while Cost covers only the shares still held.
                                .AddCell(MoneyFormat(myValue, "0"), "align=right")
                                .AddCell(.Bold(myTran.QtyStillHeld), "align=right")
                                .AddCell(MoneyFormat(myTran.AvgPaid, "0.000"), "align=right")
                                .AddCell(MoneyFormat(CostTotalOutstanding, "0"), "align=right")
                                ' Negative profit is shown in red and zero or positive profit in
                                ' green, using inline font tags.
                                If ProfitThisTran < 0 Then
                                    .AddCell("<font color=red>" & MoneyFormat(ProfitThisTran, 0) & "</font>", "align=right")
                                Else
                                    .AddCell("<font color=green>" & MoneyFormat(ProfitThisTran, 0) & "</font>", "align=right")
                                End If

                                .AddCell(.Bold(MoneyFormat(ValueThisTran, 0)), "align=right")
                                .CloseRow()


                            End If
                        End If
                    Next


                    ' Qty counts listed buys, so a single buy gets no subtotal because its row
                    ' already holds the same figures.
                    If Qty > 1 Then
                        .OpenRow("")

                        .AddCell("")
                        .AddCell("")
                        .AddCell("")
                        .AddCell("")
                        ' The average cost per held share goes under the Paid Ea heading, and the
                        ' summed cost goes under Cost.
                        .AddCell(MoneyFormat(AvgPaid), "align=right")
                        .AddCell("")
                        .AddCell(.Bold(TotalQty), "align=right")
                        .AddCell("")
                        .AddCell(MoneyFormat(TotalProfitTotal, "0"), "align=right")
                        If ProfitTotal < 0 Then
                            .AddCell("<font color=red>" & MoneyFormat(ProfitTotal, "0") & "</font>", "align=right")
                        Else
                            .AddCell("<font color=green>" & MoneyFormat(ProfitTotal, "0") & "</font>", "align=right")
                        End If

                        .AddCell(.Bold(MoneyFormat(ValueTotal, "0")), "align=right")
                        .CloseRow()
                    End If

                    ' Grand totals include only companies with at least one listed buy, so with a
                    ' date range, companies with no matching buys add nothing.
                    If SharesOutstanding Then
                        .OpenRow("")
                        ' The separator spans all 11 header columns.
                        .AddCell("<HR>", "colspan=11")
                        .CloseRow()
                        HoldingCost = HoldingCost + TotalProfitTotal
                        p = p + ProfitTotal
                        c = c + ValueTotal
                    End If

                End If
            Next

            .OpenRow("")
            .AddCell("")
            .AddCell("")
            .AddCell("")
            .AddCell("")
            .AddCell("")
            .AddCell("")
            .AddCell("")
            .AddCell("")
            ' The grand totals line fills the last three columns: total held cost, total profit
            ' and total value.
            .AddCell(.Bold(MoneyFormat(HoldingCost, "0")), "align=right")
            If p < 0 Then
                .AddCell("<font color=red>" & MoneyFormat(p, "0") & "</font>", "align=right")
            Else
                .AddCell("<font color=green>" & MoneyFormat(p, "0") & "</font>", "align=right")
            End If

            .AddCell(.Bold(MoneyFormat(c, "0")), "align=right")
            .CloseRow()
            .CloseTable()

            .Show()
        End With
        RaiseEvent Progress("")
    End Sub

End Class
