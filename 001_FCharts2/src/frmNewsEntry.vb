' A dialog collects one news item: a ticker or an all-companies choice, an event date and the news
' text. SetTicker and SetDate preset the controls, and only the OK button copies the choices into
' the public fields before hiding the form. Load puts today's date in the label, so a date set
' before the form first loads is overwritten.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

Partial Friend Class frmNewsEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These keep their earlier values when the form is left through the Exit button.
    ''' </summary>
    Public EnteredTicker As String
    Public EnteredNews As String
    Public EnteredDate As String

    Public Sub SetTicker(ByVal NewTicker As String)
        ' On Error GoTo L0

        If NewTicker = "" Then
            ' An empty ticker selects all companies, and the ticker box is disabled to match.
            chkAllCompanies.Checked = True
            txtTicker.Enabled = False
        Else
            txtTicker.Text = NewTicker
            chkAllCompanies.Checked = False
            txtTicker.Enabled = True
        End If

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        'Resume Next

    End Sub

    Public Sub SetDate(ByVal NewDate As Date)
        ' On Error GoTo L0

        lblDate.Text = cDateSubs.ShortFormatDate(NewDate)

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        'Resume Next

    End Sub

    Private Sub chkAllCompanies_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAllCompanies.CheckStateChanged
        ' On Error GoTo L0

        If chkAllCompanies.Checked Then
            txtTicker.Enabled = False
        Else
            txtTicker.Enabled = True
        End If

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        'Resume Next

    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click

        ' Hiding instead of closing keeps this instance alive.
        Me.Hide()
        cDelay.DoEvents()

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' On Error GoTo L0

        If chkAllCompanies.Checked Then
            ' "@" stands for all companies in place of a single ticker.
            EnteredTicker = "@"
        Else
            EnteredTicker = txtTicker.Text
        End If

        ' The date is returned as the label's formatted text, not as a Date value.
        EnteredDate = lblDate.Text
        EnteredNews = txtNews.Text

        ' Hiding leaves the form instance and its filled fields available to read.
        Me.Hide()
        cDelay.DoEvents()

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        'Resume Next

    End Sub

    Private Sub frmNewsEntry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' On Error GoTo L0

        lblDate.Text = cDateSubs.ShortFormatDate(Now)

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        'Resume Next

    End Sub

    Private Sub lblDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDate.Click
        ' On Error GoTo L0

        Dim NewDate As Date

        NewDate = cGetDate.GetDate("Enter event date", Now)
        ' A date whose OA value rounds to zero counts as no date chosen, so the label keeps its
        ' previous date.
        If CLng(NewDate.ToOADate) <> 0 Then lblDate.Text = cDateSubs.ShortFormatDate(NewDate)

        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        'Resume Next

    End Sub

End Class
