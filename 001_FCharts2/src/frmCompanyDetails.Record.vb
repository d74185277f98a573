' Edits one company's record on a Windows form: CompanyRecordToForm copies the
' CompanyByCode(CurrentCode) record into the controls, RecalcFields derives value, profit, loss
' and market-cap labels from the text boxes and the last close, and SaveDetails writes the
' controls back to the record. The shared SuppressChange flag is set while code fills text boxes,
' so the TextChanged handlers return early instead of recalculating on every assignment. The
' Registered flag decides, at load time, which menus, controls and tab pages exist. A stop-loss
' value can be computed by evaluating a formula with clsParser against a month of daily prices.
Option Strict Off
Option Explicit On

Imports FC.Charts
Imports LibLorbetoWin.cSubs
Imports Microsoft.VisualBasic.Compatibility
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals.modGlobals

Partial Friend Class frmCompanyDetails
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Ticks all ten index boxes; these are the same chkIndex(0..9) that CompanyRecordToForm and
    ''' SaveDetails map to InIndex(1..10).
    ''' </summary>
    Private Sub cmdSelectAllIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAllIndex.Click
        Try
            Dim i As Integer
            i = 0
            Do Until i > 9
                chkIndex(i).Checked = True
                i = i + 1
            Loop
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub


    ''' <summary>
    ''' Writes only the target buy and stop loss values it is given into the text boxes, then
    ''' refreshes the derived labels once through RecalcFields.
    ''' </summary>
    Public Sub UpdateFromSizer(ByVal Ticker As String, ByVal NumberToBuy As Double, ByVal Positionvalue As Double, ByVal TargetBuyValue As Double, ByVal StopLossValue As Double)
        Try
            ' The flag makes any handler that checks it skip its work during these writes.
            ' RecalcFields sets and clears the flag itself.
            SuppressChange = True
            txtTargetBuy.Text = TargetBuyValue
            txtStopLoss.Text = StopLossValue
            SuppressChange = False
            Call RecalcFields()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdSizerHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cHelp.ShowHelp("Index.html")
    End Sub


    Private Sub cmdUseDefaultStoplossFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseDefaultStoplossFormula.Click
        ' Reads the STOPLOSSFORMULA setting. If that setting is unset, the fallback "Close - (atr
        ' * 2)" is used.
        txtStoplossformula.Text = cSettings.sGet("STOPLOSSFORMULA", "Close - (atr * 2)")
    End Sub

    ''' <summary>
    ''' Loads a month of daily prices for CurrentCode and gives the formula text to clsParser. It
    ''' evaluates the formula at AbsoluteLastRecord, rounds the result with MyRound, and puts it
    ''' into txtStopLoss.
    ''' </summary>
    Private Sub cmdUseStoplossFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseStoplossFormula.Click
        Try
            BusyMouse()
            Dim ans As Double
            Dim opJS As New clsParser("StopLossCalc")
            Dim priceData As New clsPriceData

            ' A blank or whitespace-only formula resets the stop loss to "0" without loading any
            ' prices.
            If Trim(txtStoplossformula.Text) = "" Then
                MsgBox("No stoploss formula defined")
                txtStopLoss.Text = "0"
            Else
                priceData.LoadPrices(CurrentCode, eFrequency.pDAY, eSpan.OneMonth)
                opJS.SetFormula(txtStoplossformula.Text)
                ans = opJS.Evaluate(priceData, priceData.AbsoluteLastRecord)

                ' Example: the old stop is 1.50 and the formula gives 1.42, so the user is asked
                ' to confirm and answering No keeps 1.50. A result of 1.60 is written without
                ' asking.
                If MyRound(ans) < cMath.fCur(txtStopLoss.Text) Then
                    ' vbDefaultButton2 makes No the default answer, so pressing Enter keeps the
                    ' old stop loss.
                    If MsgBox("The new stop loss value is lower than the old one. Are you sure you want to use it?", vbYesNo + vbDefaultButton2) = vbYes Then
                        txtStopLoss.Text = MyRound(ans)
                    End If
                Else
                    txtStopLoss.Text = MyRound(ans)
                End If
                priceData.ClearAll()
                priceData = Nothing
                opJS = Nothing
            End If

            ' The cursor is restored first, and then DoEvents lets pending UI messages run.
            NormalMouse()
            cDelay.DoEvents()
        Catch ex As Exception
            NormalMouse()
            ' An error numbered 23500 is shown only as its description. Any other error goes to
            ' cShowError together with a help page reference.
            If Err.Number = 23500 Then
                MsgBox(Err.Description)
            Else
                cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
            End If
        End Try
    End Sub


    Private Sub frmCompanyDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        Try
            ' For unregistered use, several menu items are disabled and given the Pro image,
            ' stop-loss and target controls are hidden, and three tab pages are removed.
            If Not Registered Then
                tsmImportTransactions.Image = My.Resources.Pro
                tsmImportTransactions.Enabled = False
                tsmExportTransactions.Image = My.Resources.Pro
                tsmExportTransactions.Enabled = False
                tsmTransactions.Image = My.Resources.Pro
                tsmTransactions.Enabled = False
                tsmListView.Enabled = False
                tsmListView.Image = My.Resources.Pro
                tsmSectorList.Enabled = False
                tsmSectorList.Image = My.Resources.Pro
                frameStoploss.Visible = False
                lblSellLine.Visible = False
                lblTargetBuy.Visible = False
                txtTargetBuy.Visible = False
                txtSellLine.Visible = False
                lblPotLossLbl.Visible = False
                lbl1.Visible = False
                lblPotentialLoss.Visible = False
                lblPotentialProfit.Visible = False
                Frame4.Visible = False
                cmdCompanyAnnounce.Visible = False
                ' RemoveByKey matches each tab page by its Name. Multiline is turned off once
                ' these pages are gone.
                TabControl1.TabPages.RemoveByKey("tabOptions")
                TabControl1.TabPages.RemoveByKey("tabTrans")
                TabControl1.TabPages.RemoveByKey("tabIndices")
                TabControl1.Multiline = False
            Else
                ' The order matters. Put is index 0 and Call is index 1, matching OptionsType
                ' "0"/"1" in CompanyRecordToForm and the "Put" text test in SaveDetails.
                cmbOptionType.Items.Add("Put")
                cmbOptionType.Items.Add("Call")
                cmbOptionType.SelectedIndex = 0
            End If


            If Registered Then
                ' The default formula is kept in ChangedDefaultStoplossFormula only for registered
                ' use.
                ChangedDefaultStoplossFormula = cSettings.sGet("STOPLOSSFORMULA", "Close - (atr * 2)")
            End If

            TabControl1.SelectedTab = TabHoldings
            cHeldTickers.FillHeldTickers()

            cAllTickers.FillAllTickers()

            If Registered Then cNews.FillNewsList(CurrentCode, ListNews)

            ' Restores the window settings saved under the key "CompanyView" before layout
            ' resumes.
            cProgramSettingsW.ReadWindowSettings("CompanyView", Me, True)
            Me.ResumeLayout()

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub frmCompanyDetails_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A close started by the user is cancelled and handed to ExitForm. Closes for any other
        ' reason go ahead normally.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            ExitForm()
        End If
    End Sub


    ''' <summary>
    ''' Copies the current company's fields into the controls with SuppressChange on, so each
    ''' assignment does not trigger RecalcFields. On an exception it logs the error and blanks the
    ''' value labels. The flag is cleared after the Try in both cases.
    ''' </summary>
    Private Sub CompanyRecordToForm()
        Try
            Dim i As Integer
            With cCo.CompanyByCode(CurrentCode)
                SuppressChange = True
                If Registered Then
                    txtStoplossformula.Visible = True
                Else
                    txtStoplossformula.Visible = False
                End If
                txtStoplossformula.Text = .StopLossFormula
                ' Uses the same setting key that SaveDetails writes. It defaults to False when the
                ' key is absent.
                chkAutoCopyToHoldings.Checked = cSettings.sGet("AutoCopyTransToHolding", False)
                DisplayHoldingQty()

                lblCode.Text = "[" & .Ticker & "]"
                txtTargetBuy.Text = .TargetBuy
                txtBreakEven.Text = .BreakEven
                txtStopLoss.Text = .StopLoss
                txtSellLine.Text = .TargetSell
                txtCompanyTitle.Text = .Title
                txtComments.Text = .Comments
                txtSector.Text = UCase(.Sector)
                ' A date up to Date.FromOADate(0), such as an unset Date, is shown blank rather
                ' than as a real date.
                If .ExDivDate <= Date.FromOADate(0) Then
                    lblExDivDate0.Text = ""
                Else
                    lblExDivDate0.Text = cDateSubs.ShortFormatDate(.ExDivDate)
                End If
                If .ExDivDate2 <= Date.FromOADate(0) Then
                    lblExDivDate1.Text = ""
                Else
                    lblExDivDate1.Text = cDateSubs.ShortFormatDate(.ExDivDate2)
                End If
                ' The sector code is looked up through CompanyTitle. An empty result shows a
                ' prompt, and an empty sector leaves lblMarketSector unchanged.
                If txtSector.Text <> "" Then
                    lblMarketSector.Text = cCo.CompanyTitle(txtSector.Text)
                    If lblMarketSector.Text = "" Then lblMarketSector.Text = "Unknown sector (Please add)"
                End If
                txtDiv0.Text = Math.Round(.Dividend, 2)
                txtDiv1.Text = Math.Round(.Dividend2, 2)
                TxtEarn.Text = Math.Round(.Earnings, 2)
                txtPE.Text = Math.Round(.PE, 2)
                txtYld.Text = Math.Round(.Yield, 2)
                txtNTA.Text = Math.Round(.NTA, 2)
                FillWL()
                ' Box i shows the title of index i + 1, because IndexTitle and InIndex are
                ' numbered from 1.
                For i = 0 To 9
                    chkIndex(i).Text = IndexTitle(i + 1)
                    If .InIndex(i + 1) Then
                        chkIndex(i).Checked = True
                    Else
                        chkIndex(i).Checked = False
                    End If
                Next
                If .OptionsExpiry <= Date.FromOADate(0) Then
                    lblExpiryDate.Text = ""
                Else
                    lblExpiryDate.Text = cDateSubs.ShortFormatDate(.OptionsExpiry)
                End If
                txtExercise.Text = .OptionsExercise
                txtOptionsIssued.Text = .OptionsIssued
                txtROE.Text = .ROE
                txtEPSGrowth.Text = .EPSGrowth

                txtDebtEquity.Text = .DebtEquity
                txtLastNTA.Text = .LastNTA
                txtIssuedShares.Text = .IssuedShares
                ' A multiplier of 0 is shown as 1, so the calculated breakeven in RecalcFields
                ' (BreakEven × multiplier) is not zeroed for records that never set it.
                If .BreakEvenMultiplier = 0 Then
                    txtMultiplier.Text = 1
                Else
                    txtMultiplier.Text = .BreakEvenMultiplier
                End If
                If Registered Then
                    ' When unregistered, the combo has no items, so setting SelectedIndex there
                    ' would throw. This check guards against that.
                    If cmbOptionType.Items.Count > 0 Then
                        If .OptionsType = "0" Then
                            cmbOptionType.SelectedIndex = 0
                        Else
                            cmbOptionType.SelectedIndex = 1
                        End If
                    End If
                End If
                txtCGVI.Text = .CGVI
                cHeldTickers.AddToList(CurrentCode)

            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            lblCurrentValue.Text = ""
            lblDate.Text = ""
            lblLastClose.Text = ""
            lblPriceEa.Text = ""
            lblGrossProfit.Text = ""
            lblPotentialLoss.Text = ""
        End Try
        SuppressChange = False
    End Sub

    ''' <summary>
    ''' Derives display figures from the last close and the holding boxes. Example: paid 1000,
    ''' holding 500 and close 2.50 give price each 2, current value 1250 and gross profit 250. A
    ''' stop of 1.80 gives potential loss 1000 − 900 = 100. A sell line of 3 gives potential profit
    ''' 500. Issued shares of 20,000,000 give market cap 50m.
    ''' </summary>
    Private Sub RecalcFields()
        Try
            Dim tCurrentValue As Double
            Dim tCurrentDate As Date

            tCurrentValue = ReadLastClose(CurrentCode)
            tCurrentDate = cCo.CompanyByCode(CurrentCode).LastDate
            SuppressChange = True
            ' Both values must be nonzero before dividing, so an empty holding cannot cause a
            ' division by zero.
            If cMath.fCur(txtTotalPaid.Text) <> 0 And cMath.fCur(txtTotalHolding.Text) <> 0 Then
                lblPriceEa.Text = Math.Round(cMath.fCur(txtTotalPaid.Text) / cMath.fCur(txtTotalHolding.Text), 3)
            Else
                lblPriceEa.Text = Math.Round(CDbl("0"), 2)
            End If
            lblCurrentValue.Text = Math.Round(tCurrentValue * cMath.fCur(txtTotalHolding.Text), 2)
            If CurrentCode = "" Then ' to stop the condition of showing results for a company that is no longer in the list.
                lblDate.Text = ""
            Else
                lblDate.Text = "on " & tCurrentDate.Date
            End If
            lblLastClose.Text = tCurrentValue
            lblGrossProfit.Text = Math.Round(cMath.fCur(lblCurrentValue.Text) - cMath.fCur(txtTotalPaid.Text), 2)
            ' A gross profit of exactly 0 counts as a gain and is coloured green.
            If CDbl(lblGrossProfit.Text) >= 0 Then
                lblGrossProfit.ForeColor = DarkGreenInk
                lblPercentage.ForeColor = DarkGreenInk
            Else
                lblGrossProfit.ForeColor = RedInk
                lblPercentage.ForeColor = RedInk
            End If

            lblPotentialLoss.Text = Math.Round(cMath.fCur(txtTotalPaid.Text) - (cMath.fCur(txtStopLoss.Text) * cMath.fCur(txtTotalHolding.Text)), 2)
            lblMarketCap.Text = Math.Round(cMath.fCur(txtIssuedShares.Text) / 1000000 * tCurrentValue, 3) & "m"

            ' A stop above the average cost gives a negative loss, which is shown as N/A. Example:
            ' a stop of 2.20 gives 1000 − 1100 = −100.
            If cMath.fCur(lblPotentialLoss.Text) < 0 Then lblPotentialLoss.Text = "N/A"

            ' With no current value, the percentage and potential profit are 0. With a value but
            ' nothing paid, the percentage is shown as (100%).
            If cMath.fCur(lblCurrentValue.Text) <> 0 Then
                If cMath.fCur(txtTotalPaid.Text) = 0 Then
                    lblPercentage.Text = "(100%)"
                Else
                    lblPercentage.Text = "(" & Math.Round(cMath.Percentage(cMath.fCur(lblCurrentValue.Text), cMath.fCur(txtTotalPaid.Text)) * 100, 2) & "%)"
                End If
                lblPotentialProfit.Text = Math.Round(cMath.fCur(CStr(cMath.fCur(txtSellLine.Text) * cMath.fCur(txtTotalHolding.Text))) - cMath.fCur(txtTotalPaid.Text), 2)
                If cMath.fCur(lblPotentialProfit.Text) < 0 Then lblPotentialProfit.Text = "N/A"
            Else
                lblPercentage.Text = Math.Round(CDbl("0"), 2)
                lblPotentialProfit.Text = Math.Round(CDbl("0"), 2)
            End If

            ' Example: a breakeven of 2.10 with multiplier 1.5 gives 3.15 before MyRound.
            txtCalcBreakeven.Text = MyRound(cMath.fCur(txtBreakEven.Text) * cMath.fCur(txtMultiplier.Text))
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            ' Only error 23000 blanks these labels. Any other error leaves whatever was already
            ' written.
            If Err.Number = 23000 Then
                lblCurrentValue.Text = ""
                lblDate.Text = ""
                lblLastClose.Text = ""
                lblPriceEa.Text = ""
                lblGrossProfit.Text = ""
            End If
        End Try
        ' The flag is cleared on exit whatever the caller set. A caller such as SaveDetails
        ' therefore continues with it False.
        SuppressChange = False
    End Sub

    ''' <summary>
    ''' Shared by both ex-div labels, and uses the sender as the label. The picker starts at the
    ''' label's date, or at today when the label is blank or holds the zero date. A picked date
    ''' whose OADate converts to 0 with CLng clears the label.
    ''' </summary>
    Private Sub lblExDivDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim d As System.Windows.Forms.Label = DirectCast(eventSender, System.Windows.Forms.Label)
        Try
            Dim DateTime_Renamed As Date
            If d.Text = "" Then
                DateTime_Renamed = Now.Date
            Else
                DateTime_Renamed = DateValue(d.Text)
                If DateTime_Renamed = Date.FromOADate(0) Then
                    DateTime_Renamed = Now.Date
                End If
            End If

            DateTime_Renamed = cGetDate.GetDate("Set ex-div date", DateTime_Renamed)
            If CLng(DateTime_Renamed.ToOADate) <> 0 Then
                d.Text = cDateSubs.ShortFormatDate(DateTime_Renamed)
            Else
                d.Text = ""
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub


    Private Sub lblExpiryDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExpiryDate.Click
        Try
            Dim DateTime_Renamed As Date

            ' Unlike the ex-div labels, the picker always starts at today, and a zero result
            ' leaves the label unchanged instead of clearing it.
            DateTime_Renamed = cGetDate.GetDate("Set expiry date", Now.Date)
            If CLng(DateTime_Renamed.ToOADate) <> 0 Then
                lblExpiryDate.Text = cDateSubs.ShortFormatDate(DateTime_Renamed)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub


    Private Sub txtSellLine_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSellLine.TextChanged
        ' Skipped while SuppressChange is set, so that text filled in by code does not recalculate
        ' on every assignment.
        If SuppressChange Then Exit Sub
        RecalcFields()
    End Sub

    Private Sub txtTotalHolding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalHolding.TextChanged
        If SuppressChange Then Exit Sub
        RecalcFields()
    End Sub

    Private Sub txtTotalPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalPaid.TextChanged
        If SuppressChange Then Exit Sub
        RecalcFields()
    End Sub

    ''' <summary>
    ''' The On Error handler logs each failing statement and resumes at the next one, so one
    ''' unparsable field does not stop the other fields from being saved. RecalcFields runs first
    ''' and leaves SuppressChange False.
    ''' </summary>
    Private Sub SaveDetails()
        On Error GoTo L0
        Dim i As Integer
        SuppressChange = True
        RecalcFields()
        With cCo.CompanyByCode(CurrentCode)
            cSettings.sSet("AutoCopyTransToHolding", chkAutoCopyToHoldings.Checked)

            .StopLossFormula = txtStoplossformula.Text
            .QtyHeld = cMath.fCur(txtTotalHolding.Text)
            .TotalPaid = cMath.fCur(txtTotalPaid.Text)
            .Yield = cMath.fCur(txtYld.Text)
            .NTA = cMath.fCur(txtNTA.Text)
            .Dividend = cMath.fCur(txtDiv0.Text)
            .Dividend2 = cMath.fCur(txtDiv1.Text)
            .Earnings = cMath.fCur(TxtEarn.Text)
            .PE = cMath.fCur(txtPE.Text)
            .StopLoss = cMath.fCur(txtStopLoss.Text)
            .TargetSell = cMath.fCur(txtSellLine.Text)
            .Sector = txtSector.Text
            .TargetBuy = cMath.fCur(txtTargetBuy.Text)
            .BreakEven = cMath.fCur(txtBreakEven.Text)
            .Comments = Trim(txtComments.Text)
            ' A blank or "0" label stores Date.FromOADate(0), which CompanyRecordToForm shows as a
            ' blank label.
            If lblExDivDate0.Text <> "" And lblExDivDate0.Text <> "0" Then
                .ExDivDate = DateValue(lblExDivDate0.Text)
            Else
                .ExDivDate = Date.FromOADate(0)
            End If
            If lblExDivDate1.Text <> "" And lblExDivDate1.Text <> "0" Then
                .ExDivDate2 = DateValue(lblExDivDate1.Text)
            Else
                .ExDivDate2 = Date.FromOADate(0)
            End If
            ' A holding of zero shares forces the total paid to zero.
            If .QtyHeld = 0 Then .TotalPaid = 0
            ' The watch-list membership is rebuilt from scratch, using the id of each checked
            ' ListWatch item.
            .ClearWatchLists()
            For i = 0 To ListWatch.CheckedItems.Count - 1
                .AddToWatchByID(ListWatch.CheckedItems(i).id)
            Next i
            For i = 0 To 9
                If chkIndex(i).Checked = True Then
                    .InIndex(i + 1) = True
                Else
                    .InIndex(i + 1) = False
                End If
            Next
            ' If cMath.fCur reads the label as 0, for example when it is blank, the zero date is
            ' stored instead of being parsed.
            If cMath.fCur(lblExpiryDate.Text) = 0 Then
                .OptionsExpiry = Date.FromOADate(0)
            Else
                .OptionsExpiry = DateValue(lblExpiryDate.Text)
            End If
            .OptionsExercise = cMath.fCur(txtExercise.Text)
            .OptionsIssued = cMath.fCur(txtOptionsIssued.Text)


            .EPSGrowth = cMath.fCur(txtEPSGrowth.Text)
            .ROE = cMath.fCur(txtROE.Text)
            .DebtEquity = cMath.fCur(txtDebtEquity.Text)
            .LastNTA = cMath.fCur(txtLastNTA.Text)
            ' Any text other than "Put" is stored as option type "1".
            If cmbOptionType.Text = "Put" Then
                .OptionsType = "0"
            Else
                .OptionsType = "1"
            End If
            .CGVI = cMath.fCur(txtCGVI.Text)
            .BreakEvenMultiplier = cMath.fCur(txtMultiplier.Text)
            .IssuedShares = cMath.fCur(txtIssuedShares.Text)
            ' A blank title is not saved, so the existing company title is kept.
            If Trim(txtCompanyTitle.Text) <> "" Then .Title = txtCompanyTitle.Text
        End With
        cDelay.DoEvents()
        SuppressChange = False
        Exit Sub

L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub


    Private Sub cmdClearAllWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAllWatch.Click
        Dim i As Integer
        ' Unchecks every watch-list item by position. Nothing is saved until SaveDetails runs.
        For i = 0 To ListWatch.Items.Count - 1
            ListWatch.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub cmdSelectAllWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAllWatch.Click
        Dim i As Integer
        ' Checks every watch-list item by position, the reverse of cmdClearAllWatch_Click.
        For i = 0 To ListWatch.Items.Count - 1
            ListWatch.SetItemChecked(i, True)
        Next
    End Sub


    ''' <summary>
    ''' Shows the import status text first. The range and the value are set in separate empty Try
    ''' blocks, so an invalid total or a count outside the range is silently dropped without losing
    ''' the status text.
    ''' </summary>
    Private Sub NewImp_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles NewImp.Progress
        tssStatus.Text = StatusString
        Try
            tssProgress.Minimum = 0
            tssProgress.Maximum = TotalCount
        Catch ex As Exception

        End Try
        Try
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same progress handling as NewImp_Progress, but driven by RIND's Progress event and writing
    ''' to the same status label and progress bar.
    ''' </summary>
    Private Sub RIND_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles RIND.Progress
        tssStatus.Text = StatusString
        Try
            tssProgress.Minimum = 0
            tssProgress.Maximum = TotalCount
        Catch ex As Exception

        End Try
        Try
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try
    End Sub

End Class
