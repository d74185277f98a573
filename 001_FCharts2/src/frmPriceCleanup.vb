' Provides a maintenance window for bulk deletion and repair of stored company and price data.
' Buttons either loop over the shared company collection cCo themselves or hand the job to a
' clsPriceCleanup, many of them behind a confirmation prompt. Price work is split between intraday
' and end-of-day stores, chosen by the optIntradayPrices/optEODPrices pair and reached through
' clsIntradayDB or clsEODDB, both held as clsPriceDB. Jobs run inline bracket themselves with
' DisableControls/BusyMouse and EnableControls/NormalMouse, while jobs on cCleaner get the same
' from its Started, Finished and Cancelled events. Company changes are saved through
' CoDB.WriteDatabase, either right after a job when cCo is dirty or when the form is hidden.
Option Strict Off
Option Explicit On

Imports LibLorbeto.Utility
Imports LibLorbeto.SJFile
Imports LibLorbeto.SJString
Imports LibLorbeto.Application
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmPriceCleanup
    ''' <summary>
    ''' Delegate shapes used with Me.Invoke so that cleanup events can update the status strip on
    ''' the thread that owns the form.
    ''' </summary>
    Delegate Sub ProgressDelegate(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)
    Delegate Sub StartedDelegate()
    ''' <summary>
    ''' Shared cleaner whose Started, Progress, Finished and Cancelled events are bound by Handles
    ''' clauses below; only jobs run on this instance drive the busy state through those events.
    ''' </summary>
    Private WithEvents cCleaner As New clsPriceCleanup


    Private Sub cmdClearSectors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearSectors.Click
        If MsgBox("This will clear the sector value from all companies. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
        ' Only a Yes answer reaches this call; any other result returns first.
        cCo.ClearSectors()
    End Sub

    Private Sub cmdDelCompWithoutPrices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelCompWithoutPrices.Click
        ' No prompt here; disabling controls and showing progress come from the cCleaner events.
        cCleaner.DelCompWithoutPrices()
    End Sub

    Private Sub cmdEraseBeforeWithTicker_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseBeforeWithTicker.Click

        On Error GoTo L0
        Dim tckr As String = txtBeforeDateTicker.Text.Trim
        ' The date comes from the label text, so it is parsed before the ticker is checked; a
        ' label that DateValue cannot read sends control to the handler.
        Dim thedate As Date = DateValue(lblBeforeDateAndTicker.Text)
        Dim intra As Boolean

        intra = Me.optIntradayPrices.Checked

        If tckr = "" Then
            MsgBox("Please enter a ticker")
            Exit Sub
        End If

        If (MsgBox("This will erase all " & WhichType() & " prices for ticker '" & tckr & "' before (and including) " & thedate & ".  Are you sure?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then Exit Sub

        ' Both concrete stores are held as clsPriceDB, so DeletePricesBefore goes to whichever
        ' store the radio selection picked.
        Dim db As clsPriceDB
        If intra Then
            db = New clsIntradayDB
        Else
            db = New clsEODDB
        End If

        If intra Then
            db.DeletePricesBefore(tckr, thedate)
        Else
            db.DeletePricesBefore(tckr, thedate)
        End If

        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        ' Resume Next continues after the failing statement, so the rest of the method still runs
        ' after the error is shown.
        Resume Next
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ExitForm()
    End Sub

    Private Sub cmdZeroStoploss_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroStoploss.Click
        If MsgBox("This will reset all company stoploss values to zero. Are you sure?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' Only an explicit Yes gets here; closing the prompt any other way exits.
        ClearStoploss()

    End Sub

    ''' <summary>
    ''' Zeroes StopLoss on every company in cCo and saves the company file only when cCo reports
    ''' itself dirty afterwards.
    ''' </summary>
    Public Sub ClearStoploss()
        On Error GoTo L0

        Dim c As clsCompany
        Call BusyMouse()
        For Each c In cCo
            c.StopLoss = 0
        Next
        If cCo.Dirty Then
            CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        End If
        Call NormalMouse()

        Exit Sub
L0:
        Call cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        ' Errors are logged, not shown, and the loop carries on with the next statement.
        Resume Next
    End Sub

    Private Sub cmdDelZeroVol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelZeroVol.Click
        On Error GoTo L0
        Dim i As Integer
        Dim co As clsCompany
        ' InputBox returns an empty string on Cancel, which ends the method with nothing deleted.
        Dim sv As String = InputBox("First specify the maximum price", "Prices above this value will not be deleted", "1000")
        If sv = "" Then Exit Sub
        ' Val reads the leading number, so "250abc" gives 250 and non-numeric text gives 0; with 0
        ' as cutoff a close must be below zero to qualify for deletion.
        Dim cutoff As Decimal = Val(sv)
        i = MsgBox("This will erase prices where Volume is zero and close is less than " & MoneyFormat(cutoff) & ".  Are you sure?", MsgBoxStyle.OkCancel)
        ' Both stores are created before the answer is checked; nothing is deleted unless OK was
        ' chosen.
        Dim db As New clsIntradayDB
        Dim eodb As New clsEODDB
        If i = MsgBoxResult.Ok Then
            Call BusyMouse()
            Call DisableControls()
            ' Each company is cleaned in both the intraday and end-of-day stores with the same
            ' cutoff, and deleted companies are not skipped here.
            For Each co In cCo
                db.DeleteZeroVolumes(co.StockCode, cutoff)
                eodb.DeleteZeroVolumes(co.StockCode, cutoff)
            Next
            Call NormalMouse()
            Call EnableControls()
        End If

        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next

    End Sub

    ''' <summary>
    ''' LoadSettings also fills in the default dates shown on the date labels.
    ''' </summary>
    Private Sub frmPriceCleanup_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call LoadSettings()
    End Sub

    Private Sub frmPriceCleanup_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is cancelled and turned into ExitForm, which hides the form and saves, so
        ' the same form instance can be shown again; other close reasons go through without that
        ' save.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            ExitForm()
        End If
    End Sub

    Private Sub lblBeforeDateAndTicker_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lblBeforeDateAndTicker.Click
        Dim d As Date

        On Error GoTo L0
        ' The picker opens on the date the label already shows.
        d = cGetDate.GetDate("Enter date", DateValue(lblBeforeDateAndTicker.Text))

        ' A picked date whose OLE Automation value truncates to zero leaves the label unchanged;
        ' any other result is written back in short format.
        If CLng(d.ToOADate) <> 0 Then
            Me.lblBeforeDateAndTicker.Text = cDateSubs.ShortFormatDate(CDate(d))

        End If
        Exit Sub
L0:
        Call cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Same picker pattern as the other date labels, but with structured exception handling that
    ''' logs the exception object.
    ''' </summary>
    Private Sub lblEraseOnDate_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lblEraseOnDate.Click
        Try
            Dim d As Date

            d = cGetDate.GetDate("Enter date", DateValue(lblEraseOnDate.Text))

            If CLng(d.ToOADate) <> 0 Then
                lblEraseOnDate.Text = cDateSubs.ShortFormatDate(CDate(d))

            End If
        Catch ex As Exception
            Call cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub lblBeforeThisDate_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lblBeforeThisDate.Click
        Dim d As Date

        On Error GoTo L0
        d = cGetDate.GetDate("Enter date", DateValue(lblBeforeThisDate.Text))

        If CLng(d.ToOADate) <> 0 Then
            lblBeforeThisDate.Text = cDateSubs.ShortFormatDate(CDate(d))

        End If
        Exit Sub
L0:
        Call cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    Private Sub lblAfterThisDate_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles lblAfterThisDate.Click
        Dim d As Date

        On Error GoTo L0
        d = cGetDate.GetDate("Enter date", DateValue(lblAfterThisDate.Text))

        If CLng(d.ToOADate) <> 0 Then
            lblAfterThisDate.Text = cDateSubs.ShortFormatDate(CDate(d))

        End If
        Exit Sub
L0:
        Call cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    Private Sub optEODPrices_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEODPrices.CheckedChanged
        ' eventSender is late-bound here, which Option Strict Off allows; the body acts only when
        ' this radio becomes checked, not when it is cleared.
        If eventSender.Checked Then
            On Error GoTo L0
            If Me.optEODPrices.Checked Then
                ' The between-times job exists only for intraday data, so it is switched off
                ' whenever daily prices are selected.
                Me.cmdClearIntradayBetweenTimes.Enabled = False
            End If
            Exit Sub
L0:
            Call cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
            Resume Next
        End If

    End Sub

    ''' <summary>
    ''' Counterpart of the daily handler: selecting intraday re-enables the between-times button.
    ''' </summary>
    Private Sub optIntradayPrices_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optIntradayPrices.CheckedChanged
        If Me.optIntradayPrices.Checked Then
            Me.cmdClearIntradayBetweenTimes.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Erases one calendar day of prices across all companies for the selected store type.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Dim thedate As Date
        Dim OK As Integer
        Dim dn As String
        Dim intra As Boolean

        On Error GoTo L0

        intra = Me.optIntradayPrices.Checked
        dn = Me.lblEraseOnDate.Text
        ' The label is parsed before the prompt, so an unreadable date goes straight to the error
        ' handler without asking.
        thedate = DateValue(dn)
        OK = MsgBox("This will erase all " & WhichType() & " prices on " & dn & ".  Are you sure?", MsgBoxStyle.OkCancel)

        If OK = MsgBoxResult.Ok Then
            DisableControls()
            ' cCleaner also raises Started and Finished, which disable and re-enable controls on
            ' their own as well.
            Call cCleaner.DeletePricesOn(thedate, intra)
            Call EnableControls()
        End If

        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next
    End Sub

    ''' <summary>
    ''' Deletes prices from the chosen date onward, one company at a time, skipping companies
    ''' flagged Deleted.
    ''' </summary>
    Private Sub cmdEraseAfter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseAfter.Click

        On Error GoTo L0
        Dim OK As Integer
        Dim dn As String
        Dim thedate As Date
        Dim c As clsCompany
        Dim tckr As String
        Dim intra As Boolean

        intra = Me.optIntradayPrices.Checked

        ' The store is chosen before the prompt, so a Cancel still constructs it but touches no
        ' data.
        Dim db As clsPriceDB
        If intra Then
            db = New clsIntradayDB
        Else
            db = New clsEODDB
        End If


        OK = MsgBox("This will erase all " & WhichType() & " prices after (and including) " & Me.lblAfterThisDate.Text & ".  Are you sure?", MsgBoxStyle.OkCancel)
        If OK = MsgBoxResult.Ok Then
            Call BusyMouse()
            Call DisableControls()
            dn = Me.lblAfterThisDate.Text
            ' The label is re-read after confirmation; a value DateValue cannot parse lands in the
            ' handler.
            thedate = DateValue(dn)

            For Each c In cCo
                If Not c.Deleted Then
                    ' Tickers are trimmed because the stores are addressed by the bare code.
                    tckr = Trim(c.Ticker)
                    db.DeletePricesAfter(tckr, thedate)
                End If
            Next

            Call NormalMouse()
            Call EnableControls()
        End If

        db = Nothing


        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next

    End Sub

    ''' <summary>
    ''' Passes the label text as a string and leaves all busy-state handling to cCleaner's Started
    ''' and Finished events.
    ''' </summary>
    Private Sub cmdEraseBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseBefore.Click
        Dim thedate As String
        Dim intra As Boolean

        thedate = Me.lblBeforeThisDate.Text
        intra = Me.optIntradayPrices.Checked
        If MsgBox("This will erase all " & WhichType() & " prices before (and including) " & Me.lblBeforeThisDate.Text & ".  Are you sure?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Call cCleaner.DeletePricesBefore(thedate, intra)
        End If

    End Sub

    ''' <summary>
    ''' Deletes intraday prices between two times of day; only the intraday store is involved,
    ''' matching the radio logic that enables this button.
    ''' </summary>
    Private Sub cmdClearIntradayBetweenTimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearIntradayBetweenTimes.Click
        Dim startTime As Date
        Dim endtime As Date

        On Error GoTo L0
        DisableControls()
        ' Text shorter than five characters (for example "9:30") is sent to the handler on
        ' purpose, so both fields must be written like "09:30".
        If Len(txtStartTime.Text) < 5 Then Err.Raise(25)
        If Len(txtEndTime.Text) < 5 Then Err.Raise(25)
        ' TimeValue failures also land in the handler, which shows the same format message for
        ' every error.
        startTime = TimeValue(txtStartTime.Text)
        endtime = TimeValue(txtEndTime.Text)
        ' A fresh cleaner is used rather than cCleaner, so only Progress is wired by hand; its
        ' Started and Finished events have no handler here, and controls are re-enabled directly
        ' below.
        Dim cl As New clsPriceCleanup

        AddHandler cl.Progress, New clsPriceCleanup.ProgressEventHandler(AddressOf Event_Progress)

        Call cl.DeleteBetweenTimes(startTime, endtime)
        EnableControls()
        Exit Sub
L0:
        EnableControls()
        MsgBox("Please ensure both time fields are in the format HH:MM")
    End Sub

    ''' <summary>
    ''' Erases companies whose last price date is on or before the chosen date, after
    ''' AskAndEraseCompaniesAndPrices filters and previews them.
    ''' </summary>
    Private Sub cmdEraseOldCo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseOldCo.Click
        Dim c As clsCompany
        Dim d As Date
        Dim ld As Date
        Dim ok As Integer
        Dim dn As String
        Dim TL As clsTickers

        c = New clsCompany
        dn = lblOldCoDate.Text

        d = DateValue(dn)

        ' Converting back through a string keeps only the date part for the guard below.
        ld = DateValue(CStr(d))

        ' The chosen date must be at least 30 days in the past; for example a date 20 days ago is
        ' later than Now minus 30 days and is refused.
        If ld > System.DateTime.FromOADate(Now.ToOADate - 30) Then
            MsgBox("You must specify a date which is at least 30 days ago.  (This is to protect your database)")
            Exit Sub
        End If

        TL = New clsTickers
        Call BusyMouse()
        Call DisableControls()

        For Each c In cCo
            Try
                ' ReadLastPriceIntoCompany runs before LastDate is compared for companies whose
                ' LastClose is zero.
                If c.LastClose = 0 Then
                    Call ReadLastPriceIntoCompany(c.Ticker)
                End If
                If c.LastDate <= d Then
                    TL.AddToList((c.Ticker))
                End If
            Catch ex As Exception

            End Try
        Next c
        Call NormalMouse()
        Try
            ' NormalMouse was called just before because this call can show a preview dialog.
            AskAndEraseCompaniesAndPrices(TL)

            Call NormalMouse()
        Catch ex As Exception
            Call NormalMouse()
            cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        End Try
        Call EnableControls()

    End Sub

    Private Sub lblOldCoDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblOldCoDate.Click
        Dim d As Date

        On Error GoTo L0
        d = cGetDate.GetDate("Enter date", DateValue(lblOldCoDate.Text))

        If CLng(d.ToOADate) <> 0 Then
            lblOldCoDate.Text = cDateSubs.ShortFormatDate(CDate(d))

        End If
        Exit Sub
L0:
        Call cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Collects every non-deleted company whose trimmed ticker is at least the entered length and
    ''' passes them to the shared preview-and-erase routine.
    ''' </summary>
    Private Sub cmdEraseLongCodes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseLongCodes.Click
        On Error GoTo L0
        Dim tckr As String
        Dim TL As clsTickers
        Dim i As Integer
        ' Only values above zero pass; the text is read with Val, so "5x" counts as 5, and no
        ' upper limit is applied.
        If Val(txtDelLongerThan.Text) <= 0 Then
            MsgBox("Please enter a number from 1 to " & 40)
            Exit Sub
        End If
        TL = New clsTickers
        i = CInt(Val(txtDelLongerThan.Text))
        Call BusyMouse()
        Call DisableControls()

        Dim c As clsCompany
        For Each c In cCo
            If Not c.Deleted Then
                tckr = Trim(c.Ticker)
                ' The test is inclusive: with 6 entered, a 6-character ticker such as "ABCDEF" is
                ' listed.
                If Len(tckr) >= i Then

                    TL.AddToList((tckr))
                End If
            End If
        Next
        AskAndEraseCompaniesAndPrices(TL)
        Call NormalMouse()

        Call EnableControls()
        Exit Sub

L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next
    End Sub

    Private Sub cmdEraseCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseCompany.Click
        Dim OK As Integer

        On Error GoTo L0
        ' Blank or whitespace-only input does nothing; the 40-character limit on this box is set
        ' in LoadSettings.
        If Trim(txtDeleteThisCode.Text) <> "" Then
            OK = MsgBox("This will erase all price records, transactions and history for '" & Me.txtDeleteThisCode.Text & "'.  Are you sure?", MsgBoxStyle.YesNo)
            If OK = MsgBoxResult.Yes Then
                DisableControls()

                Call EraseCompanyAndPrices(Me.txtDeleteThisCode.Text)

                Call EnableControls()
            End If
        End If

        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next
    End Sub

    ''' <summary>
    ''' Companies with Rating equal to 1 are flagged Deleted, then the orphan-price wipe runs after
    ''' the flags are set.
    ''' </summary>
    Private Sub cmdDelComp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelComp.Click
        Dim OK As Integer
        On Error GoTo L0

            OK = MsgBox("This will erase ALL companies in the 'Lack Data' list (along with the prices).  Are you sure?", MsgBoxStyle.OkCancel)
            If OK = MsgBoxResult.Ok Then
                Call BusyMouse()
                Call DisableControls()
                Dim c As clsCompany
                For Each c In cCo
                    If c.Rating = 1 Then
                        c.Deleted = True
                        ' Dirty is set by hand so that the save at the end of the method fires.
                        cCo.Dirty = True
                    End If
                Next
                Call cCleaner.WipeOrphanPrices()
                Call EnableControls()
                Call NormalMouse()
            End If
        ' This check runs even after Cancel, so an already dirty collection is still written.
        If cCo.Dirty Then
            CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
        End If
        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next
    End Sub

    ''' <summary>
    ''' Keeps only the stocks named in a user-chosen text file and erases all other companies and
    ''' prices.
    ''' </summary>
    Private Sub cmdClearUnwanted_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearUnwanted.Click
        On Error GoTo L0
        Dim fn As String
        Dim pth As String
        Dim cc As New clsCodeList
        ' The folder offered first is the one remembered from the last use, or DATAPATH the first
        ' time.
        pth = cSettings.sGet("CLEARPATH", DATAPATH)
        fn = cFileSel.AskForFilename("Choose your 'KEEP' file", pth, "*.txt")

        ' An empty filename means the file dialog was cancelled.
        If fn = "" Then Exit Sub

        If MsgBox("You are about to erase ALL prices and companies not specifically listed in " & fn & ".  Are you absolutely sure?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            BusyMouse()
            DisableControls()
            cc.LoadList(fn)
            cc.KeepAllInList()
            EnableControls()
            Call NormalMouse()
            MsgBox("All stocks not listed in " & fn & " have been deleted.")
        End If
        ' The chosen folder is remembered even when the confirmation was cancelled.
        pth = cFile.PathOnly(fn)
        cSettings.sSet("CLEARPATH", pth)
        cc = Nothing
        Exit Sub
' Unlike the other handlers this one has no Resume, so after the error is shown and controls are
' re-enabled the method ends.
L0:
        cShowError.ShowErrObj(Err, "Error while clearing stocks", System.Reflection.MethodBase.GetCurrentMethod())
        EnableControls()
    End Sub

    Private Sub cmdCompactDB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompactDB.Click
        If MsgBox("About to compact the database. Are you sure?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' A fresh cleaner with no event handlers attached, so this job shows no progress or
            ' busy state on the form.
            Dim cp As New clsPriceCleanup
            Call cp.Reindex()
        End If
    End Sub

    ''' <summary>
    ''' Deletes both price stores for every company and then empties cCo; the emptied collection
    ''' reaches disk when ExitForm writes the company file.
    ''' </summary>
    Private Sub cmdEraseDatabase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseDatabase.Click
        Dim OK As Integer
        Dim c As clsCompany

        On Error GoTo L0
        OK = MsgBox("This will erase everything except your settings.  Are you sure?", MsgBoxStyle.OkCancel)
        If OK = MsgBoxResult.Ok Then
            Dim db As New clsIntradayDB
            Dim edb As New clsEODDB
            Call BusyMouse()
            Call DisableControls()
            For Each c In cCo
                db.DeleteDB(c.StockCode)
                edb.DeleteDB(c.StockCode)
            Next
            cCo.Clear()
            Call EnableControls()

            Call NormalMouse()
        End If
        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next
    End Sub

    Private Sub cmdClearIntraDay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearIntraDay.Click
        Dim OK As Integer
        Dim c As clsCompany

        On Error GoTo L0
        OK = MsgBox("This will erase all intra-day prices.  Are you sure?", MsgBoxStyle.OkCancel)
        ' Created before the answer is checked; only OK deletes anything.
        Dim db As New clsIntradayDB
        If OK = MsgBoxResult.Ok Then
            Call DisableControls()
            Call BusyMouse()

            For Each c In cCo
                db.DeleteDB(c.StockCode)
            Next
            Call NormalMouse()
            Call EnableControls()
        End If
        db = Nothing
        Exit Sub
L0:
        ' Error number 53 is passed over silently with no message, and the loop continues with the
        ' next company.
        If Err.Number = 53 Then
            Resume Next
        End If
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next
    End Sub

    ''' <summary>
    ''' Removes price rows with a zero open, close, low or high from both stores, company by
    ''' company.
    ''' </summary>
    Private Sub cmdEraseWith0Price_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseWith0Price.Click
        Dim i As Integer
        i = MsgBox("This will erase every price where O, C, L or H is zero.  Are you sure?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel)

        Try
            Dim c As clsCompany
            Dim db As New clsIntradayDB
            Dim eodb As New clsEODDB
            Dim iCount As Integer
            Dim iTotal As Integer
            If i = MsgBoxResult.Ok Then
                iCount = 0
                iTotal = cCo.Count

                ' The stores' own Progress events go to the same status strip as the per-company
                ' message below.
                AddHandler db.Progress, New clsPriceDB.ProgressEventHandler(AddressOf Event_Progress)
                AddHandler eodb.Progress, New clsPriceDB.ProgressEventHandler(AddressOf Event_Progress)
                Call BusyMouse()
                Call DisableControls()
                For Each c In cCo
                    iCount = iCount + 1
                    ' Called directly on the UI thread; Invoke inside Event_Progress then runs
                    ' Progress synchronously.
                    Call Event_Progress("Checking " & c.StockCode, iCount, iTotal)
                    db.DeleteZeroPrices(c.StockCode)
                    eodb.DeleteZeroPrices(c.StockCode)
                Next
                ' RemoveHandler matches by method and target, so a newly built delegate for
                ' Event_Progress detaches the one added above.
                RemoveHandler db.Progress, New clsPriceDB.ProgressEventHandler(AddressOf Event_Progress)
                RemoveHandler eodb.Progress, New clsPriceDB.ProgressEventHandler(AddressOf Event_Progress)
                Call NormalMouse()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        ' Runs on every path, including Cancel and after a logged exception.
        Call EnableControls()

    End Sub

    Private Sub cmdWipeOrphan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWipeOrphan.Click
        Dim i As Integer
        On Error GoTo L0
        i = MsgBox("This will erase all prices which do not belong to a company in your companies database.  Are you sure?", MsgBoxStyle.OkCancel)
        If i = MsgBoxResult.Ok Then

            Call BusyMouse()
            Call DisableControls()
            Call cCleaner.WipeOrphanPrices()
            Call EnableControls()
            Call NormalMouse()
        End If
        Exit Sub
L0:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        EnableControls()
        Resume Next
    End Sub

    ''' <summary>
    ''' Supplies only the wording of confirmation prompts; the store actually used is decided from
    ''' optIntradayPrices.Checked.
    ''' </summary>
    Private Function WhichType() As String
        On Error GoTo L0

        If optEODPrices.Checked Then
            WhichType = "DAILY"
        Else
            WhichType = "INTRADAY"
        End If
        Exit Function
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Function

    ''' <summary>
    ''' Re-enables buttons, combo boxes, labels, check boxes and text boxes among the form's direct
    ''' child controls; controls nested inside containers are not visited by Me.Controls.
    ''' </summary>
    Private Sub EnableControls()
        Dim o As Object

        On Error GoTo L0
        For Each o In Me.Controls
            If TypeOf o Is Button Then
                ' o is late-bound, so Enabled is set without a cast.
                o.Enabled = True
            End If
            If TypeOf o Is ComboBox Then
                o.Enabled = True
            End If
            If TypeOf o Is Label Then
                o.Enabled = True
            End If
            If TypeOf o Is CheckBox Then
                o.Enabled = True
            End If
            If TypeOf o Is TextBox Then
                o.Enabled = True
            End If
        Next
        ' Re-applies the radio rule, because the loop above may have re-enabled the intraday-only
        ' button.
        If optEODPrices.Checked Then
            Me.cmdClearIntradayBetweenTimes.Enabled = False
        Else
            Me.cmdClearIntradayBetweenTimes.Enabled = True
        End If
        ' Lets the form repaint before returning to a long job or to the user.
        cDelay.DoEvents()
        Call NormalMouse()
        Exit Sub
L0:
        ' Errors are ignored silently so that one failing control does not stop the rest from
        ' being re-enabled.
        Resume Next

    End Sub

    ''' <summary>
    ''' Mirror of EnableControls except that labels are left enabled; it pumps messages so the
    ''' disabled state is painted before the job starts.
    ''' </summary>
    Private Sub DisableControls()
        Dim o As Object

        On Error GoTo L0
        For Each o In Me.Controls
            If TypeOf o Is Button Then
                o.Enabled = False
            End If
            If TypeOf o Is ComboBox Then
                o.Enabled = False
            End If
            If TypeOf o Is CheckBox Then
                o.Enabled = False
            End If
            If TypeOf o Is TextBox Then
                o.Enabled = False
            End If
        Next
        cDelay.DoEvents()
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Filters the candidate list in place, shows the survivors in a preview dialog and erases each
    ''' one only if the user accepts.
    ''' </summary>
    Private Sub AskAndEraseCompaniesAndPrices(ByRef TL As clsTickers)
        Try

            Dim i As Integer
            Dim o As Object
            Dim c As clsCompany

            ' Walks from the last entry down to the first, so deleting the current entry does not
            ' move entries still to be visited.
            For i = TL.TickerCount To 1 Step -1
                o = TL(i)
                ' Tickers of four or more characters that occur inside the index list string, such
                ' as "IDX3", are removed and never erased.
                If (Len(o) >= 4) And (InStr("IDX1.IDX2.IDX3.IDX4.IDX5.IDX6.IDX7.IDX8.IDX9.IDX10", CStr(o))) Then
                    TL.DeleteFromList(CStr(o))
                Else
                    c = cCo.CompanyByCode(CStr(o))
                    ' Companies with any transactions are always protected from this bulk erase.
                    If c.TranCount > 0 Then
                        TL.DeleteFromList(CStr(o))
                    ElseIf Val(o) <> 0 Then
                        If Len(o) > 4 Then
                            If Val(Strings.Left(CStr(o), 4)) > 1000 Then
                                TL.DeleteFromList(CStr(o))
                            End If
                        Else
                            TL.DeleteFromList(CStr(o))
                        End If
                    End If
                End If
            Next
            Dim f As frmTickerPreview

            If TL.TickerCount > 0 Then
                f = New frmTickerPreview

                For Each o In TL.TickersUnsorted
                    f.List1.Items.Add("[" & o & "] - " & cCo.CompanyTitle(CStr(o)))
                Next
                f.lblShow.Text = "These tickers will be deleted. Click OK or Cancel."
                Call NormalMouse()
                f.ShowDialog()
                ' Accepted reports whether the user confirmed the preview; on Cancel nothing is
                ' erased, though the save check below still runs.
                If f.Accepted Then
                    Call BusyMouse()
                    For Each o In TL.TickersUnsorted
                        Call EraseCompanyAndPrices(CStr(o))
                    Next
                End If
                f = Nothing
                If cCo.Dirty Then
                    CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
                End If
            Else
                MsgBox("Nothing to delete")

            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Saves settings, hides the form and writes the company file every time, whether or not cCo is
    ''' dirty.
    ''' </summary>
    Private Sub ExitForm()
        SaveSettings()
        Me.Hide()
        Call cDelay.DoEvents()
        Call CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
    End Sub

    Private Sub Frame10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the progress display and returns the form to the idle state when a cCleaner job is
    ''' cancelled.
    ''' </summary>
    Private Sub Cleanup_Cancelled() Handles cCleaner.Cancelled
        tssStatus.Text = "Process Cancelled"
        tssProgressBar1.Visible = False
        Call NormalMouse()
        Call EnableControls()
        Call cDelay.DoEventsForced()
    End Sub

    ''' <summary>
    ''' Same cleanup as the cancelled path but with a completion message.
    ''' </summary>
    Private Sub Cleanup_Finished() Handles cCleaner.Finished
        tssStatus.Text = "Process Complete"
        tssProgressBar1.Visible = False
        Call NormalMouse()
        Call EnableControls()
        Call cDelay.DoEventsForced()
    End Sub

    ''' <summary>
    ''' Can be raised from cCleaner, from the store objects or called directly; Invoke moves the
    ''' update onto the form's thread before Progress touches the status strip.
    ''' </summary>
    Private Sub Event_Progress(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer) Handles cCleaner.Progress
        Me.Invoke(New ProgressDelegate(AddressOf Progress), Message, CurrentRecord, TotalRecords)
    End Sub

    Private Sub Progress(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)
        Try
            Me.tssProgressBar1.Minimum = 0
            ' Maximum is set before Value so that the new value is checked against the current
            ' range.
            Me.tssProgressBar1.Maximum = TotalRecords
            Try
                ' A value outside 0..TotalRecords throws; it is ignored here, and the message
                ' below is still shown.
                Me.tssProgressBar1.Value = CurrentRecord
            Catch ex As Exception
            End Try

            tssStatus.Text = Message
        Catch ex As Exception
            Call cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Invoke is used for the same thread reason as Event_Progress before the form is switched into
    ''' its busy state.
    ''' </summary>
    Private Sub Cleanup_Started() Handles cCleaner.Started
        Me.Invoke(New StartedDelegate(AddressOf Started))
    End Sub

    Private Sub Started()
        Call BusyMouse()
        Call DisableControls()
        Me.tssProgressBar1.Visible = True
    End Sub

    Private Sub chkDoNotEraseCoWithTrans_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotEraseCoWithTrans.CheckedChanged

    End Sub


    ''' <summary>
    ''' Persists the checkbox under the same key that LoadSettings reads.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            cSettings.sSet("DoNotEraseCoWithTrans", Me.chkDoNotEraseCoWithTrans.Checked)

        Catch ex As Exception
            Call cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Restores the checkbox and fills in default dates: today for the on-date and after-date
    ''' labels, 365 days ago for both before-date labels, and 60 days ago for the old-company date,
    ''' which already passes the 30-day check in cmdEraseOldCo.
    ''' </summary>
    Private Sub LoadSettings()
        Try
            Me.chkDoNotEraseCoWithTrans.Checked = cSettings.sGet("DoNotEraseCoWithTrans", True)
            txtDeleteThisCode.MaxLength = 40
            ' Daily is assumed at load time, so the intraday-only button starts disabled.
            Me.cmdClearIntradayBetweenTimes.Enabled = False
            Me.lblEraseOnDate.Text = CStr(Now().Date)

            Me.lblBeforeThisDate.Text = cDateSubs.ShortFormatDate(System.DateTime.FromOADate(Now.ToOADate - 365))
            Me.lblBeforeDateAndTicker.Text = cDateSubs.ShortFormatDate(System.DateTime.FromOADate(Now.ToOADate - 365))

            Me.lblAfterThisDate.Text = CStr(Now().Date)
            Me.lblOldCoDate.Text = cDateSubs.ShortFormatDate(System.DateTime.FromOADate(Now.ToOADate - 60))
            Me.cmdClearIntraDay.Visible = True
            ' When Registered is false the stoploss and sector buttons are hidden.
            If Not Registered Then
                Me.cmdZeroStoploss.Visible = False
                Me.cmdClearSectors.Visible = False
            End If

        Catch ex As Exception
            Call cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub txtStartTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartTime.TextChanged

    End Sub

    Private Sub tssProgressBar1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tssProgressBar1.Click

    End Sub
End Class
