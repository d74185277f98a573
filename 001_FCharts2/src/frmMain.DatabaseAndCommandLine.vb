' Loads a chosen settings database and handles what the program is asked to do on its command
' line, along with backfills, clipboard imports, exit and a set of menu handlers. LoadDatabase is
' the switch point: on a later load it drops the open tool forms and saves the current database,
' then closes windows, loads the new settings and rereads companies, sectors, news, watchlists,
' formulas and indicators before showing windows again. ProcessCommandLine runs bulk import,
' download or single-file import, and each of these finishes by calling UserExit. UserExit records
' the open chart windows in settings and saves the database. Backfills run either on the window's
' thread or through a background worker that hands its work back to that thread.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.ComponentModel
Imports FCharts2.modStyleTemplate
Imports LibLorbeto.cColours.modColours
Imports LibLorbeto.SJFile.clsFile
Imports LibLorbeto.clsLog
Imports LibLorbeto.clsSettings
Imports LibLorbeto.modSharedStr
Imports LibLorbetoWin.App.App
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Interval that StartRefreshTimer passes to SetRefreshTimer. Left at 0, it makes the timer
    ''' fall back to its default.
    ''' </summary>
    Private RefreshTimerInterval As Integer

    Private Splash As Form

    Private DelaySeconds As Integer
    Private TimerCount As Integer
    Private AutoPreviousOn, AutoNextOn, w, SuppressRedraw, PrinterSelected As Boolean

    ''' <summary>
    ''' Set by UserExit before anything is saved, so other code can tell that the program is
    ''' closing.
    ''' </summary>
    Public ShutDown As Boolean

    ''' <summary>
    ''' Starts the refresh timer. A zero or negative interval becomes 1000; for example, an unset
    ''' RefreshTimerInterval of 0 gives 1000.
    ''' </summary>
    Private Sub SetRefreshTimer(ByVal Interval As Integer)

        If Interval <= 0 Then
            Interval = 1000
        End If
        Me.RefreshTimer.Interval = Interval

        Me.RefreshTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' ProgramStartup is False when the user switches databases. In that case the tool forms and
    ''' internet object from the old database are released and the old database is saved before the
    ''' new one replaces the settings path.
    ''' </summary>
    Private Sub LoadDatabase(ByVal DatabaseFile As String, ByVal ProgramStartup As Boolean)

        On Error GoTo vbError
        AddToMRU(DatabaseFile)

        If ProgramStartup = False Then
            fBackfill = Nothing
            fDownloader = Nothing
            fImporter = Nothing
            Scanner = Nothing
            fTrans = Nothing
            fCoImporter = Nothing
            fExporter = Nothing
            IndicatorSettings = Nothing
            fFormulae = Nothing
            fCompany = Nothing
            fDirectDownloader = Nothing
            fTester = Nothing

            cInternet = Nothing
            SaveDatabase()
        End If

        ' Windows are closed before the settings path changes, so nothing drawn from the old
        ' database stays on screen.
        CloseAllWindows()
        DB_SETTINGS_FILEWITHPATH = DatabaseFile
        SetDatabasePaths(DB_SETTINGS_FILEWITHPATH)
        ' Settings are loaded before everything below, which reads from cSettings (backup date,
        ' exchange code, delay).
        cSettings.LoadSettings(DB_SETTINGS_FILEWITHPATH)

        ' The default of yesterday means a database with no LastBackup gets a backup on its first
        ' load. A stored date of today skips the backup until tomorrow.
        If cSettings.sGet("LastBackup", Now.Date.AddDays(-1)) < Now.Date Then
            'backup every day
            AutoBackup(False)
            cSettings.sSet("LastBackup", Now.Date)
        End If

        CopyLoadedSettingsToVariables()

        TransferSettingsToMenus()

        CoDB.ReadDatabase(cCo, XML_COMPANY_FILENAME)

        CSecDB.ReadDatabase(cSec, XML_SECTORS_FILENAME)

        BourseName = cSettings.sGet("BourseCode", "ASX")

        ' With no news file configured, the news load is skipped and a note is logged instead of
        ' failing.
        If NEWS_PATH_AND_FILE = "" Then
            cLog.AddAction("You must set the news filename before trying to load it. (Startup)")
        Else
            cNews.LoadAllNews(NEWS_PATH_AND_FILE, True)
        End If

        cWLs.LoadWatchlists()

        FormulaDB.Load(FORMULA_DB_FILE)

        UDIDB.Load(UDI_DB_FILE)


        Me.txtDelay.Text = cSettings.sGet("DelaySeconds", 3)

        SetALLToLastTickerUsed()

        ShowInitialWindows()

        Me.PanelMainControls.Enabled = True

        ' On startup nothing was drawn before, so the redraw is only needed when switching
        ' databases.
        If ProgramStartup = False Then
            RedrawALLWindows()
        End If
    Exit Sub

' A failed load is logged and shown, and then End terminates the program rather than running on
' with a half-loaded database.
vbError:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
        cShowError.ShowErrObj(Err, Reflection.MethodBase.GetCurrentMethod, "index.htm")
        End
        Resume Next

    End Sub

    Private Sub StartRefreshTimer()
        SetRefreshTimer(RefreshTimerInterval)
    End Sub

    ''' <summary>
    ''' Each open chart is stored as WindowIDn and WindowTickern, numbered from 1. With two charts
    ''' open, this writes WindowID1, WindowTicker1, WindowID2 and WindowTicker2, plus
    ''' NumberOfWindows = 2. With none open, NumberOfWindows is 0.
    ''' </summary>
    Private Sub UserExit()
        Dim i As Integer

        On Error GoTo vbError
        ShutDown = True

        With colWindows
            For Each cl As frmChart In Me.colWindows
                i = i + 1
                cSettings.sSet("WindowID" + i.ToString, cl.ID)
                cSettings.sSet("WindowTicker" + i.ToString, cl.CurrentCode)
            Next
        End With
        cSettings.sSet("NumberOfWindows", i)

        ' The window list goes into settings first, then SaveDatabase is called, then the form
        ' hides and the program ends.
        SaveDatabase()

        Me.Hide()
        EndProgram()
        Exit Sub
' Errors are logged and execution resumes, so a failure on one step does not block the rest of the
' exit.
vbError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    ''' <summary>
    ''' Imports price text from the clipboard by writing it to a temporary file and running the
    ''' single-file importer on that file.
    ''' </summary>
    Private Sub ImportFromClipboard()

        Dim ClipBoardData As String
        Dim Res As Integer
        Dim Path As String


        On Error GoTo vbError

        ClipBoardData = My.Computer.Clipboard.GetText

        ' An empty clipboard, or one holding no text, leaves quietly without a message.
        If ClipBoardData = "" Then
            Exit Sub
        End If


        ' Text needs at least one comma or tab to be treated as price data. For example,
        ' "ABC,1.0,2.0" passes, but a single word does not.
        If ClipBoardData.Contains(",") = False And ClipBoardData.Contains(Chr(9)) = False Then
            MsgBox("There doesn't appear to be any valid price data on the clipboard")
            Exit Sub
        End If

        Res = MsgBox("Do you want to import all the data on the clipboard?", MsgBoxStyle.YesNo)

        If Res <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' The text is written as Clipdata.txt under the temp data path, because SingleImport takes
        ' a file path. The file is erased after the import.
        Path = System.IO.Path.Combine(TEMP_DATA_PATH, "Clipdata.txt")
        cFile.WriteTextFile(Path, ClipBoardData, False)

        DisableControls()
        CreateImporter()
        NewImp.SingleImport(Path)
        cFile.EraseFile(Path)
        EnableControls()
        RedrawALLWindows()
        Exit Sub
' Because of Resume Next, a failed import still falls through to the erase, control re-enabling
' and redraw steps.
vbError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next


    End Sub

    Private Sub Displaykeys()
        cHelp.ShowHelp("Keyboard")
    End Sub

    ''' <summary>
    ''' Runs a backfill for one ticker synchronously on the window's thread. It reuses the backfill
    ''' form if one exists, and afterwards redraws every window.
    ''' </summary>
    Private Sub BackFill(ByVal Ticker As String)


        Try

            ' A blank or all-space ticker does nothing, and the status text stays unchanged.
            If Ticker.Trim = "" Then
                Exit Sub
            End If

            If fBackfill Is Nothing Then
                fBackfill = New frmBackfill
            End If

            Me.tssStatus.Text = "Backfilling " + Ticker.Trim()

            fBackfill.SingleBackFill(Ticker.Trim)

            Me.tssStatus.Text = "Backfill of " + Ticker.Trim() + " complete"

            RedrawALLWindows()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Starts a backfill on a BackgroundWorker and returns at once. The status line shows the
    ''' ticker until the handler replaces it.
    ''' </summary>
    Private Sub BackFill2(ByVal Ticker As String)

        Dim BGW As System.ComponentModel.BackgroundWorker

        Me.tssStatus.Text = "Backfilling " + Ticker.Trim()

        BGW = New System.ComponentModel.BackgroundWorker
        AddHandler BGW.DoWork, AddressOf BGW_BackFill2
        BGW.RunWorkerAsync(Ticker)

    End Sub


    ''' <summary>
    ''' Handles the worker's DoWork. Invoke blocks the worker thread until this handler has finished
    ''' on the window's thread. The worker itself therefore only waits; the download and redraw
    ''' happen on the UI thread.
    ''' </summary>
    Private Sub BGW_BackFill2(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)


        Try
            ' The download form's BackFill, the status text and the charts belong to the window's
            ' thread, so the worker hands this handler over to it.
            If Me.InvokeRequired Then Me.Invoke(New System.ComponentModel.DoWorkEventHandler(AddressOf BGW_BackFill2), sender, e) : Exit Sub
            Dim Ticker As String


            Ticker = e.Argument

            If Trim(Ticker) = "" Then
                Exit Sub
            End If

            ' A fresh direct downloader is created for each call, and fDirectDownloader is not
            ' used here.
            Dim DL As New frmDirectDownloader

            If DL.BackFill(Ticker.Trim) Then

                Me.tssStatus.Text = "Backfill of " + Ticker.Trim() + " complete"

                ' Only charts currently showing the backfilled ticker are refreshed, not every
                ' window as in BackFill.
                For Each ec As frmChart In colWindows
                    If ec.CurrentCode = Ticker.Trim Then
                        ec.RefreshAndDraw()
                    End If
                Next

            Else
                ' On failure, the downloader's LastError text is shown to the user.
                MsgBox("Backfill failed: " + DL.LastError)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuOnlineForum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOnlineForum.Click, OnlineForumToolStripMenuItem.Click
        cWWW.WebSiteVisit("http://www.forum-site.example/forum/")
    End Sub

    ''' <summary>
    ''' Company editing requested from the tester is ignored unless the program is registered.
    ''' </summary>
    Private Sub Tester_EditCompany(ByVal Ticker As String) Handles fTester.EditCompany
        If Registered = False Then
            Exit Sub
        End If

        ShowEditCompany(Ticker)

    End Sub

    ''' <summary>
    ''' Applies the same registration check as the tester's request before opening the company
    ''' editor.
    ''' </summary>
    Private Sub Listview_EditCompany(ByVal Ticker As String) Handles ListView.EditCompany


        If Registered = False Then
            Exit Sub
        End If

        ShowEditCompany(Ticker)

    End Sub

    ''' <summary>
    ''' Clears the field when the company form reports it closed, so the field does not keep
    ''' pointing at a closed form.
    ''' </summary>
    Private Sub fCompany_ClosedForm() Handles fCompany.ClosedForm
        fCompany = Nothing
    End Sub


    Private Sub fCompany_ShowListView() Handles fCompany.ShowListView


        If Registered = False Then Exit Sub
        ShowListView(1)

    End Sub


    ''' <summary>
    ''' The company form's watchlist list is refilled only when the edit dialog returns OK.
    ''' </summary>
    Private Sub fCompany_EditWatchList() Handles fCompany.EditWatchLists

        Dim ew As frmEditWatchlists
        ew = New frmEditWatchlists

        If ew.ShowDialog() = Windows.Forms.DialogResult.OK Then

            fCompany.FillWL()

        End If

    End Sub


    Private Sub mnuDiagnose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDiagnose.Click, DiagnosticToolStripMenuItem.Click

        Try

            Dim f As New frmDiagnose
            f.ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub

    ''' <summary>
    ''' Splash is late bound as Object with Option Strict Off, so lblProgress, lblAddr1 to lblAddr3
    ''' and Width resolve on whichever splash form was passed. The modes are checked in the order
    ''' bulk import, download, single-file import, then AUTOSHOW. Every mode except AUTOSHOW calls
    ''' UserExit when it finishes.
    ''' </summary>
    Private Sub ProcessCommandLine(ByRef Splash As Object)

        Dim CommandLine As String
        Dim FileToOpen As String
        Dim bCanImport As Boolean

        If Registered Then
            Splash = CType(Splash, frmSplashPro)
        Else
            Splash = CType(Splash, frmSplashSE)
        End If

        On Error GoTo vbError

        ' With no arguments, none of the modes apply and startup continues normally.
        If My.Application.CommandLineArgs.Count = 0 Then
            Exit Sub
        End If

        CommandLine = Command()


        FileToOpen = ""
        ' Text compare makes this match in any letter case. The space after it leaves /IMPORTFILE
        ' to the single-file import below.
        If InStr(1, CommandLine, "/IMPORT ", CompareMethod.Text) Then
            Splash.lblProgress.Text = "Bulk Importing"
            cDelay.DoEventsForced()

            cLog.AddAction("Attempting to /IMPORT. Commandline: " + CommandLine)
            ' The path is everything after the first space of the whole command line, with quotes
            ' removed. For example, /IMPORT "C:\Prices" becomes C:\Prices and then gets a trailing
            ' slash if it lacks one.
            FileToOpen = Mid(CommandLine, InStr(CommandLine, " ") + 1)
            FileToOpen = Replace(FileToOpen, """", "")

            FileToOpen = cFile.AddSlashIfMissing(FileToOpen)

            cLog.AddAction("The specified import path appears to be " + FileToOpen)
            ' On a missing folder, the error stays on the splash for a 5 second delay before the
            ' splash hides and the program exits.
            If cFile.FolderExists(FileToOpen) = False Then
                cLog.AddAction("ERROR... import path not found!")
                Splash.lblProgress.Text = "ERROR... import path not found!"
                cDelay.DoEvents()
                cDelay.Delay(5)
            Else
                ' Before importing, the splash is rearranged so the progress label spans the form
                ' less 50 on each side.
                Splash.lblProgress.ForeColor = RedInk
                Splash.lblAddr1.Visible = False
                Splash.lblAddr2.Visible = False
                Splash.lblAddr3.Visible = False
                Splash.lblProgress.Left = 50
                Splash.lblProgress.Width = Splash.Width - 100
                cDelay.DoEvents()


                ' The importer is created for this run only and released straight after.
                NewImp = New clsImportPrices
                NewImp.BulkImportFromPath(FileToOpen, False)
                NewImp = Nothing
            End If
            Splash.Hide()
            cDelay.DoEvents()
            UserExit()

        End If

        If InStr(1, CommandLine, "/DOWNLOAD", CompareMethod.Text) Then
            Splash.lblProgress.Text = "Performing Download"
            cDelay.DoEvents()
            cLog.AddAction("Attempting to Download. Commandline: " + CommandLine)

            Splash.Hide()
            cDelay.DoEvents()

            fBackfill = New frmBackfill
            fBackfill.Show()
            cDelay.DoEvents()

            fBackfill.SuppressWarnings = True
            fBackfill.ClickBackfill()
            ' The worker stays busy until its completion, which imports the files on this thread,
            ' has run; a backfill that never started (a bad URL or suffix) is not waited for.
            Do While fBackfill.BackgroundWorker1.IsBusy
                ' Polls every 100 while the worker is busy.
                cDelay.Sleep(100)
            Loop
            UserExit()
        End If


        ' A dot anywhere in the command line, such as a file extension, selects the single-file
        ' path.
        If InStr(1, CommandLine, ".") Then

            ' With /IMPORTFILE, the file is whatever follows the first space. Otherwise the whole
            ' trimmed command line is taken as the file name and must already exist.
            If InStr(1, CommandLine, "/IMPORTFILE") > 0 Then
                cLog.AddAction("Attempting to /IMPORTFILE. Commandline: " + CommandLine)
                FileToOpen = Mid(CommandLine, InStr(CommandLine, " ") + 1)
                FileToOpen = Replace(FileToOpen, """", "")
                bCanImport = True
            Else
                cLog.AddAction("Attempting to import " + CommandLine)
                FileToOpen = Trim(CommandLine)
                FileToOpen = Replace(FileToOpen, """", "")
                If cFile.FileExists(FileToOpen) Then
                    bCanImport = True
                Else
                    cLog.AddAction("Can't - file not found")
                End If
            End If

            If bCanImport Then

                Splash.lblProgress.Text = "Importing Single File"
                cDelay.DoEvents()

                cLog.AddAction("The specified import file appears to be " + FileToOpen)
                ' The file is checked again here, because the /IMPORTFILE branch sets bCanImport
                ' without checking that the file exists.
                If cFile.FileExists(FileToOpen) = False Then
                    cLog.AddAction("ERROR... import file not found!")
                    Splash.lblProgress.Text = "ERROR... import file not found!"
                    cDelay.DoEvents()
                    cDelay.Delay(5)
                Else
                    Splash.lblProgress.ForeColor = RedInk
                    Splash.lblAddr1.Visible = False
                    Splash.lblAddr2.Visible = False
                    Splash.lblAddr3.Visible = False
                    Splash.lblProgress.Left = 50
                    Splash.lblProgress.Width = Splash.Width - 100
                    cDelay.DoEvents()


                    NewImp = New clsImportPrices
                    NewImp.SingleImport(FileToOpen)
                    NewImp = Nothing
                End If
                Splash.Hide()
                cDelay.DoEvents()
                UserExit()
            End If

        End If


        ' AUTOSHOW starts from the first entry of the current window's watchlist and sets
        ' auto-advance going by clicking the Next button.
        If InStr(1, CommandLine, "AUTOSHOW", CompareMethod.Text) Then
            cLog.AddAction("Beginning AUTOSHOW")
            CurrentWindow.WL.MoveFirst()
            cDelay.DoEvents()
            Me.Show()
            tsbAutoNext.PerformClick()
            CurrentWindow.DrawAllCharts()
        End If

        Exit Sub

vbError:

        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes the version, executable date, paths and database file to the log at startup. Any
    ''' failure is caught and logged, so it cannot stop startup.
    ''' </summary>
    Private Sub LogStartupVars()

        Dim strAppPath As String

        Try

            ' The executable path is rebuilt from the application folder and assembly name plus
            ' ".exe", and is used to read its modified date.
            strAppPath = Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName + ".exe")
            cLog.LogEvent("Beginning startup")
            cLog.WriteActionsToLog(vbNewLine)
            cLog.AddAction("App version: " & LibLorbetoWin.App.App.Version())
            cLog.AddAction("Exe date: " & cFile.FileModifiedDate(strAppPath))
            cLog.AddAction("Compiled: " & CompileDate)
            cLog.AddAction("App path (exe location): " & My.Application.Info.DirectoryPath)
            cLog.AddAction("Curdir: (start-in location):" + FileSystem.CurDir())
            cLog.AddAction("Database file: " & DB_SETTINGS_FILEWITHPATH)
            cLog.AddAction("Datapath (where data and settings are stored): " & DATAPATH)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub TransferSettingsToMenus()


        On Error GoTo vbError
        cLog.AddAction("Init cap limits")


        Exit Sub
vbError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub SetupLanguages()

        On Error GoTo vbError

        Exit Sub
vbError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub PortfolioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortfolioToolStripMenuItem.Click
        ShowBasicHoldings()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        UserExit()
    End Sub

    Private Sub ViewManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewManualToolStripMenuItem.Click, HelpToolStripButton.Click
        cHelp.ShowHelp("Index.html")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutFCSEToolStripMenuItem.Click
        Try

            Dim f As New LibLorbetoWin.frmAbout
            f.HideDonate()
            f.ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub Tester_ShowUDIForm() Handles fTester.ShowUDIForm

    End Sub

    Private Sub UpdatePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePageToolStripMenuItem.Click
        cWWW.VisitLorbetoCom("FCharts2_Version.html")
    End Sub

    Private Sub tsbAutoPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAutoPrev.Click
        AutoPrevious()
    End Sub

    Private Sub tsbAutoNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAutoNext.Click
        AutoNext()
    End Sub

    Private Sub ImportFromClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromClipboardToolStripMenuItem.Click
        ImportFromClipboard()
    End Sub


    Private Sub ScannerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScannerToolStripMenuItem.Click, ScannerToolStripButton.Click
        ClickedScanner()
    End Sub


    Private Sub ListViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewToolStripMenuItem.Click, ListViewToolStripButton.Click
        ' The list view opens only for registered users.
        If Registered = False Then Exit Sub
        ShowListView(1)
    End Sub


    Private Sub TradeTesterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TradeTesterToolStripMenuItem.Click, TradeTesterToolStripButton.Click
        ClickedTradeTester()
    End Sub

    Private Sub UtilsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UtilsToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Recomputed each time the menu opens. The trade tester is enabled only when the program is
    ''' registered and the tester is not disabled.
    ''' </summary>
    Private Sub UtilsToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles UtilsToolStripMenuItem.DropDownOpening
        Me.TradeTesterToolStripMenuItem.Enabled = False
        If Registered AndAlso Not DisableTester Then
            Me.TradeTesterToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub BackfillToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackfillToolStripMenuItem.Click
        ShowBackfill()
    End Sub


    ''' <summary>
    ''' Keeps a single backfill form. A new one is created the first time; afterwards the existing
    ''' one is restored from minimized and brought to the front.
    ''' </summary>
    Private Sub ShowBackfill()

        Try

            If fBackfill Is Nothing Then
                fBackfill = New frmBackfill
                fBackfill.Show()
            Else
                fBackfill.WindowState = Windows.Forms.FormWindowState.Normal
                fBackfill.Show()
                fBackfill.BringToFront()

            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub DirectDownloaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DirectDownloaderToolStripMenuItem.Click

    End Sub


    Private Sub mnuDownloader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloader.Click
        Me.ShowDownloader()
    End Sub
End Class
