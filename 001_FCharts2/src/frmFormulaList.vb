Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' The formula library: lists the formulas kept in FormulaDB (Formulae.xml) and lets the user add,
''' edit (through frmFormulaEntry) and delete them. Every change is written to Formulae.xml at once
''' and raises FormulaSaved.
''' </summary>
Public Class frmFormulaList

	Public Event FormulaSaved()

	''' <summary>
	''' frmMain keeps one instance and shows it again, so the list is refilled each time it shows.
	''' </summary>
	Private Sub frmFormulaList_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.VisibleChanged
		If Me.Visible Then FillList()
	End Sub

	Private Sub FillList()
		lvFormulae.Items.Clear()
		For Each F As clsFormula In FormulaDB
			Dim LI As New ListViewItem(F.Name)
			LI.SubItems.Add(F.Desc)
			LI.SubItems.Add(F.FormattedText)
			LI.Tag = F.ID
			lvFormulae.Items.Add(LI)
		Next
	End Sub

	Private Function SelectedID() As String
		SelectedID = ""
		If lvFormulae.SelectedItems.Count > 0 Then SelectedID = CStr(lvFormulae.SelectedItems(0).Tag)
	End Function

	''' <summary>
	''' A new formula gets the first free ID of the form User1, User2, ...
	''' </summary>
	Friend Function NewFormula() As clsFormula
		Dim n As Integer = 1
		Do While FormulaDB.Contains("User" & n)
			n += 1
		Loop
		NewFormula = New clsFormula
		NewFormula.ID = "User" & n
		NewFormula.eType = eFormulaTypes.eC1
	End Function

	Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
		EditInEntryForm(NewFormula)
	End Sub

	Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
		If SelectedID() <> "" Then EditInEntryForm(FormulaDB(SelectedID))
	End Sub

	Private Sub lvFormulae_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvFormulae.DoubleClick
		cmdEdit_Click(eventSender, eventArgs)
	End Sub

	Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
		If SelectedID() = "" Then Exit Sub
		If MsgBox("Delete the formula '" & lvFormulae.SelectedItems(0).Text & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
			DeleteFormula(SelectedID)
		End If
	End Sub

	''' <summary>
	''' The entry form's types 1 to 4 are indexes 0 to 3; other formula types open on type 1. The
	''' formula is stored only when the entry form was closed with OK.
	''' </summary>
	Private Sub EditInEntryForm(ByVal F As clsFormula)
		Try
			Dim TypeIndex As Integer = 0
			If F.eType >= eFormulaTypes.eC1 And F.eType <= eFormulaTypes.eC4 Then TypeIndex = F.eType - 1
			Dim fEntry As New frmFormulaEntry
			fEntry.EditFormula(F.Name, TypeIndex, F.Text)
			If fEntry.EnteredFormula <> "" Then
				StoreFormula(F, fEntry.txtName.Text, fEntry.txtDescription.Text, fEntry.EnteredFormula)
			End If
			fEntry.Close()
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Friend Sub StoreFormula(ByVal F As clsFormula, ByVal Name As String, ByVal Desc As String, ByVal Text As String)
		F.Name = Name
		F.Desc = Desc
		F.Text = Text
		FormulaDB.AddFormula(F)
		SaveAndRefresh()
	End Sub

	Friend Sub DeleteFormula(ByVal ID As String)
		FormulaDB.Delete(ID)
		SaveAndRefresh()
	End Sub

	Private Sub SaveAndRefresh()
		FormulaDB.Save(FORMULA_DB_FILE)
		FillList()
		RaiseEvent FormulaSaved()
	End Sub

End Class
