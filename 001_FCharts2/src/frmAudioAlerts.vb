' Edits the alert sound for four slots, each offering a choice of no alarm, the system bell or a
' custom WAV file. Loading the form reads each slot's choice and file path from settings keys
' "Sound1Opt"/"Sound1Wav" through "Sound4Opt"/"Sound4Wav" into zero-based control arrays. OK
' writes the controls back to those keys and Cancel only hides the form. Every radio handler
' routes to SetupFrame, which shows the file controls only for a slot set to custom sound. Errors
' are logged and end the current procedure.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmAudioAlerts

    ''' <summary>
    ''' Hiding keeps this form instance, so unsaved edits stay in the controls when it is shown
    ''' again.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        SaveLocalSettings()

        Me.Hide()
        cDelay.DoEvents()
    End Sub

  Private Sub cmdSelectWav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectWav.Click
    ' Index picks which of the four slots' text box receives the chosen file.
    Dim Index As Integer = cmdSelectWav.GetIndex(eventSender)
    On Error GoTo PROC_ERR

    Dim sFileName As String

    ' The dialog opens in the folder of the slot's current path; an empty result, as when the
    ' dialog is cancelled, leaves the existing path unchanged.
    sFileName = cFileSel.AskForFilename("Choose a WAV file", cFile.PathOnly(txtWavFile(Index).Text), "*.wav")
    If sFileName <> vbNullString Then
      txtWavFile(Index).Text = sFileName
    End If

PROC_EXIT:
    Exit Sub
PROC_ERR:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    Resume PROC_EXIT
  End Sub

    Private Sub frmAudioAlerts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LoadLocalSettings()

    End Sub

    Private Sub optCustomSound_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCustomSound.CheckedChanged
        ' Checked is read late-bound on an Object, which Option Strict Off allows; events for the
        ' option being unchecked are skipped, so each change is handled once.
        If eventSender.Checked Then
            Dim Index As Integer = optCustomSound.GetIndex(eventSender)

            SetupFrame(Index)

        End If
    End Sub

    Private Sub SetupFrame(ByVal Index As Integer)
        On Error GoTo PROC_ERR

        Dim bSetupOK As Boolean

        If optCustomSound.Item(Index).Checked Then
            bSetupOK = True
        Else
            bSetupOK = False
        End If

        ' The label, text box and browse button for a slot are shown together only when custom
        ' sound is selected.
        lblWav(Index).Visible = bSetupOK
        txtWavFile(Index).Visible = bSetupOK
        cmdSelectWav(Index).Visible = bSetupOK

        cDelay.DoEvents()

PROC_EXIT:
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume PROC_EXIT
    End Sub

    Private Sub LoadLocalSettings()
        On Error GoTo PROC_ERR

        Dim lSoundOption As Double, sSoundWav As String
        Dim i As Integer

        ' Setting keys count 1 to 4 while controls count 0 to 3; for example, slot key "Sound2Opt"
        ' maps to control index 1.
        For i = 1 To 4
            lSoundOption = cSettings.sGet("Sound" & i & "Opt", 0)
            ' A stored value outside 0 to 2 selects no option, leaving the radio buttons as they
            ' were.
            Select Case lSoundOption
                Case 0
                    optNoAlarm(i - 1).Checked = True
                Case 1
                    optSystemBell(i - 1).Checked = True
                Case 2
                    optCustomSound(i - 1).Checked = True
            End Select

            ' With no stored path, the default is default.wav in the application folder.
            sSoundWav = cSettings.sGet("Sound" & i & "Wav", System.IO.Path.Combine(My.Application.Info.DirectoryPath, "default.wav"))
            txtWavFile(i - 1).Text = sSoundWav

            ' Runs after both values are set so visibility matches the loaded option.
            SetupFrame(i - 1)
        Next i

PROC_EXIT:
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume PROC_EXIT
    End Sub

    Private Sub SaveLocalSettings()
        On Error GoTo PROC_ERR

        Dim sSoundWav As String
        Dim lSoundOpt As Integer
        Dim i As Integer

        For i = 1 To 4

            sSoundWav = txtWavFile(i - 1).Text

            ' Any slot with neither no alarm nor system bell checked is saved as 2, the custom
            ' sound.
            If optNoAlarm(i - 1).Checked Then
                lSoundOpt = 0
            ElseIf optSystemBell(i - 1).Checked Then
                lSoundOpt = 1
            Else
                lSoundOpt = 2
            End If

            cSettings.sSet("Sound" & i & "Opt", lSoundOpt)
            ' The path is saved even when the custom sound isn't selected, so it returns if custom
            ' is chosen again.
            cSettings.sSet("Sound" & i & "Wav", sSoundWav)

        Next i

PROC_EXIT:
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume PROC_EXIT
    End Sub

    Private Sub optNoAlarm_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNoAlarm.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Integer = optNoAlarm.GetIndex(eventSender)
            SetupFrame(Index)
        End If
    End Sub

    Private Sub optSystemBell_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSystemBell.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Integer = optSystemBell.GetIndex(eventSender)
            SetupFrame(Index)
        End If
    End Sub

End Class
