' Provides a window for back-testing entry and exit formulas over a date range and listing the
' trades they produce. CreateSettings turns the form's controls into a clsTTSettings object and
' hands it to the clsTTCalc instance. That instance reports back through events: Started and
' Progress drive the progress bar and lock the controls, ClearGrid and AddListItem fill the trade
' grid, Results fills the totals, and Finished unlocks the controls. Control values are kept in
' cSettings: Load restores them, and SaveValues writes them before each recalculation and on exit.
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoWin.cSubs
Imports LibLorbeto.cColours.modColours

Public Class frmTradeTester
	Private txtFormula() As TextBox
	Private lblFormulaNumber() As Label

	''' <summary>
	''' Declared WithEvents so that the cCalc_* handlers below receive its Started, Progress,
	''' AddListItem, Results and Finished events.
	''' </summary>
	Private WithEvents cCalc As New clsTTCalc
	Private CurrentCode As String = ""
	''' <summary>
	''' When True, UpdateFormulaBoxes returns at once, so change events raised while controls are
	''' being filled do not reshuffle the formula boxes.
	''' </summary>
	Private SuppressChange As Boolean

	Private mvarForceRefresh As Boolean
    ''' <summary>
    ''' Tracks whether a calculation has been launched from cmdRecalc, so the same button can act as
    ''' both Recalc and STOP.
    ''' </summary>
    Private Calculating As Boolean

    ''' <summary>
    ''' The form hides instead of closing, so these events are how its owner learns of closing,
    ''' list, company and UDI requests.
    ''' </summary>
    Public Event ClosedForm()
	Public Event ShowListView()
	Public Event EditCompany(ByVal Ticker As String)
	Public Event ShowUDIForm()

	Sub New()
        MyBase.New()
		'This call is required by the Windows Form Designer.
		SuppressChange = True
		InitializeComponent()
		' The arrays let the four formula boxes and their labels be handled by index 0 to 3, which
		' matches the TesterFormulaText0 to 3 settings keys.
		txtFormula = New TextBox() {_txtFormula_0, _txtFormula_1, _txtFormula_2, _txtFormula_3}
		lblFormulaNumber = New Label() {_lblFormulaNumber_0, _lblFormulaNumber_1, _lblFormulaNumber_2, _lblFormulaNumber_3}
		SuppressChange = False
	End Sub

	Sub ForceRefresh()
		'Use this to back up the optScanByTicker button on cmdViewCo_Click: it changes the code but doesn't enable the button.
		mvarForceRefresh = True
	End Sub
	
	Private Sub chkByWatch_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		UpdateFormulaBoxes()
		
	End Sub
	
	Private Sub cmdEditUDI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditUDI.Click
		ShowUDIMenu()
	End Sub
	
	Private Sub cmdExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExcel.Click
		Dim Filename As String
		Dim LI As ListViewItem
		Dim Idx As Integer
		Dim oText As System.Text.StringBuilder

		' With Resume Next, any failing step is logged and execution carries on at the next
		' statement, so one bad row does not abort the export.
		On Error GoTo ErrHandler

		If ListView1.Items.Count = 0 Then
			Exit Sub
		End If

		' Takes a fresh temporary file name and swaps its extension for .csv, so RunFile opens it
		' in whatever program is associated with CSV files.
		Filename = cFile.FileWithoutExt(My.Computer.FileSystem.GetTempFileName) & ".csv"
		' Creates or empties the file first, because each row is then appended to it separately.
		Call cFile.WriteTextFile(Filename, "", False)

		For Each LI In ListView1.Items
			oText = New System.Text.StringBuilder
            oText.Append(LI.Text & ",")
            For Idx = 1 To LI.SubItems.Count - 1
                ' Columns from index 2 onward have commas stripped, so a value shown as 1,234 is
                ' written as 1234 and does not split into two CSV fields.
                If Idx < 2 Then
                    oText.Append(LI.SubItems(Idx).Text)
                ElseIf Idx >= 2 Then
                    oText.Append(Replace(LI.SubItems(Idx).Text, ",", ""))
                End If
                If Idx < LI.SubItems.Count - 1 Then
                    oText.Append(",")
                End If
            Next

			Call cFile.AppendToTextFile(Filename, oText.ToString, False)
        Next
		cFile.RunFile(Filename)

        MsgBox("Attempting to open the file in your default spreadsheet software." & vbNewLine & "If the file does not open, you can open it manually here: " & vbNewLine & Filename)

		Exit Sub
ErrHandler:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		cHelp.ShowHelp("TradeTester")
	End Sub
	
	Private Sub cmdListView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdListView.Click
		RaiseEvent ShowListView()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ExitForm()
	End Sub
	
	Private Sub cmdRecalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecalc.Click
		Dim oSettingsWriter As clsTTSettings

		On Error GoTo ErrHandler

		' Settings are saved before the recalculation reads the controls, so a run always matches
		' what will be restored next time.
		SaveValues()
		
		If Calculating = False Then
			'Create a clsTTSettings object and launch the recalculation
			oSettingsWriter = CreateSettings
			cmdRecalc.Text = "STOP!"
			cmdRecalc.Font = New Font(cmdRecalc.Font, FontStyle.Bold)
			Calculating = True
			Call cCalc.ManualRecalc(oSettingsWriter)
		End If
		
		If Calculating = True Then
			cmdRecalc.Text = "Recalc"
			cmdRecalc.Font = New Font(cmdRecalc.Font, FontStyle.Regular)
			cCalc.StopCalc()
			Calculating = False
        End If

        cDelay.DoEvents()
        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

	Private Sub cmdScanResults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdScanResults.Click
		Dim LogFilename As String
		On Error GoTo ErrHandler
		' An empty return means the file picker was cancelled, and nothing is then changed.
		LogFilename = cFileSel.GetFile(SCAN_RESULTS_PATH, "*.csv")
		If LogFilename <> "" Then
			Me.Text = "Trade Tester: " & CurrentCode
			If cCalc.Intraday Then
				Me.Text = Me.Text & "  INTRADAY PRICES"
			End If
            ' Both calls get the same date-only bounds from the pickers, so the events loaded from
            ' the log and the trades shown cover one range.
            cCalc.FillTTEventsFromScanlog(LogFilename, dtpStart.Value.Date, dtpEnd.Value.Date)
            cCalc.DisplayTrades(dtpStart.Value.Date, dtpEnd.Value.Date)
        End If
		Exit Sub
ErrHandler:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Public Sub SetTickerAndFreq(ByVal StockCode As String, ByVal Frequency As eFrequency)
		Dim oSettings As clsTTSettings

        txtTicker.Text = StockCode
        ' Checking this option raises optScanTicker_CheckedChanged, which shows the ticker box and
        ' hides the watchlist combo before the settings are built.
        optScanTicker.Checked = True
        Call SelectFrequencyInCombo(cmbFrequency, Frequency)
		oSettings = CreateSettings
		' Only applies the settings to cCalc; no recalculation starts here.
		cCalc.ApplyTTSettings(oSettings)
		
	End Sub
	
	Private Sub cmdSelectPreset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectPreset.Click
		Dim oForm As frmFormulaPresets
		Dim oFormula As clsFormula
		
		'Display the preset form.
		oForm = New frmFormulaPresets
		If oForm.DialogResult = Windows.Forms.DialogResult.Abort Then
			Exit Sub
		End If
		If oForm.ShowDialog = Windows.Forms.DialogResult.OK Then
			'Import the formula texts (and desc) into txtFormula(0-1), and also into formulas 1-2
			oFormula = New clsFormula
			oFormula.Text = oForm.FormulaOne
            oFormula.Name = "Trade Tester Entry Formula"
            oFormula.Desc = oForm.Desc1
            oFormula.ID = "Tester" & 1

            txtFormula(0).Text = oForm.FormulaOne
            ToolTip1.SetToolTip(txtFormula(0), oForm.Desc1)
            FormulaDB.AddFormula(oFormula)

            oFormula = New clsFormula
			oFormula.Text = oForm.FormulaTwo
            oFormula.Name = "Trade Tester Exit Formula"
            oFormula.Desc = oForm.Desc2
            oFormula.ID = "Tester" & 2
            FormulaDB.AddFormula(oFormula)
            txtFormula(1).Text = oForm.FormulaTwo
            ToolTip1.SetToolTip(txtFormula(1), oForm.Desc2)

            ' A preset is set up to run as a long-only scan of pair 1 and 2 over a watchlist, with
            ' the first watchlist selected if any exist.
            optScanbyWatch.Checked = True
            chkUse1and2.Checked = True
			chkUse3and4.Checked = False
			chkShort1and2.Checked = False
			chkShort3and4.Checked = False

            If cmbWatch.Items.Count > 0 Then
                cmbWatch.SelectedIndex = 0
			End If
            MsgBox("The preset you selected is ready to run." & vbNewLine _
                    & "Remember to check your start and end dates." & vbNewLine _
                    & "You can also restrict the scan to a particular ticker or watchlist by ticking 'Scan'." & vbNewLine _
                    & "Now click 'Recalc' to begin.")

        End If
	End Sub
	
	Private Sub cmdViewCo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewCo.Click
		RaiseEvent EditCompany(txtTicker.Text)
	End Sub
	
    Private Sub frmTradeTester_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Call cLog.AddAction("Opening Trade Tester")

        ' FillCombos clears SuppressChange when it ends, so the flag is set again straight after
        ' it to cover the restore below.
        FillCombos()
        SuppressChange = True

        txtBrokerage.Text = MyRound(cSettings.sGet("Brokerage", 19.95F))
        txtPositionSize.Text = cSettings.sGet("PositionSize", 10000)
        ' A stored negative index (no selection) falls back to 2, the "Next day, open price."
        ' entry added by FillCombos.
        Dim idx As Integer = cSettings.sGet("TTEntryIndex", 2)
        If idx < 0 Then
            cmbEnter.SelectedIndex = 2
        Else
            cmbEnter.SelectedIndex = idx
        End If
        idx = cSettings.sGet("TTExitIndex", 2)
        If idx < 0 Then
            cmbExit.SelectedIndex = 2
        Else
            cmbExit.SelectedIndex = idx
        End If
        txtEntryPriceFormula.Text = cSettings.sGet("TTEntryPriceFormula", "")
        txtExitPriceFormula.Text = cSettings.sGet("TTExitPriceFormula", "")
        chkUsePreviousProceeds.Checked = cSettings.sGet("TTUseLastExit", False)

        For idx = 0 To 3
            txtFormula(idx).Text = cSettings.sGet("TesterFormulaText" & idx, "")
        Next

        optAlternate.Checked = cSettings.sGet("TTAlternatePairs", True)
        optOverlap.Checked = Not optAlternate.Checked

        ' With no saved start date, the range starts three months before today; the end date is
        ' always reset to today.
        dtpStart.Value = cSettings.sGet("TTStart", Now.AddMonths(-3).Date)
        dtpEnd.Text = Now.Date

        SuppressChange = False
        ' A single call once every control is restored sets the formula boxes, pairing options and
        ' custom price boxes from the final state.
        UpdateFormulaBoxes()

        Call cSettingsW.ReadColumnSettings("TTester", ListView1)
        Call cSettingsW.ReadWindowSettings("TTester", Me, True)
        Exit Sub

ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub ClearGrid()
		ListView1.Items.Clear()
	End Sub
	
	Private Sub FillCombos()
		Dim oWLI As clsWatchListItem

		On Error GoTo ErrHandler
        SuppressChange = True
        cmbEnter.Items.Clear()
        ' The order of these entries matters: CreateSettings and UpdateFormulaBoxes treat index 4
        ' as the custom price formula, and the saved indices refer to these positions.
        cmbEnter.Items.Add("Same day, typical price.")
        cmbEnter.Items.Add("Same day, close price.")
        cmbEnter.Items.Add("Next day, open price.")
        cmbEnter.Items.Add("Next day, typical price.")
        cmbEnter.Items.Add("Custom Price Formula")

        cmbExit.Items.Clear()
        cmbExit.Items.Add("Same day, typical price.")
        cmbExit.Items.Add("Same day, close price.")
        cmbExit.Items.Add("Next day, open price.")
        cmbExit.Items.Add("Next day, typical price.")
        cmbExit.Items.Add("Custom Price Formula")

        'First add the Watchlists into the watch combobox
        For Each oWLI In cWLs
            cmbWatch.Items.Add(oWLI)
        Next
        ' Selecting the first watchlist makes CreateSettings find an item to cast when scanning by
        ' watchlist.
        cmbWatch.SelectedIndex = 0

        FillFrequency(cmbFrequency, False)


        SuppressChange = False
		Exit Sub
ErrHandler:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Private Sub ExitForm()
		On Error GoTo ErrHandler
		' Values are saved before the trades and grid are cleared, so the column layout and window
		' position are stored from the live form.
		SaveValues()
        cCalc.Trades.Clear()
        ListView1.Items.Clear()
        ' The form is hidden, not disposed, so it keeps its state and can be shown again by its
        ' owner.
        Me.Hide()
        cDelay.DoEvents()
        RaiseEvent ClosedForm()
        Exit Sub
ErrHandler:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub

	Private Sub frmTradeTester_FormClosing(ByVal eventSender As Object, ByVal eventArgs As Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Closing is always cancelled so the form object survives; only a user close or a Windows
		' shutdown runs ExitForm, which hides the form.
		eventArgs.Cancel = True
		If eventArgs.CloseReason = CloseReason.UserClosing Or eventArgs.CloseReason = CloseReason.WindowsShutDown Then
            ExitForm()
        End If
    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        Dim LI As ListViewItem
        Dim Idx As Integer

        On Error GoTo ErrHandler
        ' Because errors resume at the next statement, NormalMouse is still reached after a failed
        ' step.
        BusyMouse()
        My.Computer.Clipboard.Clear()
        Dim oText As System.Text.StringBuilder = New System.Text.StringBuilder
        For Each LI In ListView1.Items
            ' Produces tab-separated rows, one line per grid item, with commas removed from
            ' columns 2 onward the same way as the CSV export.
            oText.Append(LI.Text & vbTab)
            For Idx = 1 To LI.SubItems.Count() - 1
                If Idx < 2 Then
                    oText.Append(LI.SubItems(Idx).Text)
                ElseIf Idx >= 2 Then
                    oText.Append(Replace(LI.SubItems(Idx).Text, ",", ""))
                End If
                If Idx < LI.SubItems.Count() - 1 Then
                    oText.Append(ControlChars.Tab)
                End If
            Next
            oText.AppendLine("")
        Next
        cLog.AddAction("Trade tester entries ready to transfer to clipboard.")
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(oText.ToString)
        cLog.AddAction("Trade tester entries successfully copied to clipboard.")
        NormalMouse()
        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub Form_Terminate_Renamed()
		cCalc.Trades.Clear()
	End Sub	
	
	Private Sub lblFormulaNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		FormulaPicker()
		FillFormulaBoxes()	
	End Sub
	
	Private Sub FillFormulaBoxes()
        Dim Idx As Integer
		Dim oFormula As clsFormula

        On Error GoTo ErrHandler

		For Idx = 0 To 3
            ' Formula slot Idx is read from FormulaDB under ID "Tester" & (Idx + 1), so box 0
            ' shows Tester1 and box 3 shows Tester4.
            oFormula = FormulaDB("Tester" & (Idx + 1))
            txtFormula(Idx).Text = oFormula.Text
			' Keeps the formula's ID in the box's Tag alongside its text.
			txtFormula(Idx).Tag = oFormula.ID
        Next
        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

	Private Sub ShowUDIMenu()
		RaiseEvent ShowUDIForm()
	End Sub
	
	Private Sub EnableControls()
		'Enables the buttons and formulae when the market scan is finished.
        Dim oCtl As Object
        On Error GoTo ErrHandler
        ' Only walks the form's direct controls; controls inside the frames are re-enabled through
        ' the frames in cCalc_Finished.
        For Each oCtl In Me.Controls
            If TypeOf oCtl Is Button Then
                oCtl.Enabled = True
            End If
            If TypeOf oCtl Is ComboBox Then
                oCtl.Enabled = True
            End If
            If TypeOf oCtl Is Label Then
                oCtl.Enabled = True
            End If
            If TypeOf oCtl Is CheckBox Then
                oCtl.Enabled = True
            End If
            If TypeOf oCtl Is TextBox Then
                oCtl.Enabled = True
            End If

        Next
        ' Pumps pending messages so the re-enabled controls repaint before anything else runs.
        cDelay.DoEvents()
        NormalMouse()
        Exit Sub
ErrHandler:
        Resume Next
    End Sub
	
	Private Sub DisableControls()
		'Disables the buttons and formulae when the market scan is started.

		Dim oCtl As Object
		On Error GoTo ErrHandler
		For Each oCtl In Me.Controls
			If TypeOf oCtl Is Button Then
				oCtl.Enabled = False
			End If
			If TypeOf oCtl Is ComboBox Then
				oCtl.Enabled = False
			End If
			If TypeOf oCtl Is CheckBox Then
				oCtl.Enabled = False
			End If
			If TypeOf oCtl Is TextBox Then
				oCtl.Enabled = False
			End If

		Next

        cDelay.DoEvents()

        Exit Sub
ErrHandler:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub

	Private Sub cCalc_AddListItem(ByRef LI As System.Windows.Forms.ListViewItem) Handles cCalc.AddListItem
		' cCalc builds each finished row, and the form only appends it, so column content is
		' decided in the calculator.
		ListView1.Items.Add(LI)
	End Sub
	
	Private Sub cCalc_ChangeTitle(ByVal NewTitle As String) Handles cCalc.ChangeTitle
		Me.Text = NewTitle
	End Sub
	
	Private Sub cCalc_Finished() Handles cCalc.Finished
		NormalMouse()
		EnableControls()
		tsbProgress.Visible = False
		frameEntryExit.Enabled = True
		frameFormula.Enabled = True
		frameBrokerage.Enabled = True
		FrameDates.Enabled = True
        tsbStatus.Text = "Scan finished"
        cmdRecalc.Enabled = True
        If ListView1.Items.Count > 0 Then
            ' Scrolls the grid so the last trade added is in view.
            ListView1.Items(ListView1.Items.Count - 1).EnsureVisible()
        End If
        NormalMouse()
    End Sub
	
	Private Sub cCalc_Progress(ByVal strProgress As String, ByVal Count As Integer, ByVal Max As Integer) Handles cCalc.Progress
        Try
            ' Maximum is set before Value, and setting Value outside the range throws; the Try
            ' keeps a bad Count from blocking the status text below.
            tsbProgress.Maximum = Max
            tsbProgress.Minimum = 0
            tsbProgress.Value = Count
        Catch ex As Exception
            'Argh
        End Try
        tsbStatus.Text = strProgress
	End Sub
	
	Private Sub cCalc_Results(ByVal NumberEntries As Integer, ByVal NumberExits As Integer, ByVal TotalBuys As Integer, ByVal TotalSells As Integer, ByVal Brokerage As Double, ByVal TotalNet As Double) Handles cCalc.Results
		lblEntries.Text = NumberEntries
		lblExits.Text = NumberExits

		lblEntryValue.Text = Math.Round(TotalBuys, 0)
		lblExitValue.Text = Math.Round(TotalSells, 0)

		' Brokerage is charged on both the buy and the sell of each entry: 5 entries at 19.95 give
		' 5 * 2 * 19.95 = 199.5, shown rounded as 200.
		lblBrokerage.Text = Math.Round(NumberEntries * 2 * Brokerage, 0)
		lblBrokerage.ForeColor = DarkRedInk

		lblNet.Text = Math.Round(TotalNet, 0)
		' The colour is chosen from the rounded text, so a net of -0.4 is shown as 0 in green.
		If CDbl(lblNet.Text) >= 0 Then
			lblNet.ForeColor = DarkGreenInk
		Else
			lblNet.ForeColor = DarkRedInk
		End If
	End Sub
	
	Private Sub cCalc_ClearGrid() Handles cCalc.ClearGrid
		ClearGrid()
	End Sub
	
	Private Sub cCalc_Started() Handles cCalc.Started
        Try
            ' Value is zeroed before Maximum shrinks to 1, so the old value cannot exceed the new
            ' range.
            tsbProgress.Value = 0
            tsbProgress.Minimum = 0
            tsbProgress.Maximum = 1
        Catch ex As Exception
            'Bugger
        End Try

        ' The frames are disabled as a whole because DisableControls only reaches the form's
        ' top-level controls.
        frameEntryExit.Enabled = False
		frameFormula.Enabled = False
		frameBrokerage.Enabled = False
		FrameDates.Enabled = False

		tsbProgress.Visible = True
		DisableControls()
		' Switches to the second tab so the trades are visible as they arrive.
		TabControl1.SelectedIndex = 1

        cmdRecalc.Enabled = False
        BusyMouse()
    End Sub
	
	Private Sub txtTicker_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTicker.Enter
		' Selecting the whole ticker on entry means typing replaces the old code instead of adding
		' to it.
		txtTicker.SelectAll()
	End Sub
	
	Private Sub SaveValues()
		Dim Idx As Integer
		On Error GoTo ErrHandler
        Call cSettingsW.StoreColumnSettings("TTester", ListView1)
        Call cSettingsW.StoreWindowSettings("TTester", Me)

        cSettings.sSet("Brokerage", Val(txtBrokerage.Text))
		' Val reads only the leading number, so an empty or non-numeric size such as "abc" becomes
		' 0 and is replaced by the 10000 default.
		If Val(txtPositionSize.Text) = 0 Then txtPositionSize.Text = 10000
        cSettings.sSet("PositionSize", txtPositionSize.Text)

        For Idx = 0 To 3
            cSettings.sSet("TesterFormulaText" & Idx, txtFormula(Idx).Text)
        Next

		cSettings.sSet("TTStart", dtpStart.Value)
		cSettings.sSet("Brokerage", Val(txtBrokerage.Text))
        ' A -1 index (nothing selected) is not stored, so the last valid choice is kept for the
        ' next load.
        If cmbEnter.SelectedIndex >= 0 Then
            cSettings.sSet("TTEntryIndex", cmbEnter.SelectedIndex)
        End If
        If cmbExit.SelectedIndex >= 0 Then
            cSettings.sSet("TTExitIndex", cmbExit.SelectedIndex)
        End If
        cSettings.sSet("TTUseLastExit", chkUsePreviousProceeds.Checked)
        cSettings.sSet("TTEntryPriceFormula", txtEntryPriceFormula.Text)
        cSettings.sSet("TTExitPriceFormula", txtExitPriceFormula.Text)
        cSettings.sSet("TTAlternatePairs", optAlternate.Checked)

		Exit Sub
ErrHandler:
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
    End Sub

    Private Function CreateSettings() As clsTTSettings
        Dim Idx As Integer
        On Error GoTo ErrHandler
        'Create a settings object to pass into cCalc.
        CreateSettings = New clsTTSettings

        For Idx = 0 To 3
            CreateSettings.Formula(Idx) = txtFormula(Idx).Text
        Next
        CreateSettings.UseWhichEntry = cmbEnter.SelectedIndex
        ' Index 4 is the "Custom Price Formula" entry; its formula text is passed only when that
        ' entry is chosen.
        If cmbEnter.SelectedIndex = 4 Then
            CreateSettings.CustomEntryFormula = txtEntryPriceFormula.Text
        End If

        CreateSettings.UseWhichExit = cmbExit.SelectedIndex
        If cmbExit.SelectedIndex = 4 Then
            CreateSettings.CustomExitFormula = txtExitPriceFormula.Text
        End If

        CreateSettings.Frequency = GetFrequency(chkIntraday.Checked, cmbFrequency)
        CreateSettings.ReuseProceeds = chkUsePreviousProceeds.Checked

        CreateSettings.Scan1and2 = chkUse1and2.Checked
        CreateSettings.Scan3and4 = chkUse3and4.Checked
        CreateSettings.Short1and2 = chkShort1and2.Checked
        CreateSettings.Short3and4 = chkShort3and4.Checked

        ' The scan target is reset first, and then exactly one of watchlist or specific ticker is
        ' switched on, depending on the option button.
        CreateSettings.ScanSpecificTicker = False
        CreateSettings.SpecificTicker = ""
        CreateSettings.ScanByWatch = False
        CreateSettings.WatchIDToScan = -1
        If optScanbyWatch.Checked = True Then
            ' The watchlist combo holds clsWatchListItem objects added in FillCombos, so the
            ' selected item is cast back to read its ID.
            CreateSettings.WatchIDToScan = DirectCast(cmbWatch.SelectedItem, clsWatchListItem).ID
            CreateSettings.ScanByWatch = True
        Else
            CreateSettings.SpecificTicker = txtTicker.Text
            CreateSettings.ScanSpecificTicker = True
        End If

        CreateSettings.StartDate = dtpStart.Value.Date
        CreateSettings.EndDate = dtpEnd.Value.Date
        ' The alternate and overlap choice is passed even when only one formula pair is in use,
        ' where UpdateFormulaBoxes has disabled those options.
        CreateSettings.AlternatePairs = optAlternate.Checked

        Exit Function
ErrHandler:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function
    Private Sub chkIntraday_CheckedChanged(sender As Object, e As EventArgs) Handles chkIntraday.CheckedChanged
        If chkIntraday.Checked Then
            ' The frequency combo is refilled with the intraday or the daily set of choices,
            ' depending on the check box.
            FillFrequency(cmbFrequency, True)
        Else
            FillFrequency(cmbFrequency, False)
        End If
    End Sub

    Private Sub cmbFrequency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFrequency.SelectedIndexChanged
        ' Choosing the first frequency entry flips the intraday box, whose handler then refills
        ' this combo with the other set of choices.
        If cmbFrequency.SelectedIndex = 0 Then
            chkIntraday.Checked = Not (chkIntraday.Checked)
        End If
    End Sub

    Private Sub optScanbyWatch_CheckedChanged(sender As Object, e As EventArgs) Handles optScanbyWatch.CheckedChanged
        UpdateWatchTickerScanOptions()
    End Sub
    Private Sub UpdateWatchTickerScanOptions()
        'Called when the user changes the radio buttons.
        If optScanbyWatch.Checked = True Then
            txtTicker.Visible = False
            cmbWatch.Visible = True
            ToolTip1.SetToolTip(cmdRecalc, "Enter a watchlist ID then click to show all trades.")
            cmdViewCo.Visible = False
        Else
            txtTicker.Visible = True
            cmbWatch.Visible = False
            ToolTip1.SetToolTip(cmdRecalc, "Enter a ticker symbol and click to show trades")
            cmdViewCo.Visible = True
        End If
    End Sub

    Private Sub optScanTicker_CheckedChanged(sender As Object, e As EventArgs) Handles optScanTicker.CheckedChanged
        UpdateWatchTickerScanOptions()
    End Sub

    Private Sub chkUse1and2_CheckedChanged(sender As Object, e As EventArgs) Handles chkUse1and2.CheckedChanged
        UpdateFormulaBoxes()
    End Sub
    Private Sub chkUse3and4_CheckedChanged(sender As Object, e As EventArgs) Handles chkUse3and4.CheckedChanged
        UpdateFormulaBoxes()
    End Sub
    Private Sub UpdateFormulaBoxes()
        ' Skipped while controls are being filled; Load and the constructor rely on this and make
        ' their own call afterwards.
        If SuppressChange Then Exit Sub
        ' Formulas 1 and 2 form one entry and exit pair and formulas 3 and 4 the other; each
        ' pair's boxes are shown only when its check box is ticked.
        If chkUse1and2.Checked Then
            lblFormulaNumber(0).Enabled = True
            lblFormulaNumber(1).Enabled = True
            txtFormula(0).Visible = True
            txtFormula(1).Visible = True
        Else
            lblFormulaNumber(0).Enabled = False
            lblFormulaNumber(1).Enabled = False
            txtFormula(0).Visible = False
            txtFormula(1).Visible = False
        End If
        If chkUse3and4.Checked Then
            lblFormulaNumber(2).Enabled = True
            lblFormulaNumber(3).Enabled = True
            txtFormula(2).Visible = True
            txtFormula(3).Visible = True
        Else
            lblFormulaNumber(2).Enabled = False
            lblFormulaNumber(3).Enabled = False
            txtFormula(2).Visible = False
            txtFormula(3).Visible = False
        End If

        ' Whether the two pairs alternate or overlap only matters when both pairs are in use, so
        ' the options are enabled only then.
        If chkUse3and4.Checked And chkUse1and2.Checked Then
            optAlternate.Enabled = True
            optOverlap.Enabled = True
        Else
            optAlternate.Enabled = False
            optOverlap.Enabled = False
        End If

        ' The custom price formula boxes appear only for index 4, matching the condition
        ' CreateSettings uses to pass them on.
        If cmbEnter.SelectedIndex = 4 Then
            txtEntryPriceFormula.Visible = True
        Else
            txtEntryPriceFormula.Visible = False
        End If
        If cmbExit.SelectedIndex = 4 Then
            txtExitPriceFormula.Visible = True
        Else
            txtExitPriceFormula.Visible = False
        End If
    End Sub

    Private Sub cmbEnter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEnter.SelectedIndexChanged
        UpdateFormulaBoxes()
    End Sub

    Private Sub cmbExit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExit.SelectedIndexChanged
        UpdateFormulaBoxes()
    End Sub

    Private Sub lblEarliestDateLabel_Click(sender As Object, e As EventArgs) Handles lblEarliestDateLabel.Click

    End Sub
End Class
