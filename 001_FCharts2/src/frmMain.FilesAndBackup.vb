' Handles the main window's file, import, backup, window-start and toolbar menus, and paints a
' start screen as the form's background image. Menu handlers mostly open a dialog or call a shared
' routine such as LoadDatabase, NewChartForm or RedrawALLWindows; after most data changes the open
' charts are redrawn. Chart windows are held in colWindows, and CurrentWindow marks the active
' one; several handlers read it, and ShowInitialWindows reassigns it. The importers report through
' their Started, Finished and Progress events, which are wired to the form only for the length of
' one conversion. Settings are read and written through cSettings and cProgramSettings.
Imports System.IO
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbeto.FileSelection.modFileSelection
Imports LibLorbeto.Strings.modUtilities
Imports LibLorbetoWin.DirectDownloader
Imports LibLorbeto.sjfile.modFile
Imports LibLorbeto.Collection.modCollections
Imports LibLorbeto.Maths.modMaths
Imports LibLorbetoWin.shapeDates
Imports LibLorbeto.zip.modZip
Imports LibLorbeto.cColours.modColours

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Const ProgName As String = "FCharts2"

#Region " SE - hide/disable some Pro options "

    ''' <summary>
    ''' Greys out the listed menu items and then passes the whole main menu to MarkProMenuItems. Any
    ''' exception is logged, so a failure part way through leaves the earlier items disabled.
    ''' </summary>
    Private Sub SetupForSE()
        Try
            Me.DirectDownloaderToolStripMenuItem.Enabled = False
            Me.TradeTesterToolStripMenuItem.Enabled = False
            Me.TradePositionSizerToolStripMenuItem.Enabled = False
            Me.ListViewToolStripMenuItem.Enabled = False
            Me.PortfolioToolStripMenuItem.Enabled = False
            Me.FormulaLibraryToolStripMenuItem.Enabled = False
            Me.AutoShowSettings.Enabled = False
            SetupIndexesToolStripMenuItem.Enabled = False
            Me.mnuSetupNews.Enabled = False
            MarkProMenuItems(Me.MainMenu1.Items)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Explains to the user why greyed menu items are visible rather than hidden.
    ''' </summary>
    Private Sub AboutFChartsProToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles AboutFChartsProToolStripMenuItem.Click
        MsgBox("Unlike in Fcharts SE 1.x, with FCharts 2.0 all the Pro menu options are visible ... but greyed out. This is because of the large volumes of email asking me whether FCharts Pro includes certain features. Now you can see for yourself.")
    End Sub

#End Region

    ''' <summary>
    ''' Shows the import dialog modally, so the main form waits until it closes; only the exception
    ''' message is logged.
    ''' </summary>
    Private Sub ImportBodhiToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImportBodhiToolStripMenuItem.Click
        Try
            Dim Bo As New frmImportBodhi
            Bo.ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the import dialog modally; MadeChanges is read after it closes, but neither branch
    ''' does anything yet.
    ''' </summary>
    Private Sub ImportMSToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImportMSToolStripMenuItem.Click
        Try
            Dim Bo As New frmImportMS
            Bo.ShowDialog()
            If Bo.MadeChanges Then
            End If
        Catch ex As Exception
            cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the ticker for the new window: the active window's current watchlist ticker, or the
    ''' first company when no chart window is active. NewChartForm can return Nothing, so drawing
    ''' and showing happen only when it succeeds.
    ''' </summary>
    Private Sub NewToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles tsmNewWindow.Click
        Dim T As String
        If CurrentWindow Is Nothing Then
            T = cCo.FirstCompany.Ticker
        Else
            T = CurrentWindow.WL.CurrentTicker
        End If
        Dim f As frmChart = NewChartForm(T)
        If Not f Is Nothing Then
            f.DrawAllCharts(T)
            f.Show()
        End If

    End Sub


    Private Sub EditDatabaseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Set to True when the user clicks the empty main form.
    ''' </summary>
    Private RegHidden As Boolean

    ''' <summary>
    ''' Builds the start-screen text in a PictureBox sized to the client area and then makes that
    ''' image the form's BackgroundImage. Because of On Error GoTo Bye with Resume Next, a failing
    ''' line is logged and the method carries on at the next statement instead of stopping.
    ''' </summary>
    Public Sub DisplayAdvert()
        On Error GoTo Bye

        Dim OB As New PictureBox()
        OB.SuspendLayout()
        OB.Width = Me.ClientSize.Width
        OB.Height = Me.ClientSize.Height
        Dim S As String
        Dim Cust, Dealer As String

        Cust = ""
        Dealer = ""

        ' clsPicBox draws into OB line by line; CurrentY starts at 20, and each PrintCentered or
        ' bare Print moves down one line.
        Dim p As New clsPicBox(OB)
        p.CurrentY = 20
        p.FontName = "Segoe UI"
        ' Unregistered copies get the freeware text; registered copies get the licence block in
        ' the Else branch.
        If Not Registered Then
            'Show the advert in FCharts SE
            p.FontSize = 24
            p.ForeColor = ForegroundColour
            S = "Welcome To FCharts SE"
            p.PrintCentered(S)
            p.FontSize = 12
            S = "(c) 2001-" & Year(Now) & " Redgum Labs."
            p.PrintCentered(S)
            p.Print()
            S = "Settings folder: " & cFile.PathOnly(SETTINGS_FILE_WITH_PATH)
            p.PrintCentered(S)
            p.Print()
            S = "This is the freeware (unregistered) version of FCharts, also known as FCharts SE."
            p.PrintCentered(S)
            S = "It's fully useable, there are no limits to the number of stocks or prices you can import, and will not time-out or expire."
            p.PrintCentered(S)
            S = "For a list of the many additional features available in FCharts Pro, please visit www.redgum.example"
            p.PrintCentered(S)
            p.ForeColor = RedInk
            p.Print()
            p.Print()
            S = "NEW TO FCHARTS?"
            p.PrintCentered(S)

            p.Print()

            p.ForeColor = ForegroundColour
            S = "To display a chart, type a stock code into the CODE box and click 'Show!'"
            p.PrintCentered(S)

            S = "To alter chart or overlay settings, right-click any chart"
            p.PrintCentered(S)

            S = "To access the drawing tools, double-click a chart"
            p.PrintCentered(S)
            p.Print()
            If Dealer <> "" Then
                p.ForeColor = BlueInk
                S = Dealer
                p.PrintCentered(S)
            End If

            If Cust <> "" Then
                S = Cust
                p.PrintCentered(S)
                p.Print()
            End If

            p.ForeColor = ForegroundColour
            S = "This software does not have a warranty, and all usage is at your own risk."
            p.PrintCentered(S)
            p.Print()
            S = "All charts and indicators are calculated using the data you import into the program, "
            p.PrintCentered(S)
            S = "and while every care is taken to produce accurate results, no liability will be accepted for any errors."
            p.PrintCentered(S)

        Else
            'Show the advert in Pro
            p.FontSize = 24
            p.ForeColor = ForegroundColour
            S = "Welcome To FCharts Pro"
            p.PrintCentered(S)
            S = "(c) 2001-" & Year(Now) & " Redgum Labs."
            p.FontSize = 12
            p.ForeColor = ForegroundColour
            p.PrintCentered(S)
            p.Print()
            S = "Settings folder: " & cFile.PathOnly(SETTINGS_FILE_WITH_PATH)
            p.PrintCentered(S)
            p.Print()

            ' The student block adds three lines, the last showing the cRegFC expiry date in
            ' dd/MMM/yyyy form.
            If EducVer Then
                S = "Student Version"
                p.FontSize = 16
                p.ForeColor = DarkRedInk
                p.PrintCentered(S)
                S = "Registered for educational use only"
                p.FontSize = 12
                p.ForeColor = BlueInk
                p.PrintCentered(S)
                S = "Updatable until " & Format(cRegFC.Expires, "dd/MMM/yyyy")
                p.FontSize = 12
                p.ForeColor = RedInk
                p.PrintCentered(S)
            End If

            p.Print()
            S = "This copy is for the exclusive use of:"
            cProgress.PrintHorzCenter(p, S, ForegroundColour, 8, False)
            p.FontSize = 12
            S = RegName
            ' The registered name is coloured by licence state. It is dark green when cRegFC is
            ' Nothing or Expires is today or later, and dark red once Expires is before today. For
            ' example, an expiry of yesterday gives dark red; an expiry of today still gives
            ' green.
            If cRegFC Is Nothing Then
                cProgress.PrintHorzCenter(p, S, DarkGreenInk, 12, True)
            ElseIf cRegFC.Expires < Now.Date Then
                cProgress.PrintHorzCenter(p, S, DarkRedInk, 12, True)
            Else
                cProgress.PrintHorzCenter(p, S, DarkGreenInk, 12, True)
            End If

            p.FontSize = 12
            p.Print()

            ' Trial users get one bold line; bought copies get two lines in lighter greys.
            If cReg.IsTrial Then
                S = "Thank you for trying out FCharts PRO"
                p.FontBold = True
                p.FontSize = 12
                p.ForeColor = Grey90
                p.PrintCentered(S)
                p.FontBold = False
            Else
                p.FontSize = 12
                S = "Thank you for purchasing FCharts PRO."
                p.ForeColor = Grey70
                p.PrintCentered(S)
                p.FontSize = 12
                S = "Redgum Labs is a one-man-business, and every sale of FCharts Pro encourages further development."
                p.ForeColor = Grey50
                p.PrintCentered(S)
            End If

            p.FontSize = 12
            p.ForeColor = ForegroundColour
            p.Print()
            S = "To display a chart, type a stock code into the CODE box and click 'Show'"
            p.PrintCentered(S)

            S = "Right-click any chart for the indicators, overlays and options menu"
            p.PrintCentered(S)

            S = "To open additional chart windows, hold the SHIFT key while clicking 'Show'"
            p.PrintCentered(S)
            p.Print()
            If Dealer <> "" Then
                p.ForeColor = BlueInk
                S = Dealer
                p.PrintCentered(S)
            End If

            If Cust <> "" Then
                S = Cust
                p.PrintCentered(S)
                p.Print()
            End If

            p.ForeColor = ForegroundColour

            p.FontName = "Segoe UI"
            p.FontSize = 12
            p.FontBold = False
            p.ForeColor = SystemColors.MenuText
            S = "Limited Liability Notice: If you find a bug, I'll fix it. No liability is accepted for any losses incurred."
            p.PrintCentered(S)
            S = "Since I can't check every combination of data you might feed into this software"
            p.PrintCentered(S)
            S = "I cannot be held responsible for what comes out.  If you are uncomfortable with that, please don't use this program."
            p.PrintCentered(S)
        End If

        ' The disclaimer is printed in both branches.
        p.Print()
        p.FontName = "Segoe UI"
        p.ForeColor = ForegroundColour
        p.FontSize = 10
        S = "Disclaimer: a) Any information presented by this program is not suitable as investment advice."
        p.PrintCentered(S)
        S = "b) You should seek professional investment advice before making any investment decisions"
        p.PrintCentered(S)
        S = "relying on the information provided."
        p.PrintCentered(S)
        OB.ResumeLayout()
        ' The old image is kept so it can be disposed only after the new one is in place. This
        ' means the form never points at a disposed image.
        Dim OldImage As Image = Me.BackgroundImage
        Me.BackgroundImage = OB.Image
        OB.Dispose()
        If OldImage IsNot Nothing Then OldImage.Dispose()

        Me.BackgroundImageLayout = ImageLayout.Center
        Exit Sub

Bye:
        cLog.AddAction(Err.Description)
        Resume Next

    End Sub


    ''' <summary>
    ''' Redraws the start screen whenever the client area changes size, so the centred text fits the
    ''' new width and height. Exceptions are discarded here.
    ''' </summary>
    Private Sub frmMain_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        Try
            DisplayAdvert()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the empty background removes the start-screen image.
    ''' </summary>
    Private Sub frmMain_Click(sender As Object, e As EventArgs) Handles Me.Click
        RegHidden = True
        Me.BackgroundImage = Nothing
    End Sub

    Private Sub DownloadTodaysPricesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DownloadTodaysPricesToolStripMenuItem.Click
        Dim Dl As New clsIntradayY
    End Sub

#Region " FC1 imports "


    ''' <summary>
    ''' Runs the four imports in a fixed order after one confirmation: companies, prices, UDIs, then
    ''' formulae. The Boolean results are not acted on, so a failed step does not stop the later
    ''' ones. UpdateDropdowns runs at the end in every case.
    ''' </summary>
    Private Sub ImportAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportAllToolStripMenuItem.Click
        If MsgBox("This will replace all your price data, companies, transactions and formulae with the ones from your FCharts1 database. Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        If ImportFC1Companies(False) Then
        End If

        If ImportFC1Prices(False) Then
        End If

        ImportFC1UDIs(False)

        ImportFC1Formulae(False)

        UpdateDropdowns()

    End Sub

    ''' <summary>
    ''' Flushes the buffered log actions to the file before opening it, so the viewer shows the
    ''' latest entries.
    ''' </summary>
    Private Sub ViewLogFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewLogFileToolStripMenuItem.Click
        cLog.WriteActionsToLog(vbCrLf)
        cFile.RunFile(cLog.CurrentLogFilename)
    End Sub
    ''' <summary>
    ''' Returns the database path to open at start-up. Only the first command-line argument is
    ''' checked, and it is used only if its lower-cased text contains ".fcharts2". Double quotes
    ''' (Chr(34)) are removed from it. For example, an argument written as "My Data.FCharts2" with
    ''' quotes becomes My Data.FCharts2. Otherwise DefaultDB is returned unchanged.
    ''' </summary>
    Private Function ReadFromCommandLine(DefaultDB As String) As String
        'Check for command line arguments
        Dim s = DefaultDB

        If My.Application.CommandLineArgs.Count <> 0 Then
            If My.Application.CommandLineArgs.Item(0).ToLower.Contains(".fcharts2") Then
                s = My.Application.CommandLineArgs.Item(0)
                s = Replace(s, Chr(34), "")
            End If
        End If

        Return s
    End Function

    ''' <summary>
    ''' The file picker starts in a folder named after ProgName under My Documents and filters on
    ''' *.fcharts2. An empty result means the user cancelled.
    ''' </summary>
    Private Sub OpenDatabaseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenDatabaseToolStripMenuItem.Click
        Dim F As String

        F = cFileSel.AskForFilename("Select an FCharts2 database file", Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, ProgName), "*.fcharts2")
        If F = "" Then Exit Sub
        LoadDatabase(F, False)

    End Sub

    ''' <summary>
    ''' Returns True only when ConvertFC1Companies succeeds. Otherwise the function keeps its
    ''' default of False, and an exception is logged. The three handlers are attached before the
    ''' conversion so its progress reaches this form, and removed afterwards.
    ''' </summary>
    Private Function ImportFC1Companies(OnlyAskIfPrevBlank As Boolean) As Boolean
        Dim cImp As clsImportFC1Companies

        Try
            cImp = New clsImportFC1Companies
            AddHandler cImp.Started, AddressOf StartedImport
            AddHandler cImp.Finished, AddressOf FinishedImport
            AddHandler cImp.Progress, AddressOf ImportProgress
            ' After a successful company import the news is reloaded and every chart window is
            ' switched to watchlist 1. SuppressComboEvents is held True only while those windows
            ' change.
            If cImp.ConvertFC1Companies(OnlyAskIfPrevBlank) Then
                cNews.LoadAllNews(NEWS_PATH_AND_FILE, True)
                SuppressComboEvents = True
                For Each CF As frmChart In colWindows
                    CF.ChangeWatchlist(1)
                Next
                SuppressComboEvents = False
                ImportFC1Companies = True
            End If
            RemoveHandler cImp.Started, AddressOf StartedImport
            RemoveHandler cImp.Finished, AddressOf FinishedImport
            RemoveHandler cImp.Progress, AddressOf ImportProgress
        Catch ex As Exception
            ImportFC1Companies = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Follows the same event wiring and return pattern as ImportFC1Companies. OnlyAskIfPrevBlank
    ''' is not passed on; ConvertFC1Prices always receives False.
    ''' </summary>
    Private Function ImportFC1Prices(OnlyAskIfPrevBlank As Boolean) As Boolean
        Try
            Dim cImp As New clsImportFC1Prices
            AddHandler cImp.Started, AddressOf StartedImport
            AddHandler cImp.Finished, AddressOf FinishedImport
            AddHandler cImp.Progress, AddressOf ImportProgress
            If cImp.ConvertFC1Prices(False) Then
                ImportFC1Prices = True
            End If
            RemoveHandler cImp.Started, AddressOf StartedImport
            RemoveHandler cImp.Finished, AddressOf FinishedImport
            RemoveHandler cImp.Progress, AddressOf ImportProgress
        Catch ex As Exception
            ImportFC1Prices = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Replaces NewImp with a fresh clsImportPrices instance.
    ''' </summary>
    Private Sub CreateImporter()
        NewImp = New clsImportPrices
    End Sub

    ''' <summary>
    ''' Rebuilds the Recent submenu from the stored "Main" list. It clears the submenu first, so
    ''' repeated calls do not duplicate entries. Each item shows only the file name, while the full
    ''' path is kept in Tag for MRUFile_Click.
    ''' </summary>
    Private Sub LoadRecentFileList()
        Dim colFiles As LibLorbeto.clsCollection(Of String) = cProgramSettings.LoadRecentFileList("Main")
        RecentToolStripMenuItem.DropDownItems.Clear()
        Dim mi As ToolStripMenuItem

        For Each s As String In colFiles
            mi = New ToolStripMenuItem
            mi.Text = cFile.FileOnly(s)
            mi.Tag = s
            AddHandler mi.Click, AddressOf MRUFile_Click
            RecentToolStripMenuItem.DropDownItems.Add(mi)
        Next
    End Sub

    ''' <summary>
    ''' Opens the full path stored in the clicked item's Tag.
    ''' </summary>
    Private Sub MRUFile_Click(sender As Object, e As EventArgs)
        Dim F As String = CStr(CType(sender, ToolStripMenuItem).Tag)
        LoadDatabase(F, False)
    End Sub

    ''' <summary>
    ''' Stores the file under the "Main" list and then rebuilds the submenu so the new entry shows
    ''' at once.
    ''' </summary>
    Private Sub AddToMRU(Filename As String)
        cProgramSettings.AddToRecentFileList("Main", Filename)
        LoadRecentFileList()
    End Sub

    ''' <summary>
    ''' Set True by ImportFC1Companies only while it switches the chart windows' watchlist, then set
    ''' back to False.
    ''' </summary>
    Private SuppressComboEvents As Boolean

#End Region

    Private Sub fDownloader_ShowDownloader() Handles fDownloader.ShowDownloader
        ShowDownloader()
    End Sub


    ''' <summary>
    ''' Backs up to AUTOBACKUPFOLDER and passes on Backup's result.
    ''' </summary>
    Private Function AutoBackup(WithPrices As Boolean) As Boolean
        'Backup to directory
        Dim A As Boolean

        A = Backup(AUTOBACKUPFOLDER, WithPrices)

        Return A

    End Function

    ''' <summary>
    ''' Writes a zip into BackupFolder, creating the folder if it is missing. Returns True only when
    ''' MakeZipFile returns 0. A non-zero return is logged as a failure, and an exception is logged
    ''' with the function left at its default False.
    ''' </summary>
    Public Function Backup(BackupFolder As String, WithPrices As Boolean) As Boolean
        Try
            cFile.MkMissingDir(BackupFolder)
            Dim S As String
            ' The archive name is the current date in yyyy-MM-dd form plus " Full Backup.zip" or "
            ' Partial Backup.zip". Two runs of the same kind on one day therefore use the same
            ' file name.
            If WithPrices Then
                S = Path.Combine(BackupFolder, Format(Now, "yyyy-MM-dd") & " Full Backup.zip")
            Else
                S = Path.Combine(BackupFolder, Format(Now, "yyyy-MM-dd") & " Partial Backup.zip")
            End If

            Dim cZ As New LibLorbeto.clsZip(S)

            ' Settings, the log, company, sector, formula, watchlist, UDI and news files are
            ' always included, along with the layout *.xml files. Price files (*.fcp) from the
            ' intraday and end-of-day folders are added only for a full backup.
            cZ.AddEntry(cSettings.CurrentSettingsFile)
            cZ.AddEntry(cProgramSettings.CurrentSettingsFile)
            cZ.AddEntry(cLog.CurrentLogFilename)
            cZ.AddEntry(XML_COMPANY_FILENAME)
            cZ.AddEntry(XML_SECTORS_FILENAME)
            cZ.AddEntry(FORMULA_DB_FILE)
            cZ.AddEntry(WATCHLIST_FILE)
            cZ.AddEntry(UDI_DB_FILE)
            cZ.AddEntry(NEWS_PATH_AND_FILE)
            cZ.AddEntries(LAYOUT_PATH, "*.xml", False)
            If WithPrices Then
                cZ.AddEntries(INTRADAY_PRICE_PATH, "*.fcp", True)
                cZ.AddEntries(EOD_PRICE_PATH, "*.fcp", True)
            End If

            tssStatus.Text = "Backing up to " & S
            ' DoEvents lets the status bar repaint before the zip work begins.
            cDelay.DoEvents()
            If cZ.MakeZipFile = 0 Then
                cLog.AddAction("Backup to " & S & " complete")
                tssStatus.Text = "Backup Complete"
                Backup = True
            Else
                cLog.AddAction("Backup to " & S & " failed")
                tssStatus.Text = "Backup Failed"
                Backup = False
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Reopens the saved chart windows at start-up. The count comes from "NumberOfWindows" (default
    ''' 2) and is raised to at least 1. Unregistered copies are capped at 2. For example, a stored 5
    ''' gives 2 windows when unregistered, and a stored 0 gives 1.
    ''' </summary>
    Private Sub ShowInitialWindows()
        Dim ID As String

        Dim NumWin As Integer = cSettings.sGet("NumberOfWindows", 2)
        If NumWin < 1 Then NumWin = 1
        If Not Registered Then If NumWin > 2 Then NumWin = 2

        For i As Integer = 1 To NumWin
            ' Each window reuses its saved ID, or NewWindowID if none is saved. An ID already in
            ' colIDUsed is replaced by random 6-character codes until an unused one comes up. This
            ' keeps IDs unique across windows.
            ID = cSettings.sGet("WindowID" & CStr(i), NewWindowID)
            If colIDUsed.Contains(ID) Then
                Do
                    ID = RandomIDCode(6)
                Loop While colIDUsed.Contains(ID)
            End If
            colIDUsed.Add(ID, ID)
            CurrentWindow = NewChartForm(ID, cSettings.sGet("WindowTicker" & CStr(i), ""))
        Next

        ' Several windows are cascaded; a single window is tiled horizontally.
        If NumWin > 1 Then
            LayoutMdi(MdiLayout.Cascade)
        ElseIf NumWin = 1 Then
            LayoutMdi(MdiLayout.TileHorizontal)
        End If

        'Refresh them in the order in which they're opened
        Dim indx As Integer = 0
        ' CurrentWindow is the loop variable, so each window is current while it draws. Each
        ' window is drawn and shown in colWindows order, and one window's failure is logged
        ' without stopping the rest.
        For Each CurrentWindow In colWindows
            indx += 1
            Try
                CurrentWindow.DrawAllCharts()
                CurrentWindow.Show()
            Catch ex As Exception
                cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        Next

    End Sub
#Region "Rename ticker"

    ''' <summary>
    ''' The handler is attached before the modal dialog opens, so a rename made inside the dialog
    ''' reaches fRename_ChangedTicker.
    ''' </summary>
    Private Sub RenameTickerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RenameTickerToolStripMenuItem.Click
        Dim f As frmRename

        f = New frmRename
        AddHandler f.ChangedTicker, AddressOf fRename_ChangedTicker
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' After a rename, the cleanup runs before all windows are redrawn. The old and new tickers are
    ''' not used here.
    ''' </summary>
    Private Sub fRename_ChangedTicker(OldTicker As String, NewTicker As String)
        PostCleanup()

        RedrawALLWindows()


    End Sub

#End Region


#Region "Icons"

    ''' <summary>
    ''' Both icon-size handlers save the choice and then reapply every toolbar setting through
    ''' ReadToolbarSettings.
    ''' </summary>
    Private Sub SmallIconsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SmallIconsToolStripMenuItem.Click
        cProgramSettings.sSet("SmallToolbarIcons", True)
        ReadToolbarSettings()
    End Sub

    Private Sub LargeIconsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LargeIconsToolStripMenuItem.Click
        cProgramSettings.sSet("SmallToolbarIcons", False)
        ReadToolbarSettings()

    End Sub

    Private Sub ReadToolbarSettings()
        ' The toolbar stays hidden, as the designer leaves it, until Settings > Show toolbar is
        ' ticked.
        ShowToolbarToolStripMenuItem.Checked = cProgramSettings.sGet("MainShowToolbar", False)
        TSIcons.Visible = ShowToolbarToolStripMenuItem.Checked
        If cProgramSettings.sGet("SmallToolbarIcons", False) Then
            ' Small icons scale to 16x16 pixels; otherwise they scale to 24x24.
            TSIcons.ImageScalingSize = New Size(16, 16)
        Else
            TSIcons.ImageScalingSize = New Size(24, 24)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Any exception here is ignored, including the case where no chart window is active.
    ''' </summary>
    Private Sub DrawingToolStripButton_Click(sender As System.Object, e As System.EventArgs) Handles DrawingToolStripButton.Click
        Try
            CurrentWindow.ToggleDrawingToolbar()
        Catch
        End Try
    End Sub

#Region "Show/hide toolbar"

    ''' <summary>
    ''' The menu item's checked state is saved first, so ReadToolbarSettings reads it back and shows
    ''' or hides the toolbar to match.
    ''' </summary>
    Private Sub ShowToolbarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowToolbarToolStripMenuItem.Click
        cProgramSettings.sSet("MainShowToolbar", ShowToolbarToolStripMenuItem.Checked)
        ReadToolbarSettings()

    End Sub

#End Region

    ''' <summary>
    ''' A right mouse button press on the import button starts an import from the clipboard.
    ''' </summary>
    Private Sub ImportToolStripButton_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ImportToolStripButton.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then ImportFromClipboard()
    End Sub

    ''' <summary>
    ''' Windows are redrawn only when the watchlist dialog closes with OK.
    ''' </summary>
    Private Sub EditWatchlistsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditWatchlistsToolStripMenuItem.Click
        Dim f As New frmEditWatchlists

        If f.ShowDialog() = DialogResult.OK Then
            RedrawALLWindows()
        End If

    End Sub

    ''' <summary>
    ''' Two menu items share this handler, and windows are redrawn however the dialog closes.
    ''' </summary>
    Private Sub CreateEditIndexesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CreateEditIndexesToolStripMenuItem.Click, SetupIndexesToolStripMenuItem.Click
        Dim F As New frmSetupIndexTitles
        F.ShowDialog()
        RedrawALLWindows()
    End Sub

    Private Sub fTrans_ForceRefresh() Handles fTrans.ForceRefresh
        RedrawALLWindows()
    End Sub

    Private Sub ProgramSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ProgramSettingsToolStripMenuItem.Click
        ShowProgramSettings()
    End Sub

    ''' <summary>
    ''' The active window's price frequency is saved before the settings dialog and written back
    ''' afterwards, so the dialog does not leave that window at a different frequency. Through On
    ''' Error with Resume Next, each failing line shows an error linked to the "index.htm" help page
    ''' and execution continues.
    ''' </summary>
    Private Sub ShowProgramSettings()
        On Error GoTo Bye

        Dim ff As Integer
        Dim f As frmSettings

        ff = CurrentWindow.PriceData.Frequency
        f = New frmSettings
        f.ShowDialog()
        CurrentWindow.PriceData.Frequency = ff

        ' The menu tick is the inverse of the "UseMDI" setting; SetupWindowsParent then applies
        ' any change to the open windows.
        Me.AllowChartsOutsideMainProgramWindowToolStripMenuItem.Checked = Not cProgramSettings.sGet("UseMDI", True)
        SetupWindowsParent()

        If f.MadeChanges Then
            RedrawALLWindows()
        End If

        Exit Sub
Bye:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume Next

    End Sub

    ''' <summary>
    ''' The indicator form is created and filled on first use. Show is attempted when the form is
    ''' hidden, and a closed, disposed form throws at that point. The catch then builds and fills a
    ''' new form. A form that is already visible is restored from minimised and brought to the
    ''' front.
    ''' </summary>
    Private Sub ShowIndicatorSettings()
        If IndicatorSettings Is Nothing Then
            IndicatorSettings = New frmSetupIndicators
            IndicatorSettings.UpdateWithCurrent()
        End If

        If Not IndicatorSettings.Visible Then
            Try
                IndicatorSettings.Show()
                IndicatorSettings.BringToFront()
            Catch ex As Exception
                IndicatorSettings = New frmSetupIndicators
                IndicatorSettings.UpdateWithCurrent()
                IndicatorSettings.Show()
            End Try
        Else
            IndicatorSettings.WindowState = FormWindowState.Normal
            IndicatorSettings.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Reparents windows only when the "UseMDI" setting differs from the cached UseMDI value, and
    ''' then updates the cache. The first window in colWindows always stays an MDI child; the others
    ''' follow the setting. For example, turning MDI off with three windows keeps window 1 inside
    ''' the main form and lets windows 2 and 3 float.
    ''' </summary>
    Private Sub SetupWindowsParent()
        If UseMDI <> cProgramSettings.sGet("UseMDI", True) Then   'There's been a change

            UseMDI = cProgramSettings.sGet("UseMDI", True)

            Dim CF As frmChart

            Dim N As Integer
            N = colWindows.Count
            For i As Integer = 1 To N
                CF = colWindows.Item(i)
                If i = 1 Then 'This one must be MDI
                    CF.MdiParent = Me
                ElseIf Not UseMDI Then
                    CF.MdiParent = Nothing
                Else
                    CF.MdiParent = Me
                End If

            Next
        End If

        ' Horizontal tiling is applied whenever MDI is off, even when nothing was reparented.
        If Not UseMDI Then LayoutMdi(MdiLayout.TileHorizontal)

    End Sub


    ''' <summary>
    ''' Opens and draws a new chart for the ticker a child window asks for. DoEvents lets the new
    ''' window paint before control returns to the caller.
    ''' </summary>
    Private Sub MDIChild_NewChart(Ticker As String)
        Dim f As frmChart


        f = NewChartForm(Ticker)
        If Not f Is Nothing Then
            f.DrawAllCharts(Ticker)
            f.Show()
            cDelay.DoEvents()
        End If

    End Sub

    Private Sub MDIChild_StopRefreshTimer()
        StopRefreshTimer()
    End Sub


    Private Sub MDIChild_StartRefreshTimer()
        StartRefreshTimer()
    End Sub

    ''' <summary>
    ''' On success the backup folder is opened. On failure the buffered log is flushed and the log
    ''' file opened, so the failure reason written by Backup can be read.
    ''' </summary>
    Private Sub BackupToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        If AutoBackup(True) Then
            cFile.RunFile(AUTOBACKUPFOLDER)
            MsgBox("Backup successful")
        Else
            cLog.WriteActionsToLog(vbCrLf)
            cFile.RunFile(cLog.CurrentLogFilename)
            MsgBox("Backup failed. See log file for details.")
        End If
    End Sub

    Private Sub fCompany_ShowTrans(Ticker As String) Handles fCompany.ShowTrans
        ShowEditTrans(Ticker)
    End Sub

    Private Sub DeleteAllCompaniesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllCompaniesToolStripMenuItem.Click
        ' Answering No to the first question cancels everything. The second question only decides
        ' whether prices are erased along with companies, and PostCleanup runs in both cases.
        If MsgBox("This will delete all company records. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        If MsgBox("Do you want to delete all price data as well?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            EraseAllCompanies()
            EraseAllPrices()
        Else
            EraseAllCompanies()
        End If
        PostCleanup()

    End Sub

End Class
