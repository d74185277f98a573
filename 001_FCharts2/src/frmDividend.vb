' A dialog for viewing and editing one dividend transaction. DataToForm fills the text boxes from
' a company and a transaction. The TextChanged handlers then recompute the derived read-only
' totals through CalcFields. FormToData writes the edited values back into the transaction. The
' SuppressUpdate flag stops recalculation while the boxes are being filled. OK and Cancel set
' DialogResult and hide the form, so the caller can still read the fields afterwards.
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmDividend
    ''' <summary>
    ''' Starts True so TextChanged events raised before DataToForm runs leave the totals alone.
    ''' </summary>
    Private SuppressUpdate As Boolean = True
    Private Sub frmDividend_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Public Sub DataToForm(cCompany As clsCompany, cTran As clsTran)

        ' Suppression stops each assignment below from triggering CalcFields on half-loaded
        ' values. It is cleared afterwards so that one full recalculation can run.
        SuppressUpdate = True

        txtTickerRO.Text = cCompany.Ticker
        txtTitleRO.Text = cCompany.Title
        lblDate.Text = CStr(cTran.TranDate.Date)
        txtDivPerShare.Text = CStr(cTran.DividendPerShare)
        txtShares.Text = CStr(cTran.Qty)
        txtFrankedRO.Text = CStr(cTran.FrankedAmount)

        txtUnfranked.Text = cTran.UnfrankedAmount
        txtFrankingCredit.Text = cTran.FrankingCredit
        txtTax.Text = cTran.Tax

        chkDRP.Checked = cTran.DRPShares
        txtDRPEa.Text = CStr(cTran.DRPEa)
        txtDRPQty.Text = CStr(cTran.DRPQty)

        SuppressUpdate = False

        ' When it succeeds, this overwrites the franked amount loaded above with subtotal minus
        ' unfranked.
        CalcFields()

    End Sub
    ''' <summary>
    ''' Strings are converted to numbers implicitly, so non-numeric text throws here to the caller.
    ''' The total is read from txtSubtotalRO, so it depends on CalcFields having filled that box.
    ''' </summary>
    Public Sub FormToData(ByRef cTran As clsTran)
        cTran.DividendPerShare = txtDivPerShare.Text
        cTran.Qty = txtShares.Text
        cTran.FrankedAmount = txtFrankedRO.Text
        cTran.UnfrankedAmount = txtUnfranked.Text
        cTran.FrankingCredit = txtFrankingCredit.Text
        cTran.Tax = txtTax.Text
        cTran.TranDate = DateValue(lblDate.Text)
        cTran.TotalDividendAmount = txtSubtotalRO.Text
        cTran.TranType = eTranTypes.eDividend
        If cTran.TranType = eTranTypes.eDividend Then
            If chkDRP.Checked Then
                cTran.DRPShares = True
                cTran.DRPEa = txtDRPEa.Text
                cTran.DRPQty = txtDRPQty.Text
            Else
                ' With DRP unchecked, the DRP fields are zeroed so old values are not kept.
                cTran.DRPShares = False
                cTran.DRPEa = 0.0#
                cTran.DRPQty = 0
            End If
        End If


    End Sub

    Private Sub CalcFields()
        If SuppressUpdate = True Then
            Exit Sub
        End If

        Try
            ' For example, 0.25 per share times 1000 shares gives a gross of 250.00. Unfranked 50
            ' leaves franked at 200.00, and tax 10 leaves a net of 240.00. A non-numeric box
            ' throws and is ignored, so boxes already set in this block keep their new values.
            txtGrossRO.Text = MoneyFormat(txtDivPerShare.Text * txtShares.Text, "0.00")
            txtSubtotalRO.Text = txtGrossRO.Text
            txtFrankedRO.Text = Format$(txtSubtotalRO.Text - txtUnfranked.Text, "0.00")
            txtNetAmtRO.Text = Format$(txtGrossRO.Text - txtTax.Text, "0.00")
        Catch ex As Exception
        End Try
        ' This has its own Try so the remainder is still computed when the block above failed,
        ' using whatever net amount is shown. For example, net 240 minus 10 shares at 23.50 leaves
        ' 5.
        Try
            If chkDRP.Checked Then
                txtDRPRemainder.Text = txtNetAmtRO.Text - (txtDRPQty.Text * txtDRPEa.Text)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Handles both the shares box and the DRP quantity box.
    ''' </summary>
    Private Sub txtShares_TextChanged(sender As Object, e As EventArgs) Handles txtShares.TextChanged, txtDRPQty.TextChanged
        CalcFields()
    End Sub

    Private Sub txtDivPerShare_Enter(sender As Object, e As EventArgs) Handles txtDivPerShare.Enter
        txtDivPerShare.SelectAll()
    End Sub
    Private Sub txtDivPerShare_TextChanged(sender As Object, e As EventArgs) Handles txtDivPerShare.TextChanged, txtDRPEa.TextChanged
        CalcFields()
    End Sub
    Private Sub txtUnfranked_Enter(sender As Object, e As EventArgs) Handles txtUnfranked.Enter
        txtUnfranked.SelectAll()
    End Sub
    Private Sub txtUnfranked_TextChanged(sender As Object, e As EventArgs) Handles txtUnfranked.TextChanged
        CalcFields()
    End Sub
    Private Sub txtFrankingCredit_TextChanged(sender As Object, e As EventArgs) Handles txtFrankingCredit.TextChanged
        CalcFields()
    End Sub
    Private Sub txtTax_TextChanged(sender As Object, e As EventArgs) Handles txtTax.TextChanged
        CalcFields()
    End Sub


    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Try
            ' Empty or non-numeric text makes these comparisons throw. The error is ignored and
            ' the dialog closes with OK without asking. Answering Yes keeps the dialog open with
            ' focus on the credit box.
            If txtFrankedRO.Text > 0 And txtFrankingCredit.Text = 0 Then
                Dim ans As MsgBoxResult = MsgBox("Did you forget the franking credit?", vbYesNo)
                If ans = vbYes Then txtFrankingCredit.Focus() : Exit Sub
            End If
        Catch ex As Exception

        End Try
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub lblDate_Click(sender As Object, e As EventArgs) Handles lblDate.Click
        Dim d As Date
        Try
            d = cGetDate.GetDate("Enter date of dividend", DateValue(lblDate.Text))
            ' A returned OLE date of zero is treated as no choice, so the label is left unchanged.
            If d <> DateTime.FromOADate(0) Then lblDate.Text = cDateSubs.ShortFormatDate(d)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' The group box is shown only while the DRP box is checked.
    ''' </summary>
    Private Sub chkDRP_CheckedChanged(sender As Object, e As EventArgs) Handles chkDRP.CheckedChanged
        If chkDRP.Checked Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub txtFrankedRO_Enter(sender As Object, e As EventArgs) Handles txtFrankedRO.Enter

    End Sub

    Private Sub txtFrankedRO_TextChanged(sender As Object, e As EventArgs) Handles txtFrankedRO.TextChanged
    End Sub

    ''' <summary>
    ''' Toggles the split between franked and unfranked. With subtotal 250, unfranked 0 and franked
    ''' 250, unfranked becomes 250 and CalcFields makes franked 0. Otherwise unfranked is cleared,
    ''' so franked becomes the full subtotal.
    ''' </summary>
    Private Sub cmdMoveDiv_Click(sender As Object, e As EventArgs) Handles cmdMoveDiv.Click
        Dim x As Double
        If txtUnfranked.Text = 0 And txtFrankedRO.Text > 0 Then
            x = txtFrankedRO.Text
            txtUnfranked.Text = x
        Else
            x = txtUnfranked.Text
            txtUnfranked.Text = 0
        End If
    End Sub
End Class
