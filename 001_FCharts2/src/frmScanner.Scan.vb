' Runs the scanner form from setup through launch and close. Load copies stored settings into the
' controls, ticks each watchlist whose ID is in colScanWatch and, for registered use, loads saved
' entry and exit formulas. Start Scanning checks the input and calls PerformScan, which disables
' the action buttons, stores span, frequency, cutoff and last-day options in form-level fields,
' sets Working and starts BGW. ScanFinished reverses this and clears Working and CancelScan. The
' shared Working flag blocks reset, cutoff edits, closing and a second scan while a scan runs;
' user closes go through ExitForm, which saves, hides the form and raises ClosedForm.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmScanner
    Inherits System.Windows.Forms.Form

#Region "Vars"

#End Region

    ''' <summary>
    ''' Load fills the three limit boxes from the stored cap limits and sets chkSimplifiedRatings
    ''' from SimplifiedRatings. PerformScan reads cmbSpan through GetSpan.
    ''' </summary>
    Public WithEvents cmbSpan As System.Windows.Forms.ComboBox
    Public WithEvents txtSmallLimit As System.Windows.Forms.TextBox
    Public WithEvents txtMedLimit As System.Windows.Forms.TextBox
    Public WithEvents txtBigLimit As System.Windows.Forms.TextBox
    Public WithEvents chkSaveIndicators As System.Windows.Forms.CheckBox
    Public WithEvents chkSimplifiedRatings As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Validation happens only when Registered is set. The results tab is selected and settings are
    ''' saved before any check can exit, so a rejected start still leaves the results tab showing.
    ''' </summary>
    Private Sub cmdStartScanning_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartScanning.Click
        Dim GotList As Boolean

        ' Any runtime error is logged and execution resumes at the next statement, so a failing
        ' step does not stop the scan from starting.
        On Error GoTo ErrHandler

        ReadWatchIDToScan()
        SaveSettings()

        TabControl1.SelectedTab = TabPageResults

        lblStatus.Visible = True

        ' An empty selection falls back to watchlist 0. Its key "0" uses the same CStr(ID) form
        ' that Load tests with colScanWatch.Contains.
        If colScanWatch.Count > 0 Then GotList = True

        If GotList = False Then
            MsgBox("No watchlists selected for scan. Scanning all stocks.")
            ' Watchlist 0 is "All".
            colScanWatch.Add(0, "0")
        End If

        If Registered Then
            If cmbFreq.SelectedIndex = -1 Then
                MsgBox("Please select the type of prices to scan.")
                Exit Sub
            Else
                If txtFormula0.Text = "" Then
                    MsgBox("Please supply an entry formula (Condition 1)")
                    txtFormula0.Focus()
                    Exit Sub
                ElseIf chkLastDayOnly.Checked = False And Trim(txtFormula1.Text) = "" Then
                    MsgBox("Please supply an exit formula (Condition 2) OR tick the option to only scan the most recent price bar.")
                    txtFormula1.Focus()
                    Exit Sub
                End If
            End If
        End If

        PerformScan(False)

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdRego_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRego.Click
    End Sub

    Private Sub cmdResetToDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetToDefaults.Click
        Dim Ans As Integer
        On Error GoTo ErrHandler
        ' Reset is ignored while a scan runs so that settings cannot change under the background
        ' worker.
        If Working = True Then Exit Sub

        Ans = MsgBox("This will replace both formulae and return all scan settings to defaults.  Are you sure?", MsgBoxStyle.YesNo)
        If Ans = vbYes Then
            txtFormula0.Text = "close > ema1"
            txtFormula1.Text = "close < ema1"
            chkDateCutoff.Checked = True
            ' Clearing colScanWatch means the next start with nothing selected scans watchlist 0.
            ' The ticks already shown in ListWatch are not changed here.
            colScanWatch.Clear()
            ' The cap limits and the save-indicators flag are written straight to settings, so
            ' they take effect on the next Load, not in the text boxes now showing.
            cSettings.sSet("BIGCAPLIMIT", 1500000)
            cSettings.sSet("MidCapLimit", 800000)
            cSettings.sSet("SmlCapLimit", 500000)
            cSettings.sSet("SaveScannedInd", CheckState.Unchecked)
            txtShortestCode.Text = "1"
            txtLongestCode.Text = 40
            cmbFreq.SelectedIndex = 0
            cmbSpan.SelectedIndex = 0
            LoadAllPrices = False
            MsgBox("Settings reset to defaults")
        End If

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdSelectPreset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectPreset.Click
        Dim frmTemp As frmFormulaPresets

        frmTemp = New frmFormulaPresets

        ' The preset's descriptions become tooltips on the formula boxes. Its last-day flag
        ' decides whether an exit formula is needed to pass the start checks.
        If frmTemp.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtFormula0.Text = frmTemp.FormulaOne
            ToolTip1.SetToolTip(txtFormula0, frmTemp.Desc1)
            txtFormula1.Text = frmTemp.FormulaTwo
            ToolTip1.SetToolTip(txtFormula1, frmTemp.Desc2)
            If frmTemp.LastDayOnly Then
                chkLastDayOnly.Checked = True
            Else
                chkLastDayOnly.Checked = False
            End If

            MsgBox("The preset you selected is ready to run." & vbCrLf & "Now click 'Start Scanning' to begin.")
        End If
    End Sub

    Private Sub cmdUse1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUse1.Click
        txtFormula0.Text = cSettings.sGet("FormulaText0", "")
    End Sub

    Private Sub cmdUse2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUse2.Click
        txtFormula1.Text = cSettings.sGet("FormulaText1", "")
    End Sub

    Private Sub cmdUse3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUse3.Click
        txtFormula0.Text = cSettings.sGet("FormulaText2", "")
    End Sub

    Private Sub cmdUse4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUse4.Click
        txtFormula1.Text = cSettings.sGet("FormulaText3", "")
    End Sub
    ''' <summary>
    ''' The saved-formula buttons reload the scan1/scan2 files. LoadScanFormula disables each button
    ''' when its file gives no formula.
    ''' </summary>
    Private Sub cmdUseSaved1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseSaved1.Click
        LoadScanFormula(1)
    End Sub

    Private Sub cmdUseSaved2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseSaved2.Click
        LoadScanFormula(2)
    End Sub

    Private Sub frmScanner_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim BigCapLimit As Long
        Dim MidCapLimit As Long
        Dim SmlCapLimit As Long
        Dim i As clsWatchListItem

        On Error GoTo ErrHandler

        ReadWatchIDToScan()
        BigCapLimit = cSettings.sGet("BIGCAPLIMIT", 1500000)
        MidCapLimit = cSettings.sGet("MidCapLimit", 800000)
        SmlCapLimit = cSettings.sGet("SmlCapLimit", 500000)
        txtBigLimit.Text = BigCapLimit
        txtMedLimit.Text = MidCapLimit
        txtSmallLimit.Text = SmlCapLimit

        If SimplifiedRatings Then
            chkSimplifiedRatings.Checked = True
        Else
            chkSimplifiedRatings.Checked = False
        End If

        ' Each watchlist is added with its tick set from colScanWatch, so the list mirrors the IDs
        ' read just before by ReadWatchIDToScan.
        For Each i In cWLs
            If colScanWatch.Contains(CStr(i.ID)) Then
                ListWatch.Items.Add(i, True)
            Else
                ListWatch.Items.Add(i, False)
            End If
        Next i

        chkSaveIndicators.CheckState = cSettings.sGet("SaveScannedInd", 0)

        WideMode = True

        txtShortestCode.Text = cSettings.sGet("SHORTESTSCANCODE", 1)
        txtLongestCode.Text = cSettings.sGet("LONGESTSCANCODE", 40)
        ' This label value is overwritten a few lines below by the stored cutoff date, whose
        ' default is the same seven days back.
        lblDateCutoff.Text = cDateSubs.ShortFormatDate(Date.FromOADate(Now.ToOADate - 7))
        txtTradedInDays.Text = cSettings.sGet("TradedInPastXDays", 14)
        ' Fewer than 14 days is raised to 14. For example, a stored 7 shows as "14", and a
        ' non-numeric value gives Val 0 and also becomes "14".
        If Val(txtTradedInDays.Text) < 14 Then txtTradedInDays.Text = "14"

        chkTradedInPastX.CheckState = cSettings.sGet("ScanTradedInPastXOnly", 0)

        chkLastDayOnly.CheckState = cSettings.sGet("ScanLastDayOnly", 1)

        chkDateCutoff.CheckState = cSettings.sGet("OnlyScanTradedAfter", 0)
        lblDateCutoff.Text = cDateSubs.ShortFormatDate(cSettings.sGet("OnlyScanTradedAfterDate", Now.AddDays(-7)))

        DisplayRatingsTitles()

        ' Unregistered use gets the SE screen. Registered use drops the SE tab and fills both
        ' formula boxes from saved files or settings.
        If Registered = False Then
            SetupScreenForSE()
        Else
            TabControl1.TabPages.Remove(TabPageSE)
            LoadScanFormula(1)
            LoadScanFormula(2)
        End If

        FillFrequency(cmbFreq, False)
        FillSpanCombo(cmbSpan, False)
        SetupTree()

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmScanner_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved on every close attempt, even one that is then cancelled.
        SaveSettings()

        If Working = True Then
            eventArgs.Cancel = True
            Exit Sub
        End If

        ' A user close is cancelled and turned into ExitForm, which hides the form. Other close
        ' reasons, such as a shutdown, are allowed to close it.
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            eventArgs.Cancel = True
            ExitForm()
        End If
    End Sub

    Private Sub PerformScan(ByVal SuppressWarnings As Boolean)
        Dim StkNumber As Integer
        Dim LastStkNumber As Integer

        On Error GoTo ErrHandler

        ' This is set before the Working guard, so ExitForm reports true after any scan attempt,
        ' including one refused because a scan was already running.
        mvarDidScan = True

        If Working Then Exit Sub

        cmdStartScanning.Enabled = False
        cmdListView.Enabled = False
        cmdResetToDefaults.Enabled = False
        cmdSelectPreset.Enabled = False

        SetupTree()
        TimerStart = DateAndTime.Timer
        fraProgress.Visible = True
        lblBuyTitle.Text = ""
        lblSellTitle.Text = ""
        lblHoldTitle.Text = ""
        lblWaitTitle.Text = ""
        Span = GetSpan(Intraday, cmbSpan)

        ' Code bounds are clamped to 1..40. For example, "0" becomes 1 and "55" becomes 40. The
        ' upper bound has no lower clamp, so "0" there stays 0.
        StkNumber = Val(txtShortestCode.Text)
        If StkNumber < 1 Then StkNumber = 1

        LastStkNumber = Val(txtLongestCode.Text)
        If LastStkNumber > 40 Then LastStkNumber = 40

        Working = True
        lblStatus.Text = ""
        cmdExit.Text = "Cancel Scan"
        mvarFreq = GetFrequency(Intraday, cmbFreq)
        ProgressBar1.Visible = True

        ' Only the two all-data spans load every price. For those spans the progress caption says
        ' bracketed numbers are price counts.
        If Span = eSpan.AllData Or Span = eSpan.AllIntraday Then
            LoadAllPrices = True
            fraProgress.Text = "Progress. Number prices loaded shown in brackets"
        Else
            LoadAllPrices = False
            fraProgress.Text = "Progress"
        End If

        cSettings.sSet("ScanFormulaText0", txtFormula0.Text)
        ' The exit formula is stored only when it is in use, so a blank box in last-day mode does
        ' not overwrite the stored one.
        If chkLastDayOnly.Checked = False Then cSettings.sSet("ScanFormulaText1", txtFormula1.Text)

        If Registered Then
            lblNotify.Text = "FCharts SE close/ema2 crossover scan"
        End If

        If cSettings.sGet("SaveScannedInd", 0) = 1 Then mvarSaveIndicators = True

        ' With no date cutoff, the cutoff is OLE Automation day -1, one day before OA date zero.
        If chkDateCutoff.Checked Then
            mvarCutoffDate = DateValue(lblDateCutoff.Text)
        Else
            mvarCutoffDate = Date.FromOADate(-1)
        End If

        ' The traded-in-past-X option overrides the date above. With 20 days, the cutoff is now
        ' minus 20 days. DateValue(CStr(...)) drops the time of day, so the cutoff falls at
        ' midnight.
        If chkTradedInPastX.Checked Then
            If Val(txtTradedInDays.Text) < 14 Then txtTradedInDays.Text = "14"
            mvarCutoffDate = DateValue(CStr(Date.FromOADate(DateAndTime.Now.ToOADate - Val(txtTradedInDays.Text))))
        End If

        mvarLastDayOnly = chkLastDayOnly.Checked


        ' The Buy and Hold labels show the entry formula as a tooltip, and the Sell and Wait
        ' labels show the exit formula.
        ToolTip1.SetToolTip(lblBuy, txtFormula0.Text)
        ToolTip1.SetToolTip(lblHold, txtFormula0.Text)
        ToolTip1.SetToolTip(lblSell, txtFormula1.Text)
        ToolTip1.SetToolTip(lblWait, txtFormula1.Text)
        ToolTip1.SetToolTip(lblBuyTitle, txtFormula0.Text)
        ToolTip1.SetToolTip(lblHoldTitle, txtFormula0.Text)
        ToolTip1.SetToolTip(lblSellTitle, txtFormula1.Text)
        ToolTip1.SetToolTip(lblWaitTitle, txtFormula1.Text)

        cLog.AddAction("Starting scan")
        ' BGW is a BackgroundWorker, so this call returns at once and the scan runs on another
        ' thread with Working still True.
        BGW.RunWorkerAsync()

        Exit Sub
ErrHandler:
        ' If setup fails, the error is shown and ScanFinished re-enables the buttons and clears
        ' Working so that another scan can start.
        modVar.cShowError.ShowErrObj(Err, Reflection.MethodBase.GetCurrentMethod, "index.htm")

        ScanFinished()
        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' RatingTitle indexes map 0 to Buy, 1 to Sell, 2 to Hold and 3 to Wait. On an exception the
    ''' labels not yet reached keep their old text.
    ''' </summary>
    Private Sub DisplayRatingsTitles()
        Try
            lblBuy.Text = RatingTitle(0) & ":"
            lblSell.Text = RatingTitle(1) & ":"
            lblHold.Text = RatingTitle(2) & ":"
            lblWait.Text = RatingTitle(3) & ":"
        Catch ex As Exception

        End Try

    End Sub
    Private Sub lblDateCutoff_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDateCutoff.Click
        Dim TempDate As Date

        On Error GoTo ErrHandler

        If Working = True Then Exit Sub
        TempDate = cGetDate.GetDate("Enter cutoff date", Now)
        ' A returned date whose OA value rounds to zero leaves the label unchanged, so the
        ' previous cutoff stays.
        If CLng(TempDate.ToOADate) <> 0 Then
            lblDateCutoff.Text = cDateSubs.ShortFormatDate(TempDate)
        End If

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub ScanFinished()
        On Error GoTo ErrHandler

        ' The elapsed time uses DateAndTime.Timer, the seconds since midnight, and is shown only
        ' for a scan that was not cancelled. CancelScan is then cleared so the next scan starts
        ' uncancelled.
        If CancelScan = False Then
            Me.Text = "Scan completed in " & Math.Round(DateAndTime.Timer - TimerStart, 2) & " seconds"
        End If

        CancelScan = False

        Working = False

        fraProgress.Visible = False
        cmdStartScanning.Enabled = True
        cmdListView.Enabled = True
        cmdResetToDefaults.Enabled = True
        cmdSelectPreset.Enabled = True
        If Registered Then SetupScan2Display()

        ProgressBar1.Visible = False
        cmbFreq.Enabled = True

        cmdExit.Text = "Exit"

        cDelay.DoEvents()

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub ExitForm()
        ' Formulas and options are saved before the code range, so both reach settings before the
        ' form hides and ClosedForm is raised.
        SaveScanFormulae()

        ' Val turns blank or non-numeric text in the code boxes into 0.
        cSettings.sSet("SHORTESTSCANCODE", CShort(Val(txtShortestCode.Text)))
        cSettings.sSet("LONGESTSCANCODE", CShort(Val(txtLongestCode.Text)))

        ShutDown = True
        Me.Hide()
        cDelay.DoEvents()

        ' Listeners learn whether a scan was attempted through mvarDidScan.
        RaiseEvent ClosedForm(mvarDidScan)

    End Sub

    'load any scanner formulas they have saved
    'FormulaNum =1 (entry formula) =2 (exit formula)

    Private Sub LoadScanFormula(ByVal FormulaNum As Integer)

        Dim FName As String
        Dim FilNum As Integer
        Dim TmpFormula As String

        On Error GoTo ErrHandler

        TmpFormula = ""

        ' FreeFile provides an unused file number for the legacy FileOpen/LineInput calls. Only
        ' the first line of the file is read as the formula.
        FilNum = FreeFile()

        FName = System.IO.Path.Combine(FORMULA_PATH, "scan" & FormulaNum & ".fml")

        If cFile.FileExists(FName) Then
            FileOpen(FilNum, FName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            TmpFormula = LineInput(FilNum)
            FileClose(FilNum)
        End If

        ' A missing or blank file falls back to the formula stored by the last scan, then to
        ' FormulaText0 or FormulaText1. The matching Use Saved button is disabled because no saved
        ' file supplied one.
        If Trim(TmpFormula) = "" Then
            If FormulaNum = 1 Then
                txtFormula0.Text = cSettings.sGet("ScanFormulaText0", cSettings.sGet("FormulaText0", ""))
                cmdUseSaved1.Enabled = False
            Else
                txtFormula1.Text = cSettings.sGet("ScanFormulaText1", cSettings.sGet("FormulaText1", ""))
                cmdUseSaved2.Enabled = False
            End If
        Else
            If FormulaNum = 1 Then
                txtFormula0.Text = TmpFormula
            Else
                txtFormula1.Text = TmpFormula
            End If
        End If

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub SaveScanFormulae()
        On Error GoTo ErrHandler

        'save the formulae so they are available for next time
        If Val(txtTradedInDays.Text) < 14 Then txtTradedInDays.Text = "14"
        cSettings.sSet("TradedInPastXDays", txtTradedInDays.Text)
        cSettings.sSet("OnlyScanTradedAfter", chkDateCutoff.CheckState)
        ' If the label text is not a date, DateValue raises an error. Resume Next skips only this
        ' setting, and the remaining ones are still saved.
        cSettings.sSet("OnlyScanTradedAfterDate", DateValue(lblDateCutoff.Text))
        cSettings.sSet("ScanTradedInPastXOnly", chkTradedInPastX.CheckState)
        cSettings.sSet("ScanLastDayOnly", (chkLastDayOnly.CheckState))
        cSettings.sSet("ScanFormula1", txtFormula0.Text)
        cSettings.sSet("ScanFormula2", txtFormula1.Text)

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub PickFormulae(ByVal FormulaNum As Integer)

        Dim frmTemp As frmFormulaPicker

        On Error GoTo ErrHandler

        frmTemp = New frmFormulaPicker
        ' PickScanFormulae shows the picker for the given formula number. Number 1 fills the entry
        ' box and any other number fills the exit box, unless the picker was cancelled.
        frmTemp.PickScanFormulae(FormulaNum)

        If frmTemp.Cancelled = False Then
            If FormulaNum = 1 Then
                txtFormula0.Text = frmTemp.SelectedFormula
            Else
                txtFormula1.Text = frmTemp.SelectedFormula
            End If
        End If

        ' The picker is closed and released here whether or not a formula was chosen.
        frmTemp.Close()
        frmTemp = Nothing

        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

End Class
