Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports LibLorbeto
Imports LibLorbetoWin.Globals
''' <summary>
''' Setup dialog for the retracement lines. Six to ten rows are shown; percentages, colours and
''' styles are copied into the shared Fib arrays on OK.
''' </summary>
Public Class frmFibSetup
	
	''' <summary>
	''' Upper bound for every percentage. Also replaces "MAX" in the info label, so 300 shows as
	''' "greater than 300".
	''' </summary>
	Const MaxFibValue As Integer = 300
	
	Dim txtFib() As TextBox
	Dim lblFib() As Label
	Dim picColour() As PictureBox
	Dim optDotted() As RadioButton
	Dim optSolid() As RadioButton
	Dim optNumberFib() As RadioButton
	Dim Frame4() As GroupBox
	
	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' Runs in the constructor, so it happens before the Load handler reads FibPercent and
		' FibDotted.
		modLinesSubs.InitArrays()
	End Sub
	
	'**********************************************************************************************************
	'* Name:    cmdDefaults_Click
	'* Purpose: reset the controls to their default values
	'* Inputs:  eventSender: object calling this function (not used)
	'*          eventArgs: parameters (not used)
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub cmdDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaults.Click
		On Error GoTo ErrorHandler
		
		' Only the first six percentages are reset. Rows 6 to 9, the colours and the line styles
		' keep their current values.
		txtFib(0).Text = CStr(0)
		txtFib(1).Text = CStr(23.6)
		txtFib(2).Text = CStr(38.2)
		txtFib(3).Text = CStr(50)
		txtFib(4).Text = CStr(61.8)
		txtFib(5).Text = CStr(100)
		
        ' Every option is unchecked first, so the next line is always a real change.
        ' CheckedChanged then fires and hides rows 6 to 9, even when option 0 was already
        ' selected.
        For i As Integer = 0 To 4
            optNumberFib(i).Checked = False
        Next
		optNumberFib(0).Checked = True
		
		cDelay.DoEvents()
		
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub
	
	'**********************************************************************************************************
	'* Name:    cmdExit_Click
	'* Purpose: cancel the form
	'* Inputs:  eventSender: object calling this function (not used)
	'*          eventArgs: parameters (not used)
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		' The form is hidden, not closed. Nothing is written, so shared values and settings stay
		' as they were.
		Me.Hide()
	End Sub
	
	'**********************************************************************************************************
	'* Name:    cmdOK_Click
	'* Purpose: check values and save settings
	'* Inputs:  eventSender: object calling this function (not used)
	'*          eventArgs: parameters (not used)
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error GoTo ErrorHandler
		
		Dim Index As Integer
		Dim RangeError As Boolean
		Dim fibs As Integer
		
		For index = 0 To 4
			If optNumberFib(index).Checked = True Then
				' The option index maps to a line count. Index 0 gives 6 lines and index 3 gives
				' 9.
				fibs = index + 6
				Exit For
			End If
		Next 
		
		For index = 0 To 9
			' All ten colours are saved before the range check. A range error therefore still
			' keeps the new colours in settings.
			cSettings.sSet("Fib" & CStr(index) & "Colour", picColour(index).BackColor)
		Next 
		
		For index = 0 To fibs - 1
			' Only the visible rows are checked. Val gives 0 for text that is not a number, so
			' such text passes the check and is stored as 0.
			If Val(txtFib(index).Text) < 0 Or Val(txtFib(index).Text) > MaxFibValue Then
				RangeError = True
			End If
		Next index
		If RangeError Then
            MsgBox("No value can be less than zero or higher than " & MaxFibValue)
			Exit Sub
		End If
		
		TotalFibLines = fibs
		
		' Only the first TotalFibLines percentages are copied. Entries above that keep their
		' earlier values.
		For index = 0 To TotalFibLines - 1
			FibPercent(index) = Val(txtFib(index).Text)
		Next index
		
        ' Colours and dotted flags are copied for all ten rows, including hidden ones.
        For i As Integer = 0 To 9
            FibColour(i) = picColour(i).BackColor
        Next
		
        For i As Integer = 0 To 9
            FibDotted(i) = optDotted(i).Checked
        Next
		
		cSettings.sSet("ShowFibDiags", chkHideDiagonal.Checked)
		
		Me.Hide()
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub
	
	
	'**********************************************************************************************************
	'* Name:    frmFibPercent_Load
	'* Purpose: load values and populate controls
	'* Inputs:  eventSender: object calling this function (not used)
	'*          eventArgs: parameters (not used)
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub frmFibPercent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrorHandler
		
		Dim index As Integer
		
		'create the control arrays
		txtFib = New TextBox(){_txtFib_0, _txtFib_1, _txtFib_2, _txtFib_3, _txtFib_4, _txtFib_5, _txtFib_6, _txtFib_7, _txtFib_8, _txtFib_9}
		lblFib = New Label(){_lblFib_0, _lblFib_1, _lblFib_2, _lblFib_3, _lblFib_4, _lblFib_5, _lblFib_6, _lblFib_7, _lblFib_8, _lblFib_9}
		Frame4 = New GroupBox(){_Frame4_0, _Frame4_1, _Frame4_2, _Frame4_3, _Frame4_4, _Frame4_5, _Frame4_6, _Frame4_7, _Frame4_8, _Frame4_9}
		
        picColour = New PictureBox() {_picColour_0, _picColour_1, _picColour_2, _picColour_3, _picColour_4, _picColour_5, _picColour_6,
                                          _picColour_7, _picColour_8, _picColour_9}
        index = 0
        ' Tag holds the row index that picColour_Click uses to find its box.
        For Each pic As PictureBox In picColour
            pic.Tag = index
            index += 1

            AddHandler pic.Click, AddressOf picColour_Click

        Next
		
        optDotted = New RadioButton() {_optDotted_0, _optDotted_1, _optDotted_2, _optDotted_3,
                                           _optDotted_4, _optDotted_5, _optDotted_6,
                                           _optDotted_7, _optDotted_8, _optDotted_9}
        optSolid = New RadioButton() {_optSolid_0, _optSolid_1, _optSolid_2, _optSolid_3,
                                          _optSolid_4, _optSolid_5, _optSolid_6,
                                          _optSolid_7, _optSolid_8, _optSolid_9}
        optNumberFib = New RadioButton() {_optNumberFib_0, _optNumberFib_1, _optNumberFib_2, _optNumberFib_3, _optNumberFib_4}
		
        index = 0
        ' Tag holds the offset from 6 that optNumberFib_CheckedChanged uses to decide how many
        ' rows to show.
        For Each opt As RadioButton In optNumberFib
            opt.Tag = index
            index += 1

            AddHandler opt.CheckedChanged, AddressOf optNumberFib_CheckedChanged
        Next

        lblInfo.Text = Replace(lblInfo.Text, "MAX", MaxFibValue)
		
        ' The control arrays must exist before these calls, because both index into them.
        FillValues()
        FillLabels()
        ' TotalFibLines must be 6 to 10. Setting Checked fires CheckedChanged, which sets the row
        ' visibility.
        optNumberFib(TotalFibLines - 6).Checked = True '6 is always the lowist


        For i As Integer = 1 To 10
            picColour(i - 1).BackColor = cSettings.sGet("Fib" & CStr(i - 1) & "Colour", cColours.DarkRedInk)
        Next

        For i As Integer = 1 To 10
            optDotted(i - 1).Checked = FibDotted(i - 1)
            ' Both buttons are set, so each row ends with exactly one style checked.
            optSolid(i - 1).Checked = Not FibDotted(i - 1)
        Next

        chkHideDiagonal.Checked = cSettings.sGet("ShowFibDiags", False)
		
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub
	
	
	'**********************************************************************************************************
	'* Name:    FillValues
	'* Purpose: read the values in
	'* Inputs:  none
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub FillValues()
		On Error GoTo ErrorHandler
		
		Dim index As Integer
		
        For index = 1 To 10
            txtFib(index - 1).Text = FibPercent(index - 1)
        Next index
		
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub
	
	'**********************************************************************************************************
	'* Name:    FillLabels
	'* Purpose: read the labels in
	'* Inputs:  none
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub FillLabels()
		On Error GoTo ErrorHandler
		
		Dim index As Integer
		
        For index = 1 To 10
            lblFib(index - 1).Text = "Retracement Line " & CStr(index)
        Next index
		
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub
	
	
	'**********************************************************************************************************
	'* Name:    optNumberFib_CheckedChanged
	'* Purpose: handle number selection
	'* Inputs:  eventSender: object calling this function
	'*          eventArgs: parameters (not used)
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub optNumberFib_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Integer
		
		' Unchecking the previous option also raises this event. Only the option being checked
		' acts.
		If eventSender.Checked Then
			Index = CInt(CType(eventSender, RadioButton).Tag)
			
			On Error GoTo ErrorHandler
			Dim i As Integer
			' Rows 0 to 4 are never hidden. Only rows 5 to 9 change.
			For i = 5 To 9
				lblFib(i).Visible = False
				txtFib(i).Visible = False
				Frame4(i).Visible = False
				picColour(i).Visible = False
			Next 
			' Shows rows 0 through 5 + Index. Index 2 shows rows 0 to 7, which is 8 lines.
			For i = 0 To (5 + Index)
				lblFib(i).Visible = True
				txtFib(i).Visible = True
				Frame4(i).Visible = True
				picColour(i).Visible = True
			Next 
			
			cDelay.DoEvents()
			
			Exit Sub
			
ErrorHandler: 
			cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
			Resume Next
		End If
	End Sub
	
	
	'**********************************************************************************************************
	'* Name:    picColour_Click
	'* Purpose: handle colour selection
	'* Inputs:  eventSender: object calling this function
	'*          eventArgs: parameters (not used)
	'* Outputs: none
	'* Note:    this item is always in a trusted station
	'**********************************************************************************************************
	Private Sub picColour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Index As Integer
		Dim newColour As Color

        Index = CInt(CType(eventSender, PictureBox).Tag)
		
		On Error GoTo ErrorHandler
		
		' The picker starts from the colour saved in settings, not from one picked earlier but not
		' yet saved with OK.
		Dim oldColour As Color = cSettings.sGet("Fib" & CStr(Index) & "Colour", cColours.DarkRedInk)
		Dim defaultColour As Color = cColours.DarkRedInk
		
		Dim frm As New frmLinesColours()
		
		frm.SetColour(defaultColour, oldColour)
		
		' On Cancel the box keeps its colour. A new colour is only shown here and is saved when OK
		' is clicked.
		If frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			newColour = frm.NewColour
			picColour(Index).BackColor = newColour
		End If
		
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
		Resume Next
	End Sub
	
    Private Sub _optNumberFib_4_CheckedChanged(sender As Object, e As EventArgs) Handles _optNumberFib_4.CheckedChanged

    End Sub
End Class
