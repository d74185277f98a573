' Runs the main form's startup and its everyday timers and child-form events. The Load handler
' finds the settings folder, loads settings and checks registration. It then picks a database file
' (the saved one, then the default, then the command line) and loads it behind a splash screen
' before starting the refresh and update timers. Other handlers react to events from the tester,
' list view, scanner, downloaders and backfill forms, opening chart windows or dropping their
' references on close. AutoShowTimer steps through tickers using the shared TimerCount,
' DelaySeconds, AutoNextOn and AutoPreviousOn, while RefreshTimer redraws intraday charts whose
' latest price changed.
Option Strict Off
Option Explicit On

Imports System.IO
Imports LibLorbetoEngine
Imports LibLorbetoEngine.Compression
Imports LorbetoControls
Imports LibLorbetoEngine.cDrawingFunctions
Imports LibLorbetoEngine.SJString
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoWin
Imports LibLorbetoWin.App
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The order of steps matters: settings must load before CheckReg reads the registration
    ''' values, and the database path must be set before LoadDatabase. One Try covers the whole
    ''' sequence, so any failure ends the process through the Catch.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try

            PanelMainControls.Enabled = False
            lblVersion.Text = "v" & App.Version
            ' Stays True until the final step of a successful startup, so redraws are held back
            ' while windows and data are being built.
            SuppressRedraw = True
            CurrentSettingsFile = "FCharts2.ini"
            ' The folder is created before the log file, settings file and default database paths
            ' are placed inside it.
            APPLICATION_DATA_FOLDER = New clsFindSettingsFolder().FindSettingsFolder("FCharts2.ini", False)
            cFile.MkMissingDir(APPLICATION_DATA_FOLDER)
            SETTINGS_FILE_WITH_PATH = Path.Combine(APPLICATION_DATA_FOLDER, CurrentSettingsFile)
            cLog.OverrideLogFilename(Path.Combine(APPLICATION_DATA_FOLDER, "log.txt"))
            cFormFont.SetFormFont(Me, cUIFont.UIFont)
            cProgramSettings.LoadSettings(SETTINGS_FILE_WITH_PATH)
            ' The menu item shows the inverse of UseMDI, so with the default of True the item is
            ' unchecked and charts stay inside the main window.
            AllowChartsOutsideMainProgramWindowToolStripMenuItem.Checked = Not cProgramSettings.sGet("UseMDI", True)
            ' The chart windows made at start follow the saved choice.
            UseMDI = cProgramSettings.sGet("UseMDI", True)
            ' Read before the first LogEvent, so the setting already applies to the startup entry.
            If cProgramSettings.sGet("NOLOGGING", False) Then cLog.NoLogging = True
            cLog.LogEvent("Startup", True)
            Call CheckReg()
            If Registered = False Then modInitUserControl.InitUserControl()
            If Registered Then
                AboutFCSEToolStripMenuItem.Visible = False
                AboutFChartsProToolStripMenuItem.Visible = False
            Else
                ' In unregistered mode each feature reserved for registered users is disabled, and
                ' several of them get the Pro image or a tooltip.
                NewsToolStripMenuItem.Enabled = False
                NewsToolStripMenuItem.Image = My.Resources.Resources.Pro
                NewsToolStripMenuItem1.Enabled = False
                NewsToolStripMenuItem1.Image = My.Resources.Resources.Pro

                cmdListView.Enabled = False
                ToolTip1.SetToolTip(cmdListView, "Available in FCharts PRO only")
                cmdTradeTester.Enabled = False
                ToolTip1.SetToolTip(cmdTradeTester, "Available in FCharts PRO only")
                CreateEditIndexesToolStripMenuItem.Image = My.Resources.Resources.Pro
                CreateEditIndexesToolStripMenuItem.Enabled = False
                TradeTesterToolStripButton.Enabled = False
                cmdPortfolio.Enabled = False
                ListViewToolStripButton.Enabled = False
                AboutFCSEToolStripMenuItem.Visible = True
                AboutFChartsProToolStripMenuItem.Visible = True
                tsbHoldings.Enabled = False
            End If

            ' Falls back to the default database in the settings folder when no previous file is
            ' saved or the saved file no longer exists, for example after it was deleted. The
            ' command line can still replace the result.
            DB_SETTINGS_FILEWITHPATH = cProgramSettings.sGet("PrevDBFile", Path.Combine(APPLICATION_DATA_FOLDER, "Default.FCharts2"))
            If cFile.FileExists(DB_SETTINGS_FILEWITHPATH) = False Then
                DB_SETTINGS_FILEWITHPATH = Path.Combine(APPLICATION_DATA_FOLDER, "Default.FCharts2")
            End If

            ' parse command line

            DB_SETTINGS_FILEWITHPATH = ReadFromCommandLine(DB_SETTINGS_FILEWITHPATH)

            ' Database paths are derived from the chosen file before LoadDatabase runs.
            SetDatabasePaths(DB_SETTINGS_FILEWITHPATH)
            InIDE()
            tssVersion.Text = "FCharts " & App.Version
            InIDE()
            TimerUpdate.Enabled = False
            LogStartupVars()
            ReadToolbarSettings()
            ' When running registered inside the IDE, DisableTester is cleared so the tester can
            ' be used.
            If Registered AndAlso InIDE() Then
                DisableTester = False
                cLog.AddAction("Trade Tester always available in IDE mode")
            End If
            ' Show your splash screen here

            cLog.AddAction("Loading splash screen")
            ' Splash is held loosely, so each DirectCast below must match the type made here.
            ' Registered is not changed after CheckReg, so the same branch is taken each time.
            If Registered Then Splash = New frmSplashPro Else Splash = New frmSplashSE
            cLog.AddAction("Loaded splash screen")
            If Registered Then
                DirectCast(Splash, frmSplashPro).lblProgress.Text = "Initialising"
            Else
                DirectCast(Splash, frmSplashSE).lblProgress.Text = "Initialising"
            End If
            Splash.Show()
            ' Forcing pending messages lets the splash paint before the slow database load begins.
            cDelay.DoEventsForced()
            AutoShowTimer.Enabled = False
            RefreshTimer.Enabled = False
            If cDateSubs.TranslateMonthNames Then cLog.AddAction("Non-English version of Windows detected.")
            If Registered Then InitialiseMMA()
            cLog.AddAction("Splash shown")

            If CoDB Is Nothing Then
                cLog.AddAction("Error Initialising COdb")
                EndProgram()
            End If

            cLog.AddAction("Initialising COdb")

            cCo = New clsCompanies
            If cCo Is Nothing Then
                cLog.AddAction("Error Initialising cCO")
                EndProgram()
            End If
            BusyMouse()
            IForm = New frmIntraday
            cNews = New clsNews
            If Registered Then
                DirectCast(Splash, frmSplashPro).lblProgress.Text = "Loading " & cFile.FileOnly(DB_SETTINGS_FILEWITHPATH)
            Else
                DirectCast(Splash, frmSplashSE).lblProgress.Text = "Loading " & cFile.FileOnly(DB_SETTINGS_FILEWITHPATH)
            End If
            cDelay.DoEvents()
            LoadDatabase(DB_SETTINGS_FILEWITHPATH, True)
            LoadRecentFileList()
            cProgramSettingsW.ReadWindowSettings("FC2Main", Me, True)
            ShutDown = False
            ' Clamped to 1000–60000 ms and written back, so the stored value stays in range. A
            ' saved 500 becomes 1000, 90000 becomes 60000, and the default of 5000 is kept as is.
            RefreshTimerInterval = cSettings.sGet("RefreshTimerInterval", 5000)
            If RefreshTimerInterval < 1000 Then
                RefreshTimerInterval = 1000
            ElseIf RefreshTimerInterval > 60000 Then
                RefreshTimerInterval = 60000
            End If
            cSettings.sSet("RefreshTimerInterval", RefreshTimerInterval)
            If Registered Then
                Me.Text = "FCharts2 Pro by Example Charting Ltd (www.charting-vendor.example) Registered to " & RegName
            Else
                Me.Text = "FCharts2 SE by Example Charting Ltd (www.charting-vendor.example)"
            End If
            cLog.AddAction("Resetting LongestPeriod")
            SetLongestPeriod(0)
            ' Runs after the database is loaded and while the splash is still showing, and
            ' receives the splash form.
            ProcessCommandLine(Splash)

            If Registered Then
                DirectCast(Splash, frmSplashPro).lblProgress.Text = "Startup complete"
            Else
                DirectCast(Splash, frmSplashSE).lblProgress.Text = "Startup complete"
            End If
            cDelay.DoEvents()
            ' In unregistered mode the splash stays at least three more seconds, except when
            ' running in the IDE.
            If Registered = False Then
                'just to show the splashscreen for testing
                cDelay.DoEvents()
                If InIDE() = False Then
                    cDelay.Delay(3)
                End If
            End If
            Splash.Hide()
            Splash = Nothing
            NormalMouse()
            StartRefreshTimer()
            cLog.AddAction("Setup complete")
            ' Set only once every earlier step has completed without throwing.
            STARTUPOK = True
            SetupLanguages()
            Me.Show()
            cDelay.DoEvents()
            If cProgramSettings.sGet("ShowHints", True) Then ShowHintForm()
            ' The updater is created after the form is shown. TimerUpdate's first tick then does
            ' the single update check.
            Updater = New frmUpdater(SETTINGS_FILE_WITH_PATH, False)
            TimerUpdate.Enabled = True
            InIDE()

            If Not Registered Then SetupForSE()
            DisplayAdvert()
            If WindowCount() = 0 Then MsgBox("Click 'Window' then 'New' to open your first chart window")
            SuppressRedraw = False
        Catch ex As Exception
            ' The End statement stops the process at once, without FormClosing or any other
            ' shutdown code running.
            cShowError.ShowErr(ex, System.Reflection.MethodBase.GetCurrentMethod, "")
            End 'don't use EndProgram(), it will throw an exception and try to run here again
        End Try
    End Sub
    ''' <summary>
    ''' The registration fields are cleared first, so a decryption failure leaves the program
    ''' unregistered. PassedReg is still checked with whatever values remain. A failed check in
    ''' trial mode shows a message and removes the saved values so they are not tried again. A
    ''' failed check outside trial mode stays silent.
    ''' </summary>
    Private Sub CheckReg()
        RegName = ""
        RegSerial = ""
        Registered = False
        Try
            RegName = cDecrypt.DecryptWithUnwrapW(cProgramSettings.sGet("RegName", ""))
            RegSerial = cDecrypt.DecryptWithUnwrapW(cProgramSettings.sGet("RegSer", ""))
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Try
            If cReg.PassedReg(RegShortCode, RegName, RegSerial) Then
                Registered = True
                NewRegMode = True
                If cReg.IsTrial Then
                End If
            Else
                'trial over
                If cReg.IsTrial Then
                    MsgBox("Your trial period has expired. Reverting to FCharts SE.")
                    Registered = False
                    cProgramSettings.DeleteSettingByName("RegName")
                    cProgramSettings.DeleteSettingByName("RegSer")
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Window settings are stored on every close attempt. A close by the user is cancelled and
    ''' handed to UserExit, while other close reasons, such as Windows shutting down, go ahead.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cProgramSettingsW.StoreWindowSettings("FC2Main", Me)
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            UserExit()
        End If
    End Sub

    Private Sub mnuShowTrades_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If Registered = True Then ShowTradeTester()
    End Sub

    ''' <summary>
    ''' Only one tester form exists at a time. An open one is restored and brought forward. A new
    ''' one starts on the current window's ticker and frequency. Errors are logged and execution
    ''' resumes at the next statement.
    ''' </summary>
    Private Sub ShowTradeTester()
        On Error GoTo oops
        If Registered = False Then Exit Sub

        If fTester IsNot Nothing Then
            fTester.WindowState = FormWindowState.Normal
            fTester.Show()
            fTester.BringToFront()
            Exit Sub
        End If
        fTester = New frmTradeTester
        fTester.SetTickerAndFreq(CurrentWindow.CurrentCode, CurrentWindow.PriceData.Frequency)
        fTester.Show()
        Exit Sub
oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub Tester_ClosedForm() Handles fTester.ClosedForm
        ' Clearing the reference makes the next ShowTradeTester create a fresh form.
        fTester = Nothing
    End Sub

    Private Sub Tester_ShowListView() Handles fTester.ShowListView
        ' Each source passes its own number to ShowListView: 1 here, 4 from backfill and 5 from
        ' the scanner.
        If Registered = True Then ShowListView(1)
    End Sub

    Private Sub Scanner_ShowChart(ByVal Ticker As String) Handles Scanner.ShowChart
        ShowNewWindow(Ticker)
    End Sub
    ''' <summary>
    ''' Redraws the current chart window with the chosen ticker, then brings the main form forward
    ''' again.
    ''' </summary>
    Private Sub Scanner_ChangeChart(ByVal Ticker As String) Handles Scanner.ChangeMainChart
        Try
            CurrentWindow.DrawAllCharts(Ticker)
            Me.BringToFront()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub ListView_CreateExternal(ByVal Ticker As String) Handles ListView.CreateExternal
        ShowNewWindow(Ticker)
    End Sub

    Private Sub ListView_ChangedSettings() Handles ListView.ChangedSettings
    End Sub

    ''' <summary>
    ''' Reuses a window already showing the ticker, or creates, shows and draws a new one. The list
    ''' view is brought forward last so it stays above the chart.
    ''' </summary>
    Private Sub ListView_ChangeTicker(ByVal Ticker As String) Handles ListView.ChangeTicker
        Dim fc As frmChart
        fc = FindWindowMatching(Ticker)
        If fc Is Nothing Then
            fc = NewChartForm(Ticker)
            fc.Show()
            fc.DrawAllCharts(Ticker)
        End If
        fc.WindowState = FormWindowState.Normal
        fc.BringToFront()
        ListView.BringToFront()
    End Sub

    Private Sub ListView_Closedform() Handles ListView.ClosedForm
        On Error GoTo oops
        If ListView.MadeChanges Then
        End If
        ListView = Nothing
        Exit Sub
oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub ZoomChart()
        Try
            ShowNewWindow(CurrentWindow.CurrentCode)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub DirectDownloader_ClosedForm() Handles fDirectDownloader.CloseForm
        ' The direct downloader reference is dropped after hiding, while fDownloader below is only
        ' hidden and kept for reuse.
        fDirectDownloader.Hide()
        fDirectDownloader = Nothing
    End Sub

    Private Sub Downloader_ClosedForm() Handles fDownloader.CloseForm
        fDownloader.Hide()
    End Sub

    Private Sub Scanner_FinishedScan() Handles Scanner.FinishedScan
        Me.BringToFront()
    End Sub

    Private Sub Scanner_ShowListView() Handles Scanner.ShowListView
        ShowListView(5)
    End Sub

    Private Sub fBackfill_ShowListView() Handles fBackfill.ShowListView
        ShowListView(4)
    End Sub

    Private Sub fBackfill_ShowDirectDownloader() Handles fBackfill.ShowDirectDownloader
        ' The backfill form is hidden before the direct downloader is shown.
        fBackfill.Hide()
        ShowDirectDownloader()
    End Sub

    Private Sub Scanner_ClosedForm(ByVal DidScan As Boolean) Handles Scanner.ClosedForm
        On Error GoTo oops
        Scanner = Nothing
        Exit Sub
oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Toggles forward stepping, and first turns off backward stepping so only one direction runs.
    ''' Starting saves the delay and the current ticker, which the tick handler uses as its stop
    ''' point. A blank delay gives Val 0 and still starts stepping, while a negative one does not.
    ''' Calling it while forward stepping is already on cancels it.
    ''' </summary>
    Private Sub AutoNext()
        If AutoPreviousOn Then AutoPreviousOn = False
        Try
            If AutoNextOn = False Then
                cSettings.sSet("DelaySeconds", Val(txtDelay.Text))
                cSettings.sSet("AutoFirstTickerShown", CurrentWindow.CurrentCode)
                If Val(txtDelay.Text) >= 0 Then
                    AutoNextOn = True
                    ShowCountdown()
                End If
            Else
                AutoNextOn = False
                CancelAutoMove()
                PrinterSelected = False

            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Same as AutoNext with the directions swapped. If forward stepping was running, this turns it
    ''' off and restarts the countdown going backwards.
    ''' </summary>
    Private Sub AutoPrevious()
        If AutoNextOn Then AutoNextOn = False
        Try
            If Not AutoPreviousOn Then
                cSettings.sSet("DelaySeconds", Val(txtDelay.Text))
                cSettings.sSet("AutoFirstTickerShown", CurrentWindow.CurrentCode)
                If Val(txtDelay.Text) >= 0 Then
                    AutoPreviousOn = True
                    ShowCountdown()
                End If
            Else
                AutoPreviousOn = False
                CancelAutoMove()
                PrinterSelected = False
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' TimerCount is decremented first. A move happens on the tick where it reaches 0 or below, and
    ''' the count resets to DelaySeconds. With a delay of 5 the label shows 4, 3, 2, 1, then the
    ''' ticker moves and shows "A".
    ''' </summary>
    Private Sub AutoShowTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AutoShowTimer.Tick
        TimerCount = TimerCount - 1
        lblCountdown.Text = ""
        Try

            Dim Taken As Boolean = False
            If AutoPreviousOn Then
                If TimerCount <= 0 Then
                    TimerCount = DelaySeconds
                    lblCountdown.Text = "A"
                    CurrentWindow.ShowPrevTicker()
                    ' For both directions the image is saved at the end of the tick, after the
                    ' move, so the newly shown ticker is captured. Saving happens only in
                    ' registered mode.
                    If SaveImagesToolStripMenuItem.Checked Then Taken = True
                Else
                    lblCountdown.Text = TimerCount
                End If
            End If
            If AutoNextOn Then
                If TimerCount <= 0 Then
                    TimerCount = DelaySeconds
                    lblCountdown.Text = "A"
                    If SaveImagesToolStripMenuItem.Checked Then Taken = True
                    CurrentWindow.ShowNextTicker()
                Else
                    lblCountdown.Text = TimerCount
                End If
            End If

            If Registered Then
                If Taken Then
                    CurrentWindow.SaveAllCharts(Imaging.ImageFormat.Png)
                End If
            End If

            ' Unless Repeat is checked, stepping stops when a move (which sets TimerCount back to
            ' DelaySeconds) comes back to the ticker stored at the start.
            If RepeatToolStripMenuItem.Checked = False And TimerCount = DelaySeconds Then
                ' Once the stepping has passed through the list and returns to the ticker saved at
                ' start, the move is cancelled.
                If CurrentWindow.CurrentCode = cSettings.sGet("AutoFirstTickerShown", "") Then CancelAutoMove()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub CancelAutoMove()
        Try
            StopAutoShowTimer()
            HideCountDown()
            AutoPreviousOn = False
            AutoNextOn = False
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' A delay of 0 uses 100 ms ticks, so a move happens on every tick. Any other delay uses 1 s
    ''' ticks, counting DelaySeconds down on the label that replaces the delay box.
    ''' </summary>
    Private Sub ShowCountdown()
        Try
            DelaySeconds = Val(txtDelay.Text)
            If DelaySeconds = 0 Then
                SetAutoShowTimer(100)
            Else
                SetAutoShowTimer(1000)
            End If
            TimerCount = DelaySeconds
            txtDelay.Visible = False
            lblCountdown.Visible = True
            lblCountdown.Text = DelaySeconds
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub HideCountDown()
        Try
            txtDelay.Visible = True
            lblCountdown.Visible = False
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Flag w and stopping the timer keep a second pass from starting while one is running. Both
    ''' are reset at the end, and Resume Next on errors lets the end still be reached. Only intraday
    ''' windows with loaded data are checked. A window is refreshed and redrawn when the latest
    ''' stored date or close differs from the one it holds.
    ''' </summary>
    Private Sub RefreshTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RefreshTimer.Tick
        Dim fc As frmChart
        Dim p As clsPriceData
        Dim pc As clsPrice
        Dim Con As clsIntradayDB
        On Error GoTo oops
        If w Then Exit Sub
        w = True
        RefreshTimer.Stop()
        Con = New clsIntradayDB
        For Each fc In colWindows
            p = fc.PriceData
            If p.Intraday Then
                If p.Numberloaded > 0 Then
                    Dim sp As Integer = p.Span
                    Dim f As Integer = p.Frequency
                    pc = Con.LatestPrice(fc.CurrentCode)
                    If pc.DateOfTrade <> p.MostRecentDate Or pc.Close <> p.MostRecentPrice Then
                        p.ForceRefresh()
                        fc.DrawAllCharts(fc.CurrentCode)
                        SuppressComboEvents = False
                        ' Signals are tested only at the last record, and only when that index is
                        ' above zero.
                        If p.AbsoluteLastRecord > 0 Then
                            ' Sounds are checked per chart, so several charts with the
                            ' (1) and (2) indicators overlay can each play the same sound.
                            For Each ch As clsChart In fc.cCharts
                                If ch.ChartSettings.Overlays.IsActive(eOverlays.INDICATOR12OVERLAY) Then
                                    ' Sound numbers: 1 long entry, 2 long exit, 3 short entry, 4
                                    ' short exit. Short sounds need the (3) and (4) overlay
                                    ' too.
                                    If p.LongEntry(p.AbsoluteLastRecord) Then MakeNoise(1)
                                    If p.LongExit(p.AbsoluteLastRecord) Then MakeNoise(2)
                                    If ch.ChartSettings.Overlays.IsActive(eOverlays.INDICATOR34OVERLAY) Then
                                        If p.ShortEntry(p.AbsoluteLastRecord) Then MakeNoise(3)
                                        If p.ShortExit(p.AbsoluteLastRecord) Then MakeNoise(4)
                                    End If

                                End If
                            Next
                        End If
                    End If
                    ' Cleared for every intraday window that has data, whether or not its price
                    ' changed.
                    IForm.NewData = False
                End If
            End If
        Next fc
        w = False
        RefreshTimer.Start()
        Exit Sub
oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' The SoundNOpt setting picks the action for the given number. 0 or missing does nothing, 1
    ''' beeps, and 2 plays SoundNWav, or default.wav from the program folder if that file is
    ''' missing. With 2 it then runs the ExecN file if one is set and exists. For number 3 it reads
    ''' Sound3Opt, Sound3Wav and Exec3. Other values do nothing.
    ''' </summary>
    Private Sub MakeNoise(ByVal FormulaNum As Integer)
        On Error GoTo oops
        Dim wf As String
        wf = Path.Combine(My.Application.Info.DirectoryPath, "default.wav")
        Dim So As String
        Dim s As Double
        Dim wf2 As String
        Dim Ex As String
        So = "Sound" & FormulaNum & "Opt"
        s = cSettings.sGet(So, 0)
        If s = 0 Then Exit Sub
        If s = 1 Then
            Beep()
            cDelay.DoEvents()
            Exit Sub
        End If
        If s = 2 Then
            wf2 = "Sound" & FormulaNum & "Wav"
            wf = cSettings.sGet(wf2, wf)
            If cFile.FileExists(wf) = False Then wf = Path.Combine(My.Application.Info.DirectoryPath, "default.wav")
            cSounds.PlayWav(wf)
            Ex = "Exec" & FormulaNum
            Ex = cSettings.sGet(Ex, "")
            If Ex <> "" Then
                If cFile.FileExists(Ex) Then
                    cFile.RunFile(Ex)
                End If
            End If
        End If
        Exit Sub
oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Only direct children of the form are changed, and only buttons, combo boxes and labels.
    ''' Enabled is set late-bound through Object. Errors are skipped here without logging.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo oops

        Dim cc As Object
        For Each cc In Me.Controls
            If TypeOf cc Is Button Then cc.Enabled = True
            If TypeOf cc Is ComboBox Then cc.Enabled = True
            If TypeOf cc Is Label Then cc.Enabled = True
        Next cc
        cDelay.DoEventsForced()

        Exit Sub
oops:
        Resume Next
    End Sub

    ''' <summary>
    ''' The mirror of EnableControls, except that errors are logged. Forced message pumping lets the
    ''' disabled state repaint at once.
    ''' </summary>
    Private Sub DisableControls()
        On Error GoTo oops
        Dim cc As Object
        For Each cc In Me.Controls()
            If TypeOf cc Is Button Then cc.Enabled = False
            If TypeOf cc Is ComboBox Then cc.Enabled = False
            If TypeOf cc Is Label Then cc.Enabled = False
        Next cc
        cDelay.DoEventsForced()
        Exit Sub
oops:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub OpenPFChart()
        cLog.AddAction("Stub", System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    Private Sub TimerUpdate_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerUpdate.Tick
        ' Disabled before the check so it runs only once per enabling. The Exit Sub inside the Try
        ' still leaves the timer off.
        TimerUpdate.Enabled = False
        Try
            If Updater.NoAutoCheck Then Exit Sub
            If Updater.DoCheckNow() Then CheckForUpdate(True, False)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub txtDelay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Selecting the whole delay lets typing replace it.
        txtDelay.SelectAll()
    End Sub

    Private Sub StopAutoShowTimer()
        AutoShowTimer.Stop()
    End Sub

    Private Sub SetAutoShowTimer(ByVal Interval As Integer)
        ' A Windows Forms timer rejects intervals below 1, so zero or negative values are raised
        ' to 100 ms.
        If Interval <= 0 Then Interval = 100
        AutoShowTimer.Interval = Interval
        AutoShowTimer.Enabled = True
    End Sub

    Private Sub StopRefreshTimer()
        RefreshTimer.Stop()
    End Sub

End Class
