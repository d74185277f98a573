' Drives the scan window: DoScan shows the form, runs PerformScan and hides it again, while the
' handlers keep the settings consistent and let the user cancel a running scan. The shared Working
' flag gates the buttons: while it is set, Help and List View do nothing and Exit cancels instead
' of closing. Cancelling sets CancelScan, marks the results tree as incomplete and returns to the
' settings tab. In each guarded handler, an error is logged with the method name and execution
' resumes at the next statement.
Imports LibLorbetoWin.Globals

Partial Public Class frmScanner
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents cmdDefaults As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents cmdClearAllWatch As System.Windows.Forms.Button
    Public WithEvents cmdSelectAllWatch As System.Windows.Forms.Button
    Public WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
#End Region

    Private WithEvents BGW As New System.ComponentModel.BackgroundWorker

    Dim LongestPeriod As Integer = 120

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub DoScan()
        On Error GoTo err_

        Me.Show()
        cDelay.DoEvents()

        ' Because the handler resumes next, a failure inside PerformScan is logged and the form is
        ' still hidden afterwards.
        PerformScan(True)

        Me.Hide()
        cDelay.DoEvents()

        Exit Sub
err_:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub chkDateCutoff_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDateCutoff.CheckStateChanged
        ' The date cutoff and traded-in-past-X options are kept mutually exclusive: checking
        ' either one unchecks the other, while unchecking one leaves the other as it is.
        If chkDateCutoff.Checked Then
            chkTradedInPastX.Checked = False
        End If
    End Sub

    Private Sub chkLastDayOnly_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkLastDayOnly.CheckStateChanged
        SetupScan2Display()
    End Sub

    Private Sub chkTradedInPastX_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTradedInPastX.CheckStateChanged
        On Error GoTo err_

        If chkTradedInPastX.Checked Then
            chkDateCutoff.Checked = False
        End If

        Exit Sub
err_:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    Private Sub cmbFreq_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFreq.SelectedIndexChanged
        On Error GoTo err_

        ' Entry 0 is a switch rather than a frequency: choosing it flips Intraday and refills both
        ' the frequency and span lists for the other mode, so daily choices are replaced by
        ' intraday ones and back again.
        If cmbFreq.SelectedIndex = 0 Then
            Intraday = Not Intraday
            Call FillFrequency(cmbFreq, Intraday)
            Call FillSpanCombo(cmbSpan, Intraday)
        End If

        Exit Sub
err_:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        On Error GoTo err_

        If Working Then
            'stop the scan
            CancelScan = True
            cDelay.DoEvents()
            Me.Text = "Scan Cancelled"
            lblStatus.Text = "Scan Cancelled"
            ' Find returns an array; if no heading node exists, indexing it fails, the error is
            ' logged and the remaining steps still run.
            TreeView1.Nodes.Find("HEADING_main", True)(0).Text = "Scan Results (Incomplete)"
            TabControl1.SelectedTab = TabPageScanSettings
            cDelay.DoEvents()
            ' Clearing Working last means the next Exit click closes the form through ExitForm
            ' instead of cancelling again.
            Working = False
        Else
            Call ExitForm()
        End If

        Exit Sub
err_:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        On Error GoTo err_

        ' Help is ignored while a scan is running.
        If Working Then Exit Sub

        cHelp.ShowHelp("html")

        Exit Sub
err_:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdListView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdListView.Click
        ' As with Help, the list view request is ignored during a scan; otherwise raising
        ' ShowListView leaves the work to whoever handles the event.
        If Working Then Exit Sub

        RaiseEvent ShowListView()
    End Sub

    Private Sub cmdPeriodsHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        MsgBox("Set this number to around half your longest moving average.  E.g. 125 for an EMA of 250 periods.")
    End Sub
End Class
