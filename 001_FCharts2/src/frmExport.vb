' Windows form that starts exports of price, ticker, title, sector and fundamentals data, and
' forwards each export's progress to a status picture box. Each export button greys out the form's
' controls with DisableControls, runs the export on a clsExportOther or clsExportPrices object,
' then calls EnableControls. The three date options (all prices, prices after a date, or a single
' date) and the watchlist controls decide which records the EOD and intraday exports cover. Most
' handlers log errors and resume at the next statement, so the controls are normally re-enabled
' even when an export step fails.
Imports FCharts2.modGlobalsWatchlist
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.clsProgress
Imports LibLorbetoWin.Globals

Public Class frmExport
    Public Event CloseForm()
    ''' <summary>
    ''' True while an EOD, intraday or codes export runs; DisableControls reads it to decide whether
    ''' to show the stop button.
    ''' </summary>
    Dim Exporting As Boolean
    Dim WithEvents cProgress As New LibLorbetoWin.clsProgress
    Dim WithEvents ExpOther As clsExportOther
    ''' <summary>
    ''' Set to True only while SetupForm fills the controls.
    ''' </summary>
    Dim SuppressChange As Boolean
    Public SuppressWarnings As Boolean

    Dim BackfillOneTicker As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Exports the ticker list. Because the error handler resumes at the next statement, a failure
    ''' inside ExportTickers is logged and the controls are still re-enabled.
    ''' </summary>
    Private Sub cmdExportCodes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportCodes.Click
        On Error GoTo fhd
        Exporting = True
        DisableControls()
        ExpOther = New clsExportOther
        ExpOther.ExportTickers()
        ExpOther = Nothing
        EnableControls()
        Exporting = False
        Exit Sub
fhd:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    Private Sub cmdExportEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportEOD.Click
        Exporting = True
        DisableControls()
        ExportDailyPrices()
        EnableControls()
        Exporting = False
        Exit Sub
    End Sub
    ''' <summary>
    ''' Exports fundamentals to a file the user picks. The start folder comes from the IMPORTFUND
    ''' setting, falls back to DATAPATH when that folder is missing, and the chosen file's folder is
    ''' saved back for next time.
    ''' </summary>
    Private Sub cmdExportFD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportFD.Click
        On Error GoTo hell
        Dim ExpInName As String
        Dim savFolder As String

        ExpInName = ""
        savFolder = ""
        savFolder = cSettings.sGet("IMPORTFUND", FCVar.DATAPATH)

        If cFile.FolderExists(savFolder) = False Then
            savFolder = FCVar.DATAPATH
        End If

        ExpInName = cFileSel.GetOutputFilename("Specify your export file", savFolder, "Fundamentals.csv", "*.FND;*.CSV")
        ' An empty name from the file dialog skips the export and leaves the stored folder
        ' unchanged.
        If ExpInName <> "" Then
            ExpOther = New clsExportOther
            ExpOther.NewExportFundamentals(ExpInName)
            ExpOther = Nothing
            savFolder = cFile.PathOnly(ExpInName)
            cSettings.sSet("IMPORTFUND", savFolder)
        End If

        Exit Sub

hell:
        ' Error 32755 ends the handler silently and 3421 is skipped. For 76 or 52 the folder
        ' resets to DATAPATH before execution resumes.
        If Err.Number = 32755 Then Exit Sub
        If Err.Number = 3421 Then Resume Next
        If Err.Number = 76 Or Err.Number = 52 Then
            savFolder = FCVar.DATAPATH
            Resume Next
        ElseIf Err.Number = 70 Then
            MsgBox("Your selected output file is in use.  Please select another, or close the specified file before exporting to it.")
        Else
            cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "This is probably caused by an incorrectly formatted inport file.")
        End If

    End Sub
    Private Sub cmdExportIntraday_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportIntraday.Click
        Exporting = True
        DisableControls()
        ExportIntradayPrices()
        EnableControls()
        Exporting = False
        Exit Sub
    End Sub
    ''' <summary>
    ''' Writes EOD files holding only the last day's prices for all tickers, after a Yes/No
    ''' confirmation.
    ''' </summary>
    Private Sub cmdExportLastDayEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportLastDayEOD.Click
        On Error GoTo fhd
        Dim retval As Integer
        retval = MsgBox("This will create EOD files containing price info from the last day only, as multiple files in '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
        If retval = vbYes Then
            Exporting = True
            DisableControls()
            Dim OnlyVerified As Boolean
            ' OnlyVerified is the inverse of the checkbox. Unchecked picks CheckState.Checked,
            ' which converts to True; checked or indeterminate picks CheckState.Unchecked (0),
            ' which gives False.
            OnlyVerified = CType(IIf(chkSuppressTickerCol.CheckState <> CheckState.Unchecked, CheckState.Unchecked, CheckState.Checked), Boolean)

            Dim ExportPrices As New clsExportPrices
            ' This is the only call here that passes True as the first argument; the other EOD
            ' exports pass False. Watchlist ID 0 covers the whole database, as in
            ' ExportDailyPrices.
            ExportPrices.ExportToEod(True, Date.FromOADate(0), OnlyVerified, 0, "")
            EnableControls()
            Exporting = False
        End If
        Exit Sub
fhd:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Builds one EOD file from the latest intraday prices in OUTPUT_PATH, after confirmation.
    ''' </summary>
    Private Sub cmdExportLastIntradayToEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportLastIntradayToEOD.Click
        On Error GoTo hell
        Dim retval As Integer
        retval = MsgBox("This will create an EOD file containing price info from the latest INTRADAY prices, in '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
        If retval = vbYes Then
            Exporting = True
            DisableControls()
            Dim ExportPrices As New clsExportPrices
            ExportPrices.ExportIntradayToEod(FCVar.OUTPUT_PATH)
            EnableControls()
            Exporting = False
        End If
        Exit Sub
hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Exporting stays False here, so DisableControls also shows and enables the stop button during
    ''' the sector export.
    ''' </summary>
    Private Sub cmdExportSectors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportSectors.Click
        On Error GoTo hell
        DisableControls()
        ExpOther = New clsExportOther
        ExpOther.ExportSectors()
        ExpOther = Nothing
        EnableControls()
        Exit Sub
hell:

        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next

    End Sub
    Private Sub cmdExportTitles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportTitles.Click
        On Error GoTo fhd
        Dim idx As String

        ' The exchange code comes from the Bourse0 setting, trimmed, with ASX as the default.
        idx = cSettings.sGet("Bourse0", "ASX").Trim
        Exporting = True
        DisableControls()
        ExpOther = New clsExportOther
        ExpOther.ExportTitles(idx)
        ExpOther = Nothing
        EnableControls()
        Exporting = False
        Exit Sub
fhd:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        cHelp.ShowHelp("Importing")
    End Sub
    ''' <summary>
    ''' The form is only hidden, not closed. The pending events are pumped and the watchlist setting
    ''' is saved before CloseForm lets the owner react.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        Me.Hide()
        cDelay.DoEvents()
        StoreSettings()
        RaiseEvent CloseForm()
    End Sub
    Private Sub frmImporter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo hell
        SetupForm()

        Exit Sub
hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Lets the user pick the date shown in lblDateAfter; the date options later read that text
    ''' back.
    ''' </summary>
    Private Sub lblDateAfter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDateAfter.Click
        On Error GoTo hell
        Dim tmp As Date
        tmp = cGetDate.GetDate("Enter start date", Now)

        ' A returned date whose OLE value rounds to 0, such as the 1899 base date, leaves the
        ' label unchanged.
        If CLng(tmp.ToOADate) = 0 Then Exit Sub
        lblDateAfter.Text = cDateSubs.ShortFormatDate(tmp)
        Exit Sub
hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Choosing "after" enables the date label and resets it to 30 days ago. For example, an OLE
    ''' value of 45000.5 now becomes 44970.5.
    ''' </summary>
    Private Sub optAfter_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAfter.CheckedChanged
        On Error GoTo hell
        If eventSender.Checked Then
            lblDateAfter.Enabled = True
            lblDateAfter.Text = cDateSubs.ShortFormatDate(Date.FromOADate(Now.ToOADate - 30))
        End If
        Exit Sub
hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    Private Sub optAllPrices_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAllPrices.CheckedChanged
        ' With all prices selected the date is ignored, so the label is disabled.
        If eventSender.Checked Then
            lblDateAfter.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Choosing a single date resets the label to today.
    ''' </summary>
    Private Sub optOnDate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOnDate.CheckedChanged
        If eventSender.Checked Then
            On Error GoTo hell
            lblDateAfter.Enabled = True
            lblDateAfter.Text = cDateSubs.ShortFormatDate(Now)
            Exit Sub
hell:
            cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
            Resume Next

        End If

    End Sub
    ''' <summary>
    ''' Receives the Progress event of clsExportPrices (wired in ExportDailyPrices and
    ''' ExportIntradayPrices) and draws the count and status text into picImportStatus.
    ''' </summary>
    Private Sub ProgressHandler(ByVal StatusString As String,
                               ByVal CurrentCount As Integer,
                               ByVal TotalCount As Integer)

        cProgress.ShowProgressString(picImportStatus, CurrentCount, TotalCount, StatusString)
    End Sub
    ''' <summary>
    ''' Runs the EOD export that matches the chosen date option, each time after a Yes/No prompt
    ''' whose wording depends on the watchlist choice.
    ''' </summary>
    Private Sub ExportDailyPrices()
        On Error GoTo hell
        Dim retval As Integer

        Dim wlID As Integer
        ' Watchlist ID 0 means the whole price database. It is used when the watchlist checkbox is
        ' off or the first combo entry is selected; otherwise the selected clsWatchListItem
        ' supplies its ID.
        If chkInWatch.Checked = False Or cmbExportWL.SelectedIndex = 0 Then
            wlID = 0
        Else
            wlID = cmbExportWL.SelectedItem.ID
        End If

        Dim wlTitle As String
        wlTitle = cmbExportWL.Text

        Dim ExportPrices As New clsExportPrices
        AddHandler ExportPrices.Progress, AddressOf ProgressHandler

        Dim OnlyVerified As Boolean
        OnlyVerified = CType(IIf(chkSuppressTickerCol.CheckState <> CheckState.Unchecked, CheckState.Unchecked, CheckState.Checked), Boolean)

        If optAllPrices.Checked = True Then
            If wlID = 0 Then
                retval = MsgBox("This will export your entire price database as EOD files to folder '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
            Else
                retval = MsgBox("This will export the contents of '" + wlTitle + "' as EOD files to folder '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
            End If
            If retval = vbYes Then
                ' The OLE date 0 serves as the start date for the "all prices" case.
                ExportPrices.ExportToEod(False, Date.FromOADate(0), OnlyVerified, wlID, "")
            End If

        ElseIf optAfter.Checked = True Then
            If wlID = 0 Then
                retval = MsgBox("This will export all prices after " + lblDateAfter.Text + " as EOD files to folder '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
            Else
                retval = MsgBox("This will export the contents of '" + wlTitle + "' and after " + lblDateAfter.Text + " as EOD files to folder '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
            End If
            If retval = vbYes Then
                ' DateValue parses the label text, so the label must hold a date string in the
                ' current culture's format.
                ExportPrices.ExportToEod(False, DateValue(lblDateAfter.Text), OnlyVerified, wlID, "")
            End If

        ElseIf optOnDate.Checked = True Then
            If chkInWatch.Checked = False Then
                retval = MsgBox("This will create an EOD file for " + lblDateAfter.Text + ".  Are you sure?", MsgBoxStyle.YesNo)
            Else
                retval = MsgBox("This will create an EOD file for '" + wlTitle + "' dated " + lblDateAfter.Text + ". Are you sure?", MsgBoxStyle.YesNo)
            End If
            If retval = vbYes Then
                ' The single-date case writes one EOD file through CreateEodFile, passing False as
                ' its third argument; ExportIntradayPrices passes True there.
                ExportPrices.CreateEodFile(FCVar.OUTPUT_PATH, CDate(lblDateAfter.Text), False, wlID)
            End If

        End If

        ' The handler is detached so ProgressHandler is not left attached to the export object.
        RemoveHandler ExportPrices.Progress, AddressOf ProgressHandler
        ExportPrices = Nothing
        Exit Sub

hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Intraday counterpart of ExportDailyPrices. The confirmation comes first, then the export
    ''' object is created and the export runs only on Yes.
    ''' </summary>
    Private Sub ExportIntradayPrices()
        On Error GoTo hell
        Dim retval As Integer

        Dim wlID As Integer
        ' Same watchlist rule as ExportDailyPrices: 0 means every ticker.
        If chkInWatch.Checked = False Or cmbExportWL.SelectedIndex = 0 Then
            wlID = 0
        Else
            wlID = cmbExportWL.SelectedItem.ID
        End If

        Dim wlTitle As String
        wlTitle = cmbExportWL.Text

        If wlID = 0 Then
            retval = MsgBox("This will export your entire price database as Intraday files to folder '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
        Else
            retval = MsgBox("This will export the contents of '" + wlTitle + "' as INTRADAY files to folder '" + FCVar.OUTPUT_PATH + "'.  Are you sure?", MsgBoxStyle.YesNo)
        End If

        Dim ExportPrices As New clsExportPrices
        AddHandler ExportPrices.Progress, AddressOf ProgressHandler
        If retval = vbYes Then
            If optAfter.Checked = True Then
                ExportPrices.ExportToIntraday(False, DateValue(lblDateAfter.Text), wlID)
            ElseIf optAllPrices.Checked Then
                ExportPrices.ExportToIntraday(False, Date.FromOADate(0), wlID)
            Else
                ' With neither "after" nor "all" selected, the single-date case goes to
                ' CreateEodFile with True as its third argument.
                ExportPrices.CreateEodFile(FCVar.OUTPUT_PATH, CDate(lblDateAfter.Text), True, wlID)
            End If
        End If

        ExportPrices = Nothing
        Exit Sub

hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Saves only the watchlist checkbox state; SetupForm restores it on the next load.
    ''' </summary>
    Private Sub StoreSettings()
        On Error GoTo hell
        cSettings.sSet("ExportInWatchSet", chkInWatch.Checked)
        Exit Sub

hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Re-enables every button, combo box, label, picture box, check box and text box on the form.
    ''' It also hides the stop button and hides three buttons when FCVar.Registered is False.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo hell
        Dim ctl As Object
        ' Only the form's top-level Controls collection is walked; controls inside containers keep
        ' their own state.
        For Each ctl In Controls
            If TypeOf ctl Is System.Windows.Forms.Button Then ctl.Enabled = True
            If TypeOf ctl Is System.Windows.Forms.ComboBox Then ctl.Enabled = True
            If TypeOf ctl Is System.Windows.Forms.Label Then ctl.Enabled = True
            If TypeOf ctl Is System.Windows.Forms.PictureBox Then ctl.Enabled = True
            If TypeOf ctl Is System.Windows.Forms.CheckBox Then ctl.Enabled = True
            If TypeOf ctl Is System.Windows.Forms.TextBox Then ctl.Enabled = True
        Next ctl

        If Not FCVar.Registered Then cmdExportInd.Visible = False
        If Not FCVar.Registered Then cmdExportFD.Visible = False
        If Not FCVar.Registered Then cmdExportSectors.Visible = False
        cmdStop.Visible = False
        cDelay.DoEvents()
        Me.BringToFront()
        Exit Sub
hell:
        ' Errors here are skipped without logging.
        Resume Next
    End Sub
    ''' <summary>
    ''' Mirror of EnableControls that disables the same control types and then pumps events so the
    ''' greyed state is drawn before the long export starts.
    ''' </summary>
    Private Sub DisableControls()
        On Error GoTo hell
        Dim ctl As Object
        For Each ctl In Controls
            If TypeOf ctl Is System.Windows.Forms.Button Then ctl.Enabled = False
            If TypeOf ctl Is System.Windows.Forms.ComboBox Then ctl.Enabled = False
            If TypeOf ctl Is System.Windows.Forms.Label Then ctl.Enabled = False
            If TypeOf ctl Is System.Windows.Forms.PictureBox Then ctl.Enabled = False
            If TypeOf ctl Is System.Windows.Forms.CheckBox Then ctl.Enabled = False
            If TypeOf ctl Is System.Windows.Forms.TextBox Then ctl.Enabled = False
        Next ctl
        ' The stop button is shown only when Exporting is False, for example during the sector
        ' export.
        If Exporting Then
        Else
            cmdStop.Visible = True
            cmdStop.Enabled = True
        End If
        cDelay.DoEvents()
        Exit Sub
hell:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Fills the form on load: the date defaults to 30 days ago with the "after" option selected,
    ''' the watchlist checkbox is restored, and the combo is loaded with every watchlist in cWLs.
    ''' </summary>
    Private Sub SetupForm()
        On Error GoTo hell
        Dim myWL As clsWatchListItem

        SuppressChange = True

        lblDateAfter.Text = cDateSubs.ShortFormatDate(Date.FromOADate(Now.ToOADate - 30))
        ' Checking optAfter also fires optAfter_CheckedChanged, which sets the same 30-day-old
        ' date.
        optAfter.Checked = True

        chkInWatch.Checked = cSettings.sGet("ExportInWatchSet", False)
        cmbExportWL.Items.Clear()
        ' The combo shows each item's TitleWithCount but stores the clsWatchListItem itself, so
        ' the export code can read its ID.
        cmbExportWL.DisplayMember = "TitleWithCount"

        For Each myWL In cWLs
            cmbExportWL.Items.Add(myWL)
        Next
        ' Selecting index 0 needs at least one watchlist in cWLs. If the list is empty, the
        ' resulting error goes to ShowErrObj and setup continues.
        cmbExportWL.SelectedIndex = 0

        SuppressChange = False

        EnableControls()
        Exit Sub
hell:
        cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        Resume Next
    End Sub

    ''' <summary>
    ''' Opens the indicator export as a modal dialog without disabling this form's controls.
    ''' </summary>
    Private Sub cmdExportInd_Click(sender As Object, e As EventArgs) Handles cmdExportInd.Click
        Dim iIndicators As New frmExportIndicators()
        iIndicators.ShowDialog()
    End Sub
End Class
