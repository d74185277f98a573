' Lets the user assign saved formulae to up to four numbered slots, each shown as a group box with
' a picker list, the formula text and new and delete buttons. Each slot's name, description and
' text live in the settings keys FormulaName0..3, FormulaDesc0..3 and FormulaText0..3. Those
' settings are the shared state: picking a list item writes them at once, and DisplayCurrent
' redraws every slot from them. A caller uses one of the Pick methods, which copy the current
' settings aside, fill the lists from the formula folder, draw the slots and show the form
' modally. OK writes the shown values back, while Exit or closing the window writes the copied
' values back.
Option Explicit On

Imports LibLorbeto.SJFile
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Public Class frmFormulaPicker
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Guards Init so the control arrays and the by-type choice are built once per form instance.
	''' </summary>
	Private Initialised As Boolean = False
	''' <summary>
	''' Set only by ExitForm, so a caller can tell a cancel from OK after the Pick method returns.
	''' </summary>
	Public Cancelled As Boolean
	''' <summary>
	''' Set by OK only when one slot is shown alone, to that slot's formula text.
	''' </summary>
	Public SelectedFormula As String
	''' <summary>
	''' One-based number of the slot shown alone by DisplayFormulaBox; it stays 0 unless
	''' DisplayFormulaBox has run.
	''' </summary>
	Private CurrentFormula As Integer
	''' <summary>
	''' Copies of the slot settings taken by BackupCurrent so that RestoreCurrent can undo list
	''' picks on cancel; index n is slot n+1.
	''' </summary>
	Private BackupFormulaName(3) As String
	Private BackupFormulaDesc(3) As String
	Private BackupFormulaText(3) As String
	''' <summary>
	''' True while Load reapplies the saved by-type setting, so the CheckStateChanged handler skips
	''' its refill.
	''' </summary>
	Private SuppressChange As Boolean

	''' <summary>
	''' Control arrays built by Init from the designer's numbered controls; index n is slot n+1, and
	''' Load puts n in each control's Tag so the shared handlers know their slot.
	''' </summary>
	Private lblFormula() As Label
	Private lblNumber() As Label
	Private cmbPicker() As ComboBox
	Private Frame1() As GroupBox
	Private cmdNew() As Button
	Private cmdDelete() As Button

	Private Sub chkByType_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkByType.CheckStateChanged
		If Not SuppressChange Then
			' Switching between by-type and all-formula lists rebuilds every list.
			RefillCombos()
		End If

	End Sub

	Private Sub cmbPicker_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		Dim Index As Integer
		Dim Np As Integer
		Dim sDesc As String
		Dim sText As String

		On Error GoTo ErrorHandler

		Index = CInt(CType(eventSender, ComboBox).Tag)
		sDesc = ""
		sText = ""
		' sDesc and sText start empty and are passed to LoadFormula with the picked name; whatever
		' they hold afterwards is saved as this slot's description and text.
		LoadFormula(cmbPicker(Index).Text, sDesc, sText, Np)

		' The pick is saved to settings at once rather than at OK, because DisplayCurrent draws
		' the slots from settings; a cancel writes the backed-up values back.
		cSettings.sSet("FormulaDesc" & CStr(Index), sDesc)
		cSettings.sSet("FormulaName" & CStr(Index), cmbPicker(Index).Text)
		cSettings.sSet("FormulaText" & CStr(Index), sText)

		DisplayCurrent()
		Exit Sub

ErrorHandler:
		' As in the other handlers of this form, the error is logged and execution resumes at the
		' statement after the failing one.
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub cmdSwap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSwap.Click
		On Error GoTo ErrorHandler

		' Toggles the single-slot view between slots 1 and 3 or 2 and 4; with CurrentFormula 0
		' nothing happens.
		Select Case CurrentFormula
			Case 1
				DisplayFormulaBox(3)
			Case 2
				DisplayFormulaBox(4)
			Case 3
				DisplayFormulaBox(1)
			Case 4
				DisplayFormulaBox(2)
		End Select

		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub frmFormulaPicker_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		' Are we actually exiting the form?
		Dim Cancel As Boolean = eventArgs.Cancel

		' if we are exiting, exit through the "Exit" procedure
		If eventArgs.CloseReason = CloseReason.UserClosing And DialogResult <> DialogResult.OK Then
			ExitForm()
		End If

		' The Cancel flag read at entry is written back unchanged, so the close goes ahead.
		eventArgs.Cancel = Cancel

	End Sub

	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		Dim Index As Integer

		Index = CInt(CType(eventSender, Button).Tag)

		Dim iSel As Integer

		Try

			' The position is kept so a neighbouring entry can be picked after the rebuild: with
			' three items and the last (2) deleted, the refill leaves two, 2 is not below 2, and
			' item 1 is chosen.
			iSel = cmbPicker(Index).SelectedIndex

			If iSel <> -1 Then
				DeleteFormula(cmbPicker(Index).Text)
				RefillCombos()
				If cmbPicker(Index).Items.Count > 0 Then
					If iSel < cmbPicker(Index).Items.Count Then
						' Setting SelectedIndex raises the list's change handler when the index
						' changes, which saves that formula into this slot's settings.
						cmbPicker(Index).SelectedIndex = iSel
					Else
						cmbPicker(Index).SelectedIndex = cmbPicker(Index).Items.Count - 1
					End If
				Else
					lblFormula(Index).Text = ""
				End If
				DisplayCurrent()
			Else
				lblFormula(Index).Text = ""
				DisplayCurrent()
			End If

		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try


	End Sub

	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		ExitForm()

	End Sub

	Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

		Dim Index As Integer
		Dim sNew As String

		Index = CInt(CType(eventSender, Button).Tag)

		On Error GoTo ErrorHandler

		' The editor's result is not checked; the lists and slots are refreshed either way.
		sNew = FormulaEditor(lblFormula(Index).Text, "", Index)

		RefillCombos()

		DisplayCurrent()
		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		Dim cnt As Integer

		On Error GoTo ErrorHandler

		' Saves what each slot shows, so the settings match the screen even for slots whose list
		' was not touched.
		For cnt = 0 To 3
			cSettings.sSet("FormulaDesc" & CStr(cnt), Frame1(cnt).Text)
			cSettings.sSet("FormulaName" & CStr(cnt), cmbPicker(cnt).Text)
			cSettings.sSet("FormulaText" & CStr(cnt), lblFormula(cnt).Text)
		Next cnt

		If CurrentFormula <> 0 Then
			' CurrentFormula is one-based, so slot 3 reads lblFormula(2).
			SelectedFormula = lblFormula(CurrentFormula - 1).Text
		End If

		' Setting DialogResult closes the modal form, and FormClosing sees OK and skips the
		' restore.
		DialogResult = DialogResult.OK
		cDelay.DoEvents()
		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub Init()

		If Not Initialised Then
			Try
				' Pairs each designer control with its slot index 0 to 3.
				lblFormula = {_lblFormula_0, _lblFormula_1, _lblFormula_2, _lblFormula_3}
				Frame1 = {_Frame1_0, _Frame1_1, _Frame1_2, _Frame1_3}
				cmdNew = {_cmdNew_0, _cmdNew_1, _cmdNew_2, _cmdNew_3}
				cmdDelete = {_cmdDelete_0, _cmdDelete_1, _cmdDelete_2, _cmdDelete_3}
				cmbPicker = {_cmbPicker_0, _cmbPicker_1, _cmbPicker_2, _cmbPicker_3}
				lblNumber = {_lblFormulaNumber_0, _lblFormulaNumber_1, _lblFormulaNumber_2, _lblFormulaNumber_3}
				' The saved by-type choice is needed before the Pick methods fill the lists.
				chkByType.Checked = cSettings.sGet("FormulaPickerByType", True)
				Initialised = True
			Catch ex As Exception
				cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
			End Try
		End If
	End Sub

	Private Sub frmFormulaPicker_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
			Init()
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

		Dim iCnt As Integer
		iCnt = 0

		Try
			' Tags follow array order, so each control's Tag equals its index in its array.
			For Each m As Label In lblFormula
				m.Tag = iCnt
				iCnt += 1
				AddHandler m.Click, AddressOf lblFormula_Click
			Next
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

		iCnt = 0

		Try
			For Each m As ComboBox In cmbPicker
				m.Tag = iCnt
				iCnt += 1
				AddHandler m.SelectedIndexChanged, AddressOf cmbPicker_SelectedIndexChanged
			Next
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

		iCnt = 0

		Try
			For Each m As Button In cmdNew
				m.Tag = iCnt
				iCnt += 1
				AddHandler m.Click, AddressOf cmdNew_Click
			Next
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

		iCnt = 0

		Try
			For Each m As Button In cmdDelete
				m.Tag = iCnt
				iCnt += 1
				AddHandler m.Click, AddressOf cmdDelete_Click
			Next
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

		' Stops the CheckStateChanged handler refilling the lists while the saved setting is
		' loaded. Init already set it before the Pick methods filled them.
		SuppressChange = True

		Try
			chkByType.Checked = cSettings.sGet("FormulaPickerByType", True)
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try

		SuppressChange = False

	End Sub

	Public Sub Pick1to4()
		' The control arrays are needed before ShowDialog runs Load.
		Init()
		For cnt = 0 To 3
			lblNumber(cnt).Visible = True
		Next
		' Settings are copied before anything can change them, so a cancel returns to this state.
		BackupCurrent()
		RefillCombos()
		DisplayCurrent()
		ShowDialog()
	End Sub

	Public Sub Pick1and2()
		On Error GoTo ErrorHandler

		Init()
		BackupCurrent()

		Frame1(2).Visible = False
		Frame1(3).Visible = False

		For cnt = 2 To 3
			lblNumber(cnt).Visible = False
		Next cnt
		For cnt = 0 To 1
			lblNumber(cnt).Visible = True
		Next cnt

		' Shrinks the form so that only the top two slots show; a client height of 480 gives 300.
		Height = CInt(ClientRectangle.Height / 1.6)

		RefillCombos()

		DisplayCurrent()

		ShowDialog()
		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Public Sub PickScanFormulae(ByVal FormulaNum As Integer)

		On Error GoTo ErrorHandler

		BackupCurrent()
		DisplayFormulaBox(FormulaNum)

		' A fixed height that fits the single stacked slot.
		Height = 226

		RefillCombos()

		DisplayCurrent()

		ShowDialog()
		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub RefillCombos()
		Dim NumberOfParameters As Integer
		Dim cnt As Integer
		Dim sName As String
		Dim sDesc As String
		Dim sText As String
		Dim FileName As String

		On Error GoTo ErrorHandler

		sName = ""
		sDesc = ""
		sText = ""
		For cnt = 0 To 3
			cmbPicker(cnt).Items.Clear()
		Next cnt

		' Dir with a pattern starts a listing of the formula folder; each Dir() with no argument
		' returns the next match, and an empty string ends the loop.
		FileName = Dir(IO.Path.Combine(FORMULA_PATH, "*.txt"))

		While FileName <> ""

			sName = cFile.Fileroot(FileName)

			If Trim(sName) <> "" Then
				LoadFormula(sName, sDesc, sText, NumberOfParameters)
				' By type, a formula goes only into the list whose index equals its parameter
				' count, so a two-parameter formula is listed in slot 3 only; otherwise every list
				' gets every formula.
				If chkByType.Checked Then
					cmbPicker(NumberOfParameters).Items.Add(sName)
				Else
					For cnt = 0 To 3
						cmbPicker(cnt).Items.Add(sName)
					Next cnt
				End If
			End If

			FileName = Dir()

		End While

		Exit Sub

ErrorHandler:
		' Error 52 resumes at the next statement; any other error ends the refill with the lists
		' as filled so far.
		If Err.Number = 52 Then Resume Next

	End Sub

	Private Sub DisplayCurrent()

		Dim cnt As Integer
		Dim cnt2 As Integer

		On Error GoTo ErrorHandler

		' Init runs first because this may be called from a Pick method before Load.
		Init()
		' fill out the current details

		For cnt = 0 To 3
			lblFormula(cnt).Text = cSettings.sGet("FormulaText" & CStr(cnt), "")
			' The frame's Tag keeps the saved name for matching against the list, while its
			' caption shows the description.
			Frame1(cnt).Tag = cSettings.sGet("FormulaName" & CStr(cnt), "")
			Frame1(cnt).Text = cSettings.sGet("FormulaDesc" & CStr(cnt), "")
			ToolTip1.SetToolTip(lblFormula(cnt), "Description: " & Frame1(cnt).Text)
			' Selects the list entry equal to the saved name; if none matches, the selection is
			' left as it was.
			For cnt2 = 0 To cmbPicker(cnt).Items.Count - 1
				If cmbPicker(cnt).Items.Item(cnt2) = Frame1(cnt).Tag Then
					cmbPicker(cnt).SelectedIndex = cnt2
					Exit For
				End If
			Next
		Next

		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub lblFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

		Dim sNew As String
		Dim Index As Integer

		On Error GoTo ErrorHandler

		Index = CInt(CType(eventSender, Label).Tag)
		' With nothing picked, the editor opens without a name; a nonempty result is taken as a
		' saved formula, so the lists and slots are refreshed.
		If cmbPicker(Index).SelectedIndex = -1 Then
			sNew = FormulaEditor(lblFormula(Index).Text, "", Index)
		Else
			sNew = FormulaEditor(lblFormula(Index).Text, cmbPicker(Index).Text, Index)
		End If

		If sNew <> "" Then
			RefillCombos()
			DisplayCurrent()
		End If

		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub

	Private Sub lblDesc_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

		Dim sNew As String
		Dim Index As Integer

		On Error GoTo ErrorHandler

		' Same flow as lblFormula_Click, with the slot taken from the label's Tag.
		Index = CInt(CType(eventSender, Label).Tag)
		If cmbPicker(Index).SelectedIndex = -1 Then
			sNew = FormulaEditor(lblFormula(Index).Text, "", Index)
		Else
			sNew = FormulaEditor(lblFormula(Index).Text, cmbPicker(Index).Text, Index)
		End If

		If sNew <> "" Then
			RefillCombos()
			DisplayCurrent()
		End If

		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub

	Private Sub DisplayFormulaBox(ByVal FormulaNum As Integer)

		Dim cnt As Integer

		On Error GoTo ErrorHandler

		Init()

		' Every frame is moved to the first frame's position so the one shown sits at the top, and
		' the slot's number label moves with it.
		Frame1(1).Top = Frame1(0).Top
		Frame1(2).Top = Frame1(0).Top
		Frame1(3).Top = Frame1(0).Top
		lblNumber(FormulaNum - 1).Top = Frame1(0).Top

		For cnt = 0 To 3
			Frame1(cnt).Visible = False
			lblNumber(cnt).Visible = False
		Next
		Frame1(FormulaNum - 1).Visible = True
		lblNumber(FormulaNum - 1).Visible = True
		cmdSwap.Visible = True
		' The swap button names the partner slot that cmdSwap_Click will show.
		Select Case FormulaNum
			Case 1
				cmdSwap.Text = "Show (3)"
			Case 2
				cmdSwap.Text = "Show (4)"
			Case 3
				cmdSwap.Text = "Show (1)"
			Case 4
				cmdSwap.Text = "Show (2)"
		End Select

		CurrentFormula = FormulaNum

		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub BackupCurrent()

		Dim cnt As Integer
		Dim Limit As Integer

		On Error GoTo ErrorHandler

		' When Registered is false only indices 0 and 1 are copied; otherwise all four slots are.
		If Registered Then
			Limit = 3
		Else
			Limit = 1
		End If

		For cnt = 0 To Limit
			BackupFormulaName(cnt) = cSettings.sGet("FormulaName" & CStr(cnt), "")
			BackupFormulaDesc(cnt) = cSettings.sGet("FormulaDesc" & CStr(cnt), "")
			BackupFormulaText(cnt) = cSettings.sGet("FormulaText" & CStr(cnt), "")
		Next

		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub RestoreCurrent()

		Dim cnt As Integer
		Dim Limit As Integer

		On Error GoTo ErrorHandler

		' Writes back the same range BackupCurrent copied, so it relies on BackupCurrent having
		' run with the same Registered value.
		If Registered Then
			Limit = 3
		Else
			Limit = 1
		End If

		For cnt = 0 To Limit
			cSettings.sSet("FormulaName" & CStr(cnt), BackupFormulaName(cnt))
			cSettings.sSet("FormulaDesc" & CStr(cnt), BackupFormulaDesc(cnt))
			cSettings.sSet("FormulaText" & CStr(cnt), BackupFormulaText(cnt))
		Next

		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub

	Private Sub ExitForm()

		On Error GoTo ErrorHandler

		' The by-type choice is saved here on the cancel path; the OK path does not save it.
		cSettings.sSet("FormulaPickerByType", chkByType.Checked)
		Cancelled = True
		' Undoes the settings written by list picks before the form closes as cancelled.
		RestoreCurrent()
		DialogResult = DialogResult.Cancel
		cDelay.DoEvents()
		Exit Sub

ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next

	End Sub
End Class
