' Downloads price and fundamental quote data in batches on a background worker for every company
' not marked deleted, and writes the results to dated files in the temp data folder. It then
' rewrites the price file's dates and passes the files to the fundamentals and price importers,
' followed by optional rebuild steps. The Download button either starts BackgroundWorker1, which
' calls DoDownload, or sets StopDownload and clears DownloadRunning, and the batch loop checks
' both flags on each pass. Progress from the worker, the internet object and the importers goes
' through ProgressHandler, which invokes Progress on the window's thread. While DownloadRunning is
' True, user closing and ExitForm do nothing; otherwise a user close hides the form and raises
' CloseForm.
Imports System.ComponentModel
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmDownload
    Public Event ShowListView()
    ''' <summary>
    ''' Raised with True after the price import or the worker finishes, and by FinishedImport with
    ''' the inverse of the importer's Cancelled flag.
    ''' </summary>
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)
    Public Event CloseForm()
    Public Event ShowDownloader()

    ''' <summary>
    ''' Matches the signature of Progress so that ProgressHandler can pass its three values through
    ''' Invoke as an object array.
    ''' </summary>
    Public Delegate Sub ProgressDelegate(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)

    ''' <summary>
    ''' Created in the Load handler; its Progress event drives cInternet_Status, and the stop path
    ''' calls Cancel on it.
    ''' </summary>
    Private WithEvents cInternet As clsInternet
    Private WithEvents RIND As clsCustomIndexRebuild

    Private SuppressTickerTextChange As Boolean
    Private mvarMadeChanges As Boolean
    Private SuppressChange As Boolean
    Public SuppressWarnings As Boolean
    ''' <summary>
    ''' Set by the Download button and read by DoDownload for each company; when True after the
    ''' loop, the partial price file is erased and no import runs.
    ''' </summary>
    Private StopDownload As Boolean
    ''' <summary>
    ''' True from the start click until RunWorkerCompleted; the loop also exits when the stop click
    ''' clears it.
    ''' </summary>
    Private DownloadRunning As Boolean

    Public Sub cmdDownload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDownload.Click

        ' Errors are skipped, so the stop path still resets the button text and progress bar if a
        ' step such as Cancel fails.
        On Error Resume Next
        If DownloadRunning Then
            StopDownload = True
            cLog.AddAction("Download stopped")
            DownloadRunning = False
            cmdDownload.Text = "Start Download"
            cInternet.Cancel()
            ProgressHandler("Download stopped", 0, 0)
            tssProgressBar1.Visible = False
        Else
            ' An empty suffix is accepted; otherwise the trimmed text must begin with a dot, so
            ' ".AX" passes and "AX" shows the message and aborts.
            If Trim(txtSuffix.Text) <> "" Then
                If Strings.Left(Trim(txtSuffix.Text), 1) <> "." Then
                    MsgBox("The suffix field must be a full stop followed by the exchange code. E.g. '.Ax' for ASx")
                    Exit Sub
                End If
            End If
            If Not chkYahooFund.Checked And Not chkYahooPrices.Checked Then
                MsgBox("You must tick 'Fetch Prices' and/or 'Fetch Fundamentals' before I can retrieve anything")
                Exit Sub
            End If
            StopDownload = False
            DownloadRunning = True
            cLog.AddAction("Download started")
            cmdDownload.Text = "Stop"
            cmdDownload.Enabled = True
            tssProgressBar1.Visible = True

            BackgroundWorker1.RunWorkerAsync()

        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, started from BackgroundWorker1_DoWork; it reads the form's
    ''' checkboxes and text boxes directly.
    ''' </summary>
    Public Sub DoDownload() 'Download data and save into temp folder
        Dim URL As String
        Dim URLFund As String
        Dim Results As String
        Dim Results2 As String
        Dim OutFile As String
        Dim TempFile As String
        Dim FundFile As String
        Dim UseBothDiv As Boolean
        UseBothDiv = cSettings.sGet("DivideDividends", False)
        Dim i As Integer
        Dim CurCount As Integer
        Dim GetFund As Boolean
        If chkYahooFund.Checked = True Then GetFund = True
        Dim GetPrice As Boolean
        If chkYahooPrices.Checked = True Then GetPrice = True
        ProgressHandler("", 0, 1) 'Reset indicator
        cSubs.BackgroundMouse()
        Try
            ' All three file names share today's date stem, so downloads on the same day reuse the
            ' same paths; OutFile is erased when the first batch is sent.
            OutFile = System.IO.Path.Combine(TEMP_DATA_PATH, Format(Now, "yyyy-MM-dd") & ".csv")
            TempFile = System.IO.Path.Combine(TEMP_DATA_PATH, Format(Now, "yyyy-MM-dd") & ".txt")
            FundFile = System.IO.Path.Combine(TEMP_DATA_PATH, Format(Now, "yyyy-MM-dd") & "_fund.csv")
            ' The plain-text copy is written only when running in the IDE, so it is cleared here
            ' only in that case.
            If cSubs.InIDE = True Then cFile.EraseFile(TempFile)
            Dim co As clsCompanies = New clsCompanies()
            ' The loop walks this copy, not cCo itself.
            co.CopyFrom(cCo, True)
            ' Deleted companies are skipped below and not counted, so DoCount reaches this total.
            Dim TotalCount As Integer = co.Cast(Of clsCompany).Count(Function(c) c.Deleted <> True)

            Dim x As Boolean
            Dim DoCount As Integer
            Dim URLCount As Integer
            Dim URLString As String = ""
            Dim YahooFileContent As String = ""
            Dim MyArr() As String
            Dim CurrentTicker As String
            Dim IgnoreList As String
            Dim sArr() As String

            BackgroundWorker1.ReportProgress(0, "Downloaded " & DoCount & "/" & TotalCount & " tickers")

            IgnoreList = " " & UCase(txtIgnoreTickers.Text) & " " 'Add leading/trailing spaces for matching later on
            Dim cmp As clsCompany
            cLog.AddAction("Beginning data download")
            Dim PercentComplete As Integer
            DoCount = 0
            For Each cmp In co
                If cmp.Deleted <> True Then
                    DoCount = DoCount + 1
                    If StopDownload = True Then Exit For

                    ' Dividing gives a Double that is rounded into the Integer, so 1 of 3 gives
                    ' 33; if TotalCount is zero, no company reaches this line.
                    PercentComplete = (DoCount / TotalCount) * 100

                    x = True

                    CurrentTicker = UCase(Trim(cmp.Ticker))
                    ' With the padded list " BHP RIO ", the search for " BH " finds nothing, so
                    ' only whole tickers are skipped, and case is ignored because both sides are
                    ' upper-cased.
                    If InStr(1, IgnoreList, " " & CurrentTicker & " ", vbBinaryCompare) > 0 Then x = False

                    If x = True Then
                        ' Tickers containing "^" keep their form; others get the suffix, so "BHP"
                        ' with ".AX" becomes "BHP.AX".
                        If InStr(CurrentTicker, "^", vbBinaryCompare) = 0 Then CurrentTicker = CurrentTicker & txtSuffix.Text
                        URLCount = URLCount + 1 'Increase counter of number of tickers added to URL
                        If URLCount = 1 Then
                            ' Each ticker is HTML-encoded and joined with "+"; the first ticker of
                            ' each batch replaces the string, so the previous batch is discarded.
                            URLString = cHtml.HtmlEncode(CurrentTicker)
                        Else
                            URLString = URLString & "+" & cHtml.HtmlEncode(CurrentTicker)
                        End If
                    End If

                        ' A batch is sent when 50 tickers are queued, when DoCount reaches
                        ' TotalCount (even if that last ticker is ignored), or when the joined string
                        ' passes 500 characters. For example, 120 eligible tickers go out as 50, 50 and 20.
                        If URLCount > 0 And (URLCount >= 50 Or DoCount = TotalCount Or Len(URLString) > 500) Then 'Download in chunks to preserve memory.  50 at a time
                            URL = txtDownloadURL.Text
                            URL = Replace(URL, "@@@", URLString)
                            URLFund = txtDownloadURL.Text
                            ' Keeps the template up to two characters past its first "@", so when
                            ' that "@" begins the "@@@" placeholder, everything after the
                            ' placeholder is dropped before the fixed query is appended.
                            URLFund = Strings.Left(URLFund, InStr(URLFund, "@") + 2)
                            URLFund = Replace(URLFund, "@@@", URLString)
                            URLFund = URLFund & "&f=srdeq&e=.csv"
                            URLCount = 0
                            CurCount = CurCount + 1
                            ' CurCount counts batches; on the first batch only, the price file is
                            ' cleared and the fundamentals file is given its header row.
                            If CurCount = 1 Then
                                cFile.EraseFile(OutFile)
                                If GetFund = True Then cFile.SaveTextFile(FundFile, "Ticker,PE,Dividend,EPS,ExDivDate" & vbNewLine, False)
                            End If

                            If GetPrice = True Then
                                Results = cInternet.DownloadToString(URL)
                                ' Removes the suffix, ignoring case, so downloaded rows carry the
                                ' bare tickers that the importers match.
                                Results = Replace(Results, txtSuffix.Text, "", 1, -1, vbTextCompare)
                                Results = Replace(Results, """", "")
                                Results = cText.EatJunkFromEndF(Results)
                                cFile.AppendToTextFile(OutFile, Results, False) 'Price data
                                If cSubs.InIDE = True Then cFile.AppendToTextFile(TempFile, Results, False) 'Price data
                                BackgroundWorker1.ReportProgress(PercentComplete, "Prices: " & DoCount & "/" & TotalCount & " tickers")
                            End If

                            If GetFund = True Then
                                Results2 = cInternet.DownloadToString(URLFund)
                                Results2 = Replace(Results2, txtSuffix.Text, "", 1, -1, vbTextCompare)
                                Results2 = Replace(Results2, """", "")
                                Results2 = cText.EatJunkFromEndF(Results2)
                                ' Converts line feeds to CR+LF, and the next line collapses the
                                ' doubled CR this creates when the input already had CR+LF, for
                                ' example CR LF becoming CR CR LF and then CR LF again.
                                Results2 = Replace(Results2, vbLf, vbNewLine)
                                Results2 = Replace(Results2, vbCr & vbCr, vbCr)
                                cFile.AppendToTextFile(FundFile, Results2, False) 'Fundamental data
                                BackgroundWorker1.ReportProgress(PercentComplete, "Fundamentals: " & DoCount & "/" & TotalCount & " tickers")
                            End If
                        End If
                End If
                ' Lets a stop click end the loop even between batches.
                If DownloadRunning = False Then Exit For
            Next

            cSubs.NormalMouse()

            ' A stopped run deletes the price file and skips the import.
            If StopDownload = True Then
                cFile.EraseFile(OutFile)
                BackgroundWorker1.ReportProgress(0, "Download Stopped")
                cDelay.DoEvents()
            Else
                BackgroundWorker1.ReportProgress(0, "Download finished, starting import")
                cFile.ReadTextFile(OutFile, YahooFileContent, False)

                Dim NewFile As String = System.IO.Path.Combine(TEMP_DATA_PATH, "Imp_" & Format(Now, "yyyy-MM-dd") & ".csv")
                cFile.EraseFile(NewFile)

                Dim NewF As System.IO.StreamWriter = cFile.OpenOutputAsciiStream(NewFile)
                If NewF Is Nothing Then
                    cLog.AddAction("Couldn't erase output file in Download.")
                Else
                    ' Splitting on LF leaves any CR at the end of each line; the CR is removed
                    ' when the line is written.
                    MyArr = Split(YahooFileContent, vbLf)
                    Dim DateArr() As String

                    For i = 0 To UBound(MyArr)
                        ' "N/A" values become 0 before the fields are split.
                        MyArr(i) = Replace(MyArr(i), "N/A", "0", 1, -1, vbTextCompare)
                        sArr = Split(MyArr(i), ",")
                        ' Lines with fewer than two fields, or whose second field lacks three "/"
                        ' parts, are dropped; for example a second field of 6/9/YYYY becomes
                        ' YYYY0609, with month and day padded to two digits.
                        If UBound(sArr) > 0 Then 'Has fields in it
                            DateArr = Split(sArr(1), "/")
                            If UBound(DateArr) > 1 Then
                                sArr(1) = DateArr(2) & Format(Val(DateArr(0)), "00") & Format(Val(DateArr(1)), "00")
                                NewF.WriteLine(Replace(Join(sArr, ","), vbCr, ""))
                            End If
                        End If
                    Next
                    NewF.Close()

                    ' Outside the IDE, the raw download is removed once the converted file has
                    ' been written.
                    If cSubs.InIDE = False Then cFile.EraseFile(OutFile)
                End If

                'Need to import fundamentals:
                If GetFund = True Then
                    ' The handlers are attached only around the synchronous NewImportFD call, so
                    ' each run's importer reports to this form and is then detached.
                    Dim cFund As clsImportFundamentals = New clsImportFundamentals
                    AddHandler cFund.Progress, AddressOf ProgressHandler
                    AddHandler cFund.Started, AddressOf StartedImport
                    AddHandler cFund.Finished, AddressOf FinishedImport
                    cFund.NewImportFD(FundFile, UseBothDiv)
                    RemoveHandler cFund.Progress, AddressOf ProgressHandler
                    RemoveHandler cFund.Started, AddressOf StartedImport
                    RemoveHandler cFund.Finished, AddressOf FinishedImport
                End If
                If GetPrice = True Then
                    Dim cPriceImporter As clsImportPrices = New clsImportPrices
                    AddHandler cPriceImporter.Progress, AddressOf ProgressHandler
                    AddHandler cPriceImporter.Finished, AddressOf ImpPrices_Finished

                    ' Imports the converted Imp_ file; ImpPrices_Finished then runs AfterImport
                    ' and raises ForceRefresh.
                    cPriceImporter.SingleImport(NewFile)

                    RemoveHandler cPriceImporter.Progress, AddressOf ProgressHandler
                    RemoveHandler cPriceImporter.Finished, AddressOf ImpPrices_Finished

                End If
                co = Nothing
            End If
        Catch ex As Exception
            ' Any exception is only logged; the worker still completes, so RunWorkerCompleted
            ' resets the button and runs AfterImport.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The URL box becomes editable only after the user confirms, and answering No locks it again.
    ''' </summary>
    Private Sub cmdEditURL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditURL.Click
        If MsgBox("Changing the URL can lead to data problems. Are you sure you want to do this?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            txtDownloadURL.Enabled = False
            Exit Sub
        Else
            txtDownloadURL.Enabled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Errors are logged and execution resumes, so SetupForm still runs if an earlier step fails.
    ''' </summary>
    Private Sub frmDownload_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load '1. Setup Form
        On Error GoTo LoadError
        cInternet = New clsInternet
        SetupForm()
        Exit Sub
LoadError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' A user close is always cancelled; the form is then hidden through ExitForm only when no
    ''' download is running, and other close reasons pass through.
    ''' </summary>
    Private Sub frmBackfill_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If eventArgs.CloseReason = Windows.Forms.CloseReason.UserClosing Then
            eventArgs.Cancel = True
            If DownloadRunning = False Then ExitForm()
        End If
    End Sub

    ''' <summary>
    ''' A cancelled import only updates the status; a completed one runs the rebuild steps and
    ''' signals a refresh with changes made.
    ''' </summary>
    Private Sub ImpPrices_Finished(Cancelled As Boolean)
        On Error GoTo ImpError
        If Cancelled = True Then
            ProgressHandler("Import Stopped", 0, 1)
        Else
            cSubs.BusyMouse()
            AfterImport()
            cSubs.NormalMouse()
            ProgressHandler("Import Finished", 1, 1)
            mvarMadeChanges = True
            RaiseEvent ForceRefresh(mvarMadeChanges)
        End If
        Exit Sub
ImpError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' UseBothDiv comes from the RecalcPEUsingSum setting in AfterImport; errors are logged and
    ''' skipped.
    ''' </summary>
    Private Sub RebuildPEYield(ByVal UseBothDiv As Boolean)
        On Error GoTo cRebuildError
        Dim cRebuild As clsRebuildYield = New clsRebuildYield
        cRebuild.RebuildPEYield(UseBothDiv)
        cRebuild = Nothing
        Exit Sub
cRebuildError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub RebuildStoploss()
        'Rebuild stoploss
        If Registered = False Then Exit Sub
        Dim cRebuild As clsRebuildStopLoss = New clsRebuildStopLoss
        AddHandler cRebuild.Progress, AddressOf ProgressHandler
        cRebuild.RebuildStoploss()
        RemoveHandler cRebuild.Progress, AddressOf ProgressHandler

    End Sub

    ''' <summary>
    ''' Invoke runs Progress on the window's thread and blocks the caller until it returns, so the
    ''' worker, the importers and UI-thread code can all call it.
    ''' </summary>
    Private Sub ProgressHandler(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        Me.Invoke(New ProgressDelegate(AddressOf Progress), New Object() {StatusString, CurrentCount, TotalCount})
    End Sub

    Private Sub Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        Try
            tssProgressBar1.Minimum = 0
            ' A zero total keeps the previous maximum, which is how calls such as ("", 0, 0) leave
            ' the scale unchanged; a value above the maximum throws, is logged, and leaves the
            ' label unchanged.
            If TotalCount > 0 Then tssProgressBar1.Maximum = TotalCount
            tssProgressBar1.Value = CurrentCount
            lblProgress.Text = StatusString
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub StoreSettings()
        cSettings.sSet("QUOTESURL", txtDownloadURL.Text)
        ' The suffix is stored trimmed and lower-case; the Replace calls in DoDownload ignore
        ' case, so stripping still works.
        cSettings.sSet("Suffix", Trim(LCase(txtSuffix.Text)))
        cSettings.sSet("IgnoreTickers", txtIgnoreTickers.Text)
    End Sub

    Private Sub SetupForm()
        txtDownloadURL.Text = cSettings.sGet("QUOTESURL", "")
        If txtDownloadURL.Text = "" Then txtDownloadURL.Text = ""
        txtSuffix.Text = cSettings.sGet("Suffix", "")
        ' Shows the MinCodeLen and MaxCodeLen settings, with defaults of 1 and 40.
        lblTickerLenWarning.Text = "Ticker length " & cSettings.sGet("MinCodeLen", 1) & " to " & cSettings.sGet("MaxCodeLen", 40) & " only"
        txtIgnoreTickers.Text = cSettings.sGet("IgnoreTickers", "")
    End Sub

    '#################################################
    '### Post-import indicator recalculation code ####
    '#################################################

    Private Sub RebuildIndexes()
        If Registered = False Then Exit Sub 'Custom index function isn't available
        ' A new rebuild object is created on each call and held in the WithEvents field.
        RIND = New clsCustomIndexRebuild
        RIND.RebuildCustomIndexes()
    End Sub

    Private Sub cInternet_Status(ByVal Message As String, ByVal State As LibLorbeto.InternetState) Handles cInternet.Progress
        ' The download runs on the worker, so the label is set on the window's thread.
        If Me.InvokeRequired Then Me.Invoke(New Action(Of String, LibLorbeto.InternetState)(AddressOf cInternet_Status), Message, State) : Exit Sub
        ' The label is set directly and pumped at once, then ProgressHandler sets it again and
        ' resets the bar to 0 of 1.
        lblProgress.Text = Message
        cDelay.DoEvents()
        ProgressHandler(Message, 0, 1)
    End Sub

    ''' <summary>
    ''' Runs in this order: custom indexes, then PE/yield, then stop-loss; the last two run only
    ''' when Registered is True.
    ''' </summary>
    Private Sub AfterImport()
        'Beware critical errors here as this sub is called even when an import fails
        cSubs.BusyMouse()

        If cSettings.sGet("RebuildIndexAfterImport", False) = True Then
            ProgressHandler("Rebuilding Custom Indexes", 0, 1)
            RebuildIndexes()
        End If

        If Registered = True Then
            If cSettings.sGet("RecalcPEYield", False) = True Then
                ProgressHandler("Recalculating PE/Yield", 0, 1)
                If cSettings.sGet("RecalcPEUsingSum", False) = True Then
                    RebuildPEYield(True)
                Else
                    RebuildPEYield(False)
                End If
            End If

            If cSettings.sGet("RecalcStoploss", False) = True Then
                ProgressHandler("Recalculating stop-loss", 0, 1)
                RebuildStoploss()
            End If
        End If
        ProgressHandler("", 0, 1) 'Reset status bar
        cSubs.NormalMouse()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        DoDownload()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Runs on the window's thread; the worker reports percentages, so the bar is scaled to
        ' 100.
        ProgressHandler(e.UserState.ToString, e.ProgressPercentage, 100)
    End Sub

    ''' <summary>
    ''' Runs after a finished, stopped or failed DoDownload alike, so the button reset and
    ''' AfterImport always follow the worker.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        cSubs.NormalMouse()
        DownloadRunning = False
        cmdDownload.Text = "Start"
        AfterImport()
        mvarMadeChanges = True
        RaiseEvent ForceRefresh(mvarMadeChanges)
    End Sub

    Private Sub DownloaderHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloaderHelpToolStripMenuItem.Click
        cHelp.ShowHelp("html")
    End Sub

    Private Sub SwitchToDirectDownloaderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SwitchToDirectDownloaderToolStripMenuItem.Click
        ' The event is raised before ExitForm, which returns without hiding the form while a
        ' download is running.
        RaiseEvent ShowDownloader()
        ExitForm()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ExitForm()
    End Sub

    ''' <summary>
    ''' Hides the form and pumps messages before saving the text boxes to settings, then raises
    ''' CloseForm for the owner.
    ''' </summary>
    Private Sub ExitForm()
        If DownloadRunning Then Exit Sub
        Me.Hide()
        cDelay.DoEvents()
        StoreSettings()
        RaiseEvent CloseForm()
    End Sub

    Private Sub StartedImport()
        'Placeholder - started import
    End Sub

    Private Sub FinishedImport(ByVal Cancelled As Boolean)
        ' A cancelled fundamentals import reports no changes; any other result reports changes
        ' made.
        If Cancelled = True Then mvarMadeChanges = False Else mvarMadeChanges = True
        RaiseEvent ForceRefresh(mvarMadeChanges)
    End Sub
End Class
