#Region "Imports"

Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports LibLorbeto
Imports LibLorbeto.SJFile
Imports LibLorbeto.SJMath
Imports LibLorbeto.SJString
Imports LibLorbeto.SJGraph
Imports LibLorbeto.SJGraph.SJCSChart
Imports MiscFunctions.Globals.SharedGlobals
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoControls
Imports MiscFunctions.Globals
Imports FCharts2.FCSubs
Imports FCharts2.FCVar

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Private variables"

	Private RegShortCode As String = "FC"

	Private WithEvents cProgress As New clsProgress

	Private colWindows As New Collection
	Private colIDUsed As New Collection
	Private colIDAvail As New Collection

	' Current active window (this is a slight novelty and saves much coding and
	'  messing around if we only have access to one form at a time, at the risk
	'  of the window becoming null. But see custom functions for handling that!)
	Private CurrentWindow As frmChart

	Private WithEvents fTester As frmTradeTester
	Private WithEvents cInternet As clsInternet

	Private WithEvents NewImp As clsImportPrices
	Private WithEvents ListView As frmListView

	Private PrevEODFreqIdx As Integer = 5
	Private PrevIntradayFreqIdx As Integer = 7

	Private UseMDI As Boolean = True

#End Region

	Public Sub New()
		InitializeComponent()
		' Files dropped on the window, or on the MDI area that covers it, are imported.
		AllowDrop = True
		For Each c As MdiClient In Controls.OfType(Of MdiClient)()
			c.AllowDrop = True
			AddHandler c.DragEnter, AddressOf frmMain_DragEnter
			AddHandler c.DragDrop, AddressOf frmMain_DragDrop
		Next
	End Sub

	Private Sub mnuMyNotes_Click(eventSender As System.Object, eventArgs As System.EventArgs)

		Try

			Dim strNotes As String = Path.Combine(DATAPATH, "mynotes.txt")

			' The notes file is created with a starter line only when missing, so existing notes
			' are never overwritten.
			If Not DirectCast(cFile, clsFile).FileExists(strNotes) Then
				DirectCast(cFile, clsFile).WriteTextFile(strNotes, "Put any info you like in this file (but remember to save it before closing!", False)
			End If

			DirectCast(cFile, clsFile).RunFile(strNotes)

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

#Region "List view"

	Private Sub ShowListView(DisplayList As Integer)

		' The list view is not available when unregistered, and the method returns without any
		' message.
		If Not FCVar.Registered Then Exit Sub

		Try

			' An existing list view is reused and switched to the requested list. Only the reused
			' window is restored from minimised.
			If ListView IsNot Nothing Then
				ListView.SetCurrentList(DisplayList)
				ListView.Show()
				ListView.WindowState = FormWindowState.Normal
				ListView.BringToFront()
			Else
				ListView = New frmListView
				ListView.SetCurrentList(DisplayList)
				ListView.Show()
				ListView.BringToFront()
			End If

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

	Private Sub DragImport(ByRef Data As Object, ByRef Effect As Integer, ByRef Button As Integer, ByRef Shift As Integer, ByRef x As Single, ByRef y As Single)

		Try

			' Error means that the importer failed to properly
			' close, by FAILING to set the _Closing variable to
			' TRUE, reset the importer to NULL and disable running
			' methods on it.
			CreateImporter()

			' List view or chart window enabled during import?
			DisableControls()

			' Do stuff like a normal file import, if valid text data
			If Data.Files.Count = 1 Then
				' Import single file, multiple files imported
				' in bulk. Why?
				' Note that single file imports can detect
				' the company ticker automatically, multiples
				' can't
				NewImp.SingleImport(Data.Files.Item(1))
			Else
				Dim FilesList As New clsCollection(Of String)
				For Each strFilename As String In Data.Files
					FilesList.Add(strFilename)
				Next
				NewImp.BulkImportFiles(FilesList)
			End If

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try


	End Sub

	Private Sub frmMain_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
		If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
	End Sub

	Private Sub frmMain_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
		' DragImport reads the dropped names as a Files collection that counts from 1.
		Dim Files As New Collection
		For Each f As String In e.Data.GetData(DataFormats.FileDrop)
			Files.Add(f)
		Next
		DragImport(New With {.Files = Files}, e.Effect, 0, 0, e.X, e.Y)
	End Sub

#End Region

	Private Sub frmMain_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

		Dim keycode As Integer = eventArgs.KeyCode
		' KeyData keeps the modifier flags in its high word, so dividing by &H10000 leaves them as
		' small numbers: Shift gives 1, Ctrl 2, Alt 4, and Ctrl+Shift gives 3.
		Dim shift As Integer = eventArgs.KeyData \ &H10000

		' Any failing statement is logged and execution resumes at the next one. If CurrentWindow
		' is Nothing, the error is logged and the F1 check below still runs.
		On Error GoTo ErrE

		If ShiftKeyHeld() Then
			' 122 and 123 are the key codes for F11 and F12. Shift+F11 shows fewer charts and
			' Shift+F12 shows more.
			If keycode = 122 Then
				eventArgs.Handled = True
				CurrentWindow.DecreaseChartCount()
			ElseIf keycode = 123 Then
				eventArgs.Handled = True
				CurrentWindow.IncreaseChartCount()
			End If
		End If

		If Not ShiftKeyHeld() Then

			' F1 shows the key list only when Shift is not held, so it never clashes with the
			' Shift+F11/F12 pair above.
			If keycode = System.Windows.Forms.Keys.F1 Then
				eventArgs.Handled = True
				Displaykeys()
			End If

		End If

		Exit Sub
ErrE:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	Private Sub frmMain_KeyUp(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		Dim KeyAscii As Integer = eventArgs.KeyCode
		Dim Shift As Integer = eventArgs.KeyData \ &H10000

		Try

			' 27 is the Escape key code.
			If KeyAscii = 27 Then
				eventArgs.Handled = True
				' Escape cancels out of a zoom event! Same as tab I suppose!
				CurrentWindow.CancelZoom()
			End If

			If CtrlKeyHeld() And AltKeyHeld() Then
				' CtrlKeyHeld And AltKeyHeld used instead of ShiftKeyHeld since
				'  the short cut keys were previouslt intended to be used in the
				'  window menus using the alt key and the number keys

				If KeyAscii = 66 Then
					eventArgs.Handled = True
					AutoPrevious()
				ElseIf KeyAscii = 70 Then
					eventArgs.Handled = True
					AutoNext()

				End If

			End If


			If CtrlKeyHeld() And eventArgs.KeyCode = Keys.I Then
				eventArgs.Handled = True
				CurrentWindow.DownloadIntradayPrice()
			End If


			' 80 is the key code for P. Ctrl+P sets Handled even when unregistered, but the chart
			' opens only when registered.
			If KeyAscii = 80 And CtrlKeyHeld() Then
				eventArgs.Handled = True
				If Registered Then
					OpenPFChart()
				End If
			End If


			' ALT - Z Zoom single chart
			If AltKeyHeld() And KeyAscii = 90 Then
				ZoomChart()
			End If


		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

	Private Sub frmMain_LostFocus(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.LostFocus

	End Sub

	Private Sub mnuCheckForUpdate_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuCheckForUpdate.Click, CheckForUpdateToolStripMenuItem.Click
		CheckForUpdate(False, False)
	End Sub

	Private Sub mnuDeleteBourse_Click(eventSender As System.Object, eventArgs As System.EventArgs)
		MsgBox("Not implemented")
	End Sub

	Private Sub mnuAddBourse_Click(eventSender As System.Object, eventArgs As System.EventArgs)

	End Sub

	Private Sub lblBourse_Click(eventSender As System.Object, eventArgs As System.EventArgs)

	End Sub

	Private Sub mnuSelectedBourse_Click(eventSender As System.Object, eventArgs As System.EventArgs)

	End Sub

	Private Sub fCompany_ApplyChanges() Handles fCompany.ApplyChanges

		Try
			' The user pressed save while editing
			' a company in the company manager.

			Dim form As frmChart = FindWindowMatching(fCompany.CurrentCode)

			' With no chart open for this code, a new chart is created only when registered.
			' Otherwise nothing is redrawn.
			If form Is Nothing Then
				If Registered Then

					form = NewChartForm(fCompany.CurrentCode)
					form.DrawAllCharts(fCompany.CurrentCode)
					form.Show()

				End If
			Else
				form.RedrawCharts(fCompany.CurrentCode)
				form.WindowState = FormWindowState.Normal
			End If

			' This keeps the editor in front of the chart window just shown or restored.
			fCompany.BringToFront()

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

	Private Sub cmdEditHoldings_Click(eventSender As Object, eventArgs As EventArgs) Handles tssEditCompany.Click
		If CurrentWindow Is Nothing Then Exit Sub
		ShowEditCompany(CurrentWindow.CurrentCode)
	End Sub


	Private Sub ShowEditCompany(Ticker As String)

		' Bring up the company details form with the
		'  identity details filled in

		Ticker = Trim(UCase(Ticker))

		If Ticker = "" Then
			MsgBox("No ticker specified")
			Exit Sub
		End If

		Try


			' If ticker is not currently in the coholding file,
			' then add it


			If Not FCVar.cCo.TickerExists(Ticker) Then

				If MsgBox("Unknown ticker. Do you want to add it to your database?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
					FCVar.cCo.AddTicker(Ticker)
					' The database is written only when AddTicker has marked the company data
					' dirty.
					If FCVar.cCo.Dirty Then FCVar.CoDB.WriteDatabase(FCVar.cCo, FCVar.XML_COMPANY_FILENAME)
				Else
					Exit Sub
				End If

			End If


			If fCompany IsNot Nothing Then

				' Dont need to recreate the whole form
				If fCompany.CurrentCode <> Ticker Then

					fCompany.ShowCompany(Ticker)
				Else
					fCompany.WindowState = FormWindowState.Normal
					fCompany.Show()
					fCompany.BringToFront()
				End If

			Else

				fCompany = New frmCompanyDetails
				fCompany.ShowCompany(Ticker)

			End If

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

#Region "Import Functions"

	Private Sub tsmImportExport_Click(sender As Object, e As EventArgs) Handles tsmImportExport.Click, ImportToolStripButton.Click
		ClickedImport()
	End Sub

	Private Sub ClickedImport()

		' Bring up the import form
		Try

			' Holding Ctrl while clicking Import takes prices from the clipboard instead of
			' opening the importer form.
			If CtrlKeyHeld() Then
				ImportFromClipboard()
			Else

				' The importer form is created once and reused. CloseForm hides it rather than
				' disposing it, so the same instance comes back with its state intact.
				If fImporter Is Nothing Then
					fImporter = New frmImportPrices
				Else
					fImporter.WindowState = FormWindowState.Normal
				End If

				fImporter.Show()

			End If

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

	Private Sub fimporter_Closeform() Handles fImporter.CloseForm
		If fImporter IsNot Nothing Then
			fImporter.Hide()
		End If
	End Sub

	Private Sub fBackfill_CloseForm() Handles fBackfill.CloseForm
		If fBackfill IsNot Nothing Then
			fBackfill.Hide()
		End If
	End Sub

	''' <summary>
	''' This handles both the importer and the backfill form. All windows are redrawn whatever
	''' MadeChanges holds.
	''' </summary>
	Private Sub fImporter_ForceRefresh(MadeChanges As Boolean) Handles fImporter.ForceRefresh, fBackfill.ForceRefresh
		PostCleanup()
		' In case user is on OHLC chart and changes
		' something in categories!
		RedrawALLWindows()
	End Sub

	Private Sub ImportProgress(StatusString As String, CurrentCount As Integer, TotalCount As Integer) Handles fBackfill.Progress, NewImp.Progress

		Try
			tssStatus.Text = StatusString

			tssProgress.Minimum = 0

			If TotalCount > 0 Then
				' The extra 1 leaves room for CurrentCount to equal TotalCount. For example, a
				' total of 10 gives a Maximum of 11. When TotalCount is 0 or less, the previous
				' Maximum is kept.
				tssProgress.Maximum = TotalCount + 1
			End If

			' Setting Value above Maximum throws ArgumentOutOfRangeException, so counts past the
			' range leave the bar where it was.
			If CurrentCount <= tssProgress.Maximum Then
				tssProgress.Value = CurrentCount
			End If

			cDelay.RegularDoEvents()

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

	''' <summary>
	''' The arguments are in the order total then current, the reverse of ImportProgress.
	''' </summary>
	Private Sub ZipProgress(ByVal TotalCount As Integer, ByVal CurrentCount As Integer)

		Try

			tssProgress.Minimum = 0

			If TotalCount > 0 Then
				tssProgress.Maximum = TotalCount + 1
			End If

			' There is no range guard here. An out-of-range count throws, which skips the status
			' text and is logged.
			tssProgress.Value = CurrentCount
			tssStatus.Text = "Zipping file " & CurrentCount & " of " & TotalCount

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

		' This sits outside the Try, so messages are still pumped when the update above fails.
		cDelay.RegularDoEvents()

	End Sub

	Private Sub ZipMessage(strMessage As String)
		tssStatus.Text = strMessage
		cDelay.DoEvents()
	End Sub

	Private Sub mnuSetupPriceAdj_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuSetupPriceAdj.Click, PriceAdjustmentsToolStripMenuItem.Click, PriceAdjustmentsToolStripMenuItem1.Click
		Try
			Dim fSplits As New frmSplits
			' ShowDialog is modal, so the cleanup and redraw run only after the splits dialog
			' closes.
			fSplits.ShowDialog()
			PostCleanup()
			RedrawALLWindows()
		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Private Sub mnuDirectDownloader_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles DirectDownloaderToolStripMenuItem.Click, DownloaderToolStripMenuItem.Click
		ShowDirectDownloader()
	End Sub


	Private Sub ShowDirectDownloader()
		Try

			' The direct downloader is a single reused instance. A second request restores and
			' raises it instead of opening another.
			If fDirectDownloader Is Nothing Then
				fDirectDownloader = New frmDirectDownloader
				fDirectDownloader.Show()
			Else
				fDirectDownloader.WindowState = FormWindowState.Normal
				fDirectDownloader.Show()
				fDirectDownloader.BringToFront()
			End If

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

	Private Sub ShowDownloader()
		Try

			' The same single-instance pattern applies as for the direct downloader.
			If fDownloader Is Nothing Then
				fDownloader = New frmDownload
				fDownloader.Show()
			Else
				fDownloader.WindowState = FormWindowState.Normal
				fDownloader.Show()
				fDownloader.BringToFront()
			End If

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

	End Sub

	Private Sub mnuOtherURLS_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuOtherURLS.Click, OtherURLsToolStripMenuItem.Click
		Try

			Dim fOtherURLS As New frmSetupOtherURLS
			fOtherURLS.ShowDialog()

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Private Sub mnuPriceCleanup_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuPriceCleanup.Click, PriceCleanupToolStripMenuItem.Click, PriceCleanupToolStripMenuItem1.Click
		Try

			Dim fCleanup As New frmPriceCleanup
			fCleanup.ShowDialog()
			' Only PostCleanup runs after this dialog. Open charts are not redrawn here.
			PostCleanup()

		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Private Sub mnuSetupWatchIndex_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuSetupWatchIndex.Click, WatchlistnToolStripMenuItem.Click
		Try
			Dim fWatchIndex As New frmSetupWatchIndex
			fWatchIndex.ShowDialog()
		Catch exC As Exception
			cLog.AddAction(exC, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Private Sub mnuSetupNews_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuSetupNews.Click, NewsToolStripMenuItem.Click, NewsToolStripMenuItem1.Click
		If Registered Then
			cNews.Settings()
		End If
	End Sub

	Private Sub mnuSetupProgram_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuSetupProgram.Click
		ShowProgramSettings()
	End Sub


#End Region

#Region "Indicators"
	Private Sub mnuSetupIndicators_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuSetupIndicators.Click, IndicatorSettingsToolStripMenuItem.Click
		ShowIndicatorSettings()
	End Sub

	Private Sub IndicatorSettings_ApplyChanges() Handles IndicatorSettings.ApplyChanges
		' Called when the a user changes any graph setting
		'  on the indicator settings form

		Me.RedrawALLWindows()

	End Sub

	Private Sub IndicatorSettings_CloseForm() Handles IndicatorSettings.CloseForm

		' Called when user cancels changes on the indicator settings form

		IndicatorSettings.Hide()
		Me.BringToFront()

	End Sub

	Public Sub Form_ShowRego() Handles IndicatorSettings.ShowRegoForm
		ShowRegoForm()
	End Sub

#End Region

	Private Sub ShowBasicHoldings()

		' This is a late form for tracking your indicator purchases
		'   by quarter
		' It's a bit untidy messing round in the holdings file directly
		'  but it was quickie and keeping the data in the holdings file
		'  kept the fcupdate module simple.
		' However, the file is almost certainly going to have missing
		'  Rows, if a flag was empty
		' Can't be bothered fixing it!

		Dim SHOW_FORM As New frmHoldings
		SHOW_FORM.Show()

	End Sub

#Region "Progress Bar Functions"


#End Region

End Class
