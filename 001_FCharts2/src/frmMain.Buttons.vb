' Routes the main window's toolbar buttons and menu items to shared helpers or to the active chart
' window. Navigation and editing buttons act on CurrentWindow when one exists. With no chart
' window open, they fall back to the code typed in cmbCode, and Show, Next and Previous build and
' draw a new chart form for that code first. Actions that erase or replace data ask for
' confirmation before running, and erasing transactions ends with PostCleanup so the chart windows
' match the changed data. The scanner and export forms are created only while their fields are
' Nothing, and are reused after that.
Option Strict On

Imports FCharts2.FCVar
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub DeleteAllTransactionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllTransactionsToolStripMenuItem.Click
        ' Only a No answer cancels. PostCleanup runs after the erase so the chart windows and
        ' their combos are brought back in line with the emptied data.
        If MsgBox("This will delete every transaction in the database. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        EraseAllTrans()
        PostCleanup()
    End Sub


    Private Sub TSIcons_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TSIcons.ItemClicked
    End Sub

    Private Sub ImportUDIsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportUDIsToolStripMenuItem.Click
        ' With no UDIs loaded there is nothing to overwrite, so the import runs without a prompt.
        ' Otherwise the user must confirm, because same-named UDIs get replaced. Both paths pass
        ' OnlyAskIfPrevBlank:=False.
        If UDIDB.Count = 0 Then
            ImportFC1UDIs(OnlyAskIfPrevBlank:=False)
        Else
            If MsgBox("This will replace existing UDIs with the same names. Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbYes Then
                ImportFC1UDIs(OnlyAskIfPrevBlank:=False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A fresh importer is created on each call, and OnlyAskIfPrevBlank is passed through
    ''' unchanged.
    ''' </summary>
    Private Sub ImportFC1UDIs(OnlyAskIfPrevBlank As Boolean)
        Dim myImporter As New clsImportFC1UDI
        myImporter.ImportUDI(OnlyAskIfPrevBlank)
    End Sub

    Private Sub ImportScanFormulaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportScanFormulaToolStripMenuItem.Click
        ' Same pattern as the UDI import: an empty FormulaDB imports silently, and a non-empty one
        ' needs a Yes first.
        If FormulaDB.Count = 0 Then
            ImportFC1Formulae(OnlyAskIfPrevBlank:=False)
        Else
            If MsgBox("This will replace your existing scan formulae. Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ImportFC1Formulae(OnlyAskIfPrevBlank:=False)
            End If
        End If
    End Sub

    Private Sub ImportFC1Formulae(OnlyAskIfPrevBlank As Boolean)
        Dim myImporter As New clsImportFC1Formulae
        myImporter.ImportFormulae(OnlyAskIfPrevBlank)
    End Sub

    Private Sub DatabaseTitleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatabaseTitleToolStripMenuItem.Click
        ' The prompt is pre-filled with the stored BourseCode, or "ASX" if none is stored. An
        ' empty reply leaves both the title and the setting untouched.
        Dim sIn As String = GetInput("Enter the new database title", cSettings.sGet("BourseCode", "ASX"), 12, True)
        If sIn <> "" Then
            BourseName = sIn
            cSettings.sSet("BourseCode", BourseName)
            ' The new title is kept in BourseName for the running session and in settings for
            ' later sessions. Every window is then redrawn to show it, and BringToFront keeps the
            ' main form on top.
            RedrawALLWindows()
            BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Each chart is hidden before it is closed. Clearing CurrentWindow afterwards makes the
    ''' navigation buttons build a new chart instead of using a closed form. Emptying colWindows
    ''' stops later loops from touching the closed forms.
    ''' </summary>
    Private Sub CloseAllWindows()
        For Each f As frmChart In colWindows
            f.Hide()
            f.Close()
        Next
        CurrentWindow = Nothing
        colWindows.Clear()
    End Sub

    Private Sub UpdateDropdowns()
        ' If every chart is closed but companies still exist, the initial windows are reopened
        ' before the combos are refilled.
        If colWindows.Count = 0 And cCo.Count > 0 Then
            ShowInitialWindows()
        End If

        For Each f As frmChart In colWindows
            f.RefillCombos()
        Next
    End Sub

    Private Sub PostCleanup()
        ' Order matters here. Closing the windows first when cCo is empty means UpdateDropdowns
        ' cannot reopen them, since its reopen test needs cCo.Count > 0. The redraw then only
        ' reaches windows that are still open.
        If cCo.Count = 0 Then CloseAllWindows()
        UpdateDropdowns()
        RedrawALLWindows()
    End Sub

    Private Sub CompaniesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompaniesToolStripMenuItem.Click
        'this menu option no longer shows anything
    End Sub

    Private Sub cmdEditCompany_Click(sender As Object, e As EventArgs) Handles cmdEditCompany.Click
        ' Edits the company shown in the active chart. With no chart open, the text typed in
        ' cmbCode is used instead, even if it is empty.
        If CurrentWindow IsNot Nothing Then
            ShowEditCompany(CurrentWindow.CurrentCode)
        Else
            ShowEditCompany(cmbCode.Text)
        End If
    End Sub

    Private Sub cmdPortfolio_Click(sender As Object, e As EventArgs) Handles cmdPortfolio.Click
        ' Unregistered users get no response. Holding Ctrl opens the basic holdings view instead
        ' of the transaction editor for the current code.
        If Not Registered Then Exit Sub
        If CtrlKeyHeld() Then
            ShowBasicHoldings()
            Exit Sub
        End If

        If CurrentWindow IsNot Nothing Then
            ShowEditTrans(CurrentWindow.CurrentCode)
        Else
            ShowEditTrans(cmbCode.Text)
        End If
    End Sub


    Private Sub cmdImportExport_Click(sender As Object, e As EventArgs) Handles cmdImportExport.Click
        ClickedImport()
        Exit Sub

    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        ' The click is forwarded to the active chart's own Next button so its navigation logic is
        ' reused. With no chart open, a new form is made for the typed code. NewChartForm can
        ' return Nothing, and then nothing is shown. Otherwise the new form is drawn and its Next
        ' action runs before it is displayed.
        If CurrentWindow IsNot Nothing Then
            CurrentWindow.cmdNext.PerformClick()
        Else
            Dim f As frmChart = NewChartForm(cmbCode.Text)
            If f IsNot Nothing Then
                f.DrawAllCharts(cmbCode.Text)
                f.cmdNext.PerformClick()
                f.Show()
            End If
        End If
    End Sub

    Private Sub cmdScanner_Click(sender As Object, e As EventArgs) Handles cmdScanner.Click
        ClickedScanner()
    End Sub

    Private Sub ClickedScanner()
        Try
            ' If the scanner form already exists it is reused, restored from minimized and brought
            ' forward. Any error is logged with the method name rather than shown to the user.
            If Scanner Is Nothing Then Scanner = New frmScanner
            Scanner.Show()
            Scanner.WindowState = FormWindowState.Normal
            Scanner.BringToFront()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub ClickedIntraday()
        Try
            ' IForm's settings are refreshed every time before it is shown, so changes made since
            ' it was last opened take effect.
            IForm.RefreshSettings()
            IForm.Show()
            IForm.WindowState = FormWindowState.Normal
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub cmdIntraday_Click(sender As Object, e As EventArgs) Handles cmdIntraday.Click
        ClickedIntraday()
    End Sub

    Private Sub cmdListView_Click(sender As Object, e As EventArgs) Handles cmdListView.Click
        If Not Registered Then Exit Sub
        ShowListView(1)
    End Sub

    Private Sub ClickedTradeTester()
        If Not Registered Then Exit Sub
        Try
            ' When DisableTester is set, a web page is opened instead of the tester, with the busy
            ' cursor shown while it launches. Unregistered users get nothing either way.
            If DisableTester Then
                cSubs.BusyMouse()
                cWWW.WebSiteVisit("http://www.vendor.example/OrderTester.html")
                cSubs.NormalMouse()
                Exit Sub
            End If
            ShowTradeTester()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub cmdTradeTester_Click(sender As Object, e As EventArgs) Handles cmdTradeTester.Click
        ClickedTradeTester()
    End Sub


    Private Sub cmdAutoPrev_Click(sender As Object, e As EventArgs) Handles cmdAutoPrev.Click
        AutoPrevious()
    End Sub

    Private Sub cmdAutoNext_Click(sender As Object, e As EventArgs) Handles cmdAutoNext.Click
        AutoNext()
    End Sub

    Private Sub ClickedExport()
        ' The first click creates the export form, and later clicks restore the existing one from
        ' minimized. Pending events are then forced through before the handler returns.
        If fExporter Is Nothing Then
            fExporter = New frmExport
        Else
            fExporter.WindowState = FormWindowState.Normal
        End If
        fExporter.Show()
        modGlobals.cDelay.DoEventsForced()

    End Sub

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        ClickedExport()
    End Sub

    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        ' The typed code is copied into the active chart's combo, and that chart's ClickedShow is
        ' used. This makes the active window switch code rather than a second window opening.
        If CurrentWindow IsNot Nothing Then
            CurrentWindow.cmbCode.Text = cmbCode.Text
            CurrentWindow.ClickedShow()
        Else
            Dim f As frmChart = NewChartForm(cmbCode.Text)
            If f IsNot Nothing Then
                f.DrawAllCharts(cmbCode.Text)
                f.Show()
            End If
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        ' Mirrors cmdNext_Click but uses the Previous button, including building a new chart when
        ' no window is active.
        If CurrentWindow IsNot Nothing Then
            CurrentWindow.cmdPrev.PerformClick()
        Else
            Dim f As frmChart = NewChartForm(cmbCode.Text)
            If f IsNot Nothing Then
                f.DrawAllCharts(cmbCode.Text)
                f.cmdPrev.PerformClick()
                f.Show()
            End If
        End If
    End Sub

    Private Sub RepeatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RepeatToolStripMenuItem.Click
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        UserExit()

    End Sub

    Private Sub cmbCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbCode.KeyPress
        Exit Sub
    End Sub

    Private Sub cmbCode_KeyUp(sender As Object, e As KeyEventArgs) Handles cmbCode.KeyUp
        ' Only Enter (key value 13) reacts, and it behaves exactly like clicking Show.
        If e.KeyValue <> 13 Then Return
        cmdShow.PerformClick()
    End Sub

    Private Sub cmbCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCode.SelectedIndexChanged
    End Sub

    Private Sub chkDrawing_CheckedChanged(sender As Object, e As EventArgs) Handles chkDrawing.CheckedChanged
        Exit Sub
    End Sub

    Private Sub OpenSettingsFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenSettingsFolderToolStripMenuItem.Click
        ' Opens the folder that holds the current log file, which serves as the settings folder
        ' here.
        cFile.RunFile(cFile.PathOnly(cLog.CurrentLogFilename))
    End Sub

    Private Sub ApplyYourRegistrationCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApplyYourRegistrationCodeToolStripMenuItem.Click
        ' Only files matching Details*.zip are offered, starting in Documents. Cancelling returns
        ' Nothing and aborts. The chosen file is copied under its own name into a Documents
        ' subfolder named after the assembly, which is created if missing, and a restart is then
        ' requested.
        Dim sIn As String = cFileSel.AskForFilename("Please select the registration file you received with your order", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "Details*.zip")
        Try
            If sIn Is Nothing Then Exit Sub

            Dim sToDir As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, My.Application.Info.AssemblyName)
            cFile.MkMissingDir(sToDir)

            If cFile.CopyFile(sIn, IO.Path.Combine(sToDir, cFile.FileOnly(sIn))) Then
                MsgBox("Registration file copied. Now restart FCharts.")
            Else
                MsgBox("There was a problem copying the registration file to " & sToDir)
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub EnterASerialNumberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnterASerialNumberToolStripMenuItem.Click
        ' wRegged records the state before the dialog opens. This way, saving the settings,
        ' logging and the restart message happen only on a change from unregistered to registered.
        ' The name and serial are copied from cSettings into cProgramSettings before CheckReg
        ' runs.
        Dim wRegged As Boolean = Registered
        Dim FormReg As New frmReg(RegShortCode, ProgName)
        If FormReg.ShowDialog() = DialogResult.OK Then
            cProgramSettings.sSet("RegName", cSettings.sGet("RegName", ""))
            cProgramSettings.sSet("RegSer", cSettings.sGet("RegSer", ""))
            CheckReg()
            If Registered Then
                If Not wRegged Then
                    cProgramSettings.SaveSettings(SETTINGS_FILE_WITH_PATH)
                    cLog.LogEvent("Registered to " & RegName)
                    MsgBox("You should now restart FCharts to begin using the PRO version")
                End If
            End If
        End If
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
    End Sub

    Private Sub AllowChartsOutsideMainProgramWindowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllowChartsOutsideMainProgramWindowToolStripMenuItem.Click
        ' The check mark is toggled by hand. UseMDI is stored as the inverse of the checked state,
        ' so ticking the item stores False. SetupWindowsParent applies the change straight away.
        AllowChartsOutsideMainProgramWindowToolStripMenuItem.Checked = Not AllowChartsOutsideMainProgramWindowToolStripMenuItem.Checked
        cProgramSettings.sSet("UseMDI", Not AllowChartsOutsideMainProgramWindowToolStripMenuItem.Checked)
        SetupWindowsParent()
    End Sub
End Class
