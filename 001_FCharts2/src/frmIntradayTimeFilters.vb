' Lets the user pick, for each of seven days, up to three time-of-day ranges for intraday charts,
' and keeps them in cSettings. Seven rows of six text boxes are used as one flat array, where box
' = day*6 + column-1 and columns 1-2, 3-4 and 5-6 hold the three ranges. Load reads the settings
' into the controls, then SetupRow enables them in a cascade: the day check box gates the row, the
' second-range box gates the third. OK checks the active rows before SaveChanges writes everything
' back, and Cancel only hides the form.
Option Strict Off
Option Explicit On

Imports LibLorbetoControls.cControls
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals.modGlobals

Public Class frmIntradayTimeFilters
  '
  '======================================================================================================='
  ' Purpose: user settings for select time-of-day ranges for intraday charts
  '=======================================================================================================`
  '
  Const NumberBoxes As Integer = 42
  Const NumberDays As Integer = 7
  '
  Private Sub chkAnd_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAnd.CheckStateChanged
    '
    Dim Index As Integer = Me.chkAnd.GetIndex(eventSender)
    SetupAndRow(Index)
    '
  End Sub
  Private Sub chkAndMore_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAndMore.CheckStateChanged
    '
    Dim Index As Integer = Me.chkAndMore.GetIndex(eventSender)
    SetupAndMoreRow(Index)
    '
  End Sub
  Private Sub chkDay_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDay.CheckStateChanged
    '
    Dim Index As Integer = Me.chkDay.GetIndex(eventSender)
    SetupRow(Index)
    '
  End Sub
  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    '
    Me.Hide()
    '
  End Sub
  Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
    '
    On Error GoTo ErrHandler
    '
    Dim row As Integer
    Dim col As Integer
    Dim Index As Integer
    Dim Warning As Boolean
    '
    ' check times are valid
    '
    For row = 1 To NumberDays
      For col = 1 To NumberBoxes \ 7
        ' Example: row 3, col 2 gives (3-1)*6+2-1 = 13.
        Index = (row - 1) * 6 + col - 1
        ' Highlights left from an earlier attempt are cleared before the boxes are checked again.
        txtIntradayCutoff(Index).BackColor = System.Drawing.SystemColors.Window
        If chkDay(row - 1).CheckState Then ' row is active, so validate
          ' Only the shape is tested: five characters that include a colon, so 25:99 passes and
          ' 9:30 fails. Inactive days are never tested, but all six boxes of an active day are.
          If Len(txtIntradayCutoff(Index).Text) <> 5 Or InStr(txtIntradayCutoff(Index).Text, ":") = 0 Then
            txtIntradayCutoff(Index).BackColor = RedInk
            Warning = True
          End If
        End If
      Next
    Next
    ' Returning here leaves the form open with nothing saved.
    If Warning Then
      MsgBox("Please correct the highlighted times (HH:MM only)")
      Exit Sub
    End If
    SaveChanges()
    Me.Hide()
    cDelay.DoEvents()
    Exit Sub
    '
ErrHandler:
    ' Resume Next logs the error and carries on with the statement after the one that failed.
    Call cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
    Resume Next

  End Sub
  Private Sub frmIntradayTimeFilters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    '
    FillBoxes()
  End Sub
  Private Sub FillBoxes()
    '
    Dim Index As Integer
    '
    Try
      ' Steps by two over setting keys 1 to 41, and key n always fills box n-1. Key 1 goes to box
      ' 0 (default 00:01) and key 2 to box 1 (default 23:59), so odd keys default to 00:01 and
      ' even keys to 23:59.
      For Index = 1 To NumberBoxes Step 2
        txtIntradayCutoff(Index - 1).Text = cSettings.sGet("IDYCutoff" & Index, "00:01")
        txtIntradayCutoff(Index).Text = cSettings.sGet("IDYCutoff" & Index + 1, "23:59")
      Next
    Catch ex As Exception
      Call cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
      '
    End Try
    '
    Try
      For Index = 1 To NumberDays
        ' A missing key gives 0, which is unchecked. Setting CheckState here can raise the
        ' CheckStateChanged handlers before SetupRow runs.
        chkDay(Index - 1).CheckState = CInt(cSettings.sGet("IDYActive" & Index, 0))
        chkAnd(Index - 1).CheckState = CInt(cSettings.sGet("IDYActive" & Index & "Range2", 0))
        chkAndMore(Index - 1).CheckState = CInt(cSettings.sGet("IDYActive" & Index & "Range3", 0))
        SetupRow(Index - 1)
      Next
    Catch ex As Exception
      Call cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
      '
    End Try
    '
  End Sub
  Private Sub SaveChanges()
    '
    On Error GoTo ErrHandler
    Dim Index As Integer
    Dim All As Boolean
    '
    All = True
    ' Keys are one-based while boxes are zero-based, which matches FillBoxes.
    For Index = 1 To NumberBoxes
      cSettings.sSet("IDYCutoff" & Index, txtIntradayCutoff(Index - 1).Text)
    Next
    For Index = 1 To NumberDays
      If chkDay(Index - 1).CheckState Then
        All = False
      End If
      cSettings.sSet("IDYActive" & Index, chkDay(Index - 1).CheckState)
      cSettings.sSet("IDYActive" & Index & "Range2", chkAnd(Index - 1).CheckState)
      cSettings.sSet("IDYActive" & Index & "Range3", chkAndMore(Index - 1).CheckState)
    Next
    ' IntradayCutoffActive is False only when no day is checked at all. The range check boxes do
    ' not count.
    If All Then
      cSettings.sSet("IntradayCutoffActive", CBool(False))
    Else
      cSettings.sSet("IntradayCutoffActive", CBool(True))
    End If
    Exit Sub
    '
ErrHandler:
    Call cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
    Resume Next
    '
  End Sub
  ''' <summary>
  ''' Enables or disables a whole day row first, then lets SetupAndRow and SetupAndMoreRow narrow
  ''' columns 3-6 to their own check boxes. The order matters: running it the other way round would
  ''' re-enable ranges whose check box is off.
  ''' </summary>
  Private Sub SetupRow(Index As Integer)
    ' these rows can be empty for weekend
    '
    On Error GoTo ErrHandler
    Dim Col As Integer
    Dim ValidRow As Boolean
    '
    If chkDay(Index).CheckState Then
      ValidRow = True
    Else
      ValidRow = False
    End If
    For Col = 1 To NumberBoxes \ 7
      txtIntradayCutoff(Index * 6 + Col - 1).Enabled = ValidRow
    Next
    chkAnd(Index).Enabled = ValidRow
    If Not ValidRow Then
      ' Unchecking the second range also clears the third, because SetupAndRow unchecks chkAndMore
      ' when chkAnd is off.
      chkAnd(Index).Checked = False
    End If
    '
    SetupAndRow(Index)
    SetupAndMoreRow(Index)
    '
    cDelay.DoEvents()
    '
    Exit Sub
    '
ErrHandler:
    Call cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
    Resume Next
    '

  End Sub
  ''' <summary>
  ''' Gates the second range (columns 3-4) and whether the third can be chosen. For Index 1 this is
  ''' boxes 8 and 9.
  ''' </summary>
  Private Sub SetupAndRow(Index As Integer)
    '
    On Error GoTo ErrHandler
    Dim Col As Integer
    Dim ValidRow As Boolean
    '
    If chkAnd(Index).CheckState Then
      ValidRow = True
    Else
      ValidRow = False
    End If
    For Col = 3 To 4
      txtIntradayCutoff(Index * 6 + Col - 1).Enabled = ValidRow
    Next
    chkAndMore(Index).Enabled = ValidRow
    If Not ValidRow Then
      chkAndMore(Index).Checked = False
    End If
    Exit Sub
    '
ErrHandler:
    Call cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
    Resume Next
    '
  End Sub
  Private Sub SetupAndMoreRow(Index As Integer)
    '
    On Error GoTo ErrHandler
    Dim Col As Integer
    Dim ValidRow As Boolean
    '
    If chkAndMore(Index).CheckState Then
      ValidRow = True
    Else
      ValidRow = False
    End If
    ' Covers columns 5 to 6, since NumberBoxes \ 7 is 6. For Index 0 these are boxes 4 and 5.
    For Col = 5 To NumberBoxes \ 7
      txtIntradayCutoff(Index * 6 + Col - 1).Enabled = ValidRow
    Next
    Exit Sub
    '
ErrHandler:
    Call cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
    Resume Next
    '
  End Sub

  Private Sub _txtIntradayCutoff_18_TextChanged(sender As Object, e As EventArgs) Handles _txtIntradayCutoff_18.TextChanged

  End Sub
End Class
