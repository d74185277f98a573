''' <summary>
''' Checks the web site for a newer version of the program. The version file at VersionURL
''' holds the latest version number on its first line; the new version's installer
''' (UpdaterFilename) sits in the same web folder. Unless told to stay quiet, the form shows the
''' result and offers the details page and the download. The updater's own settings (whether
''' to check by itself, and when it last checked) are kept in a file beside SettingsFile.
''' </summary>
Public Class frmUpdater

    Public Event NewVersionAvailable(VersionString As String)
    Public Event Status(Message As String)
    Public Event InstallFile(SaveToFolder As String, UpdateFilename As String)
    Public Event Finished()

    ' Days between the checks the program makes by itself.
    Private Const CHECK_DAYS As Integer = 7

    Public NoAutoCheck As Boolean

    Private UpdaterSettings As New LibLorbeto.clsSettings
    Private UpdaterSettingsFile As String
    Private Internet As New LibLorbeto.clsInternet
    Private DetailsURL, UpdaterURL, UpdaterFilename, DataPath As String

    Public Sub New(SettingsFile As String, NoAutoCheck As Boolean)
        InitializeComponent()
        UpdaterSettingsFile = IO.Path.ChangeExtension(SettingsFile, ".updater.ini")
        If IO.File.Exists(UpdaterSettingsFile) Then UpdaterSettings.LoadSettings(UpdaterSettingsFile)
        Me.NoAutoCheck = NoAutoCheck Or UpdaterSettings.sGet("NoAutoCheck", False)
    End Sub

    ''' <summary>
    ''' True when the last check is more than a week old.
    ''' </summary>
    Public Function DoCheckNow() As Boolean
        Return Now.Subtract(UpdaterSettings.sGet("LastCheck", Date.MinValue)).TotalDays >= CHECK_DAYS
    End Function

    ''' <summary>
    ''' Reads the version file and compares it with CurrentVersion. With SuppressForm only the
    ''' events tell the result; otherwise the form shows it as well.
    ''' </summary>
    Public Sub CheckForUpdate(SuppressForm As Boolean, VersionURL As String, DetailsURL As String, UpdaterFilename As String, DataPath As String, CurrentVersion As String, ProductName As String)
        Me.DetailsURL = DetailsURL
        Me.UpdaterFilename = UpdaterFilename
        Me.DataPath = DataPath
        cmdDownload.Visible = False

        Dim Message As String
        Dim Latest As String = ReadVersion(Internet.DownloadToString(VersionURL))

        Dim LatestV, CurrentV As Version
        If Latest = "" Then
            Message = "Could not reach the update server to check for a new version."
        ElseIf Not Version.TryParse(Latest, LatestV) Or Not Version.TryParse(CurrentVersion, CurrentV) Then
            Message = "The update server gave an unreadable version (" & Latest & ")."
        Else
            UpdaterSettings.sSet("LastCheck", Now)
            SaveSettings()
            If LatestV > CurrentV Then
                UpdaterURL = New Uri(New Uri(VersionURL), UpdaterFilename).ToString
                cmdDownload.Visible = True
                RaiseEvent NewVersionAvailable(ProductName & " " & Latest)
                Message = ProductName & " " & Latest & " is available. You have version " & CurrentVersion & "."
            Else
                Message = "You have the latest version of " & ProductName & " (" & CurrentVersion & ")."
            End If
        End If
        RaiseEvent Status(Message)

        If Not SuppressForm Then
            lblMessage.Text = Message
            chkAutoCheck.Checked = Not NoAutoCheck
            ShowDialog()
        End If
        RaiseEvent Finished()
    End Sub

    ' The first non-blank line of the version file.
    Private Function ReadVersion(VersionFile As String) As String
        For Each Line As String In VersionFile.Split(New Char() {ControlChars.Lf, ControlChars.Cr}, StringSplitOptions.RemoveEmptyEntries)
            If Line.Trim <> "" Then Return Line.Trim
        Next
        Return ""
    End Function

    Private Sub SaveSettings()
        Try
            UpdaterSettings.SaveSettings(UpdaterSettingsFile)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub chkAutoCheck_Click(sender As Object, e As EventArgs) Handles chkAutoCheck.Click
        NoAutoCheck = Not chkAutoCheck.Checked
        UpdaterSettings.sSet("NoAutoCheck", NoAutoCheck)
        SaveSettings()
    End Sub

    Private Sub cmdDetails_Click(sender As Object, e As EventArgs) Handles cmdDetails.Click
        cWWW.WebSiteVisit(DetailsURL)
    End Sub

    ''' <summary>
    ''' Downloads the installer into DataPath and hands it to the program to run.
    ''' </summary>
    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        cSubs.BusyMouse()
        Dim Saved As Boolean = Internet.DownloadFile(UpdaterURL, IO.Path.Combine(DataPath, UpdaterFilename))
        cSubs.NormalMouse()
        If Saved Then
            RaiseEvent InstallFile(DataPath, UpdaterFilename)
            RaiseEvent Status("The new version will be installed when the program closes.")
            lblMessage.Text = "Downloaded. The new version will be installed when the program closes."
            cmdDownload.Visible = False
        Else
            RaiseEvent Status("The download of the new version failed.")
            lblMessage.Text = "The download failed. Please try again later."
        End If
    End Sub

End Class
