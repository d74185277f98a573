' Lets the user choose which chart overlays are active, using two list views: ListView1 holds the
' overlays available to add and ListView2 holds the chosen ones, each item carrying its overlay
' number as text in its second subitem. The buttons, double-clicks and the Delete key move items
' between the lists through MoveItem. ApplySelection then clears every overlay in cOverlays,
' activates those listed in ListView2 and raises RedrawChart. When auto-update is ticked,
' ApplySelection runs after each move. On load, settings are restored and ShowActive moves the
' currently active overlays into ListView2.
Imports LibLorbetoWin.Globals

Public Class frmSelectOverlays
    Inherits System.Windows.Forms.Form
	'to redraw the chart after the form has finished
	' (maybe a non-optimal way, but better than just writing to an interface stream
	'  variable, as this may create loops)
	Public Event RedrawChart()
	Public Event Finished()
	''' <summary>
	''' Must be assigned before the form loads, because ShowActive and ApplySelection call it
	''' without a check.
	''' </summary>
	Public cOverlays As clsOverlays
	
    Private Sub chkAutoUpdate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutoUpdate.CheckStateChanged
        ' With auto-update each change is already applied, so Exit is disabled and the user must
        ' leave through OK.
        If chkAutoUpdate.Checked Then
            'no need to close dialog
            cmdExit.Enabled = False
        Else
            cmdExit.Enabled = True
        End If
    End Sub
	
    Private Sub chkMultipleOverlays_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMultipleOverlays.CheckStateChanged
        'deal with removal of multiple overlays if disallowed again:
        If chkMultipleOverlays.Checked = False Then
            ' Keeps only index 0, matching single mode in ApplySelection, which activates only the
            ' first item of ListView2.
            ClearList2ExceptFirst()
            AutoUpdateIfTicked()
        End If
    End Sub
		
    Private Sub cmdAddSelected_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddSelected.Click
        MoveSelected(ListView1, ListView2)
        AutoUpdateIfTicked()
	End Sub
	
    Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
        ApplySelection()
	End Sub
	
    Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click
        ClearList2()
        AutoUpdateIfTicked()
	End Sub
	
    Private Sub ClearList2()
        'moves all items back from list2 to list1
        Dim i As Integer
        ' Runs backwards because MoveItem removes the item, which would shift the indexes of any
        ' items still to be visited.
        For i = ListView2.Items.Count - 1 To 0 Step -1
            MoveItem(ListView2, ListView1, i)
        Next i
	End Sub
	
    Private Sub ClearList2ExceptFirst()
        'moves all items except the first back from list2 to list1
        Dim i As Integer
        ' Stops at 1 so the first item stays; with 3 items, indexes 2 and then 1 are moved back.
        For i = ListView2.Items.Count - 1 To 1 Step -1
            MoveItem(ListView2, ListView1, i)
        Next i
	End Sub
	
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' Hides rather than closes, so the instance and its lists stay available; the selection is
        ' not applied here.
        Me.Hide()
        cDelay.DoEvents()
    End Sub
		
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        cSettings.sSet("OverlaysAutoUpdate", chkAutoUpdate.CheckState)
        cSettings.sSet("OverlayFormHeight", Me.Height)
        ApplySelection()
        Me.Hide()
        cDelay.DoEvents()
    End Sub
		
	Private Sub MoveItem(ByRef SourceList As System.Windows.Forms.ListView, ByRef Destlist As System.Windows.Forms.ListView, ByRef Index As Integer)
		'maybe better to create own linked list for selected items, as we don't
		' need 2 lists that way, with less room and memory used, and faster access
		Destlist.Items.Add(SourceList.Items(Index).Text).SubItems.Add(SourceList.Items(Index).SubItems(1))
		SourceList.Items.RemoveAt((Index))
	End Sub
	
    Private Sub MoveSelected(ByRef SourceList As System.Windows.Forms.ListView, ByRef Destlist As System.Windows.Forms.ListView)
        Dim i As Integer
        For i = (SourceList.Items.Count - 1) To 0 Step -1 ' go backwards
            If SourceList.Items(i).Selected Then
                MoveItem(SourceList, Destlist, i)
            End If
        Next i
    End Sub
	
    Private Sub MoveFirstSelected(ByRef SourceList As System.Windows.Forms.ListView, ByRef Destlist As System.Windows.Forms.ListView)
        Dim i As Integer
        ' Scanning backwards means the first match is the selected item with the highest index:
        ' with items 1 and 3 selected, only 3 moves.
        For i = (SourceList.Items.Count - 1) To 0 Step -1 ' go backwards
            If SourceList.Items(i).Selected Then
                MoveItem(SourceList, Destlist, i)
                Exit For
            End If
        Next i
    End Sub
	
    Private Sub frmSelectOverlays_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Window size and position are stored only when the user closes the form.
        If Not e.CloseReason = CloseReason.UserClosing Then Exit Sub
        FCVar.cProgramSettingsW.StoreWindowSettings("OverlaySelector", Me)
    End Sub

    Private Sub frmSelectOverlays_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        chkAutoUpdate.CheckState = cSettings.sGet("OverlaysAutoUpdate", 0)
        If cSettings.sGet("AllowMultiOverlays", False) Then
            chkMultipleOverlays.Checked = True
        Else
            chkMultipleOverlays.Checked = False
        End If
        FillOverlays()
        ' Must follow FillOverlays, because it only looks at items already in ListView1.
        ShowActive()
        FCVar.cProgramSettingsW.ReadWindowSettings("OverlaySelector", Me, True)
        cDelay.DoEvents()

    End Sub

    Private Sub FillOverlays()

    End Sub

    Private Sub ShowActive()
        ' show which overlays are active currently
        Dim i As Integer
        For i = ListView1.Items.Count - 1 To 0 Step -1
            ' CInt raises an exception if the second subitem's text is not numeric.
            If cOverlays.IsActive(CInt(ListView1.Items(i).SubItems(1).Text)) Then
                MoveItem(ListView1, ListView2, i)
            End If
        Next i
    End Sub
	
    Private Sub ApplySelection()
        'this compares & sets, and retriggers the redraw
        Dim i As Integer
        Dim cnt As Integer
        ' Clearing first means any overlay not listed in ListView2 ends up inactive after the
        ' apply.
        cOverlays.ClearAllOverlays(False)
        If chkMultipleOverlays.Checked = True Then
            ' process all selected overlays
            cSettings.sSet("AllowMultiOverlays", True)
            cnt = ListView2.Items.Count
            For i = 0 To cnt - 1
                cOverlays.ActivateOverlay(CInt(ListView2.Items(i).SubItems(1).Text), False)
            Next
        Else
            'single (first) selected Overlay selection:
            cSettings.sSet("AllowMultiOverlays", False)
            ' With ListView2 empty, every overlay stays cleared.
            If ListView2.Items.Count >= 1 Then
                cOverlays.ActivateOverlay(CInt(ListView2.Items(0).SubItems(1).Text), False)
            End If
        End If
        cDelay.DoEvents()
        ' Raised on every apply, even when the selection did not change.
        RaiseEvent RedrawChart()
    End Sub
			
	Private Sub Form_Terminate_Renamed()
		RaiseEvent Finished()
	End Sub
		
    Private Sub ListView1_DblClick()
        If Not (ListView1.FocusedItem Is Nothing) Then
            ' In single mode, an existing choice is moved back first, so the double-clicked
            ' overlay replaces it.
            If Not AllowedToAdd() Then
                ClearList2()
            End If
            MoveItem(ListView1, ListView2, ListView1.FocusedItem.Index)
        End If
        AutoUpdateIfTicked()
    End Sub
	
    Private Sub ListView2_DblClick()
        If Not (ListView2.FocusedItem Is Nothing) Then
            MoveItem(ListView2, ListView1, ListView2.FocusedItem.Index)
        End If
        AutoUpdateIfTicked()
    End Sub
	
    Private Sub AutoUpdateIfTicked()
        If chkAutoUpdate.Checked Then
            ApplySelection()
        End If
    End Sub
	
	Private Sub ListView2_KeyUp(ByRef KeyCode As Integer, ByRef Shift As Integer)
        If KeyCode = System.Windows.Forms.Keys.Delete Then
            ' KeyCode is ByRef, so zeroing it also clears the key code in the caller's variable.
            KeyCode = 0
            MoveSelected(ListView2, ListView1)
            AutoUpdateIfTicked()
        End If
	End Sub
	
    ''' <summary>
    ''' Returns False only when multiple overlays are not allowed and ListView2 already holds an
    ''' item.
    ''' </summary>
    Private Function AllowedToAdd()
        Dim bAdd As Object
        bAdd = True
        If chkMultipleOverlays.Checked = False Then
            If ListView2.Items.Count >= 1 Then
                bAdd = False
            End If
        End If
        AllowedToAdd = bAdd
    End Function
	
    Private Sub Frame2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame2.Enter
	End Sub
End Class
