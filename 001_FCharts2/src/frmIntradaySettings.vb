Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports LibLorbetoWin.Globals.modGlobals
Public Class frmIntradaySettings
    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub
    Private Sub cmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOk.Click
        ' Val reads only the leading number, so empty or non-numeric text gives 0 and passes, and
        ' "5x" is read as 5.
        If Val(txtHourOffset.Text) < -24 Or Val(txtHourOffset.Text) > 24 Then
            MsgBox("You can only enter -24 to 24 in the Time Offset 'Hours' box")
            Exit Sub
        End If
        If Val(txtMinOffset.Text) < 0 Or Val(txtMinOffset.Text) > 59 Then
            MsgBox("You can only enter 00 to 59 in the Time Offset 'Minutes' box")
            Exit Sub
        End If
        ' Settings are stored only after both offset checks pass.
        SaveSettings()
        Me.DialogResult = DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Closing from the title bar is turned into a hide, so this instance and the values loaded
    ''' once in New stay usable. It reports Cancel; after OK the close goes ahead and keeps OK.
    ''' </summary>
    Private Sub frmIntradaySettings_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.DialogResult = DialogResult.OK Then Exit Sub
        eventArgs.Cancel = True
        Me.DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub
    Private Sub SaveSettings()

        cSettings.sSet("IntradayHourOffset", Val(Me.txtHourOffset.Text))
        cSettings.sSet("IntradayMinuteOffset", Val(Me.txtMinOffset.Text))
        cSettings.sSet("IntradayPadding", Me.chkPad1MinCharts.Checked)
        cSettings.sSet("IntradaySubtractVolume", Me.chkVolume.Checked)
        cSettings.sSet("IntradayAutoFeed", Me.chkAuto.Checked)
        cSettings.sSet("IntradayDebug", Me.chkDebug.Checked)
        cSettings.SaveSettings(FCVar.DB_SETTINGS_FILEWITHPATH)
    End Sub

    Private Sub ReadSettings()

        Me.chkPad1MinCharts.Checked = cSettings.sGet("IntradayPadding", True)
        Me.chkVolume.Checked = cSettings.sGet("IntradaySubtractVolume", True)
        ' The "00" format pads to two digits, so 5 shows as "05".
        Me.txtHourOffset.Text = VB.Format(cSettings.sGet("IntradayHourOffset", 0), "00")
        Me.txtMinOffset.Text = VB.Format(cSettings.sGet("IntradayMinuteOffset", 0), "00")

        chkAuto.Checked = cSettings.sGet("IntradayAutoFeed", False)
        chkDebug.Checked = cSettings.sGet("IntradayDebug", False)
    End Sub

    Public Sub New()
        MyBase.New()


        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This must follow InitializeComponent, which creates the controls filled here.
        ReadSettings()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
