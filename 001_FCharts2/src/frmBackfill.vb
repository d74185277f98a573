' Downloads price files for a filtered set of companies and then imports them. Clicking Start
' checks the suffix and URL template and may clear the temporary data folder. It then passes the
' selected watch list ID to a BackgroundWorker, whose DoWork fetches one file per ticker into
' TEMP_DATA_PATH, in date segments when the URL contains %%%. When the worker completes, the files
' are bulk-imported and optional rebuild steps run, except for single-ticker runs. Progress from
' the worker, the importer and the rebuild classes all goes through ProgressHandler.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Public Class frmBackfill

    Public Event ShowListView()
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)
    Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event CloseForm()
    Public Event ShowDirectDownloader()
    Public Event Started()
    Public Event Finished(ByVal Cancelled As Boolean)
    Private Exporting As Boolean
    Private WithEvents cInternet As New LibLorbeto.clsInternet
    Private WithEvents ImpPrices As New clsImportPrices
    Private SuppressTickerTextChange As Boolean
    Private mvarMadeChanges As Boolean
    Private SuppressChange As Boolean
    ''' <summary>
    ''' BackfillRunning is the flag DoBackfill reads after each company. Clearing it from the UI
    ''' thread makes the worker leave its loop at the next company boundary.
    ''' </summary>
    Private StopBackfill As Boolean, BackfillRunning As Boolean
    ''' <summary>
    ''' When True, price files already in the temporary folder are deleted without asking.
    ''' RunWorkerCompleted sets it back to False after every run.
    ''' </summary>
    Public SuppressWarnings As Boolean
    ''' <summary>
    ''' Set only by SingleBackFill. It makes DoBackfill match the ticker exactly instead of by
    ''' letter range and watch list, and makes completion skip AfterImport.
    ''' </summary>
    Private BackfillOneTicker As Boolean

    ''' <summary>
    ''' Answering No disables the URL box again, so the template can only be edited after
    ''' confirming.
    ''' </summary>
    Private Sub cmdEditBackfillURL_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdEditBackfillURL.Click
        If MsgBox("Changing the URL can lead to data problems. Are you sure you want to do this?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            txtBackfillURL.Enabled = False
            Exit Sub
        End If

        txtBackfillURL.Enabled = True
    End Sub

    Private Sub cmdBackfill_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdBackfill.Click
        ClickBackfill()
    End Sub

    ''' <summary>
    ''' Toggles between starting and stopping a run. A start validates the inputs, prepares the temp
    ''' folder and launches BackgroundWorker1 with the chosen watch list ID; 0 means no watch list
    ''' filter. Errors are logged and, through Resume Next, execution carries on with the following
    ''' statement.
    ''' </summary>
    Sub ClickBackfill()
        On Error GoTo ErrorHandler

        Dim Index As Integer
        Dim WatchID As Integer
        Dim MF As LibLorbeto.clsCollection(Of String) = New LibLorbeto.clsCollection(Of String)

        ' Stopping only clears the flag and cancels the current download. The worker still exits
        ' at its next check, and RunWorkerCompleted still runs the bulk import afterwards.
        If BackfillRunning Then
            StopBackfill = True
            modGlobals.cLog.AddAction("Backfill stopped")
            BackfillRunning = False
            cmdBackfill.Text = "Start"
            cInternet.Cancel()
            ProgressHandler("Download Stopped", 0, 0)

            RaiseEvent Finished(True)

            Exit Sub
        End If

        ' A stopped run still finishes its current ticker; a new one can start only after that.
        If BackgroundWorker1.IsBusy Then
            ProgressHandler("Still stopping, try again when it has finished", 1, 0)
            Exit Sub
        End If

        ' Once SuppressWarnings is True, for example from SingleBackFill, the checkbox is not
        ' consulted for this run.
        If SuppressWarnings = False Then
            SuppressWarnings = chkDeleteTempBefore.Checked
        End If

        ' A suffix such as ".AX" is accepted. A non-blank suffix without a leading full stop stops
        ' the start before anything is deleted.
        If txtBackfillSuffix.Text.Trim() <> "" Then
            If txtBackfillSuffix.Text.Trim().StartsWith(".") = False Then
                MsgBox("The suffix field must either be blank, or a full stop followed by the exchange code. E.g. '.AX' for ASx", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If

        txtBackfillURL.Text = Trim(txtBackfillURL.Text)

        ' DoBackfill replaces @@@ with the ticker in every request, so a template without it would
        ' fetch the same URL for every company.
        If InStr(txtBackfillURL.Text, "@@@") = 0 Then
            MsgBox("The URL must contain '@@@' as a placemarker for the stock code you wish to download", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        'Check for pre-existing price files
        cFile.FillFiles(TEMP_DATA_PATH, "*.txt;*.csv", MF)

        If MF.Count() > 0 Then

            ' With warnings suppressed the files are erased without a prompt. Otherwise they are
            ' erased only on Yes, and if kept they are imported along with the new downloads.
            If SuppressWarnings OrElse Not SuppressWarnings AndAlso MsgBox("There are " & MF.Count() & " price files in the temporary folder. Would you like to clear them before proceeding?" & vbCrLf & "(Recommend YES. If you don't clear them, they will be imported along with any new data.)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                For Index = 1 To MF.Count()
                    cFile.EraseFile(IO.Path.Combine(TEMP_DATA_PATH, MF(Index)))
                Next
            End If

        End If
        MF.Clear()

        BackfillRunning = True
        modGlobals.cLog.AddAction("Download started")
        cmdBackfill.Text = "Stop"
        cmdBackfill.Enabled = True

        ' An empty selection gives WatchID 0, which DoBackfill treats as no watch list filter.
        Dim selectedItem As clsWatchListItem = CType(cmbBackfillWL.SelectedItem, clsWatchListItem)
        If selectedItem Is Nothing Then
            WatchID = 0
        Else
            WatchID = selectedItem.ID
        End If

        RaiseEvent Started()
        ' The flags and button text are set before the worker starts, so a second click during the
        ' run takes the stop branch above.
        BackgroundWorker1.RunWorkerAsync(WatchID)

        Exit Sub
ErrorHandler:
        modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub


    Private Sub frmBackfill_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Try
            SetupForm()
        Catch ex As Exception
            modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try


    End Sub


    ''' <summary>
    ''' A close by the user is cancelled, and the settings are saved. The owner is notified through
    ''' CloseForm instead. Closes for any other reason go ahead without saving.
    ''' </summary>
    Private Sub frmBackfill_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles MyBase.FormClosing
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            StoreSettings()
            RaiseEvent CloseForm()
        End If
    End Sub


    Private Sub lblYahooEnd_Click(eventSender As Object, eventArgs As EventArgs) Handles lblYahooEnd.Click
        On Error GoTo ErrorHandler

        Dim D As Date

        D = cGetDate.GetDate("Enter end date", Now)

        ' A date whose OLE Automation value truncates to zero is ignored and the label keeps its
        ' previous text.
        If CLng(D.ToOADate()) <> 0 Then
            lblYahooEnd.Text = D.Date
        End If

        Exit Sub
ErrorHandler:
        modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

    Private Sub lblYahooStart_Click(eventSender As Object, eventArgs As EventArgs) Handles lblYahooStart.Click
        On Error GoTo ErrorHandler
        Dim D As Date

        ' The picker opens two days before now, while SetupForm starts the label three days back.
        D = cGetDate.GetDate("Enter earliest date", Date.FromOADate(Now.ToOADate() - 2))
        If CLng(D.ToOADate()) <> 0 Then
            lblYahooStart.Text = D.Date
        End If

        Exit Sub
ErrorHandler:
        modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

    ''' <summary>
    ''' Reports the importer's result as a status-only message: Total 0 for a stopped import, 1 of 1
    ''' for a finished one.
    ''' </summary>
    Private Sub ImpPrices_Finished(Cancelled As Boolean) Handles ImpPrices.Finished
        On Error GoTo ErrorHandler

        If Cancelled Then
            ProgressHandler("Import Stopped", 1, 0)
        Else
            ProgressHandler("Import Finished", 1, 1)
        End If

        cDelay.DoEvents()

        Exit Sub
ErrorHandler:
        modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub


    Private Sub RebuildPEYield(ByVal UseBothDiv As Boolean)
        On Error GoTo ErrorHandler

        Dim RB As New clsRebuildYield

        RB.RebuildPEYield(UseBothDiv)

        RB = Nothing

        Exit Sub
ErrorHandler:
        modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next


    End Sub


    ''' <summary>
    ''' Runs only when Registered. The handler is attached for the call so stop-loss progress shows
    ''' in the form's status bar.
    ''' </summary>
    Private Sub RebuildStoploss()
        If Registered Then
            Dim RB As New clsRebuildStopLoss

            AddHandler RB.Progress, AddressOf ProgressHandler

            RB.RebuildStoploss()

            RemoveHandler RB.Progress, AddressOf ProgressHandler
        End If
    End Sub

    ''' <summary>
    ''' Shared sink for worker, importer and rebuild progress. The bar's maximum becomes TotalCount,
    ''' and the value is set only when CurrentCount is between 0 and TotalCount. Calls made with (1,
    ''' 0) therefore change only the label text; (0, 0) resets the bar to empty.
    ''' </summary>
    Private Sub ProgressHandler(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles ImpPrices.Progress
        Try
            tssProgressBar1.Minimum = 0
            tssProgressBar1.Maximum = TotalCount

            If CurrentCount >= 0 And CurrentCount <= TotalCount Then
                tssProgressBar1.Value = CurrentCount
            End If

            lblProgress.Text = StatusString

            ' Re-raised so the owner can mirror every status line, including status-only ones.
            RaiseEvent Progress(StatusString, CurrentCount, TotalCount)
        Catch ex As Exception
            modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The suffix is stored lower-cased. If the delay text is not a number, CInt throws, and the
    ''' two checkbox settings after it are not stored on that attempt.
    ''' </summary>
    Private Sub StoreSettings()
        Try
            modGlobals.cSettings.sSet("BackfillSuffix", txtBackfillSuffix.Text.Trim().ToLower())
            modGlobals.cSettings.sSet("NewBackfillURL", txtBackfillURL.Text.Trim())
            modGlobals.cSettings.sSet("IgnoreTickers", txtIgnoreTickers.Text.Trim())
            modGlobals.cSettings.sSet("BackfillDelay", CInt(txtDelay.Text))
            modGlobals.cSettings.sSet("DeleteBeforeImport", chkDeleteTempBefore.Checked)
            modGlobals.cSettings.sSet("DeleteAfterImport", chkDelTempAfter.Checked)

        Catch ex As Exception
            modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' SuppressChange is held True while the controls are filled from settings. Errors are shown
    ''' and loading resumes with the next statement. With no watch lists, setting index 0 is one
    ''' such error.
    ''' </summary>
    Private Sub SetupForm()
        On Error GoTo ErrorHandler

        SuppressChange = True

        lblYahooStart.Text = (Now()).Date.AddDays(-3)
        lblYahooEnd.Text = (Now()).Date

        'load backfill watchlist
        cmbBackfillWL.Items.Clear()
        cmbBackfillWL.DisplayMember = "TitleWithCount"
        ' Each combo item is the clsWatchListItem itself, so ClickBackfill can read its ID back
        ' from SelectedItem.
        For Each WL As clsWatchListItem In cWLs
            cmbBackfillWL.Items.Add(WL)
        Next
        cmbBackfillWL.SelectedIndex = 0

        txtBackfillURL.Text = modGlobals.cSettings.sGet("NewBackfillURL", "")
        If txtBackfillURL.Text = "" Then
            txtBackfillURL.Text = ""
        End If

        ' The delay defaults to 10 when no setting has been stored.
        txtDelay.Text = modGlobals.cSettings.sGet("BackfillDelay", 10)

        txtBackfillSuffix.Text = modGlobals.cSettings.sGet("BackfillSuffix", "")
        txtIgnoreTickers.Text = modGlobals.cSettings.sGet("IgnoreTickers", "")
        chkDeleteTempBefore.Checked = cSettings.sGet("DeleteBeforeImport", False)
        chkDelTempAfter.Checked = cSettings.sGet("DeleteAfterImport", False)

        ' The length limits are only reported on the form here; nothing in this form filters
        ' tickers by them.
        Dim MaxCodeLen As Integer = CInt(cSettings.sGet("MaxCodeLen", 40))

        Dim MinCodeLen As Integer = CInt(cSettings.sGet("MinCodeLen", 1))

        lblTickerLenWarning.Text = "Importing tickers from " & MinCodeLen & " to " & MaxCodeLen & " letters in length"

        SuppressChange = False

        Exit Sub
ErrorHandler:
        modVar.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        Resume Next
    End Sub


    ''' <summary>
    ''' Returns True only when Registered and the custom index rebuild finished without an
    ''' exception. Otherwise the exception is logged and the result is False.
    ''' </summary>
    Private Function RebuildIndexes() As Boolean
        RebuildIndexes = False
        If Registered Then
            Try
                Dim RB As New clsCustomIndexRebuild

                AddHandler RB.Progress, AddressOf ProgressHandler

                RB.RebuildCustomIndexes()

                RemoveHandler RB.Progress, AddressOf ProgressHandler

                RebuildIndexes = True
            Catch ex As Exception
                modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            End Try
        End If
    End Function

    ''' <summary>
    ''' Passes the download percentage on as a value out of 100.
    ''' </summary>
    Private Sub cInternet_Progress(Progresspercent As Single, Message As String)
        lblProgress.Text = Message
        ProgressHandler(Message, CInt(Progresspercent), 100)
    End Sub


    Private Sub cInternet_Status(Message As String)
        lblProgress.Text = Message
        cDelay.DoEvents()
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. It walks the companies, skips those filtered out, and downloads
    ''' each remaining ticker's prices into TEMP_DATA_PATH as a cleaned-code .txt file. A failure on
    ''' one company is logged and the loop moves on to the next.
    ''' </summary>
    Private Sub DoBackfill(ByVal WatchID As Integer)
        Dim URL As String
        Dim Company As clsCompany
        Dim YahooCode As String
        Dim Data As String = ""
        Dim DataFile As String
        Dim TempFile As String
        Dim DName As String
        Dim TickerName As String
        Dim EncodedTicker As String
        Dim BackfillFound As Boolean
        Dim Code As String
        Dim Delay As Integer
        Dim i As Integer
        Dim StartDay As DateTime
        Dim EndDay As DateTime
        Dim NextStartDay As DateTime
        Dim yahooStartOA As Double
        Dim yahooEndOA As Double
        Dim FirstLetter As String, lastLetter As String
        Dim Complete As Integer
        Dim DateLoop As Integer
        Dim ForceImport As String

        Code = CStr(txtDelay.Text)

        ' The delay is converted implicitly from the text. A negative value falls back to 10, and
        ' 0 disables the pause between tickers.
        Delay = Code

        If Delay < 0 Then
            Delay = 10
        End If

        Try
            ' Both dates come from the label text. If either label cannot be parsed, the run ends
            ' here without downloading.
            yahooStartOA = DateValue(lblYahooStart.Text).ToOADate()
            yahooEndOA = DateValue(lblYahooEnd.Text).ToOADate()
        Catch ex As Exception
            modGlobals.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try

        Try
            DateLoop = 1
            ' Segmenting applies only when the template has a %%% date placeholder. For example, a
            ' 300-day span gives 300 \ 200 = 1, and the remainder of 100 adds a second segment, so
            ' DateLoop = 2.
            If InStr(txtBackfillURL.Text, "%%%") > 0 Then
                If yahooEndOA - yahooStartOA > 200 Then
                    DateLoop = CInt(yahooEndOA - yahooStartOA) \ 200
                    If (yahooEndOA - yahooStartOA) Mod 200 <> 0 Then DateLoop = DateLoop + 1
                End If
            End If
        Catch ex As Exception
            modGlobals.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try

        Try
            FirstLetter = (UCase(Trim(txtFirstLetter.Text)))
            lastLetter = (UCase(Trim(txtLastLetter.Text)))

            modGlobals.cLog.AddAction("Downloading " & Date.FromOADate(yahooStartOA) & " to " & Date.FromOADate(yahooEndOA))
        Catch ex As Exception
            modGlobals.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try


        Try
            ForceImport = " " & UCase(txtIgnoreTickers.Text) & " "
            cSubs.BusyBGmouse()

            Complete = 0

            Dim collComs As New clsCompanies()
            ' The loop runs over a separate clsCompanies filled from cCo, not over cCo itself.
            collComs.CopyFrom(cCo, True)

            Dim total As Integer = collComs.Count

            For Each Company In collComs
                Try

                    If Not Company.Deleted Then

                        Complete = Complete + 1

                        ' Complete counts only non-deleted companies, while total includes deleted
                        ' ones. So 50 counted out of 200 gives 25, and the value can finish below
                        ' 100.
                        Dim prog As Integer = CInt(Complete / total * 100)

                        BackfillFound = True

                        TickerName = UCase(Trim(Company.Ticker))

                        If Company.Deleted Then BackfillFound = False
                        If BackfillFound Then If Trim(Company.Ticker) = "-" Then BackfillFound = False

                        If BackfillFound Then
                            If InStr(1, ForceImport, " " & TickerName & " ", CompareMethod.Text) > 0 Then BackfillFound = False
                        End If

                        If BackfillFound Then
                            If BackfillOneTicker = True And cText.StringsEqual(TickerName, FirstLetter) = False Then
                                BackfillFound = False
                            End If
                        End If

                        ' The range test compares the leading characters of the ticker with each
                        ' bound. With first "B" and last "D", "ABC" fails (A < B), "DZZ" passes (D
                        ' is not > D), and "EFG" fails.
                        If BackfillFound And BackfillOneTicker = False Then
                            If lastLetter <> "" Then
                                If Strings.Left(TickerName, Len(lastLetter)) > lastLetter Then BackfillFound = False
                            End If

                            If FirstLetter <> "" Then
                                If Strings.Left(TickerName, Len(FirstLetter)) < FirstLetter Then BackfillFound = False
                            End If

                            If WatchID > 0 Then
                                If Company.InWatchByID(WatchID) = False Then
                                    BackfillFound = False
                                End If
                            End If
                        End If

                        If BackfillFound Then
                            EncodedTicker = cHtml.HtmlEncode(TickerName)
                            YahooCode = TickerName
                            DName = FCSubs.CleanStockCode(TickerName)

                            DataFile = IO.Path.Combine(TEMP_DATA_PATH, DName & ".txt")
                            ' The ticker's data file is erased first so segments from this run are
                            ' not appended to an older file.
                            cFile.EraseFile(DataFile)


                            TempFile = IO.Path.Combine(TEMP_DATA_PATH, DName & "_temp.txt")

                            If Delay > 0 Then
                                cDelay.Sleep(Delay)
                            End If

                            NextStartDay = Date.FromOADate(yahooStartOA)

                            ' Index-style tickers containing ^ or = get no exchange suffix. The
                            ' suffix reaches the URL only when the template contains "yahoo", in
                            ' any case.
                            If InStr(TickerName, "^") = 0 And InStr(TickerName, "=") = 0 Then
                                EncodedTicker = EncodedTicker & txtBackfillSuffix.Text

                                If InStr(txtBackfillURL.Text, "yahoo", CompareMethod.Text) > 0 Then
                                    YahooCode = YahooCode & txtBackfillSuffix.Text
                                End If

                            End If

                            ' Download the data there and store in DName.txt

                            For i = 1 To DateLoop
                                ' With several segments, each one starts where the previous ended
                                ' and covers 225 days, capped at the end date. In the 300-day
                                ' example, segment 1 runs from day 0 to day 225 and segment 2 from
                                ' day 225 to day 300.
                                If DateLoop = 1 Then
                                    StartDay = Date.FromOADate(yahooStartOA)
                                    EndDay = Date.FromOADate(yahooEndOA)
                                Else
                                    StartDay = NextStartDay
                                    EndDay = Date.FromOADate(StartDay.ToOADate() + 200 + 25)

                                    If EndDay > Date.FromOADate(yahooEndOA) Then
                                        EndDay = Date.FromOADate(yahooEndOA)
                                        ' When the cap applies, the following start moves 20 days
                                        ' back from the end date.
                                        NextStartDay = EndDay.Subtract(New TimeSpan(20, 0, 0, 0))
                                    Else
                                        NextStartDay = EndDay
                                    End If

                                End If

                                Dim DateStr As String
                                ' Months are written zero-based and two-digit, so month 3 becomes
                                ' "02". Day and year are written as plain numbers.
                                DateStr = "&d=" & Format(EndDay.Month - 1, "00") & "&e=" & EndDay.Day & "&f=" & EndDay.Year
                                DateStr = DateStr & "&g=d"
                                DateStr = DateStr & "&a=" & Format(StartDay.Month - 1, "00") & "&b=" & StartDay.Day & "&c=" & StartDay.Year

                                URL = Me.txtBackfillURL.Text

                                URL = Replace(URL, "%%%", DateStr)

                                URL = Replace(URL, "@@@", YahooCode)

                                Dim Status As String

                                If i > 1 Then Status = "Retrieving [" & TickerName & "] " & Company.Title & " segment " & i Else Status = "Retrieving [" & TickerName & "] " & Company.Title

                                BackgroundWorker1.ReportProgress(prog, Status)
                                cDelay.RegularDoEvents()

                                Dim DLD As Boolean

                                Try

                                    ' An exception from the download is treated the same as a
                                    ' False result.
                                    DLD = cInternet.DownloadFile(URL, TempFile)

                                Catch
                                    DLD = False
                                End Try

                                If DLD = False Then

                                    BackgroundWorker1.ReportProgress(prog, "No data in this file")

                                    cFile.EraseFile(TempFile)
                                    cDelay.RegularDoEvents()

                                Else

                                    cFile.LoadTextFile(TempFile, Data, False)

                                    ' A response shorter than 40 characters, or one containing any
                                    ' of these markers, is reported and not saved. The temporary
                                    ' file is still erased below.
                                    If Len(Trim(Data)) < 40 Or InStr(1, Data, "no data", CompareMethod.Text) <> 0 Or InStr(1, Data, "no prices", CompareMethod.Text) <> 0 Or InStr(1, Data, "error", CompareMethod.Text) <> 0 Or InStr(1, Data, "invalid time header", CompareMethod.Text) <> 0 Or InStr(1, Data, "<html>", CompareMethod.Text) <> 0 Then

                                        Status = Status & " (Error: Received header only)"

                                        BackgroundWorker1.ReportProgress(prog, Status)

                                    Else

                                        Status = Status & " (Saving data)"
                                        BackgroundWorker1.ReportProgress(prog, Status)
                                        cDelay.RegularDoEvents()

                                        Data = cHtml.StripHTMLF(Data)

                                        ' The first segment is written whole. Later segments drop
                                        ' everything up to the first line feed, which is their
                                        ' header line, and their last character before being
                                        ' appended. Text with no line feed is kept from its first
                                        ' character.
                                        If cFile.FileExists(DataFile) Then

                                            Data = Mid(Data, InStr(Data, vbLf) + 1)

                                            If Trim(Data) <> "" Then
                                                Data = Strings.Left(Data, Len(Data) - 1)
                                            End If

                                            cFile.AppendToTextFile(DataFile, Data, False)

                                        Else

                                            cFile.WriteTextFile(DataFile, Data, False)

                                        End If

                                    End If

                                End If

                                cFile.EraseFile(TempFile)
                            Next

                        End If

                    End If

                    ' Checked after each company, so a stop takes effect once the current ticker's
                    ' segments are finished.
                    If BackfillRunning = False Then Exit For

                Catch ex As Exception
                    modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                    lblProgress.Text = Company.Ticker & " " & ex.Message

                End Try
            Next

        Catch ex As Exception
            modGlobals.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)

        End Try

    End Sub


    ''' <summary>
    ''' The checkbox decides whether the importer is asked to delete the temporary files after
    ''' importing.
    ''' </summary>
    Private Sub BulkImportAfterYahoo()
        Try
            ProgressHandler("Bulk importing from " & TEMP_DATA_PATH, 1, 0)

            If chkDelTempAfter.Checked Then
                ImpPrices.BulkImportFromPath(TEMP_DATA_PATH, True)
            Else
                ImpPrices.BulkImportFromPath(TEMP_DATA_PATH, False)
            End If

            ProgressHandler("Bulk import complete", 0, 0)
            cDelay.DoEvents()

        Catch ex As Exception
            modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' Starts a run for one stock code over the last 365 days. The code goes into both letter
    ''' boxes, and SuppressWarnings is set so old temp files are cleared without a prompt.
    ''' </summary>
    Public Sub SingleBackFill(ByVal StockCode As String)
        On Error GoTo ErrorHandler

        cSubs.BusyMouse()
        SuppressWarnings = True
        txtFirstLetter.Text = StockCode
        txtLastLetter.Text = StockCode
        lblYahooStart.Text = (Now().AddDays(-365)).Date
        lblYahooEnd.Text = (Now()).Date

        BackfillOneTicker = True
        ClickBackfill()

        Exit Sub
ErrorHandler:
        modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub


    ''' <summary>
    ''' The index rebuild depends only on its setting, and RebuildIndexes checks registration
    ''' itself. PE/yield and stop-loss recalculation run only when Registered. The final call clears
    ''' the status label.
    ''' </summary>
    Private Sub AfterImport()
        Try
            Dim settingAns As Boolean
            settingAns = cSettings.sGet("RebuildIndexAfterImport", False)

            If settingAns Then
                ProgressHandler("Rebuilding Custom Indexes", 1, 0)
                RebuildIndexes()
            End If

            If Registered Then
                settingAns = cSettings.sGet("RecalcPEYield", False)
                If settingAns Then
                    ProgressHandler("Recalculating PE/Yield", 1, 0)
                    ' The setting chooses between the two modes of the yield rebuild by passing
                    ' True or False.
                    settingAns = cSettings.sGet("RecalcPEUsingSum", False)
                    If settingAns = True Then
                        RebuildPEYield(True)
                    Else
                        RebuildPEYield(False)
                    End If
                End If

                settingAns = cSettings.sGet("RecalcStoploss", False)

                If settingAns Then
                    ProgressHandler("Recalculating stop-loss", 1, 0)
                    RebuildStoploss()
                End If
            End If

        Catch ex As Exception
            modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        ProgressHandler("", 1, 0)
    End Sub

    ''' <summary>
    ''' The watch list ID passed by ClickBackfill arrives as the worker argument.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        DoBackfill(CInt(e.Argument))
    End Sub

    ''' <summary>
    ''' The worker reports percentages, so the bar's maximum is fixed at 100 here.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressHandler(CStr(e.UserState), e.ProgressPercentage, 100)
    End Sub


    ''' <summary>
    ''' Runs on the UI thread after every run, stopped or not. The import comes before AfterImport
    ''' so that rebuilds see the new prices. Finished(False) and ForceRefresh(True) are raised in
    ''' every case.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            cSubs.NormalMouse()

            BulkImportAfterYahoo()

            BackfillRunning = False
            cmdBackfill.Text = "Start"

            If BackfillOneTicker = False Then
                cSubs.BusyMouse()
                AfterImport()
                cSubs.NormalMouse()
            End If

            ' The per-run flags are reset here, so the next start goes back to the checkbox and
            ' the normal filters.
            BackfillOneTicker = False
            SuppressWarnings = False
            mvarMadeChanges = True

            RaiseEvent Finished(False)
            RaiseEvent ForceRefresh(mvarMadeChanges)
        Catch ex As Exception
            modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub BackfillHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackfillHelpToolStripMenuItem.Click
        modGlobals.cHelp.ShowHelp("Backfill")
    End Sub

    Private Sub chkDelTempAfter_CheckedChanged(sender As Object, e As EventArgs) Handles chkDelTempAfter.CheckedChanged
    End Sub

    Private Sub chkDeleteTempBefore_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeleteTempBefore.CheckedChanged
    End Sub
End Class
