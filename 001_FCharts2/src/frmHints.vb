' Shows tips one at a time from hints.txt beside the executable, cycling through them in order and
' remembering the position between sessions. LoadHints reads the whole file into an array, turns
' each [lb] marker into a line break and restores the last position from settings, and each Next
' click advances that position and saves it. The form also restores and saves its window placement
' and the show-hints checkbox, can show the whole file at once, and opens help pages in the
' browser.
Imports System.Reflection
Imports LibLorbeto.SJFile
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Friend Class frmHints
    '------------------------------------------------------------------------------------------------------------
    '   Purpose: Show hints.
    '   Error Handling: Yes
    '------------------------------------------------------------------------------------------------------------
    Dim NumberHints As Integer
    Dim Hints() As String
    ''' <summary>
    ''' One-based number of the hint shown last, 0 before any; ShowHint increments it before use, so
    ''' Hints is indexed with LastHint - 1.
    ''' </summary>
    Dim LastHint As Integer
    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ' Hiding keeps the loaded hints and position in memory, and FormClosing, which saves the
        ' settings, does not run here.
        Me.Hide()
    End Sub
    Private Sub cmdNextHint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNextHint.Click
        ShowHint()
    End Sub
    Private Sub frmHints_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cProgramSettingsW.StoreWindowSettings("Hints", Me)
        cProgramSettings.sSet("ShowHints", chkShowHints.Checked)
    End Sub
    Private Sub frmHints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            chkShowHints.Checked = cProgramSettings.sGet("ShowHints", True)
            ' LoadHints must run before ShowHint, which reads the NumberHints, Hints and LastHint
            ' values it sets.
            LoadHints()
            cProgramSettingsW.ReadWindowSettings("Hints", Me, True)
            ShowHint()

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub LoadHints()
        'Purpose: load hints
        'Error Handling: Yes
        Try
            Dim HintFilePath As String
            Dim i As Integer

            HintFilePath = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "hints.txt")
            If Not cFile.FileExists(HintFilePath) Then
                NumberHints = 0
                Hints = Nothing
                ' Resetting the stored position means the sequence starts again at the first hint
                ' once the file reappears.
                cSettings.sSet("LastHint", 0)
                LastHint = 0
                Exit Sub
            End If

            ' Each line of the file is one hint, and the [lb] marker lets a single line hold
            ' several displayed lines.
            Hints = cFile.TextFileIntoArray(HintFilePath, False)
            NumberHints = Hints.Length
            For i = 0 To NumberHints - 1
                Hints(i) = Replace(Hints(i), "[lb]", vbNewLine)
            Next
            LastHint = CInt(cSettings.sGet("LastHint", 0))
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub ShowHint()
        'Purpose: Show next hint in sequence.
        'Error Handling: Yes
        Try
            If NumberHints = 0 Then
                txtHint.Text = "Hints.txt not found"
                Exit Sub
            End If

            LastHint += 1
            ' Wraps past the end: with 3 hints and LastHint 3, it becomes 4, then 1, showing
            ' Hints(0); a stored value beyond a shortened file also wraps to 1.
            If LastHint > NumberHints Then LastHint = 1
            txtHint.Text = Hints(LastHint - 1)
            ' Saved on every step so the next session continues after this hint.
            cSettings.sSet("LastHint", LastHint)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub DataImportingGuideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataImportingGuideToolStripMenuItem.Click
        Try
            'Purpose: Visit data importing guide.
            'Error Handling: Yes
            cWWW.WebSiteVisit("http://www.charts-home.example/files/begin.php")
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub FChartsLinksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FChartsLinksToolStripMenuItem.Click
        Try
            'Purpose: Visit links page.
            'Error Handling: Yes
            cWWW.WebSiteVisit("http://www.charts-home.example/files/links.php")
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub FChartsForumToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FChartsForumToolStripMenuItem.Click
        Try
            'Purpose: Visit forum.
            'Error Handling: Yes
            cWWW.WebSiteVisit("http://www.charts-home.example/forum/")
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub ViewEntireHintsFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewEntireHintsFileToolStripMenuItem.Click
        Try
            'Purpose: view detail file
            'Error Handling: Yes
            Dim HintsPath As String
            Dim HintsFileText As String = ""
            HintsPath = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "hints.txt")
            If cFile.FileExists(HintsPath) Then
                cFile.LoadTextFile(HintsPath, HintsFileText, False)
                ' Shows the whole file without touching LastHint, so the next Next click resumes
                ' the sequence where it left off.
                txtHint.Text = Replace(HintsFileText, "[lb]", vbNewLine)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Sub
End Class
