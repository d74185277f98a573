Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' Tools > Calculate Advance/Decline ratio: runs clsAdvanceDecline over every company between the
''' two dates and lists, per trading day counted from the start date, how many stocks advanced,
''' declined and stayed unchanged, with the totals and the up and down volume.
''' </summary>
Public Class frmAdvanceDecline

	Private WithEvents cAD As New clsAdvanceDecline

	Private Sub frmAdvanceDecline_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		dtpEnd.Value = Now.Date
		dtpStart.Value = Now.Date.AddMonths(-1)
	End Sub

	Private Sub cmdCalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCalc.Click
		Dim StartDate As Date = dtpStart.Value.Date
		Dim EndDate As Date = dtpEnd.Value.Date
		If EndDate < StartDate Then
			MsgBox("The end date must not be before the start date.")
			Exit Sub
		End If
		' An end-of-day series holds at most one price a day, so one row per calendar day is room
		' enough for every stock's count of prices in the range.
		Dim Rows As Integer = CInt((EndDate - StartDate).TotalDays) + 1
		Dim Ratios(Rows, 4) As Integer
		Dim Volumes(2) As Long
		Dim TotalAdv, TotalDec, TotalUnch As Integer

		cmdCalc.Enabled = False
		lvResults.Items.Clear()
		lblTotals.Text = ""
		cSubs.BusyMouse()
		If cAD.CalcAD(Ratios, Volumes, Rows, StartDate, EndDate, 0, Rows) Then
			For Row As Integer = 1 To Rows
				If Ratios(Row, 2) + Ratios(Row, 3) + Ratios(Row, 4) > 0 Then
					Dim LI As New ListViewItem(CStr(Row))
					LI.SubItems.Add(CStr(Ratios(Row, 2)))
					LI.SubItems.Add(CStr(Ratios(Row, 3)))
					LI.SubItems.Add(CStr(Ratios(Row, 4)))
					LI.SubItems.Add(Ratio(Ratios(Row, 2), Ratios(Row, 3)))
					lvResults.Items.Add(LI)
					TotalAdv += Ratios(Row, 2)
					TotalDec += Ratios(Row, 3)
					TotalUnch += Ratios(Row, 4)
				End If
			Next
			lblTotals.Text = "Advances " & TotalAdv & ", declines " & TotalDec & ", unchanged " & TotalUnch & _
				", A/D ratio " & Ratio(TotalAdv, TotalDec) & vbCrLf & _
				"Up volume " & Volumes(1) & " billion, down volume " & Volumes(2) & " billion"
		End If
		ProgressBar1.Value = 0
		cSubs.NormalMouse()
		cmdCalc.Enabled = True
	End Sub

	Private Function Ratio(ByVal Advances As Integer, ByVal Declines As Integer) As String
		If Declines = 0 Then Return "-"
		Return Format(Advances / Declines, "0.00")
	End Function

	Private Sub cAD_Progress(ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer) Handles cAD.Progress
		If ProgressBar1.Maximum <> TotalRecords Then ProgressBar1.Maximum = TotalRecords
		If ProgressBar1.Value <> CurrentRecord And CurrentRecord <= TotalRecords Then
			ProgressBar1.Value = CurrentRecord
			cDelay.DoEvents()
		End If
	End Sub

End Class
