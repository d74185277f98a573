' Loads chart and program options into the form's controls, lets the user edit them, and writes
' them back. On load, the combo boxes are filled and UpdateWithCurrent copies values into the
' controls from two settings stores (cSettings in the library globals and FCVar.cProgramSettings)
' and from module variables. OK runs SaveChanges, which clamps the numeric inputs, writes every
' value back, and saves both stores to their files. The form hides instead of closing, and the
' public flags ClickedExit and MadeChanges record how it was left. AllowExit controls whether it
' can close; DisableControls clears it and EnableControls sets it again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmSettings
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Draws PriceDB progress events into picStatus.
    ''' </summary>
    Private WithEvents cProgress As New LibLorbetoWin.clsProgress
    ''' <summary>
    ''' Set when the user leaves through Exit or the window's close box; public so code holding the
    ''' hidden form can read it.
    ''' </summary>
    Public ClickedExit As Boolean
    Private WithEvents PriceDB As clsPriceDB
    ''' <summary>
    ''' Set only by OK, after SaveChanges has run.
    ''' </summary>
    Public MadeChanges As Boolean
    ''' <summary>
    ''' While False, Exit does nothing and user close attempts are cancelled; set at the end of Load
    ''' and by EnableControls, cleared by DisableControls.
    ''' </summary>
    Private AllowExit As Boolean
    Public UpdateProgram As Boolean
    Private Sub cmdAudioAlerts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAudioAlerts.Click
        ' Any error is logged and Resume Next carries on with the following statement, so the
        ' handler never leaves the sub early.
        On Error GoTo ErrHandler

        Dim cForm As New frmAudioAlerts

        cForm.ShowDialog()

        ' The dialog is closed and released once ShowDialog returns.
        cForm.Close()
        cForm = Nothing

        Exit Sub
ErrHandler:
        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub cmdBackupNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackupNow.Click

    End Sub
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' Exit is ignored while controls are locked.
        If AllowExit = True Then
            ClickedExit = True
            ' Hide rather than Close keeps the form and its public flags available.
            Me.Hide()
            ' Lets pending window messages run so the hide takes effect at once.
            LibLorbetoWin.Globals.modGlobals.cDelay.DoEvents()
        End If
    End Sub
    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click

        LibLorbetoWin.Globals.modGlobals.cHelp.ShowHelp("Settings")

    End Sub
    Private Sub cmdIntradayTimeFilters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIntradayTimeFilters.Click
        On Error GoTo ErrHandler
        Dim cForm As New frmIntradayTimeFilters

        cForm.ShowDialog()

        cForm.Close()
        cForm = Nothing
        Exit Sub
ErrHandler:
        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' SaveChanges logs its own errors and resumes, so MadeChanges is set even if part of the
        ' save failed.
        SaveChanges()
        MadeChanges = True
        Me.Hide()
        LibLorbetoWin.Globals.modGlobals.cDelay.DoEvents()
    End Sub
    Private Sub cmdProxySetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProxySetup.Click
        On Error GoTo ErrHandler
        Dim cForm As New LibLorbetoWin.frmProxy

        cForm.ShowDialog()

        cForm = Nothing
        Exit Sub
ErrHandler:
        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub cmdResetSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetSettings.Click
        ' Only the controls change; nothing is stored until OK runs SaveChanges.
        ResetProgramOptions()
    End Sub
    Private Sub frmSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        ' For an unregistered copy, the intraday, audio alert and candle pattern controls are
        ' hidden first.
        If FCVar.Registered = False Then
            SetupScreenForSE()
        End If

        ' Item order matters: UpdateWithCurrent maps the stored fraction to index 0 to 4, and
        ' SaveChanges parses the text back, so "15%" gives Val 15 and is stored as 0.15.
        cmbChartPaddingPercent.Items.Add("5%")
        cmbChartPaddingPercent.Items.Add("10%")
        cmbChartPaddingPercent.Items.Add("15%")
        cmbChartPaddingPercent.Items.Add("20%")
        cmbChartPaddingPercent.Items.Add("25%")

        cmbChartPaddingPercent.SelectedIndex = 0
        ' Must follow the padding items, since it sets SelectedIndex on that list.
        UpdateWithCurrent()
        ' Defaults to 85 when BatchSize has not been stored.
        txtBulkBatch.Text = Trim(CStr(LibLorbetoWin.Globals.modGlobals.cSettings.sGet("BatchSize", 85)))

        Dim lFontSize As Integer
        ' Items run from 6 to 16, so index equals size minus 6; the default size 8 selects index
        ' 2.
        For lFontSize = 6 To 16
            cmbFontSize.Items.Add(CStr(lFontSize))
        Next
        cmbFontSize.SelectedIndex = CInt(LibLorbetoWin.Globals.modGlobals.cSettings.sGet("AxisFontSize", 8) - 6)

        cmbFontName.Items.Add("Arial")
        cmbFontName.Items.Add("Arial Narrow")
        cmbFontName.Items.Add("Times New Roman")
        cmbFontName.Items.Add("MS Sans Serif")
        cmbFontName.Items.Add("MS Serif")
        cmbFontName.Items.Add("Tahoma")
        cmbFontName.SelectedIndex = 0
        Dim sFontName As String = LibLorbetoWin.Globals.modGlobals.cSettings.sGet("AxisFontName", "Arial")
        ' FindStringExact returns -1 when the stored name is not in the list, which leaves no item
        ' selected.
        cmbFontName.SelectedIndex = (cmbFontName.FindStringExact(sFontName))

        Me.Text = "Settings"

        cmdBackupNow.Visible = True
        ' Exit becomes usable only once loading has finished.
        AllowExit = True

        Exit Sub
ErrHandler:
        ' Errors are shown to the user with the help topic "index.htm", and loading continues.
        modVar.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume Next
    End Sub
    Private Sub frmSettings_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo ErrHandler

        ' Only closes started by the user are intercepted; closes from code or system shutdown
        ' pass straight through.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            If AllowExit = False Then
                Cancel = True
                eventArgs.Cancel = Cancel
                Exit Sub
            Else
                ' Treated the same as Exit, but the close is not cancelled on this path.
                ClickedExit = True
                Me.Hide()
                LibLorbetoWin.Globals.modGlobals.cDelay.DoEvents()
            End If
        End If

        Exit Sub
ErrHandler:
        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Resets only these controls; bold font, multiple overlays, hints, debug, font name and batch
    ''' size keep their values. Font size index 2 is 8 and padding index 0 is 5%.
    ''' </summary>
    Private Sub ResetProgramOptions()

        On Error GoTo ErrHandler
        chkCrosshairs.Checked = False
        chkShowToolTips.Checked = True
        chkShowPriceAtMouse.Checked = True
        chkCandlePatterns.Checked = True
        chkUseMDI.Checked = True

        txtTrendLineThickness.Text = CStr(1)
        txtPrecision.Text = CStr(0)
        cmbFontSize.SelectedIndex = 2
        cmbChartPaddingPercent.SelectedIndex = 0

        Exit Sub
ErrHandler:
        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub UpdateWithCurrent()

        On Error GoTo ErrHandler
        If LibLorbetoWin.Globals.modGlobals.cSettings.sGet("BoldPriceDetails", False) = True Then
            chkBoldFont.Checked = True
        Else
            chkBoldFont.Checked = False
        End If

        chkCrosshairs.Checked = FCVar.cProgramSettings.sGet("ShowCrosshairs", False)

        chkCandlePatterns.Checked = LibLorbetoWin.Globals.modGlobals.cSettings.sGet("ShowCandleNames", True)

        ' Any stored value other than the five listed fractions falls back to 5%.
        Select Case LibLorbetoWin.Globals.modGlobals.cSettings.sGet("ChartSpacingPercent", 0.05)
            Case 0.05 : cmbChartPaddingPercent.SelectedIndex = 0
            Case 0.1 : cmbChartPaddingPercent.SelectedIndex = 1
            Case 0.15 : cmbChartPaddingPercent.SelectedIndex = 2
            Case 0.2 : cmbChartPaddingPercent.SelectedIndex = 3
            Case 0.25 : cmbChartPaddingPercent.SelectedIndex = 4
            Case Else : cmbChartPaddingPercent.SelectedIndex = 0
        End Select


        chkUseMDI.Checked = FCVar.cProgramSettings.sGet("UseMDI", True)
        ' Tooltips, price at mouse, trendline thickness and debug logging come from module
        ' variables, not from a settings store.
        chkShowToolTips.Checked = modVar.ShowToolTips
        chkShowPriceAtMouse.Checked = FCVar.ShowPriceAtMouse
        txtTrendLineThickness.Text = CStr(modVar.TrendlineThickness)
        txtPrecision.Text = CStr(LibLorbetoWin.Globals.modGlobals.cSettings.sGet("Precision", 0))
        chkMultipleOverlays.Checked = LibLorbetoWin.Globals.modGlobals.cSettings.sGet("AllowMultiOverlays", False)
        chkShowHints.Checked = FCVar.cProgramSettings.sGet("ShowHints", True)

        If modVar.DebugLogging = True Then
            chkDebug.Checked = True
        Else
            chkDebug.Checked = False
        End If

        Exit Sub
ErrHandler:
        modVar.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume Next
    End Sub
    ''' <summary>
    ''' Validates the controls, writes each value to the module variables and the two stores, then
    ''' saves both stores to disk.
    ''' </summary>
    Private Sub SaveChanges()

        Dim lPrecision As Integer
        On Error GoTo ErrHandler

        ' Thickness is clamped to 1 to 2: "5" becomes "2", and non-numeric text gives Val 0 and
        ' becomes "1".
        If Val(txtTrendLineThickness.Text) < 1 Then
            txtTrendLineThickness.Text = CStr(1)
        ElseIf Val(txtTrendLineThickness.Text) > 2 Then
            txtTrendLineThickness.Text = CStr(2)
        End If
        ' Precision is clamped to -1 to 6, so "9" becomes "6".
        If Val(txtPrecision.Text) < -1 Then
            txtPrecision.Text = CStr(-1)
        ElseIf Val(txtPrecision.Text) > 6 Then
            txtPrecision.Text = CStr(6)
        End If

        lPrecision = CShort(txtPrecision.Text)
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("Precision", lPrecision)

        ' The extra parentheses pass a copy of lPrecision, so SetPrecision cannot change the local
        ' value.
        SetPrecision((lPrecision))

        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("ShowCandleNames", chkCandlePatterns.Checked)


        If chkBoldFont.Checked = True Then
            LibLorbetoWin.Globals.modGlobals.cSettings.sSet("BoldPriceDetails", True)
        Else
            LibLorbetoWin.Globals.modGlobals.cSettings.sSet("BoldPriceDetails", False)
        End If

        ' Reverses Load's mapping: index 2 is stored as 8.
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("AxisFontSize", cmbFontSize.SelectedIndex + 6)
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("AxisFontName", cmbFontName.Text)

        ' The module variable is updated as well as stored, so the new thickness is used without
        ' reloading settings.
        TrendlineThickness = CInt(Val(txtTrendLineThickness.Text))
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("TrendLineThickness", TrendlineThickness)

        FCVar.cProgramSettings.sSet("ShowCrosshairs", chkCrosshairs.Checked)
        FCVar.cProgramSettings.sSet("UseMDI", chkUseMDI.Checked)

        ' ShowToolTips, ShowPriceAtMouse and DebugLogging are stored under the names
        ' CopyLoadedSettingsToVariables reads them back from.
        If chkShowToolTips.Checked = True Then
            ShowToolTips = True
        Else
            ShowToolTips = False
        End If

        If chkShowPriceAtMouse.Checked = True Then
            FCVar.ShowPriceAtMouse = True
        Else
            FCVar.ShowPriceAtMouse = False
        End If

        If chkMultipleOverlays.Checked = True Then
            LibLorbetoWin.Globals.modGlobals.cSettings.sSet("AllowMultiOverlays", True)
        Else
            LibLorbetoWin.Globals.modGlobals.cSettings.sSet("AllowMultiOverlays", False)
        End If

        If chkDebug.Checked = True Then
            DebugLogging = True
        Else
            DebugLogging = False
        End If
        ' Written after all three module variables have been updated from their check boxes.
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("ShowToolTips", ShowToolTips)
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("ShowPriceAtMouse", FCVar.ShowPriceAtMouse)
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("DebugLogging", DebugLogging)

        FCVar.cProgramSettings.sSet("ShowHints", chkShowHints.Checked)

        ' Batch size is clamped to 5 to 299, so "3" becomes "5"; the value is stored as text.
        If Val(txtBulkBatch.Text) < 5 Then txtBulkBatch.Text = CStr(5)
        If Val(txtBulkBatch.Text) > 299 Then txtBulkBatch.Text = CStr(299)

        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("BatchSize", txtBulkBatch.Text)
        ' "20%" gives Val 20, stored as 0.2, which matches UpdateWithCurrent's Case 0.2.
        LibLorbetoWin.Globals.modGlobals.cSettings.sSet("ChartSpacingPercent", (Val(cmbChartPaddingPercent.Text) / 100))

        ' Both stores are written to their files only here; everything before this only changed
        ' them in memory.
        LibLorbetoWin.Globals.modGlobals.cSettings.SaveSettings(FCVar.DB_SETTINGS_FILEWITHPATH)
        FCVar.cProgramSettings.SaveSettings(FCVar.SETTINGS_FILE_WITH_PATH)

        Exit Sub
ErrHandler:
        LibLorbetoWin.Globals.modGlobals.cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Re-enables only buttons and combo boxes held directly in Me.Controls; controls inside
    ''' containers are not visited. It then allows exit and hides the progress area.
    ''' </summary>
    Private Sub EnableControls()

        Dim cControl As Object
        Try
            For Each cControl In Me.Controls
                If TypeOf cControl Is Button Then
                    cControl.Enabled = True
                End If
                If TypeOf cControl Is ComboBox Then
                    cControl.Enabled = True
                End If
            Next
            AllowExit = True
            picStatus.Visible = False
            LibLorbetoWin.Globals.modGlobals.cDelay.DoEvents()
        Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub DisableControls()

        Dim cControl As Object
        Try
            ' AllowExit is cleared before the loop, so a close attempt during it is already
            ' refused.
            AllowExit = False

            For Each cControl In Me.Controls
                If TypeOf cControl Is Button Then
                    cControl.Enabled = False
                End If
                If TypeOf cControl Is ComboBox Then
                    cControl.Enabled = False
                End If
            Next
            LibLorbetoWin.Globals.modGlobals.cDelay.DoEvents()
        Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Shows picStatus and draws the current and total counts with the status text; EnableControls
    ''' hides it again.
    ''' </summary>
    Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles PriceDB.Progress

        Try
            picStatus.Visible = True
            cProgress.ShowProgressString(picStatus, CurrentCount, TotalCount, StatusString)
        Catch ex As Exception
            LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    ''' <summary>
    ''' Hides the intraday frame, audio alert and time filter buttons, and candle pattern option for
    ''' an unregistered copy; SaveChanges still stores the hidden check box's value.
    ''' </summary>
    Private Sub SetupScreenForSE()

        fraIntraday.Visible = False
        cmdAudioAlerts.Visible = False
        cmdIntradayTimeFilters.Visible = False

        chkCandlePatterns.Visible = False

    End Sub
    Private Sub chkCrosshairs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCrosshairs.CheckedChanged

    End Sub
    Private Sub chkCandlePatterns_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCandlePatterns.CheckedChanged

    End Sub
    Private Sub chkUseMDI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUseMDI.CheckedChanged

    End Sub
End Class
