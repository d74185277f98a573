' Provides a modal dialog for entering or editing one share purchase or sale, with its price,
' quantity, duty, brokerage, date and optional time. EnterNewPurchase and EnterNewSale set the
' transaction type, ask for a date first, and then show the form. EditTransaction loads an
' existing transaction into the controls with DataToForm and writes them back with FormToData
' unless the user cancelled; dividends are handed to frmDividend instead. Save and Cancel only
' hide the form, so callers can still read Cancelled and TranDate afterwards. Recalc derives the
' sub-total and total from the text boxes.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals
Imports LibLorbeto.cColours
Public Class frmStockTran
    Inherits System.Windows.Forms.Form
    Public Event Saved()
    ''' <summary>
    ''' Set True by Cancel, by the user closing the window, or when a date prompt returns the zero
    ''' date; only Save sets it back to False.
    ''' </summary>
    Public Cancelled As Boolean
    ''' <summary>
    ''' Holds the date chosen at entry or through lblDate; FormToData rebuilds it from the label and
    ''' adds the time box when a time is ticked.
    ''' </summary>
    Public TranDate As Date
    Dim TranString As String
    Dim TransactionType As eTranTypes
    ''' <summary>
    ''' Used as the default passed to cSettings.sGet whenever the "Brokerage" setting is read.
    ''' </summary>
    Dim mvarBrokerage As Double = 19.95!
    Friend Sub EditTransaction(ByVal Ticker As String, ByVal TranID As Integer)
        Try

            'Show an already existing transaction ready to be edited. No other command is possible
            Dim cCompany As clsCompany
            Dim cTrans As clsTran
            cCompany = cCo.CompanyByCode(Ticker)
            cTrans = cCompany.TranByID(TranID)
            ' Dividends use a separate dialog and are written back only on OK, so this form's
            ' controls are never touched for them.
            If cTrans.TranType = eTranTypes.eDividend Then
                Using frmD As New frmDividend
                frmD.DataToForm(cCompany, cTrans)
                If frmD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    'this is a dividend financial transaction
                    frmD.FormToData(cTrans)
                End If
                End Using
            Else
                DataToForm(cCompany, cTrans)
                ' Hiding the form from Save or Cancel ends this modal call, and the form's state
                ' stays readable for the check below.
                Me.ShowDialog()
                If Cancelled = False Then
                    FormToData(cCompany, TranID)
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Public Sub EnterNewPurchase(ByVal StockTitle As String)
        ' Any error is logged and execution resumes at the next statement, so the dialog can still
        ' be shown after a failed step.
        On Error GoTo inpErr
        TranString = "Purchase"
        TransactionType = eTranTypes.eBuy
        lblType.Text = TranString
        lblType.ForeColor = DarkGreenInk
        Dim thisDate As Date = cGetDate.GetDate(TranString & " Date", Now)
        TranDate = thisDate
        ' The zero OLE date is what the date prompt returns when the user cancels.
        If TranDate = Date.FromOADate(0) Then
            'cancelled by user
            Cancelled = True
            Exit Sub
        End If
        mvarBrokerage = cSettings.sGet("Brokerage", mvarBrokerage)
        ' Two decimals always, e.g. 20 shows as "20.00".
        txtBrokerage.Text = Format(mvarBrokerage, "0.00")
        lblDate.Text = cDateSubs.ShortFormatDate(thisDate)
        lblCompanyTitle.Text = StockTitle
        Me.ShowDialog()
        Exit Sub
inpErr:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub
    Public Sub EnterNewSale(ByVal StockTitle As String)
        Try


            Dim thisDate As Date
            TranString = "Sale"
            TransactionType = eTranTypes.eSell
            lblType.Text = TranString
            lblType.ForeColor = DarkRedInk
            ' Unlike a purchase, the brokerage is filled in before the date prompt, so it is set
            ' even when the prompt is cancelled.
            mvarBrokerage = cSettings.sGet("Brokerage", mvarBrokerage)
            txtBrokerage.Text = Format(mvarBrokerage, "0.00")
            thisDate = cGetDate.GetDate(TranString & " Date", Now)
            TranDate = thisDate
            ' In a single-line If, both statements after Then are conditional, so Exit Sub only
            ' runs on cancel.
            If TranDate = Date.FromOADate(0) Then Cancelled = True : Exit Sub
            lblDate.Text = cDateSubs.ShortFormatDate(thisDate)
            lblCompanyTitle.Text = StockTitle
            Me.ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub chkTime_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTime.CheckStateChanged
        If chkTime.Checked = True Then
            txtTime.Visible = True
        Else
            txtTime.Visible = False
        End If
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            Cancelled = True
            Me.Hide()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        ' Only checks for at least five characters and a colon, e.g. "09:30" passes, while "9:30"
        ' (too short) and "12345" (no colon) are rejected.
        If chkTime.Checked = True AndAlso (Len(txtTime.Text) < 5 Or txtTime.Text.Contains(":") = False) Then MsgBox("Please ensure the time field is in the format HH:MM") : Exit Sub
        Try
            Cancelled = False
            ' The entered brokerage becomes the default for the next new transaction, including
            ' when an edit is saved.
            cSettings.sSet("Brokerage", txtBrokerage.Text)
            ' Totals are refreshed before Saved is raised, so handlers see figures that match the
            ' inputs.
            Recalc()
            RaiseEvent Saved()
            Me.Hide()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        Call Recalc()
    End Sub
    Private Sub Recalc()
        'tax/duty is added to purchases, deducted from sales
        Try
            ' Val reads the leading numeric part and gives 0 for blank text, so empty fields count
            ' as zero, e.g. price 2.50 and quantity 100 give "250.00".
            lblSubTotal.Text = Format((Val(txtPriceEa.Text) * Val(txtQty.Text)), "0.00")
            ' With sub-total 250.00, duty 1.00 and brokerage 19.95, a purchase totals 270.95 and a
            ' sale 229.05.
            If TransactionType = eTranTypes.eBuy Then
                lblTotalCost.Text = Format(Val(lblSubTotal.Text) + Val(txtDuty.Text) + Val(txtBrokerage.Text), "0.00")
            Else
                lblTotalCost.Text = Format(Val(lblSubTotal.Text) - Val(txtDuty.Text) - Val(txtBrokerage.Text), "0.00")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub frmStockTran_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try


            ' Starts the remaining-characters counter at the full limit; Option Strict Off lets
            ' the Integer go into Text.
            lblLeft.Text = txtComment.MaxLength
            ' Load runs at the first ShowDialog, after DataToForm may have ticked the box, so an
            ' edited transaction's stored time is not overwritten with now.
            If chkTime.Checked = False Then txtTime.Text = Format(Now, "HH:mm")
            ' The text box was already filled by the Enter routines, so this only refreshes the
            ' field.
            mvarBrokerage = cSettings.sGet("Brokerage", 19.95!)
            txtTime.Visible = chkTime.Checked
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub frmStockTran_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The original Cancel value is written back unchanged, so closing is never blocked; only a
        ' user close marks the dialog as cancelled.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            'allow user to close the window
            Cancelled = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub lblDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDate.Click
        'which date should the transaction be changed to?
        Try
            ' The prompt starts from the current TranDate; a zero result means the user backed out
            ' and the date stays as it was.
            Dim TranDate2 As Date = cGetDate.GetDate("Enter date of " & TranString, TranDate)
            If TranDate2 = Date.FromOADate(0) Then Exit Sub
            lblDate.Text = cDateSubs.ShortFormatDate(TranDate2)
            TranDate = TranDate2
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub txtComment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.TextChanged
        'count the number of characters left to be used
        Try
            ' E.g. a limit of 100 with 30 characters typed shows 70; any error here is ignored.
            lblLeft.Text = txtComment.MaxLength - Len(txtComment.Text)
        Catch Err1 As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Both parameters are only read. The Save button is relabelled even if loading the fields
    ''' fails.
    ''' </summary>
    Sub DataToForm(ByRef cCompany As clsCompany, ByRef cTran As clsTran)
        'Display the current data
        TransactionType = cTran.TranType
        lblLeft.Visible = False
        Try

            ' Any type other than eBuy is shown as a sale.
            If TransactionType = eTranTypes.eBuy Then
                TranString = "Purchase"
                lblType.Text = "EDITING " & TranString
                lblType.ForeColor = DarkGreenInk
            Else
                'sale
                TranString = "Sale"
                lblType.Text = "EDITING " & TranString
                lblType.ForeColor = DarkRedInk
                lblLeft.Visible = False
            End If
            txtBrokerCode.Text = cTran.BrokerCode
            txtComment.Text = Trim(cTran.Desc)
            txtDuty.Text = cTran.Duty
            txtBrokerage.Text = cTran.Brokerage
            txtPriceEa.Text = cTran.Ea
            txtQty.Text = cTran.Qty
            TranDate = cTran.TranDate
            txtPortfolioCode.Text = cTran.PortfolioCode.Trim

            'If the time is specified, ensure the user doesn't change the date and time becomes
            'out of synch
            If Hour(cTran.TranDate) <> 0 Then
                chkTime.Checked = True
                txtTime.Visible = True
                txtTime.Text = Format(cTran.TranDate, "HH:mm")
            End If
            'sub-total and total cost fields
            Call Recalc()
            lblDate.Text = cDateSubs.ShortFormatDate(TranDate)
            lblCompanyTitle.Text = cCompany.Title

        Catch Err1 As Exception
            cLog.ShowMinorError(Err1, System.Reflection.MethodBase.GetCurrentMethod(), False)
        End Try
        cmdSave.Text = "Save Changes"
    End Sub
    Sub FormToData(ByRef cCompany As clsCompany, ByVal TranID As Integer)
        'Write the current transaction to the collection
        Dim cTran As clsTran = cCompany.TranByID(TranID)
        If chkTime.Checked Then
            ' TimeValue's OLE value is the fraction of a day, so a date N plus "12:00" (0.5) gives
            ' N.5, that date at noon; the date is parsed back from the label text.
            TranDate = Date.FromOADate(DateValue(lblDate.Text).ToOADate + TimeValue(txtTime.Text).ToOADate)
        Else
            TranDate = DateValue(lblDate.Text)
        End If
        ' Text fields and numeric fields are written in separate Try blocks, so a failure in one
        ' group does not stop the other.
        Try
            cTran.Desc = txtComment.Text
            cTran.BrokerCode = txtBrokerCode.Text.Trim
            cTran.PortfolioCode = txtPortfolioCode.Text.Trim
            cTran.TranDate = TranDate
        Catch Err1 As Exception
            cLog.ShowMinorError(Err1, System.Reflection.MethodBase.GetCurrentMethod(), False)
        End Try
        Try
            ' Blank or non-numeric boxes are stored as 0.
            cTran.Qty = Val(txtQty.Text)
            cTran.Ea = Val(txtPriceEa.Text)
            cTran.Brokerage = Val(txtBrokerage.Text)
            cTran.Duty = Val(txtDuty.Text)
        Catch Err1 As Exception
            cLog.ShowMinorError(Err1, System.Reflection.MethodBase.GetCurrentMethod(), False)
        End Try
        ' TransactionType came from this same transaction in DataToForm, so the type is unchanged.
        cTran.TranType = TransactionType
    End Sub


    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub cmdDelBrokerage_Click(sender As Object, e As EventArgs) Handles cmdDelBrokerage.Click
        ' Totals are not recalculated here; they refresh on Update or Save.
        txtBrokerage.Text = "0.00"
    End Sub

    Private Sub cmdDelDuty_Click(sender As Object, e As EventArgs) Handles cmdDelDuty.Click
        txtDuty.Text = "0.00"
    End Sub

    Private Sub cmdDefaultBrokerage_Click(sender As Object, e As EventArgs) Handles cmdDefaultBrokerage.Click
        ' Restores the saved default, which Save overwrites with the last entered brokerage; the
        ' value is not reformatted to two decimals.
        txtBrokerage.Text = cSettings.sGet("Brokerage", 19.95!)
    End Sub
End Class
