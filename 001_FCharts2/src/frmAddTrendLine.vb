' Runs a dialog that edits the two end points and the colour of a trend line. The caller sets the
' public fields and shows the form. Load copies those fields into the two date labels and the two
' price boxes. The buttons, the date labels and the colour boxes then edit those controls. OK
' parses the controls back into the fields, sets Saved and hides the form, while Exit only hides
' it. Because the form is hidden rather than closed, the caller can still read the fields
' afterwards.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals
Friend Class frmAddTrendLine
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' These act as both input and output: Load reads them into the controls, and cmdOK overwrites
	''' them from the controls.
	''' </summary>
	Public Date1 As Date
	Public Date2 As Date
	Public Price1 As Decimal
	Public Price2 As Decimal
	''' <summary>
	''' Needed only by the Open, High, Low and Close buttons. If it is Nothing, their handlers
	''' swallow the error and leave the price box as it was.
	''' </summary>
	Public PriceData As clsPriceData
	Public SelectedColour As System.Drawing.Color
	''' <summary>
	''' Only cmdOK sets this to True, and nothing in the form clears it, so the caller must reset it
	''' to tell OK apart from Exit.
	''' </summary>
	Public Saved As Boolean
	
	''' <summary>
	''' These arrays are filled in Load; until then, ShowSelectedColour and lblDate_Click have
	''' nothing to index.
	''' </summary>
	Private picColour() As PictureBox
	Private lblDate() As Label
	''' <summary>
	''' Every Open, High, Low and Close button follows this pattern: parse the date from its own
	''' label, get a bar index from SeekDateOrFirstLower, and write that bar's field into the
	''' matching price box. Any failure, such as an unparsable date or a bad index, is swallowed
	''' silently and the text is left unchanged.
	''' </summary>
	Private Sub cmdCloseOnDate1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCloseOnDate_0.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.Close(i))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdCloseOnDate2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCloseOnDate_1.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.Close(i))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gives both ends the same price.
    ''' </summary>
    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
		txtPrice_1.Text = txtPrice_0.Text
	End Sub
	
	''' <summary>
	''' Saved is left untouched, so the caller sees whatever value it had before the form was shown.
	''' </summary>
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		Me.Hide()
		cDelay.DoEvents()
	End Sub

    Private Sub cmdHighOnDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHighOnDate_0.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.High(i))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdHighOnDate2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHighOnDate_1.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.High(i))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdLowOnDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLowOnDate_0.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.Low(i))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdLowOnDate2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLowOnDate_1.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.Low(i))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Resume Next means a failed DateValue skips only that one assignment: the field keeps its
        ' earlier value, and Saved still becomes True.
        On Error GoTo L0
        Date1 = DateValue(lblDate(0).Text)
        Date2 = DateValue(lblDate(1).Text)
        ' The text is read in the current culture first, as Load wrote it; failing that, Val reads
        ' only a leading number, with a period as the decimal point: "12.5x" gives 12.5, and blank
        ' or text gives 0.
        If Not Decimal.TryParse(txtPrice_0.Text, Globalization.NumberStyles.Float, Nothing, Price1) Then Price1 = CDec(Val(txtPrice_0.Text))
        If Not Decimal.TryParse(txtPrice_1.Text, Globalization.NumberStyles.Float, Nothing, Price2) Then Price2 = CDec(Val(txtPrice_1.Text))
        Saved = True
        Me.Hide()
        cDelay.DoEvents()
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdOpenOnDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenOnDate_0.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_0.Text))
            txtPrice_0.Text = CStr(PriceData.Open(i))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdOpenOnDate2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOpenOnDate_1.Click
        Try
            Dim i As Integer
            i = PriceData.SeekDateOrFirstLower(CDate(lblDate_1.Text))
            txtPrice_1.Text = CStr(PriceData.Open(i))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Load attaches this handler to all twelve colour boxes, so the chosen colour is simply the
    ''' clicked box's BackColor.
    ''' </summary>
    Private Sub picColour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim picColour1 As PictureBox = CType(eventSender, PictureBox)
        Try
            SelectedColour = picColour1.BackColor
            ShowSelectedColour()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmAddTrendLine_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' ReDim with 11 gives indexes 0 to 11, which is twelve boxes.
            ReDim picColour(11)
            picColour(0) = _picColour_0
            picColour(1) = _picColour_1
            picColour(2) = _picColour_2
            picColour(3) = _picColour_3
            picColour(4) = _picColour_4
            picColour(5) = _picColour_5
            picColour(6) = _picColour_6
            picColour(7) = _picColour_7
            picColour(8) = _picColour_8
            picColour(9) = _picColour_9
            picColour(10) = _picColour_10
            picColour(11) = _picColour_11
            Dim i As Integer = 0
            Dim C1 As PictureBox
            For Each C1 In picColour
                ' The Tag is set here but picColour_Click does not read it; it goes by BackColor
                ' instead.
                C1.Tag = i
                AddHandler C1.Click, AddressOf picColour_Click
                i += 1
            Next C1
            i = 0
            ReDim lblDate(1)
            lblDate(0) = lblDate_0
            lblDate(1) = lblDate_1
            Dim C2 As Label
            For Each C2 In lblDate
                C2.Tag = i
                ' lblDate_Click reads the Tag to know whether this label is the first end (0) or
                ' the last end (1).
                AddHandler C2.Click, AddressOf lblDate_Click
                i += 1
            Next C2
            ' Labels written with ShortFormatDate are later parsed back by DateValue, so that
            ' format has to read back correctly in the current culture.
            lblDate(0).Text = cDateSubs.ShortFormatDate(Date1)
            lblDate(1).Text = cDateSubs.ShortFormatDate(Date2)
            txtPrice_0.Text = CStr(Price1)
            txtPrice_1.Text = CStr(Price2)
            ' If SelectedColour matches none of the twelve boxes, every box is left without a
            ' border.
            ShowSelectedColour()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowSelectedColour()
        On Error GoTo L0
        Dim C1 As Integer
        For C1 = 0 To picColour.Length - 1
            ' Color.Equals also compares whether a colour is named, so a named colour does not
            ' match the same ARGB value built from numbers.
            If SelectedColour.Equals(picColour(C1).BackColor) Then
                picColour(C1).BorderStyle = BorderStyle.FixedSingle
            Else
                picColour(C1).BorderStyle = BorderStyle.None
            End If
        Next C1
        Exit Sub
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Opens the date picker seeded with the clicked label's date, then checks that the first date
    ''' stays on or before the last one.
    ''' </summary>
    Private Sub lblDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            Dim lblDate1 As Label = CType(eventSender, Label)
            Dim Index As Integer = CInt(lblDate1.Tag)
            Dim D1 As Date
            Dim NewDate As Date
            D1 = DateValue(lblDate1.Text)
            NewDate = cGetDate.GetDate("Choose date", D1)
            ' A result whose OLE Automation value rounds to zero, which is what a default Date
            ' gives, is treated as a cancel and leaves the label unchanged.
            If CLng(NewDate.ToOADate()) <> 0 Then
                ' Equal dates pass both tests. For example, if the last label holds a given day,
                ' picking the next day for the first label shows a message and keeps the old text.
                If Index = 0 And NewDate > DateValue(lblDate(1).Text) Then
                    MsgBox("First date must be less than or equal to last date")
                ElseIf Index = 1 And NewDate < DateValue(lblDate(0).Text) Then
                    MsgBox("Last date must be greater than or equal to first date")
                Else
                    lblDate1.Text = cDateSubs.ShortFormatDate(NewDate)
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Selecting the whole text on click means typing replaces the price instead of inserting into
    ''' it.
    ''' </summary>
    Private Sub txtPrice_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtPrice_0.Click, txtPrice_1.Click
        Dim txt As TextBox = CType(eventSender, TextBox)
        txt.SelectAll()
    End Sub
End Class
