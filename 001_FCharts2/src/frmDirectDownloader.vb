' Provides a form that fetches price files from up to three configured URLs, either at once or at
' a chosen time of day, and imports them; it also offers a backfill download for a single stock.
' The constructor gathers each of the three rows of designer controls into parallel arrays, and
' each button handler reads its row index from the sender's Tag. Every retrieve path ends in
' RetrieveAndImport, which expands date placeholders, downloads into the temp data folder, unzips
' if needed and passes the result to clsImportPrices. A scheduled click stores the start time and
' row in fields that DownloadTimer polls. The constructor loads row settings from cSettings, and
' ExitForm writes them back.
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmDirectDownloader

	Private DownloadRunning As Boolean
	''' <summary>
	''' Absolute date and time at which DownloadTimer_Tick starts the scheduled download; only
	''' cmdRetrieveAndScan_Click sets it.
	''' </summary>
	Private AutoDownloadStartTime As Date
	''' <summary>
	''' Row (0 to 2) used by the timer. Its text boxes are read again when the timer fires, so edits
	''' made while waiting take effect.
	''' </summary>
	Private AutoDownloadIndex As Integer

	''' <summary>
	''' A new instance is created for each import in RetrieveAndImport and BackFill; WithEvents
	''' routes its Progress event to NewImp_Progress.
	''' </summary>
	Private WithEvents NewImp As clsImportPrices
	Private WithEvents PriceDB As clsPriceDB
	Private WithEvents cInet As LibLorbeto.clsInternet
	Private WithEvents cProgress As LibLorbetoWin.clsProgress

    ''' <summary>
    ''' Parallel three-entry arrays: index i in every array refers to the same row of controls, and
    ''' handlers take i from the clicked button's Tag.
    ''' </summary>
    Private cmdRetrieve() As System.Windows.Forms.Button
    Private cmdRetrieveAndScan() As System.Windows.Forms.Button
    Private txtRetrieveURL() As System.Windows.Forms.TextBox
    Private txtFilename() As System.Windows.Forms.TextBox
    Private cmdToday() As System.Windows.Forms.Button
    Private txtHourOffset() As System.Windows.Forms.TextBox
    Private txtMinOffset() As System.Windows.Forms.TextBox

	Public Event CloseForm()

	Public Sub New()
		'
		' Required for Windows Form Designer support
		'
        InitializeComponent()
        cProgress = New LibLorbetoWin.clsProgress
        cInet = New LibLorbeto.clsInternet

		Me.lblDownload.Text = ""

		'Load the command button arrays
        ReDim cmdRetrieve(2)
        cmdRetrieve(0) = _cmdRetrieve_0
        cmdRetrieve(1) = _cmdRetrieve_1
        cmdRetrieve(2) = _cmdRetrieve_2
        ReDim cmdRetrieveAndScan(2)
        cmdRetrieveAndScan(0) = _cmdRetrieveAndScan_0
        cmdRetrieveAndScan(1) = _cmdRetrieveAndScan_1
        cmdRetrieveAndScan(2) = _cmdRetrieveAndScan_2
        ReDim txtRetrieveURL(2)
        txtRetrieveURL(0) = _txtRetrieveURL_0
        txtRetrieveURL(1) = _txtRetrieveURL_1
        txtRetrieveURL(2) = _txtRetrieveURL_2
        ReDim txtFilename(2)
        txtFilename(0) = _txtRetrieveFilename_0
        txtFilename(1) = _txtRetrieveFilename_1
        txtFilename(2) = _txtRetrieveFilename_2
        ReDim cmdToday(2)
        cmdToday(0) = _cmdToday_0
        cmdToday(1) = _cmdToday_1
        cmdToday(2) = _cmdToday_2
        ReDim txtHourOffset(2)
        txtHourOffset(0) = _txtHourOffset_0
        txtHourOffset(1) = _txtHourOffset_1
        txtHourOffset(2) = _txtHourOffset_2
        ReDim txtMinOffset(2)
        txtMinOffset(0) = _txtMinOffset_0
        txtMinOffset(1) = _txtMinOffset_1
        txtMinOffset(2) = _txtMinOffset_2
		' Must run after the arrays are filled, because DisableProFeatures hides controls through
		' them.
		If Not FCVar.Registered Then
			DisableProFeatures()
		End If

        ' Settings keys are numbered 1 to 3 while the arrays use 0 to 2, so row 0 reads
        ' Downloader_URL1 and so on. Hour and minute default to "0", which means download
        ' immediately.
        For i As Integer = 0 To 2
            Me.txtRetrieveURL(i).Text = cSettings.sGet("Downloader_URL" & i + 1, "")
            Me.txtFilename(i).Text = cSettings.sGet("Downloader_File" & i + 1, "")
            Me.txtHourOffset(i).Text = cSettings.sGet("Downloader_Hour" & i + 1, "0")
            Me.txtMinOffset(i).Text = cSettings.sGet("Downloader_Minute" & i + 1, "0")
        Next

        Me.txtBackfillURL.Text = cSettings.sGet("Downloader_BackfillURL", "")

	End Sub

	Private mvarLastError As String
	''' <summary>
	''' Holds the reason the last BackFill returned False after a URL or content check; a successful
	''' call does not clear it.
	''' </summary>
	Public ReadOnly Property LastError() As String
		Get
			LastError = mvarLastError
		End Get
	End Property

	Private Sub cmdExit_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdExit.Click
		ExitForm()
	End Sub

	''' <summary>
	''' Hides the stop button before asking cInet to cancel; On Error Resume Next keeps a failing
	''' cancel from being raised.
	''' </summary>
	Private Sub cmdStopDL_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdStopDL.Click
		On Error Resume Next
		If Not cInet Is Nothing Then
			Me.cmdStopDL.Visible = False
			cInet.Cancel()
		End If
	End Sub
	''' <summary>
	''' Fills the row's filename box with today's date as yyyyMMdd plus ".csv". Unlike the
	''' YYYY/MM/DD placeholders, this name stays fixed on later days.
	''' </summary>
	Private Sub cmdToday_Click(eventSender As Object, eventArgs As EventArgs) Handles _cmdToday_2.Click, _cmdToday_1.Click, _cmdToday_0.Click
        Dim Index As Integer = CInt(eventSender.tag)
        Dim s As String
        s = Format$(Now, "yyyyMMdd") & ".csv"
        Me.txtFilename(Index).Text = s
	End Sub

	Private Sub cmdProxySetup_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdProxySetup.Click
		On Error GoTo ErrorHandler
        Dim NewFrm As New LibLorbetoWin.frmProxy
		NewFrm.ShowDialog()
		Exit Sub

' Logs the error, then Resume Next continues at the statement after the one that failed.
ErrorHandler:
		LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub

	Private Sub cmdRetrieveAndScan_Click(eventSender As Object, eventArgs As EventArgs) Handles _cmdRetrieveAndScan_2.Click, _cmdRetrieveAndScan_1.Click, _cmdRetrieveAndScan_0.Click
	On Error GoTo ErrorHandler

		Dim Index As Integer
		Index = eventSender.tag
		
		If Trim$(txtRetrieveURL(Index).Text) = "" Then
			MsgBox("Please supply a URL")
			Exit Sub
		End If
		If Trim$(txtFilename(Index).Text) = "" Then
			MsgBox("Please supply a filename to use locally")
			Exit Sub
		End If

        ' Val turns empty or non-numeric text into 0, so if both boxes evaluate to 0 no schedule
        ' is set and the download runs at once.
        If Val(txtHourOffset(Index).Text) <> 0 Or Val(txtMinOffset(Index).Text) <> 0 Then
            If Val(txtHourOffset(Index).Text) < 0 Or Val(txtHourOffset(Index).Text) > 23 Then
                MsgBox("You can only enter 0 to 23 in the hour box")
                Exit Sub
            End If
            If Val(txtMinOffset(Index).Text) < 0 Or Val(txtMinOffset(Index).Text) > 59 Then
                MsgBox("You can only enter 00 to 59 in the Minutes box")
                Exit Sub
            End If

            cSettings.sSet("Downloader_Hour" & Index + 1, Val(txtHourOffset(Index).Text))
            cSettings.sSet("Downloader_Minute" & Index + 1, Val(txtMinOffset(Index).Text))

            ' TimeSerial gives a time on the zero date, so adding today's date as an OADate yields
            ' today at that time. If that is earlier than now, tomorrow's date is added instead.
            ' Example: offsets 6 and 30 at 14:00 give 06:30, which has passed, so the start
            ' becomes tomorrow 06:30. DateSerial rolls Day+1 past the month end into the next
            ' month.
            Me.AutoDownloadStartTime = TimeSerial(Val(CStr(Val(txtHourOffset(Index).Text))), Val(txtMinOffset(Index).Text), 0)
            If AutoDownloadStartTime < TimeSerial(Hour(Now), Minute(Now), Second(Now)) Then
                Me.AutoDownloadStartTime = DateTime.FromOADate(AutoDownloadStartTime.ToOADate + DateSerial(Year(Now), Month(Now), DateAndTime.Day(Now) + 1).ToOADate)
            Else
                Me.AutoDownloadStartTime = DateTime.FromOADate(AutoDownloadStartTime.ToOADate + DateSerial(Year(Now), Month(Now), DateAndTime.Day(Now)).ToOADate)
            End If
            Me.AutoDownloadIndex = Index
            ' The timer polls every half second, and the tick handler compares against the clock
            ' rather than waiting the whole interval.
            DownloadTimer.Interval = 500
            DownloadTimer.Start()

            lblDownload.Text = "Download of " & txtFilename(Index).Text & " will start at " & AutoDownloadStartTime & ". Closing this form will cancel."
            cDelay.DoEvents()
        Else
            RetrieveAndImport(txtRetrieveURL(Index).Text, txtFilename(Index).Text, True)
        End If

		Exit Sub

' After logging, Resume Next goes on from the statement after the failure, so the rest of the
' method still runs.
ErrorHandler:
		LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next

    End Sub

    Private Sub DownloadTimer_Tick(eventSender As Object, eventArgs As EventArgs) Handles DownloadTimer.Tick
        On Error GoTo ErrorHandler

        ' Fires once the clock passes the stored start. Stopping first prevents another tick from
        ' starting the same download again while this one runs.
        If Now > AutoDownloadStartTime Then
            DownloadTimer.Stop()
            RetrieveAndImport(Me.txtRetrieveURL(AutoDownloadIndex).Text, Me.txtFilename(AutoDownloadIndex).Text, True)
        End If

        Exit Sub

ErrorHandler:
        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Downloads Url joined with Filename into the temp data folder and imports it. An empty URL or
    ''' filename shows a message and returns. A failed download, an HTML page in place of data, or
    ''' an exception leaves nothing imported and is reported through the status label or the log.
    ''' </summary>
    Private Sub RetrieveAndImport(ByVal Url As String, ByVal Filename As String, Optional ByVal DoScan As Boolean = False)

		Dim FileContents As String
		Dim SourceURL, TargetFile As String

		' Stopping the timer here means a manual retrieve also cancels any pending scheduled
		' download.
		Me.DownloadTimer.Stop()

		FileContents = ""

		If Trim$(Url) = "" Then
			MsgBox("Please supply a URL")
			Exit Sub
		End If
		If Trim$(Filename) = "" Then
			MsgBox("Please supply a filename$")
			Exit Sub
		End If

		Me.cmdStopDL.Enabled = True
		Me.cmdStopDL.Visible = True


		Try
			Url = cFile.AddForwardSlashIfMissing(Url)
			' Replace is case-sensitive here, so only the uppercase tokens are expanded.
			' @YESTERDAY@ goes first, and YYYY is replaced before YY; otherwise YY would split a
			' four-digit year token into two two-digit years.
			Url = Replace(Url, "@YESTERDAY@", Format$(Now.AddDays(-1), "yyyyMMdd"))
			Url = Replace(Url, "YYYY", Format$(Now, "yyyy"))
			Url = Replace(Url, "YY", Format$(Now, "yy"))
			Url = Replace(Url, "MM", Format$(Now, "MM"))
			Url = Replace(Url, "DD", Format$(Now, "dd"))
		Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
			Exit Sub
		End Try

		Try
			' Url and Filename are concatenated directly below, so a leading slash on the filename
			' is dropped.
			If Strings.Left(Filename, 1) = "/" Then
				Filename = Mid$(Filename, 2)
			End If
			Filename = Replace(Filename, "@YESTERDAY@", Format$(Now.AddDays(-1), "yyyyMMdd"))
			Filename = Replace(Filename, "YYYY", Format$(Now, "yyyy"))
			Filename = Replace(Filename, "YY", Format$(Now, "yy"))
			Filename = Replace(Filename, "MM", Format$(Now, "MM"))
			Filename = Replace(Filename, "DD", Format$(Now, "dd"))
		Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
			Exit Sub
		End Try

        LibLorbetoWin.cSubs.BusyMouse()

		lblDownload.Text = "Attempting Download"
        cDelay.DoEvents()

		SourceURL = Url & Filename
		' The local copy keeps only the file-name part under TEMP_DATA_PATH, while the full
		' Filename, which may contain a path, forms the remote address.
		TargetFile = System.IO.Path.Combine(FCVar.TEMP_DATA_PATH, cFile.FileOnly(Filename))

		Try

			Dim ReturnValue As Integer
			Try
				' A return value of 0, or an exception, counts as a failure, and the local target
				' file is then erased.
				ReturnValue = cInet.DownloadFile(SourceURL, TargetFile)
			Catch ex As Exception
				ReturnValue = 0
			End Try
			If ReturnValue = 0 Then
				lblDownload.Text = "Download error"
				cFile.EraseFile(TargetFile)
				DoScan = False
                Me.cmdStopDL.Visible = False
            Else

                Me.cmdStopDL.Visible = False
				lblDownload.Text = "Download complete"
                cDelay.DoEvents()

				NewImp = New clsImportPrices
				' A zip is unpacked into the Unzip folder, which is emptied and recreated first so
				' files left from earlier runs are not imported again. The archive is then erased
				' and the folder's contents are bulk-imported.
				If cFile.ExtOnly(TargetFile).ToLower = "zip" Then

					Dim zipDir As String
                    zipDir = System.IO.Path.Combine(FCVar.TEMP_DATA_PATH, "Unzip")
					cFile.EraseFolder(zipDir, False)
					cFile.MkMissingDir(zipDir)

					lblDownload.Text = "Unpacking ZIP file"
					Dim newZip As New LibLorbeto.clsUnZip(TargetFile)
                    newZip.UnPackAll(zipDir)
                    cFile.EraseFile(TargetFile)

                    lblDownload.Text = "Importing data from Unzip folder"
                    NewImp.BulkImportFromPath(zipDir, True)
                Else
                    cFile.LoadTextFile(TargetFile, FileContents, False)
                    ' A server page sent in place of a data file is detected by "<HTML>" anywhere
                    ' in the text, compared without regard to case; such a file is erased and not
                    ' imported.
                    If InStr(1, FileContents, "<HTML>", CompareMethod.Text) <> 0 Then
                        MsgBox("File does not contain data - server sent an html page instead")
                        cFile.EraseFile(TargetFile)
                        DoScan = False
                    Else
                        lblDownload.Text = "Importing data"
                        cDelay.DoEvents()
                        ' After a successful import the downloaded file stays in the temp data
                        ' folder, as the status text reports.
                        NewImp.SingleImport(TargetFile)

                        lblDownload.Text = "Data downloaded and imported.  (And also saved to " & TargetFile & ")"
                        cDelay.DoEvents()
                    End If
                End If
            End If

            ' Assigning Nothing to a WithEvents field unhooks NewImp_Progress, so this importer no
            ' longer raises events into the form.
            NewImp = Nothing

		Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
            Me.cmdStopDL.Visible = False
            LibLorbetoWin.cSubs.NormalMouse()
			Exit Sub
		End Try

        LibLorbetoWin.cSubs.NormalMouse()

	End Sub

	''' <summary>
	''' Downloads one stock's data from the backfill URL and imports it, returning True only when an
	''' import took place. "@@@" in the URL is replaced by the HTML-encoded StockCode. Empty
	''' content, or content containing "server error" or "&lt;html" in any case, sets LastError and
	''' returns False. Exceptions are shown through the log and also return False.
	''' </summary>
	Public Function BackFill(ByVal StockCode As String) As Boolean


		Dim SourceURL As String
		Dim FileContents As String
		Dim TheFile As String

		BackFill = False
		FileContents = ""

		If InStr(Me.txtBackfillURL.Text, "@@@") = 0 Then
			mvarLastError = "The Backfill URL must contain '@@@' as a placemarker for the stock code you wish to download"
			Exit Function
		End If

        LibLorbetoWin.cSubs.BusyMouse()

		Try
            SourceURL = Replace(Me.txtBackfillURL.Text, "@@@", cHtml.HtmlEncode(StockCode))
		Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
			GoTo ErrorHandler
        End Try

		Try
			FileContents = cInet.DownloadToString(SourceURL)
		Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
			GoTo ErrorHandler
        End Try

		lblDownload.Text = "Download complete"
		cDelay.DoEvents()

		Try
			''Import the file
			NewImp = New clsImportPrices

			If FileContents.Length = 0 Then
                LibLorbetoWin.cSubs.NormalMouse()
				mvarLastError = "No data in downloaded file"
			ElseIf InStr(1, FileContents, "server error", CompareMethod.Text) > 0 Or InStr(1, FileContents, "<html", CompareMethod.Text) > 0 Then
                LibLorbetoWin.cSubs.NormalMouse()
                mvarLastError = "Downloaded file does not contain price data"
            Else
                lblDownload.Text = "Importing data"
                cDelay.DoEvents()

                ' SingleImport takes a path, so the text is written to a fixed temp file, imported
                ' and then erased.
                TheFile = System.IO.Path.Combine(FCVar.TEMP_DATA_PATH, "BackFill2.txt")
                cFile.WriteTextFile(TheFile, FileContents, False)

                NewImp.SingleImport(TheFile)
                LibLorbetoWin.cSubs.NormalMouse()
                cFile.EraseFile(TheFile)
                BackFill = True
            End If

		Catch ex As Exception
            LibLorbetoWin.cSubs.NormalMouse()
            LibLorbetoWin.Globals.modGlobals.cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
            GoTo ErrorHandler
        End Try

        LibLorbetoWin.cSubs.NormalMouse()

		Exit Function
ErrorHandler:
        LibLorbetoWin.cSubs.NormalMouse()
        Exit Function
    End Function

	''' <summary>
	''' Visits only controls placed directly on the form, so buttons or combo boxes inside
	''' containers keep their state. It also hides the progress box and clears the status text.
	''' </summary>
	Private Sub EnableControls()
		On Error GoTo ErrorHandler

		For Each icontrol As Object In Me.Controls
			If TypeOf icontrol Is Button Then

				icontrol.Enabled = True
			ElseIf TypeOf icontrol Is ComboBox Then

				icontrol.Enabled = True
			End If
		Next icontrol
		Me.picStatus.Visible = False
		Me.lblDownload.Text = ""
        cDelay.DoEvents()

		Exit Sub

ErrorHandler:
		LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	''' <summary>
	''' Counterpart of EnableControls, used around a manual retrieve so no button can start a second
	''' download while one runs. picStatus is left visible so import progress can still show.
	''' </summary>
	Private Sub DisableControls()
		On Error GoTo ErrorHandler
		For Each icontrol As Object In Me.Controls
			If TypeOf icontrol Is Button Then

				icontrol.Enabled = False
			ElseIf TypeOf icontrol Is ComboBox Then

				icontrol.Enabled = False
			End If
		Next icontrol
		Me.lblDownload.Text = ""
        cDelay.DoEvents()

		Exit Sub

ErrorHandler:
		LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub

	''' <summary>
	''' A user close is cancelled so the form stays open; ExitForm saves settings and raises
	''' CloseForm, leaving the listener to act. Other close reasons skip saving.
	''' </summary>
	Private Sub frmFCDownloader_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles MyBase.FormClosing
		If eventArgs.CloseReason = CloseReason.UserClosing Then

			eventArgs.Cancel = True
			ExitForm()
		End If
	End Sub

	''' <summary>
	''' Draws import progress into picStatus through cProgress, and skips drawing when picStatus is
	''' Nothing.
	''' </summary>
	Private Sub NewImp_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles NewImp.Progress
		On Error GoTo ErrorHandler
		If picStatus IsNot Nothing Then
			Me.picStatus.Visible = True
            cProgress.ShowProgressString(Me.picStatus, CurrentCount, TotalCount, StatusString)

		End If

		Exit Sub

ErrorHandler:
		LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	''' <summary>
	''' Draws progress the same way as NewImp_Progress but without the Nothing check; no Handles
	''' clause is attached.
	''' </summary>
	Private Sub RIND_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
		On Error GoTo ErrorHandler
		Me.picStatus.Visible = True
        cProgress.ShowProgressString(Me.picStatus, CurrentCount, TotalCount, StatusString)

		Exit Sub

ErrorHandler:
		LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	''' <summary>
	''' Handles progress from PriceDB; any drawing error is logged instead of being raised back to
	''' the sender.
	''' </summary>
	Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles PriceDB.Progress
		Try
			If Me.picStatus.Visible = False Then
				Me.picStatus.Visible = True
			End If
            cProgress.ShowProgressString(Me.picStatus, CurrentCount, TotalCount, StatusString)
        Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

    ''' <summary>
    ''' Copies a status text into the download label; no Handles clause is attached here.
    ''' </summary>
    Private Sub cInet_Status(ByVal StatusString As String)
        Try
            Me.lblDownload.Text = StatusString
            LibLorbetoWin.Globals.modGlobals.cDelay.RegularDoEvents()
        Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

	''' <summary>
	''' Buttons stay disabled for the whole run and are re-enabled even when RetrieveAndImport
	''' throws, because the exception is caught and logged first.
	''' </summary>
	Private Sub cmdRetrieve_Click(eventSender As Object, eventArgs As EventArgs) Handles _cmdRetrieve_2.Click, _cmdRetrieve_1.Click, _cmdRetrieve_0.Click
		Dim Index As Integer

		Me.DisableControls()

        Try
            Index = eventSender.tag
            RetrieveAndImport(Me.txtRetrieveURL(Index).Text, Me.txtFilename(Index).Text, False)
        Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
        Me.EnableControls()

	End Sub

	''' <summary>
	''' Writes every row back under the same numbered keys the constructor reads, storing hour and
	''' minute as the raw box text, then raises CloseForm.
	''' </summary>
	Private Sub ExitForm()

        cSettings.sSet("Downloader_BackFillURL", Me.txtBackfillURL.Text)

        For i As Integer = 0 To 2
            cSettings.sSet("Downloader_URL" & i + 1, Me.txtRetrieveURL(i).Text)
            cSettings.sSet("Downloader_File" & i + 1, Me.txtFilename(i).Text)
            cSettings.sSet("Downloader_Hour" & i + 1, Me.txtHourOffset(i).Text)
            cSettings.sSet("Downloader_Minute" & i + 1, Me.txtMinOffset(i).Text)
        Next

		RaiseEvent CloseForm()
	End Sub

	''' <summary>
	''' Hides the time boxes, retrieve-and-scan buttons and "at" labels on all three rows, which
	''' leaves only immediate retrieval available.
	''' </summary>
	Private Sub DisableProFeatures()
		For i As Integer = 0 To 2
			Me.txtHourOffset(i).Visible = False
			Me.txtMinOffset(i).Visible = False
			Me.cmdRetrieveAndScan(i).Visible = False
		Next
		Me._lblAt_0.Visible = False
		Me._lblAt_1.Visible = False
		Me._lblAt_2.Visible = False
	End Sub
End Class
