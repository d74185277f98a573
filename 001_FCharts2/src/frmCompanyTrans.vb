' A window that shows one company's transactions and holding totals, keyed by the ticker typed in
' txtTicker. The buy, sell, dividend, edit and delete handlers each check that the ticker exists
' and change that company's transactions. They then raise ForceRefresh so listeners can redraw,
' and rebuild the list through FillTranList, which also refreshes the totals through
' DisplayTotals. Prev and Next step through a company index to the nearest company that has
' transactions. Closing only hides the window, so one instance and its list setup last for the
' session and are shown again through ShowHoldings.
Imports LibLorbetoWin.Globals

Public Class frmCompanyTrans

    ''' <summary>
    ''' Raised after a change to a company's transactions, and before this form refills its own
    ''' list.
    ''' </summary>
    Public Event ForceRefresh()
    ''' <summary>
    ''' Supplies the last close price used both for the list rows and for the market value in the
    ''' totals.
    ''' </summary>
    Private cReadLastClose As New clsPortfolioSubs

    ''' <summary>
    ''' Keeps SetupListView to the first FillTranList call; the flag survives closing because the
    ''' form is only hidden.
    ''' </summary>
    Private ListInitialised As Boolean = False

    ''' <summary>
    ''' Rebuilt by CreateIndex at the start of every NextTicker call, so it reflects the current
    ''' company set.
    ''' </summary>
    Private cIndex As New clsCompanyIndex

    ''' <summary>
    ''' The ticker comparison ignores case. Only the same-ticker path restores a minimised window
    ''' and brings it to the front; a new ticker is loaded and shown as it is.
    ''' </summary>
    Public Sub ShowHoldings(ByVal Ticker As String)

        If Not Registered Then Exit Sub

        If txtTicker.Text.ToLower = Ticker.ToLower Then
            'Already set to that ticker
            FillTranList()
            Me.WindowState = FormWindowState.Normal
            Me.Show()
            Me.BringToFront()
            Exit Sub
        End If

        ' The TextChanged handler is empty, so setting the text loads nothing and FillTranList
        ' must be called next.
        txtTicker.Text = Ticker
        FillTranList()
        Me.Show()

    End Sub
    ''' <summary>
    ''' The entry dialog's text is parsed with DateValue, CInt and CDbl, so text that is not a valid
    ''' date or number throws, the catch logs it, and no transaction is added. Duty goes through
    ''' Val, so bad duty text becomes 0 instead.
    ''' </summary>
    Private Sub cmdBuy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuy.Click
        If Not Registered Then Exit Sub

        Try
            Dim ticker As String

            ticker = Trim(txtTicker.Text)
            If Not cCo.TickerExists(ticker) Then
                MsgBox("Please enter a valid ticker")
                Exit Sub
            End If

            Dim c As clsCompany = cCo.CompanyByCode(ticker)

            Dim frmPurchase As New frmStockTran
            frmPurchase.EnterNewPurchase(c.Title)



            ' Cancelled is read after EnterNewPurchase returns, so the user's choice must be
            ' settled by then.
            If Not frmPurchase.Cancelled Then
                Dim nTran As New clsTran
                nTran.TranType = eTranTypes.eBuy
                nTran.TranDate = DateValue(frmPurchase.lblDate.Text)
                nTran.Qty = CInt(frmPurchase.txtQty.Text)
                nTran.Ea = CDbl(frmPurchase.txtPriceEa.Text)
                nTran.Brokerage = CDbl(frmPurchase.txtBrokerage.Text)
                nTran.BrokerCode = frmPurchase.txtBrokerCode.Text
                nTran.PortfolioCode = frmPurchase.txtPortfolioCode.Text
                nTran.Desc = frmPurchase.txtComment.Text
                nTran.Duty = Val(frmPurchase.txtDuty.Text)

                c.AddTrans(nTran, False)
                RaiseEvent ForceRefresh()
                FillTranList()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the buy handler, but each number passes through Val first, so blank text gives 0 and
    ''' "12abc" gives 12 rather than an exception. The date comes from the dialog's TranDate, and
    ''' errors go to ShowMinorError instead of AddAction.
    ''' </summary>
    Private Sub cmdSell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSell.Click
        Dim strTicker As String
        Dim clsCo As clsCompany
        Dim frmSale As frmStockTran

        If Not Registered Then Exit Sub

        Try

            strTicker = Trim(txtTicker.Text)
            If Not cCo.TickerExists(strTicker) Then
                MsgBox("Please enter a valid ticker")
                Exit Sub
            End If

            frmSale = New frmStockTran
            clsCo = cCo.CompanyByCode(strTicker)

            frmSale.EnterNewSale(clsCo.Title)
            If Not frmSale.Cancelled Then

                Dim newTran As New clsTran
                newTran.TranType = eTranTypes.eSell
                newTran.TranDate = frmSale.TranDate
                newTran.Qty = CInt(Val(frmSale.txtQty.Text))
                newTran.Ea = CDbl(Val(frmSale.txtPriceEa.Text))
                newTran.Brokerage = CDbl(Val(frmSale.txtBrokerage.Text))
                newTran.BrokerCode = frmSale.txtBrokerCode.Text
                newTran.PortfolioCode = frmSale.txtPortfolioCode.Text
                newTran.Desc = frmSale.txtComment.Text
                newTran.Duty = Val(frmSale.txtDuty.Text)

                clsCo.AddTrans(newTran, False)
                RaiseEvent ForceRefresh()
                FillTranList()

            End If

            frmSale = Nothing

        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
        End Try


    End Sub
    ''' <summary>
    ''' The new transaction starts with the current QtyHeld, so the dividend dialog opens showing
    ''' the shares now held. The Using block disposes the dialog even when it is cancelled.
    ''' </summary>
    Private Sub cmdDividend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDividend.Click
        If Not Registered Then Exit Sub

        Dim Ticker As String = Trim(txtTicker.Text)

        If Not cCo.TickerExists(Ticker) Then
            MsgBox("Please enter a valid ticker")
            Exit Sub
        End If
        Dim clsCo As clsCompany = cCo.CompanyByCode(Ticker)

        Dim nTran As New clsTran
        nTran.Qty = clsCo.QtyHeld


        Using frm As New frmDividend
        frm.DataToForm(clsCo, nTran)
        If frm.ShowDialog() = DialogResult.OK Then
            frm.FormToData(nTran)
            ' Only a transaction whose ID is zero or less is added; the refresh still runs on OK
            ' either way.
            If nTran.ID <= 0 Then
                clsCo.AddTrans(nTran, False)
            End If
            RaiseEvent ForceRefresh()
            FillTranList()
        End If
        End Using

    End Sub

    Private Sub cmdEditTran_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditTran.Click
        EditTransaction()
    End Sub


    ''' <summary>
    ''' Works on the first selected row, whose Tag holds the transaction ID. Deleting marks the
    ''' company collection Dirty and then rebuilds the list, so the removed row disappears.
    ''' </summary>
    Private Sub cmdDeleteTran_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteTran.Click
        If Not Registered Then Exit Sub

        Try

            ' Acts on the first selected item.
            If listTrans.SelectedItems.Count = 0 Then Exit Sub
            Dim Ticker As String = Trim(txtTicker.Text)

            If Not cCo.TickerExists(Ticker) Then
                MsgBox("Please enter a valid ticker")
                Exit Sub
            End If

            ' The Tag must hold a whole number, or CInt throws and the catch logs it without
            ' deleting anything.
            Dim TranIndex As Integer = CInt(listTrans.SelectedItems(0).Tag)

            Dim clsCo As clsCompany = cCo.CompanyByCode(Ticker)
            clsCo.DeleteTranByID(CStr(TranIndex), False)
            cCo.Dirty = True

            RaiseEvent ForceRefresh()
            FillTranList()
            DisplayTotals()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the focused row, not the selection, so it may act on a different row from delete when
    ''' several rows are selected. An ID of zero or less means no row, and nothing happens. The
    ''' editing itself is done by clsTransactions.EditTransaction, given the ticker and ID.
    ''' </summary>
    Private Sub EditTransaction()
        Dim clsTran As clsTransactions

        Dim TranIndex As Integer
        Dim Ticker As String

        Try
            If Not Registered Then Exit Sub
            clsTran = New clsTransactions

            TranIndex = ClickedTranID()
            If TranIndex <= 0 Then Exit Sub

            Ticker = Trim(txtTicker.Text)
            If Not cCo.TickerExists(Ticker) Then
                MsgBox("Please enter a valid ticker")
                Exit Sub
            End If

            clsTran.EditTransaction(Ticker, TranIndex)
            RaiseEvent ForceRefresh()
            FillTranList()
            DisplayTotals()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


    End Sub


    ''' <summary>
    ''' Returns 0 when no row has focus, or when the Tag cannot be converted; in that case the error
    ''' is logged.
    ''' </summary>
    Private Function ClickedTranID() As Integer
        'Return the transaction ID for whatever the user has highlighted in the list

        Dim TranIndex As Integer = 0
        Try

            If listTrans.FocusedItem IsNot Nothing Then
                TranIndex = CInt(listTrans.FocusedItem.Tag)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return TranIndex
    End Function

    ''' <summary>
    ''' Clears the list and zeroes the totals before checking the ticker, so an unknown ticker
    ''' leaves an empty list, default labels and a message box. A known ticker is filled with its
    ''' last close price, and the totals are then recomputed.
    ''' </summary>
    Private Sub FillTranList()
        If Not Registered Then Exit Sub
        Try

            Dim strTicker As String
            Dim clsCo As clsCompany
            Dim clsTran As New clsTransactions
            Dim PrevPrice As Double

            If Not ListInitialised Then
                clsTran.SetupListView(listTrans)
                ListInitialised = True
            End If

            listTrans.Items.Clear()

            ' Resets the labels at once, so figures from the previously shown company never linger
            ' during a failed load.
            DisplayTotals()

            strTicker = Trim(txtTicker.Text)

            If Not cCo.TickerExists(strTicker) Then
                MsgBox("Please enter a valid ticker")
                Exit Sub
            End If

            clsCo = cCo.CompanyByCode(strTicker)

            PrevPrice = cReadLastClose.ReadLastClose(strTicker)

            clsTran.FillTransactionList(listTrans, clsCo, PrevPrice, True, False, CStr(-1))

            DisplayTotals()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Always resets every label first. Real figures appear only when the ticker exists and the
    ''' AutoCopyTransToHolding setting is on; otherwise the defaults stay. RecalcHoldings must run
    ''' before any Auto value is read.
    ''' </summary>
    Private Sub DisplayTotals()

        If Not Registered Then Exit Sub

        lblProfits.Text = ""
        lblTranCost.Text = "0"
        lblPaidEa.Text = "0.00"
        lblDividends.Text = "0.00"
        lblTranHeld.Text = "0"
        lblGain.Text = "0"

        Dim strTicker As String = Trim(txtTicker.Text)
        If Not cCo.TickerExists(strTicker) Then Exit Sub

        Dim clsCo As clsCompany
        clsCo = cCo.CompanyByCode(strTicker)

        If cSettings.sGet("AutoCopyTransToHolding", False) Then

            clsCo.RecalcHoldings(Now.Date)

            Dim dblLastClose As Double = cReadLastClose.ReadLastClose(strTicker)

            ' Market value is the held quantity times the last close; for example 200 shares at
            ' 6.25 gives 1250.
            Dim trMV As Double = clsCo.AutoQtyHeld * dblLastClose

            lblTranHeld.Text = CStr(clsCo.AutoQtyHeld)
            SetRedGreen(lblTranHeld, clsCo.AutoQtyHeld, 0)

            If clsCo.AutoTotalPaid > 0 Then
                ' Shows cost with market value in brackets, green when value exceeds cost and red
                ' when below.
                lblTranCost.Text = FCSubs.MoneyFormat(clsCo.AutoTotalPaid) & " (" & FCSubs.MoneyFormat(trMV) & ")"
                SetRedGreen(lblTranCost, trMV, clsCo.AutoTotalPaid)
            Else
                lblTranCost.Text = CStr(0)
            End If

            lblProfits.Text = FCSubs.MoneyFormat(clsCo.AutoNetProfit)
            SetRedGreen(lblProfits, clsCo.AutoNetProfit, 0)

            If clsCo.AutoPaidEach > 0 Then
                lblPaidEa.Text = FCSubs.MoneyFormat(clsCo.AutoPaidEach) & " (" & FCSubs.MoneyFormat(dblLastClose) & ")"
                SetRedGreen(lblPaidEa, dblLastClose, clsCo.AutoPaidEach)
            Else
                lblPaidEa.Text = "0.00"
            End If

            lblDividends.Text = FCSubs.MoneyFormat(clsCo.AutoTotalDivs)

            Dim percGain As Double
            ' A value equal to cost takes the loss branch, gives 0 and ends up as "--".
            If trMV > clsCo.AutoTotalPaid Then
                If clsCo.AutoTotalPaid > 0 Then
                    ' Gain is measured against cost. Paid 1000 and value 1250
                    ' gives round(1.25 - 1, 2) * 100 = +25%. Rounding to two places before
                    ' multiplying leaves whole percents.
                    percGain = Math.Round((trMV / clsCo.AutoTotalPaid) - 1, 2) * 100
                Else
                    ' A holding that cost nothing shows +100%, as the holdings list shows it.
                    percGain = 100
                End If
                lblGain.Text = FCSubs.MoneyFormat(trMV - clsCo.AutoTotalPaid) & " (+" & CStr(percGain) & "%)"
            Else
                If clsCo.AutoTotalPaid > 0 Then
                    ' Loss as a share of cost: paid 1000 and value 800 gives round(1 - 0.8, 2) *
                    ' 100 = 20, shown as -200 (-20%).
                    percGain = Math.Round(1 - (trMV / clsCo.AutoTotalPaid), 2) * 100
                Else
                    percGain = 0
                End If
                lblGain.Text = FCSubs.MoneyFormat(trMV - clsCo.AutoTotalPaid) & " (-" & CStr(percGain) & "%)"
            End If
            ' Any difference under half a percent rounds to 0 and hides the money figure as well.
            ' For example, paid 1000 and value 1004 gives 1.004 - 1 = 0.004, which rounds to 0 and
            ' shows "--".
            If percGain = 0 Then
                lblGain.Text = "--"
            End If

            ' Colours by value against cost, whether or not the text was replaced by "--".
            SetRedGreen(lblGain, trMV, clsCo.AutoTotalPaid)

        End If

    End Sub

    ''' <summary>
    ''' Red when the first value is lower, green when higher, normal text colour when equal. If
    ''' either value is NaN, no comparison holds and the colour stays unchanged.
    ''' </summary>
    Private Sub SetRedGreen(ByRef lbl As Label, ByVal Value1 As Double, ByVal Value2 As Double)
        If Value1 < Value2 Then
            lbl.ForeColor = Color.Red
        ElseIf Value1 = Value2 Then
            lbl.ForeColor = SystemColors.WindowText
        ElseIf Value1 > Value2 Then
            lbl.ForeColor = Color.Green
        End If
    End Sub


    ''' <summary>
    ''' Stores the window and column layout, then cancels the close and hides the form, so the same
    ''' instance and its list are reused later.
    ''' </summary>
    Private Sub frmTransactions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        cProgramSettingsW.StoreWindowSettings("Trans", Me)
        cSettingsW.StoreColumnSettings("ListTrans", listTrans)

        Me.Hide()
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' Load runs once per instance, and since closing only hides the form, the saved layout is read
    ''' once.
    ''' </summary>
    Private Sub frmTransactions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cProgramSettingsW.ReadWindowSettings("Trans", Me, True)
        cSettingsW.ReadColumnSettings("ListTrans", listTrans)
    End Sub

    ''' <summary>
    ''' Double-clicking edits the row that has focus, the same row EditTransaction uses for the
    ''' button.
    ''' </summary>
    Private Sub listTrans_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listTrans.DoubleClick
        EditTransaction()
    End Sub

 
    ''' <summary>
    ''' When the box has no spaces around the ticker, ShowHoldings sees the same ticker and takes
    ''' the refresh-and-restore path.
    ''' </summary>
    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ShowHoldings(txtTicker.Text.Trim)
    End Sub

    Private Sub lblTranCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTranCost.Click

    End Sub


    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        NextTicker(txtTicker.Text, True)
    End Sub
    ''' <summary>
    ''' Walks the index from the current ticker until it finds a company with at least one
    ''' transaction. The walk stops when PrevIndex or NextIndex returns the same position, which is
    ''' treated as the end of the list. If nothing is found the ticker stays as it is. The function
    ''' always returns True.
    ''' </summary>
    Private Function NextTicker(ByVal CurrentTicker As String, ByVal MoveBackwards As Boolean) As Boolean

        Dim clsCo As clsCompany = Nothing

        Dim FoundNextWithTran As Boolean = False
        Dim newIndexPos As Integer
        Dim curIndexPos As Integer
        Dim newTicker As String

        cIndex.CreateIndex()
        curIndexPos = cIndex.FindTicker(CurrentTicker)

        Do
            If MoveBackwards Then
                newIndexPos = cIndex.PrevIndex(curIndexPos)
            Else
                newIndexPos = cIndex.NextIndex(curIndexPos)
            End If
            If newIndexPos = curIndexPos Then
                'We must have reached the end of the list!
                Exit Do
            End If
            newTicker = cIndex.TickerByIndex(newIndexPos)

            clsCo = cCo.CompanyByCode(newTicker)
            If clsCo.TranCount > 0 Then
                FoundNextWithTran = True
                Exit Do
            End If

            ' Moving the start position forward is what lets the loop pass over companies that
            ' have no transactions.
            curIndexPos = newIndexPos
        Loop

        If FoundNextWithTran Then
            txtTicker.Text = clsCo.Ticker
            FillTranList()
        End If

        Return True

    End Function


    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        NextTicker(txtTicker.Text, False)
    End Sub


    Private Sub cmdPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPayment.Click
        MsgBox("Not implemented")
        RaiseEvent ForceRefresh()
    End Sub

    Private Sub cmdReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReceipt.Click
        MsgBox("Not implemented")
        RaiseEvent ForceRefresh()
    End Sub

    Private Sub cmdCapReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapReturn.Click
        MsgBox("Not Implemented")
        RaiseEvent ForceRefresh()
    End Sub

   
    ''' <summary>
    ''' Selecting the whole ticker means a new ticker typed after a click replaces the old one.
    ''' </summary>
    Private Sub txtTicker_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTicker.Click
        txtTicker.SelectAll()
    End Sub

    Private Sub txtTicker_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTicker.Enter

    End Sub
    Private Sub txtTicker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTicker.GotFocus

    End Sub
    Private Sub txtTicker_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTicker.TextChanged

    End Sub

    Private Sub listTrans_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listTrans.SelectedIndexChanged

    End Sub
End Class
