' Remembers, by key, which row of a list has focus and which row is at the top of the view, and
' later restores both after the list has been refilled. The constructor has to run before the
' refresh and Restore after it, on the same kind of list. If a remembered key is gone, Restore
' selects and focuses the first row and clears that key. Exceptions during capture or restore are
' swallowed.
Imports LibLorbetoControls.CustomControls

Public Class clsListPos
    ''' <summary>
    ''' Empty string means no row is remembered.
    ''' </summary>
    Private SelectedItemKey As String
    Private TopItemKey As String
    Public Sub New(ListView1 As ListView)
        RememberSelectedItem(ListView1) 'remember selected item so that after the listview is refreshed we can highlight again
    End Sub
    Public Sub New(List As SJList)
        RememberSelectedItem(List)
    End Sub
    Private Sub RememberSelectedItem(List As SJList)
        SelectedItemKey = ""
        TopItemKey = ""
        Try
            If (List.Items.Count() > 0) Then
                If (List.FocusedItem() IsNot Nothing) Then
                    SelectedItemKey = List.FocusedItem.Name
                    TopItemKey = List.TopItem.Name
                Else
                    ' With nothing focused, the first row's key is kept for both values, so
                    ' Restore puts that row back on top.
                    SelectedItemKey = List.Row(0).Key
                    TopItemKey = SelectedItemKey
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RememberSelectedItem(ListView1 As ListView)
        Try
            ' If nothing is focused, the keys stay unset and Restore falls back to the first item.
            If ((ListView1.Items.Count() > 0) AndAlso (ListView1.FocusedItem IsNot Nothing)) Then
                SelectedItemKey = ListView1.FocusedItem.Name
                TopItemKey = ListView1.TopItem.Name
            End If
        Catch ex As Exception
            SelectedItemKey = ""
            TopItemKey = ""
        End Try
    End Sub
    Public Sub Restore(ListView1 As ListView)
        If (ListView1.Items.Count() = 0) Then
            Exit Sub
        End If
        Try
            ListView1.SuspendLayout()
            If (ListView1.Items.ContainsKey(SelectedItemKey)) Then
                ListView1.Items(SelectedItemKey).Selected = True
                ListView1.Items(SelectedItemKey).Focused = True
            Else
                SelectedItemKey = ""
                If (ListView1.Items.Count() > 0) Then
                    ListView1.Items(0).Selected = True
                    ListView1.Items(0).Focused = True
                End If
            End If
            If (ListView1.Items.ContainsKey(TopItemKey)) Then
                ' Scrolling to the last row first means that scrolling back up to the top key
                ' leaves it as the first visible row. For example, with 100 rows and a top key at
                ' row 40, rows 40 onward are shown.
                ListView1.Items(ListView1.Items.Count() - 1).EnsureVisible()
                ListView1.Items(TopItemKey).EnsureVisible()
            Else
                TopItemKey = ""
                ListView1.Items(ListView1.Items.Count() - 1).EnsureVisible()
                If Not (ListView1.FocusedItem Is Nothing) Then
                    ListView1.FocusedItem.EnsureVisible()
                End If
            End If
        Catch ex As Exception
        Finally
            ' SuspendLayout and ResumeLayout stay paired even when a step throws.
            ListView1.ResumeLayout()
        End Try
    End Sub

    Public Sub Restore(ListView1 As SJList)
        If (ListView1.Items.Count() = 0) Then
            Exit Sub
        End If
        Try
            ListView1.SuspendLayout()
            If (ListView1.Items.Contains(SelectedItemKey)) Then
                ListView1.Items(SelectedItemKey).Selected = True
                ListView1.FocusRow(SelectedItemKey, True)
            Else
                SelectedItemKey = ""
                If (ListView1.Items.Count() > 0) Then
                    ListView1.Items.Item(0).Selected = True
                    ListView1.FocusRow(0, True)
                End If
            End If
            If (ListView1.Items.Contains(TopItemKey)) Then
                ' MakeTop sets the top row by index, so no scroll to the last row is needed.
                ListView1.MakeTop(ListView1.Items(TopItemKey).Index)
            Else
                TopItemKey = ""
                If Not (ListView1.FocusedItem Is Nothing) Then
                    ListView1.EnsureVisible(ListView1.FocusedRow.Index)
                End If
            End If
        Catch ex As Exception
        Finally
            ListView1.ResumeLayout()
        End Try
    End Sub
End Class
