' Lets the user edit the four rating title strings. On load, the form gathers its four labels and
' text boxes into parallel arrays, captions the labels, and fills the boxes from RatingTitle after
' LoadRatingTitles runs. Saving writes each box back to RatingTitle and to settings, replacing
' blanks with defaults. Exit and Save both only hide the form.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals
Partial Public Class frmRatingTitles
	Inherits System.Windows.Forms.Form

	' *****************************************************************
	'  frmRatingTitles.frm - Allows users to customize Rating Titles text
	'
	'  Part of the FCharts project
	' *****************************************************************

	'===================================================
	Private lblRatings() As System.Windows.Forms.Label
	Private txtRatings() As System.Windows.Forms.TextBox
	'===================================================

	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		' Closes without calling SaveRatingTitles, so RatingTitle and the stored settings keep
		' their previous values.
		Me.Hide()
	End Sub

	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		cHelp.ShowHelp()
	End Sub

	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		SaveRatingTitles()
		Me.Hide()
	End Sub

	Private Sub frmRatingTitles_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim E As System.Windows.Forms.TextBox

		Try
			lblRatings = New Label() {Me.lblRating0, Me.lblRating1, _
			Me.lblRating2, Me.lblRating3}
			txtRatings = New TextBox() {Me.txtRating0, Me.txtRating1, _
			Me.txtRating2, Me.txtRating3}
		Catch ex As System.Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

		Try
			' Each text box selects its whole contents on focus, so typing replaces the title
			' rather than appending to it.
			For	Each E In txtRatings
				AddHandler E.Enter, AddressOf txtRatings_Enter
			Next E
		Catch ex As System.Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try

		Try
			lblRatings(0).Text = "(1)"
			lblRatings(1).Text = "(2)"
			lblRatings(2).Text = "Ex-(1)"
			lblRatings(3).Text = "Ex-(2)"

			LoadTitles()
		Catch ex As System.Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Private Sub LoadTitles()
		Dim I As Integer

		Try
			LoadRatingTitles()

			For	I = 0 To 3
				txtRatings(I).Text = RatingTitle(I)
			Next I
		Catch ex As System.Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Private Sub SaveRatingTitles()
		Dim I As Integer

		Try
			For	I = 0 To 3
				' A blank or whitespace-only entry is restored to its default before saving, so no
				' title is ever stored empty.
				If Trim(Me.txtRatings(I).Text) = "" Then
					Select Case I
					Case 0
						Me.txtRatings(I).Text = "(1)"
					Case 1
						Me.txtRatings(I).Text = "(2)"
					Case 2
						Me.txtRatings(I).Text = "ex-(1)"
					Case 3
						Me.txtRatings(I).Text = "ex-(2)"
					End Select
				End If
				RatingTitle(I) = txtRatings(I).Text
				' Addition binds tighter than the ampersand, so I = 0 gives the key
				' "RatingTitle1", up to "RatingTitle4".
				cSettings.sSet("RatingTitle" & I + 1, RatingTitle(I))
			Next I
		Catch ex As System.Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub

	Private Sub txtRatings_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		' The local name hides the array field within this handler, and Option Strict Off allows
		' the sender to convert implicitly.
		Dim txtRatings As System.Windows.Forms.TextBox = eventSender

		Try
			txtRatings.SelectAll()
		Catch ex As System.Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
End Class
