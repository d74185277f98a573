''' <summary>
''' Manages the watchlists held in cWLs, letting the user add, rename and delete them from buttons
''' or the list's context menu. Every change goes through SaveChanges, which writes the watchlists
''' out immediately and sets MadeChanges. When the form closes, MadeChanges picks DialogResult OK or
''' Cancel, so callers learn whether anything was saved. Window placement is restored on load and
''' stored on close under the "Watchlists" key.
''' </summary>
Public Class frmEditWatchlists

    ''' <summary>
    ''' Set only by SaveChanges and read only at closing to choose the DialogResult.
    ''' </summary>
    Private MadeChanges As Boolean = False

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        MsgBox("Right-click the list for the menu." & vbCrLf & _
               "'New' adds a watchlist" & vbCrLf & _
               "'Edit Selected' allows you to alter the highlighted item." & vbCrLf & _
               "'Delete Selected' will remove ALL selected watchlists." & vbCrLf & _
               "If you click Cancel after editing/adding watchlists, all changes will be lost." _
               )
    End Sub

    Private Sub frmWatchTitles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cProgramSettingsW.StoreWindowSettings("Watchlists", Me)

        ' This runs on every close, so any saved edit yields OK no matter which button closed the
        ' form.
        If MadeChanges = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Private Sub frmWatchTitles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Any exception while restoring settings or loading is reported to the user; the list may
        ' be left empty.
        Try
            cProgramSettingsW.ReadWindowSettings("Watchlists", Me, True)

            LoadTitles()

        Catch ex As Exception
            MsgBox("Error loading watchlists: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub LoadTitles()
        cWLs.LoadWatchlists()
        Me.FillList()
    End Sub

    Private Sub FillList()
        Me.ListWatch.SuspendLayout()
        Me.ListWatch.Items.Clear()
        ' The list shows each item's Title, but Items holds the clsWatchListItem objects
        ' themselves, which EditWL and DeleteWL cast back.
        Me.ListWatch.DisplayMember = "Title"
        For Each w As clsWatchListItem In cWLs
            Me.ListWatch.Items.Add(w)
        Next
        Me.ListWatch.ResumeLayout()
    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        NewWL()
    End Sub

    Private Sub EditSelectedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditSelectedToolStripMenuItem.Click
        EditWL()
    End Sub

    Private Sub ListWatch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListWatch.SelectedIndexChanged

    End Sub

    Private Sub DeleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleToolStripMenuItem.Click
        DeleteWL()
    End Sub

    Private Sub NewWL()
        ' Unregistered users are capped at 5 watchlists, checked before anything is added.
        If Registered = False Then
            If cWLs.Count >= 5 Then
                MsgBox("You can only have " & 5 & " in the FREE version of FCharts")
                Exit Sub
            End If
        End If
        Dim n As Integer
        Dim i As Integer = 1
        ' Tries "New Watchlist 1", then "New Watchlist 2", and so on while AddWL returns -1. If
        ' the first two attempts return -1, the third title is the one kept.
        Do
            n = cWLs.AddWL("New Watchlist " & i)
            i += 1
        Loop While n = -1

        Me.SaveChanges()
        FillList()
    End Sub

    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        NewWL()
    End Sub

    Private Sub EditWL()
        If Not ListWatch.SelectedItem Is Nothing Then
            Dim item As clsWatchListItem = CType(ListWatch.SelectedItem, clsWatchListItem)
            Dim s As String = GetInput("Enter the new watchlist title", item.Title, -1, True)
            ' Unchanged or empty input does nothing. A title already used by another watchlist is
            ' rejected below.
            If s = item.Title Or s = "" Then Exit Sub
            If cWLs.WLByTitle(s) Is Nothing Then
                item.Title = s
                SaveChanges()
                FillList()
            Else
                MsgBox("You already have a watchlist called " & s)
            End If
        End If
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        EditWL()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        DeleteWL()
    End Sub

    Private Sub DeleteWL()
        If ListWatch.SelectedItems.Count > 0 Then
            If MsgBox("Delete selected watchlist(s)?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' Each selected watchlist's ID is removed from every company before the watchlist
                ' is deleted, so no company is left pointing at a missing ID.
                For Each w As clsWatchListItem In ListWatch.SelectedItems
                    ' Remove all companies in watchlist
                    For Each c As clsCompany In cCo
                        c.RemoveFromWatchByID(w.ID)
                    Next
                    cWLs.DeleteWLByID(w.ID)
                Next
                SaveChanges()
                FillList()
                ' Company watch memberships changed above but are not saved here, so the
                ' collection is flagged instead.
                cCo.Dirty = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every add, rename or delete is persisted at once rather than on closing.
    ''' </summary>
    Private Sub SaveChanges()
        cWLs.SaveWatchlists()
        MadeChanges = True
    End Sub

End Class
