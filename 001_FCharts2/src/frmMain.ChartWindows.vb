' Manages the set of chart windows and the menu commands around them. NewChartForm picks an ID (a
' freed one from colIDAvail, a stored one, or a new one from NewWindowID), records it in colIDUsed
' and the settings, and wires the chart's events back to handlers here. MDIChild_ClosedForm
' reverses this: it returns the ID to colIDAvail, drops the window from colWindows and picks a new
' CurrentWindow. Broadcast helpers such as RedrawALLWindows, ChangeALLWindows, AddedLayout and
' DeletedLayout walk colWindows so that a change from one window or dialog reaches every chart.
' The other handlers open dialogs, run downloads and imports, save the database and pass updater
' events to the status strip, mostly logging exceptions through cLog.
Imports System.IO
Imports LibLorbeto
Imports LibLorbeto.SJFile
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The hints dialog is modal, and any failure creating or showing it is logged instead of being
    ''' raised from the menu click.
    ''' </summary>
    Private Sub ShowHintForm()
        Try
            Dim fDlg As New frmHints
            fDlg.ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub ShowHintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHintToolStripMenuItem.Click
        ShowHintForm()
    End Sub

    Private Sub FChartsHomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FChartsHomePageToolStripMenuItem.Click
        cWWW.WebSiteVisit("http://www.chartmaker.example/FCharts2.html")
    End Sub

    Private Sub EmailTheProgrammerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailTheProgrammerToolStripMenuItem.Click
        ' The two branches differ only in the mail subject, which carries Pro or SE according to
        ' Registered.
        If Registered Then
            cWWW.WebSiteVisit("mailto:author@chartmaker.example?subject=FCharts2%20Pro")
        Else
            cWWW.WebSiteVisit("mailto:author@chartmaker.example?subject=FCharts2%20SE")
        End If
    End Sub

    Private Sub ChangeRegistrationDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowRegoForm()
    End Sub

    Private Sub IntradayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntradayToolStripMenuItem.Click, IntradayToolStripButton.Click
        ClickedIntraday()
    End Sub

    Private Sub LinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinksToolStripMenuItem.Click
        ' While unregistered, the forum item is hidden each time the Links menu opens; nothing
        ' here makes it visible again.
        If Not (Registered) Then
            mnuOnlineForum.Visible = False
        End If ' Registered
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ClickedExport()
    End Sub

    Private Sub fExporter_Closeform() Handles fExporter.CloseForm
        If fExporter IsNot Nothing Then
        End If
    End Sub

    Private Sub ShowRegoForm()
        Dim fDlg As New frmAboutPro
        fDlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Flow: the URL dialog chooses which stored fundamentals URLs to fetch. Each chosen URL is
    ''' downloaded to one temporary CSV and imported by clsImportFundamentals before the next URL.
    ''' After the loop, excluded and non-required data are pruned and every chart is redrawn.
    ''' </summary>
    Private Sub DownloadAndImportCompanyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadAndImportCompanyDataToolStripMenuItem.Click
        Dim DoImport As Boolean
        Dim Dividends As Boolean
        Dim i As Integer
        Dim Choice() As Boolean

        ' DivideDividends is read once, before the dialog, and the same value is passed to every
        ' import in this run.
        Dividends = cSettings.sGet("DivideDividends", False)

        Try

            Dim fDlg As New frmUrls
            fDlg.ShowDialog()
            If fDlg.ClickedOK Then
                DoImport = True
            End If
            ' Choice is 1-based. ReDim Choice(n) gives indexes 0..n, and checkbox i-1 sets
            ' Choice(i). With three URLs, for example, the second checkbox sets Choice(2), and
            ' element 0 stays False.
            Dim n As Integer = fDlg.txtFundURL.Length
            ReDim Choice(n)
            For i = 1 To n
                If fDlg.chkDoThisOne(i - 1).Checked Then
                    Choice(i) = True
                End If
            Next i
            fDlg = Nothing

            ' A cancelled dialog leaves here after the choices are read, but before any handler is
            ' hooked or the mouse cursor is changed.
            If Not DoImport Then Exit Sub

            Dim NewImp As New clsImportFundamentals
            ' The three handlers are removed again after the loop, before NewImp is released.
            AddHandler NewImp.Progress, AddressOf ImportProgress
            AddHandler NewImp.Started, AddressOf StartedImport
            AddHandler NewImp.Finished, AddressOf FinishedImport

            cSubs.BusyMouse()

            cInternet = New clsInternet


            Dim URL As String
            Dim FilenameOnly As String
            For i = 1 To n
                Dim s As String
                ' Key numbers follow checkbox order, so ManualFundURL1 pairs with Choice(1). A URL
                ' that is chosen but stored blank is skipped.
                s = "ManualFundURL" & i
                URL = cSettings.sGet(s, "")
                If Not (URL = "") Then
                    If Choice(i) Then
                        ' Every URL is saved to the same file name in TEMP_DATA_PATH, and the
                        ' import is started in the same iteration, before the next download reuses
                        ' that name.
                        FilenameOnly = Path.Combine(TEMP_DATA_PATH, "TempFundamentals.csv")

                        ImportProgress("Downloading " & CType(cFile, clsFile).FileOnly(URL), 0, 0)
                        Dim Success As Boolean
                        ' A download that throws is treated like one that returns False: the URL
                        ' is not imported and the loop goes on to the next one.
                        Try
                            Success = cInternet.DownloadFile(URL, FilenameOnly)
                        Catch ex As Exception
                            Success = False
                        End Try
                        If Success Then
                            ImportProgress("Importing from " & CType(cFile, clsFile).FileOnly(URL), 0, 0)
                            NewImp.NewImportFD(FilenameOnly, Dividends)
                        End If
                    End If
                End If
            Next i

            cInternet = Nothing

            ' Pruning runs once, after all chosen URLs have been processed, not after each file.
            ClearExcluded()
            KeepRequiredOnly()

            cSubs.NormalMouse()

            RemoveHandler NewImp.Progress, AddressOf ImportProgress
            RemoveHandler NewImp.Started, AddressOf StartedImport
            RemoveHandler NewImp.Finished, AddressOf FinishedImport
            NewImp = Nothing

            RedrawALLWindows()

        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodInfo.GetCurrentMethod, False)
        End Try
    End Sub


    ''' <summary>
    ''' Pairs with StartedImport. The status text reports whether the import was cancelled, the
    ''' progress bar is hidden, charts are redrawn with the imported data, and the controls disabled
    ''' at the start are enabled again.
    ''' </summary>
    Private Sub FinishedImport(ByVal Cancelled As Boolean) Handles NewImp.Finished
        If Cancelled Then
            tssStatus.Text = "Import Cancelled"
        Else
            tssStatus.Text = "Import Finished"
        End If
        tssProgress.Visible = False
        RedrawALLWindows()
        EnableControls()
    End Sub

    Private Sub StartedImport() Handles NewImp.Started
        DisableControls()
        tssStatus.Text = "Starting Import"
        tssProgress.Visible = True
    End Sub

    Private Sub TradePositionSizerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TradePositionSizerToolStripMenuItem.Click
        ' The position sizer opens only when the current window has a non-blank ticker; otherwise
        ' the click does nothing.
        If Not CurrentWindow.CurrentCode.Trim = "" Then
            Dim fDlg As New frmPositionSizer
            fDlg.SetTicker(CurrentWindow.CurrentCode)
            fDlg.ShowDialog()
        End If
    End Sub

    Private Sub BackupThisDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupThisDatabaseToolStripMenuItem.Click

    End Sub

    Protected Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNewDatabase.Click
        Dim Filename As String

        ' An empty file name from the selector means the user cancelled, and nothing further
        ' happens.
        Filename = cFileSel.GetOutputFilename("Enter your .Fcharts2 file", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "New Database.fcharts2", "*.fcharts2")
        If Not Filename = "" Then
            ' check that there isn't already data for this database
            If CType(cFile, clsFile).FolderExists(Path.Combine(CType(cFile, clsFile).PathOnly(Filename), "EOD")) Then
                ' An existing EOD folder next to the chosen file marks existing data, so the new
                ' database is refused in that folder.
                MsgBox("You must create the Fcharts2 file in an empty folder. (No existing FCharts data)")
                Filename = ""
                Exit Sub
            End If

            ' All chart windows are closed before the new file is loaded, and SaveDatabase then
            ' writes the new database's files straight away.
            CloseAllWindows()
            LoadDatabase(Filename, False)
            SaveDatabase()

        End If

    End Sub

    ''' <summary>
    ''' The ID comes from the first freed ID in colIDAvail if there is one. Otherwise it comes from
    ''' the WindowID setting for the next window number, with NewWindowID as the default. For
    ''' example, with two windows open and no freed IDs, "WindowID3" is read.
    ''' </summary>
    Private Function NewChartForm(ByVal Ticker As String) As frmChart
        Dim ID As String

        If colIDAvail.Count > 0 Then
            ' VB Collections are 1-based, so Item(1) is the first entry. IDs are stored with
            ' themselves as key, so Remove(ID) removes by key.
            ID = colIDAvail.Item(1) ' just take the first one
            colIDAvail.Remove(ID)
        Else
            ID = cSettings.sGet("WindowID" & WindowCount() + 1, NewWindowID())
        End If

        Try
            ' add this ID to the collection of ids in use
            If colIDUsed.Contains(ID) Then
                ' Keys in a VB Collection must be unique, so an existing entry is removed before
                ' the ID is added again, leaving one entry per ID.
                colIDUsed.Remove(ID)
            End If
            colIDUsed.Add(ID, ID)
        Catch ex As Exception
            ' ignore - we know it already exists, for whatever reason
        End Try


        ' Hands off to the (ID, Ticker) overload, which builds the form and wires its events.
        NewChartForm = NewChartForm(ID, Ticker)
    End Function

    ''' <summary>
    ''' Returns Nothing when the unregistered window limit is reached or when building the form
    ''' throws. ShowNewWindow checks for Nothing before drawing.
    ''' </summary>
    Private Function NewChartForm(ByVal ID As String, ByVal Ticker As String) As frmChart
        Dim fChart As frmChart
        Dim NewForm As frmChart     ' The New chart form

        NewChartForm = Nothing

        If Not Registered Then
            ' WindowCount is read before the new form is added. With counts of 0 and 1 a window is
            ' created, and at 2 it is refused, so the third request fails.
            If WindowCount() >= 2 Then
                'SE - 2 chart windows only
                NewChartForm = Nothing
                MsgBox("FCharts SE only allows 2 chart windows. FCharts Pro allows unlimited windows.")
                Exit Function
            End If

        End If

        Try
            NewForm = New frmChart(ID, Ticker)
            ' The form stays hidden here; ShowNewWindow draws its charts and only then shows it.
            NewForm.Visible = False
            colWindows.Add(NewForm)
            ' The count read after Add includes the new form, so the first window is stored under
            ' ChartID1, the second under ChartID2, and so on.
            cSettings.sSet("ChartID" & WindowCount, ID)

            ' hook events
            AddHandler NewForm.ChartActivated, AddressOf ChartActivated
            ' Each chart event goes to a handler on this form. ClosedForm lets MDIChild_ClosedForm
            ' release the window's ID and collection entry. ChangeAllWindows, AddedLayout and
            ' DeletedLayout spread a change from one window to all of them.
            AddHandler NewForm.BackFill, AddressOf BackFill
            AddHandler NewForm.BackFill2, AddressOf BackFill2
            AddHandler NewForm.QuickQuote, AddressOf QuickQuote
            AddHandler NewForm.ShowIndicatorSettings, AddressOf ShowIndicatorSettings
            AddHandler NewForm.ShowCompany, AddressOf ShowEditCompany
            AddHandler NewForm.ChangeTicker, AddressOf ChangeTicker
            AddHandler NewForm.ClosedForm, AddressOf MDIChild_ClosedForm
            AddHandler NewForm.AddedLayout, AddressOf AddedLayout
            AddHandler NewForm.DeletedLayout, AddressOf DeletedLayout
            AddHandler NewForm.KeyDownEvent, AddressOf frmMain_KeyDown
            AddHandler NewForm.ChangeAllWindows, AddressOf ChangeALLWindows
            AddHandler NewForm.NewChart, AddressOf MDIChild_NewChart
            AddHandler NewForm.StopRefreshTimer, AddressOf MDIChild_StopRefreshTimer
            AddHandler NewForm.StartRefreshTimer, AddressOf MDIChild_StartRefreshTimer
            AddHandler NewForm.mnuMyNotes.Click, AddressOf mnuMyNotes_Click

            ' The first window, or every window when UseMDI is set, is placed inside this form.
            ' Otherwise the window is a separate top-level window with its own taskbar button.
            If colWindows.Count = 1 Or UseMDI Then
                NewForm.MdiParent = Me
                NewForm.ShowInTaskbar = False
            Else
                NewForm.MdiParent = Nothing
                NewForm.WindowState = FormWindowState.Normal
                NewForm.ShowInTaskbar = True
                NewForm.BringToFront()
            End If

            ' Only a lone window is marked CannotClose. Once a second window exists, every window
            ' may close, and MDIChild_ClosedForm sets the flag again when one window remains.
            If colWindows.Count = 1 Then
                NewForm.CannotClose = True
                LayoutMdi(MdiLayout.TileHorizontal)   ' Show tiled
            Else
                For Each fChart In colWindows
                    fChart.CannotClose = False
                Next
            End If

            NewChartForm = NewForm

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' The closed window's ID moves from the used list to the available list, so the next
    ''' NewChartForm reuses it.
    ''' </summary>
    Private Sub MDIChild_ClosedForm(ByVal ID As String)
        Dim fChart As frmChart
        Dim i As Integer = 0
        Dim Found As Boolean = False

        ' remove from ID list
        If colIDUsed.Contains(ID) Then
            colIDUsed.Remove(ID)
        End If
        If Not colIDAvail.Contains(ID) Then
            colIDAvail.Add(ID, ID)
        End If

        ' i counts the 1-based position of the window being checked, so Remove(i) removes by
        ' index. For example, closing the second of three windows stops the loop with i = 2.
        For Each fChart In colWindows
            i = i + 1
            If fChart.ID = ID Then ' this is the one we want to close
                Found = True
                Exit For
            End If
        Next fChart

        If Found Then
            ' here, so it is removing the one that we want to
            Dim sendingForm As frmChart = colWindows.Item(i)
            colWindows.Remove(i)
            sendingForm = Nothing
        End If

        ' this is necessary to avoid the weird problems the mdi has when closing the last child
        SuspendLayout()

        ' The first remaining window becomes current. Only that window is left attached to this
        ' form as MDI parent when UseMDI is off; the others are detached, as NewChartForm makes them.
        If colWindows.Count > 0 Then
            CurrentWindow = colWindows.Item(1)
            If Not UseMDI Then
                For Each fChart In colWindows
                    fChart.MdiParent = Nothing
                Next fChart
            End If
            CurrentWindow.MdiParent = Me
            ' When a close leaves a single window, that window gets CannotClose back.
            If colWindows.Count = 1 Then
                CurrentWindow.CannotClose = True
            End If
        Else
            CurrentWindow = Nothing
        End If

        ResumeLayout()

    End Sub

    ''' <summary>
    ''' The ticker is drawn before Show, so the window first appears with its charts already drawn.
    ''' </summary>
    Private Sub ShowNewWindow(ByVal Ticker As String)
        Dim NewForm As frmChart

        NewForm = NewChartForm(Ticker)

        If NewForm Is Nothing Then
            ' so far that just means SE is only allowing 2 windows
            Exit Sub
        End If

        NewForm.DrawAllCharts(Ticker)
        NewForm.Show()

    End Sub

    ''' <summary>
    ''' Builds the version and details links for the release or beta channel and picks the matching
    ''' updater executable name. These go to Updater together with DATAPATH and the running version.
    ''' Results come back through the Updater_ handlers below, and SuppressForm is passed through
    ''' unchanged.
    ''' </summary>
    Private Sub CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean)
        Dim VersionURL As String
        Dim DetailsURL As String
        Dim UpdaterFilename As String

        VersionURL = cWWW.GenVersionLink(ProgName, Beta)
        DetailsURL = cWWW.GenDetailsLink(ProgName, Beta)

        If Beta Then
            UpdaterFilename = "FCharts2BetaUpd.exe"
        Else
            UpdaterFilename = "FCharts2Upd.exe"
        End If

        Updater.CheckForUpdate(SuppressForm, VersionURL, DetailsURL, UpdaterFilename, DATAPATH, My.Application.Info.Version.ToString, My.Application.Info.ProductName)

    End Sub

    ' Notify a new version is available
    Private Sub Updater_NewVersionAvailable(VersionString As String) Handles Updater.NewVersionAvailable
        tssStatus.Text = VersionString & " is available. Click here for details."
    End Sub

    ' Cleanup after an update
    Public Sub Updater_Finished() Handles Updater.Finished
        cLog.LogEvent("Updater has finished.")
    End Sub

    Public Sub Updater_Status(Message As String) Handles Updater.Status
        tssStatus.Text = Message
    End Sub

    ''' <summary>
    ''' Records the path of the downloaded installer, which EndProgram runs once the program has closed.
    ''' </summary>
    Public Sub Updater_InstallFile(SaveToFolder As String, UpdateFilename As String) Handles Updater.InstallFile
        ' Only the path is stored here; nothing is run at this point.
        RunOnExit = Path.Combine(SaveToFolder, UpdateFilename)

    End Sub

    ''' <summary>
    ''' CurrentWindow is the window that the position sizer and transactions commands act on. The
    ''' main ticker box is copied from the chart just activated, so the two stay in step.
    ''' </summary>
    Private Sub ChartActivated(ByVal Chart As frmChart)

        CurrentWindow = Chart ' the currently active chart window
        cmbCode.Text = Chart.cmbCode.Text

    End Sub

    Private Sub SetALLToLastTickerUsed()
        For Each fChart As frmChart In colWindows
            fChart.SetToLastTickerUsed()
        Next
    End Sub

    ''' <summary>
    ''' Called after imports, trendline edits and company data changes. Each window reloads its data
    ''' and redraws.
    ''' </summary>
    Private Sub RedrawALLWindows()
        For Each fChart As frmChart In colWindows
            fChart.RefreshAndDraw()
        Next
    End Sub

    ''' <summary>
    ''' Every window is redrawn for the same ticker. ChangeTicker, by contrast, only sets the main
    ''' ticker box text.
    ''' </summary>
    Private Sub ChangeALLWindows(ByVal NewTicker As String)
        For Each fChart As frmChart In colWindows
            fChart.DrawAllCharts(NewTicker)
        Next
    End Sub

    Private Sub ChangeTicker(ByVal NewTicker As String)
        cmbCode.Text = NewTicker
    End Sub

    Private Sub QuickQuote(ByVal Ticker As String)
        Dim URL As String
        Dim Temp As String

        ' "@@@" in the stored URL template is replaced by the trimmed ticker and "#" by its first
        ' letter, as the URL settings say. If the setting is missing, an empty address is visited.
        URL = cSettings.sGet("YHSingleURL", "")
        ' Example: with the template "x/#/@@@" and the ticker "ABC ", the result is "x/A/ABC".
        Temp = Replace(Replace(URL, "@@@", Ticker.Trim), "#", Strings.Left(Ticker.Trim, 1))

        cWWW.WebSiteVisit(Temp)

    End Sub

    Private Sub CheckForBetaUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForBetaUpdateToolStripMenuItem.Click
        CheckForUpdate(False, True)
    End Sub

    ''' <summary>
    ''' The comparison ignores case by lowering both sides, and the first match in collection order
    ''' wins. The Found flag is needed because, when no window matches, fChart still holds the last
    ''' window after the loop, and the function must return Nothing instead.
    ''' </summary>
    Private Function FindWindowMatching(ByVal Ticker As String) As frmChart
        Dim fChart As frmChart
        Dim Found As Boolean

        FindWindowMatching = Nothing

        For Each fChart In colWindows
            If fChart.CurrentCode.ToLower = Ticker.ToLower Then
                Found = True
                Exit For
            End If
        Next

        If Found Then
            FindWindowMatching = fChart
        End If
    End Function

    Private Function FirstChartWindow() As frmChart

        ' Returns Nothing when no chart windows are open.
        If colWindows.Count > 0 Then
            FirstChartWindow = colWindows.Item(1)
        Else
            FirstChartWindow = Nothing
        End If

    End Function

    ''' <summary>
    ''' Every window receives the new layout name, including the window that raised the event.
    ''' </summary>
    Private Sub AddedLayout(ByVal NewLayoutName As String)
        Dim fChart As frmChart

        For Each fChart In colWindows
            fChart.AddLayoutIfMissing(NewLayoutName)
        Next

    End Sub

    ''' <summary>
    ''' Every window is told about the deleted layout, including the window that raised the event.
    ''' </summary>
    Private Sub DeletedLayout(ByVal DeletedLayoutName As String)
        Dim fChart As frmChart

        For Each fChart In colWindows
            fChart.LayoutWasDeleted(DeletedLayoutName)
        Next

    End Sub

    Private Sub frmMain_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles MyBase.GiveFeedback

    End Sub

    Protected Sub CascadeWindows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    ' Show windows tiled horizontally
    Private Sub TileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)   ' Show tiled
    End Sub

    ' Show windows tiled vertically
    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)   ' Show tiled
    End Sub

    Private Sub ArrangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Function NewWindowID() As String
        Dim TempID As Integer
        Dim fChart As frmChart
        Dim Bumped As Boolean

        ' Passes in collection order that bump the candidate on each match, repeated until a pass
        ' bumps nothing. For example, IDs "1","2" or "2","1" give "3". An ID that is not numeric
        ' makes CType throw, and "1" is returned.
        Try
            TempID = 1
            Do
                Bumped = False
                For Each fChart In colWindows
                    If CType(fChart.ID, Double) = TempID Then
                        TempID = TempID + 1
                        Bumped = True
                    End If
                Next fChart
            Loop While Bumped

            NewWindowID = CStr(TempID)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
            NewWindowID = "1"
        End Try

    End Function

    ''' <summary>
    ''' Returns 0 and logs the exception if reading colWindows.Count throws.
    ''' </summary>
    Private Function WindowCount() As Integer

        WindowCount = 0

        Try
            WindowCount = colWindows.Count
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' The company XML is written only when cCo is dirty. The formula and UDI libraries are saved
    ''' on every call, and settings are saved only when there is at least one.
    ''' </summary>
    Private Sub SaveDatabase()
        Dim fChart As frmChart

        Try

            ' save everything
            If cCo.Dirty Then
                CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
            End If
            FormulaDB.Save(FORMULA_DB_FILE)
            UDIDB.Save(UDI_DB_FILE)
            If cSettings.SettingsCount > 0 Then
                cSettings.SaveSettings(DB_SETTINGS_FILEWITHPATH)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

        ' Kept in a separate Try so a failure above does not stop each window from recording its
        ' ticker into the settings, which are then saved again so those tickers persist.
        Try
            For Each fChart In colWindows
                fChart.RememberCurrentTicker()
            Next
            If cSettings.SettingsCount > 0 Then
                cSettings.SaveSettings(DB_SETTINGS_FILEWITHPATH)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub FormulaLibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormulaLibraryToolStripMenuItem.Click
        Try
            ' The formula list form is created once and reused on later opens. Its FormulaSaved
            ' event refreshes the formula boxes in every chart.
            If fFormulae Is Nothing Then fFormulae = New frmFormulaList
            fFormulae.ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub fFormulae_FormulaSaved() Handles fFormulae.FormulaSaved
        Try
            For Each Chart As frmChart In colWindows
                Chart.FillFormulaBoxes()
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub FCharts2MailingListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FCharts2MailingListToolStripMenuItem.Click
        Try
            cWWW.WebSiteVisit("http://groups.google.com/group/fcharts2")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub ImportCompanyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCompanyDataToolStripMenuItem.Click
        ' Runs only after the user confirms the replacement; the dropdowns are then refilled from
        ' the imported data.
        If MsgBox("This will replace all your company data and transactions with the ones from your FCharts1 database. Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ImportFC1Companies(False)
            UpdateDropdowns()
        End If
    End Sub

    ' Walk the FC1 MMF and add all the price data not already there
    ' replacing everything for the moment, until I figure out how to do it the other way
    Private Sub ImportPriceDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPriceDataToolStripMenuItem.Click
        ' Same confirm-then-refresh pattern as the company import, applied to price data.
        If MsgBox("This will replace all your FCharts2 price data with the contents of the FCharts1 database. Are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ImportFC1Prices(False)
            UpdateDropdowns()
        End If

    End Sub

    Private Sub ListTrendlinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListTrendlinesToolStripMenuItem.Click
        Try
            Dim fTrend As New frmLines
            fTrend.ShowDialog()
            ' Charts are redrawn after the modal trendline list closes, so edits made there are
            ' shown.
            RedrawALLWindows()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Either show the transactions for this stock, or just a holdings list
    ''' </summary>
    Private Sub tsbTrans_Click(sender As Object, e As EventArgs) Handles tsbHoldings.Click
        ' Does nothing while unregistered. With Ctrl held, the plain holdings list is shown;
        ' otherwise the transactions for the current window's ticker are shown.
        If Registered Then
            If CtrlKeyHeld() Then
                ShowBasicHoldings()
            Else
                ShowEditTrans(CurrentWindow.CurrentCode)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Show the Transactions form for this ticker, add to database if necessary
    ''' </summary>
    Private Sub ShowEditTrans(ByVal Ticker As String)
        If Not (Registered) Then Exit Sub
        ' The ticker is trimmed and upper-cased, so " bhp" and "BHP" refer to the same company.
        Ticker = Trim(UCase(Ticker))
        If Ticker = "" Then
            MsgBox("No ticker specified")
            Exit Sub
        End If
        Try
            ' An unknown ticker is added only if the user agrees, and the company database is
            ' written at once if the add marked it dirty.
            If Not cCo.TickerExists(Ticker) Then
                If MsgBox("Unknown ticker. Do you want to add it to your database?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    cCo.AddTicker(Ticker)
                    If cCo.Dirty Then
                        CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
                    End If
                Else
                    Exit Sub
                End If
            End If
            ' One transactions form is created and reused; later calls switch it to the new ticker
            ' and bring it forward.
            If fTrans Is Nothing Then
                fTrans = New frmCompanyTrans()
            End If
            fTrans.ShowHoldings(Ticker)
            fTrans.BringToFront()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub CalculateAdvanceDeclineRatioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateAdvanceDeclineRatioToolStripMenuItem.Click
        Try
            Dim fAD As New frmAdvanceDecline
            fAD.ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub ImportCompanyDataToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCompanyDataToolStripMenuItem1.Click
        Try
            ' The importer form is created once. Later clicks restore it from a minimized state
            ' and bring it to the front.
            If fCoImporter Is Nothing Then
                fCoImporter = New frmImportCoData
            Else
                fCoImporter.WindowState = FormWindowState.Normal
            End If
            fCoImporter.Show()
            fCoImporter.BringToFront()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub fCoImporter_Closeform() Handles fCoImporter.CloseForm
        If fCoImporter IsNot Nothing Then
            ' Closing only hides the form, so the reference kept in fCoImporter is reused on the
            ' next menu click.
            fCoImporter.Hide()
        End If
    End Sub

    Private Sub fCoImporter_ForceRefresh(ByVal MadeChanges As Boolean) Handles fCoImporter.ForceRefresh
        Try
            ' PostCleanup runs only when the importer reports changes, but the charts are redrawn
            ' in either case.
            If MadeChanges Then
                PostCleanup()
            End If
            RedrawALLWindows()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub MainMenu1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked
        ' A click on any main menu item calls CancelAutoMove.
        CancelAutoMove()
    End Sub


End Class
