Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

''' <summary>
''' Data > Import Price Data: picks price files or a folder of them and runs clsImportPrices.
''' </summary>
Public Class frmImportPrices

    ''' <summary>
    ''' Raised in place of closing: the close button raises it, and a user close is cancelled and
    ''' raises it only while the buttons are enabled.
    ''' </summary>
    Public Event CloseForm()
    ''' <summary>
    ''' MadeChanges is True only when the import finished without being cancelled.
    ''' </summary>
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)

    ''' <summary>
    ''' Declared WithEvents so the Started, Progress and Finished handlers below receive its events;
    ''' it is set just around one bulk import call and cleared afterwards.
    ''' </summary>
    Private WithEvents NewImp As clsImportPrices

    Private Sub cmdImportFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportFiles.Click
        Dim fDlg As New OpenFileDialog
        Dim Files As New clsCollection(Of String)

        fDlg.Title = "Choose the price files to import"
        fDlg.InitialDirectory = ImportPath()
        fDlg.Filter = "Price files|*.TXT;*.ALL;*.CSV;*.FC;*.CSF|All files|*.*"
        fDlg.Multiselect = True
        ' A cancelled dialog leaves the stored import path unchanged and imports nothing.
        If fDlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        ' FileName is the first selected file, so its folder becomes the next starting folder.
        cSettings.sSet("IMPORTPATH", cFile.PathOnly(fDlg.FileName))
        For Each s As String In fDlg.FileNames
            Files.Add(s)
        Next
        NewImp = New clsImportPrices
        NewImp.BulkImportFiles(Files)
        NewImp = Nothing
    End Sub

    Private Sub cmdImportFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportFolder.Click
        Dim s As String

        s = cFileSel.GetPath(ImportPath(), "Please locate the folder holding the price files", True)
        ' An empty path ends the click without saving the folder or importing.
        If s = "" Then Exit Sub

        cSettings.sSet("IMPORTPATH", s)
        NewImp = New clsImportPrices
        NewImp.BulkImportFromPath(s, False)
        NewImp = Nothing
    End Sub

    ''' <summary>
    ''' The last folder imported from, or the data folder when that no longer exists.
    ''' </summary>
    Private Function ImportPath() As String
        ImportPath = cSettings.sGet("IMPORTPATH", FCVar.DATAPATH)
        ' Falls back to the data folder when the stored folder is missing.
        If Not cFile.FolderExists(ImportPath) Then ImportPath = FCVar.DATAPATH
    End Function

    Private Sub NewImp_Started() Handles NewImp.Started
        cSubs.BusyMouse()
        ' Disabling the close button also stops FormClosing from raising CloseForm while an import
        ' runs.
        SetButtons(False)
        tssProgress.Visible = True
        tssStatus.Text = "Starting Import"
    End Sub

    Private Sub NewImp_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles NewImp.Progress
        ' A count outside the bar's range leaves the bar where it was.
        Try
            tssProgress.Minimum = 0
            ' Maximum is set before Value so the count is checked against the new range.
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount
        Catch ex As Exception
        End Try
        tssStatus.Text = StatusString
        ' Lets the status bar repaint between progress updates.
        cDelay.RegularDoEvents()
    End Sub

    Private Sub NewImp_Finished(ByVal Cancelled As Boolean) Handles NewImp.Finished
        tssProgress.Visible = False
        If Cancelled Then
            tssStatus.Text = "Import Cancelled"
        Else
            tssStatus.Text = "Import Finished"
        End If
        SetButtons(True)
        cSubs.NormalMouse()
        ' A cancelled import raises False; a finished one raises True.
        RaiseEvent ForceRefresh(Not Cancelled)
    End Sub

    Private Sub SetButtons(ByVal Enabled As Boolean)
        cmdImportFiles.Enabled = Enabled
        cmdImportFolder.Enabled = Enabled
        cmdClose.Enabled = Enabled
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        RaiseEvent CloseForm()
    End Sub

    ''' <summary>
    ''' A user close is cancelled: the owner hides the form on CloseForm and shows it again later.
    ''' </summary>
    Private Sub frmImportPrices_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            ' While an import runs the close button is disabled, so the close is cancelled and
            ' nothing is raised.
            If cmdClose.Enabled Then RaiseEvent CloseForm()
        End If
    End Sub

End Class
