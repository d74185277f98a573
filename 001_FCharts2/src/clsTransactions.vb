Option Strict Off
Option Explicit On

''' <summary>
''' The transaction list of the company transactions and holdings windows: its columns, its rows
''' from a company's transactions, and the edit of one transaction. Each row's Tag holds the
''' transaction ID; the totals row has Tag 0.
''' </summary>
Public Class clsTransactions

    Private Enum eCols
        Code
        TranDate
        TranType
        Qty
        Price
        Costs
        Value
        Held
        HeldCost
        MarketValue
        Gain
        Portfolio
        Comment
    End Enum

    Public Sub SetupListView(ByVal LV As ListView)
        LV.View = View.Details
        LV.FullRowSelect = True
        LV.Columns.Clear()
        LV.Columns.Add("Code", 60)
        LV.Columns.Add("Date", 80)
        LV.Columns.Add("Type", 70)
        LV.Columns.Add("Qty", 60, HorizontalAlignment.Right)
        LV.Columns.Add("Price", 60, HorizontalAlignment.Right)
        LV.Columns.Add("Costs", 60, HorizontalAlignment.Right)
        LV.Columns.Add("Value", 80, HorizontalAlignment.Right)
        LV.Columns.Add("Held", 60, HorizontalAlignment.Right)
        LV.Columns.Add("Held Cost", 80, HorizontalAlignment.Right)
        LV.Columns.Add("Mkt Value", 80, HorizontalAlignment.Right)
        LV.Columns.Add("Gain", 80, HorizontalAlignment.Right)
        LV.Columns.Add("Portfolio", 60)
        LV.Columns.Add("Comment", 150)
    End Sub

    ''' <summary>
    ''' Adds one row per transaction of Co, in date order, without clearing the list. The held
    ''' figures come from the company's last RecalcHoldings. Buys show the shares still held, their
    ''' share of the cost (price plus costs spread over the quantity), their value at Price and the
    ''' unrealised gain; sells show the realised profit; dividends show the dividend amount.
    ''' ParcelsOnly lists only buys with shares still held; PortfolioID other than "-1" lists only
    ''' that portfolio's transactions; ShowTotals adds a "Totals" row of the held, cost, value and
    ''' gain columns.
    ''' </summary>
    Public Sub FillTransactionList(ByVal LV As ListView, ByVal Co As clsCompany, ByVal Price As Double, ByVal ShowTotals As Boolean, ByVal ParcelsOnly As Boolean, ByVal PortfolioID As String)
        Dim TotalHeld As Integer = 0
        Dim TotalCost As Double = 0
        Dim TotalValue As Double = 0
        Dim TotalGain As Double = 0

        For Each Tran As clsTran In Co.colTrans
            If PortfolioID <> "-1" AndAlso Tran.PortfolioCode <> PortfolioID Then Continue For
            If ParcelsOnly AndAlso Not (Tran.TranType = eTranTypes.eBuy AndAlso Tran.QtyStillHeld > 0) Then Continue For

            Dim Cells(eCols.Comment) As String
            Dim Gain As Double = 0
            Dim HasGain As Boolean = True
            Cells(eCols.Code) = Co.Ticker
            Cells(eCols.TranDate) = CStr(Tran.TranDate)
            Cells(eCols.TranType) = TranTypeName(Tran.TranType)
            Cells(eCols.Qty) = CStr(Tran.Qty)
            Cells(eCols.Portfolio) = Tran.PortfolioCode
            Cells(eCols.Comment) = Tran.Desc

            Select Case Tran.TranType
                Case eTranTypes.eBuy
                    Dim HeldCost As Double = 0
                    If Tran.Qty > 0 Then HeldCost = Tran.QtyStillHeld * (Tran.Ea + Tran.Costs / Tran.Qty)
                    Dim HeldValue As Double = Tran.QtyStillHeld * Price
                    Gain = HeldValue - HeldCost
                    Cells(eCols.Price) = MyRound(Tran.Ea)
                    Cells(eCols.Costs) = MoneyFormat(Tran.Costs)
                    Cells(eCols.Value) = MoneyFormat(Tran.TranValue)
                    Cells(eCols.Held) = CStr(Tran.QtyStillHeld)
                    Cells(eCols.HeldCost) = MoneyFormat(HeldCost)
                    Cells(eCols.MarketValue) = MoneyFormat(HeldValue)
                    TotalHeld += Tran.QtyStillHeld
                    TotalCost += HeldCost
                    TotalValue += HeldValue
                Case eTranTypes.eSell
                    Gain = Tran.NetProfit
                    Cells(eCols.Qty) = CStr(-Tran.Qty)
                    Cells(eCols.Price) = MyRound(Tran.Ea)
                    Cells(eCols.Costs) = MoneyFormat(Tran.Costs)
                    Cells(eCols.Value) = MoneyFormat(Tran.TranValue)
                Case eTranTypes.eDividend
                    HasGain = False
                    Cells(eCols.Price) = MyRound(Tran.DividendPerShare)
                    Cells(eCols.Value) = MoneyFormat(Tran.TotalDividendAmount)
                Case Else
                    HasGain = False
                    Cells(eCols.Price) = MyRound(Tran.Ea)
            End Select

            If HasGain Then
                Cells(eCols.Gain) = MoneyFormat(Gain)
                TotalGain += Gain
            End If
            Dim LI As ListViewItem = AddRow(LV, Cells)
            LI.Tag = Tran.ID
            If HasGain Then LI.ForeColor = If(Gain >= 0, DarkGreenInk, DarkRedInk)
        Next

        If ShowTotals Then
            Dim Cells(eCols.Comment) As String
            Cells(eCols.Code) = "Totals"
            Cells(eCols.Held) = CStr(TotalHeld)
            Cells(eCols.HeldCost) = MoneyFormat(TotalCost)
            Cells(eCols.MarketValue) = MoneyFormat(TotalValue)
            Cells(eCols.Gain) = MoneyFormat(TotalGain)
            Dim LI As ListViewItem = AddRow(LV, Cells)
            LI.Tag = 0
            LI.Font = New Font(LV.Font, FontStyle.Bold)
        End If
    End Sub

    Private Function AddRow(ByVal LV As ListView, ByVal Cells() As String) As ListViewItem
        Dim LI As ListViewItem = LV.Items.Add(If(Cells(0), ""))
        For i As Integer = 1 To Cells.Length - 1
            LI.SubItems.Add(If(Cells(i), ""))
        Next
        Return LI
    End Function

    Private Function TranTypeName(ByVal TranType As eTranTypes) As String
        Select Case TranType
            Case eTranTypes.eBuy : Return "Buy"
            Case eTranTypes.eSell : Return "Sell"
            Case eTranTypes.eDividend : Return "Dividend"
            Case eTranTypes.eCapitalReturn : Return "Cap Return"
            Case eTranTypes.ePayment : Return "Payment"
            Case eTranTypes.eReceipt : Return "Receipt"
        End Select
        Return "Other"
    End Function

    ''' <summary>
    ''' Opens the transaction with ID TranIndex of Ticker in its edit dialog, then puts it back in
    ''' date order (its date may have changed) and recalculates the company's holdings.
    ''' </summary>
    Public Sub EditTransaction(ByVal Ticker As String, ByVal TranIndex As Integer)
        Dim Co As clsCompany = cCo.CompanyByCode(Ticker)
        Dim Tran As clsTran = Co.TranByID(CStr(TranIndex))

        Using frm As New frmStockTran
            frm.EditTransaction(Ticker, TranIndex)
        End Using

        Co.DeleteTranByID(CStr(TranIndex), True)
        Co.AddTrans(Tran, True)
        Co.RecalcHoldings()
        cCo.Dirty = True
    End Sub

End Class
