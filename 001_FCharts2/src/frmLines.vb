''' <summary>
''' Lists every line stored for every company in FCVar.cCo, one row per line, and can delete them
''' all. The list is built on load and rebuilt after a confirmed delete-all.
''' </summary>
Public Class frmLines

    Private Sub frmLines_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
    Private Sub FillList()
        ' Clearing first means a refill replaces the rows instead of adding duplicates.
        ListView1.Items.Clear()
        Dim cL As clsLine
        For Each cCompany As clsCompany In FCVar.cCo
            ' Lines are read by a one-based index from 1 to LineCount.
            For k As Integer = 1 To cCompany.LineCount
                cL = cCompany.Line(k)
                Dim Item As ListViewItem
                ' The item key joins Ticker and index with a colon, so each row has its own key.
                Item = ListView1.Items.Add(cCompany.Ticker & ":" & k, cCompany.Ticker, "")
                ' Each row holds both endpoints, with the Y values rounded by MyRound and the X
                ' values shown as stored.
                Item.SubItems.Add(MyRound(cL.cY(0)))
                Item.SubItems.Add(cL.cX(0))
                Item.SubItems.Add(MyRound(cL.cY(1)))
                Item.SubItems.Add(cL.cX(1))
                Item.SubItems.Add(LineName(cL.Mode))
            Next
        Next
    End Sub

    Private Sub DeleteAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAlToolStripMenuItem.Click
        If MsgBox("Are you sure you want to delete all lines from all companies?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            For Each cCompany As clsCompany In FCVar.cCo
                cCompany.DeleteAllLines()
            Next
            ' The rebuilt list drops the deleted rows.
            FillList()
        End If
    End Sub
End Class
