' Lets the user compose a formula string from terms, comparison words, AND/OR and brackets, or
' from a canned example, and hands it back through EnteredFormula. On load, the form fills the
' comparison list and creates the term file in DATAPATH if it is missing. It then loads those
' terms into both term combos and shows DefaultFormula in Text1. Text1_Leave stores the caret in
' CursorLoc, which InsertItem uses as the insertion point and then advances. OK flattens the text
' to one line and hides the form, and Cancel empties the result, so the caller reads
' EnteredFormula after the form is hidden.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports LibLorbeto.Compat
Imports LibLorbetoWin.Globals
Friend Class frmFormulaBuilder
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set by the caller before the form loads; Load copies it into Text1.
	''' </summary>
	Public DefaultFormula As String = ""
	''' <summary>
	''' Result read by the caller after the form hides; it is left empty on Cancel.
	''' </summary>
	Public EnteredFormula As String = ""
	''' <summary>
	''' Character offset in Text1 where the next button insert goes; it starts at 0, so inserts go
	''' at the front until Text1 has lost focus once.
	''' </summary>
	Private CursorLoc As Integer
	
	Private Sub cmdAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdd.Click
		' Produces text such as "Close greater than MA1", with single spaces between the three
		' combo texts.
		InsertItem(cmbTerm1.Text & " " & cmbComparison1.Text & " " & cmbTerm2.Text)
	End Sub
	
	Private Sub cmdAnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnd.Click
		InsertItem(" AND ")
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		EnteredFormula = ""
		' Hides instead of closing, so the caller can still read EnteredFormula from this
		' instance.
		Me.Hide()
		modGlobals.cDelay.DoEvents()
	End Sub


	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
		modGlobals.cHelp.ShowHelp("ProgGuide")
	End Sub


	Private Sub cmdLeftBracket_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLeftBracket.Click
		InsertItem(" (")
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error GoTo ErrorHandler
		
		' CR and LF each become a space, so a CRLF line break first becomes two spaces and then
		' one in the collapse below, e.g. "A" CRLF "B" gives "A B".
		EnteredFormula = Replace(Text1.Text, Chr(13), " ")
		EnteredFormula = Replace(EnteredFormula, Chr(10), " ")
		' The Replace is a single pass, so a run of three spaces shrinks only to two.
		EnteredFormula = Trim(Replace(EnteredFormula, "  ", " "))
		Me.Hide()
		modGlobals.cDelay.DoEvents()
		Exit Sub
		
ErrorHandler: 
		' Error 23500 shows just its description; every other error goes to the common error
		' display.
		If Err.Number = 23500 Then
			MsgBox(Err.Description)
		Else
			modVar.cShowError.ShowErrObj(Err, Reflection.MethodBase.GetCurrentMethod, "index.htm")
		End If
	End Sub


	Private Sub cmdOR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOR.Click
		InsertItem(" OR ")
	End Sub


	Private Sub cmdRightBracket_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRightBracket.Click
		InsertItem(") ")
	End Sub

	Private Sub cmdSelectExample_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectExample.Click
		InsertExample()
	End Sub


	Private Sub frmFormulaBuilder_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim builderPath As String
		
		Try
			modGlobals.cLog.AddAction("Filling comparison combo")
			cmbComparison1.Items.Add("equals")
			cmbComparison1.Items.Add("greater than or equal to")
			cmbComparison1.Items.Add("less than or equal to")
			cmbComparison1.Items.Add("does not equal")
			cmbComparison1.Items.Add("less than")
			cmbComparison1.Items.Add("greater than")
		Catch ex As Exception
			modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
		
		' The term list lives in a plain text file, one term per line, so it can be edited outside
		' the program.
		builderPath = IO.Path.Combine(DATAPATH, "Builder.txt")
		Try
			If (Not cFile.FileExists(builderPath)) Then
				cLog.Add("Creating " & builderPath)
				Dim stb As System.Text.StringBuilder = New System.Text.StringBuilder
				stb.AppendLine("Open")
				stb.AppendLine("High")
				stb.AppendLine("Low")
				stb.AppendLine("Close")
				stb.AppendLine("Vol")
				stb.AppendLine("MAVOL")
				stb.AppendLine("MA1")
				stb.AppendLine("MA2")
				stb.AppendLine("MA3")
				stb.AppendLine("SMA1")
				stb.AppendLine("SMA2")
				stb.AppendLine("SMA3")
				stb.AppendLine("RSI")
				stb.AppendLine("MARSI")
				stb.AppendLine("MACDLine")
				stb.AppendLine("MACDSignal")
				' The extra indicator terms are written only when Registered is true at the time
				' the file is first created.
				If Registered Then
					stb.AppendLine("OBV")
					stb.AppendLine("MAOBV")
					stb.AppendLine("+DI")
					stb.AppendLine("-DI")
					stb.AppendLine("ADX")
					stb.AppendLine("CMFO")
					stb.AppendLine("CMFO2")
					stb.AppendLine("CHO")
					stb.AppendLine("%R")
					stb.AppendLine("%K")
					stb.AppendLine("%D")
					stb.AppendLine("BollUpper")
					stb.AppendLine("BollMiddle")
					stb.AppendLine("BollLower")
					stb.AppendLine("ATR")
					stb.AppendLine("SAR")
					stb.AppendLine("InLong")
					stb.AppendLine("InShort")
					
					stb.AppendLine("MATS")
					
					stb.AppendLine("MABS")
					
					stb.AppendLine("DT3")
					stb.AppendLine("DT7")
					
					stb.AppendLine("MMA1")
					stb.AppendLine("MMA2")
					stb.AppendLine("MMA3")
					stb.AppendLine("MMA4")
					stb.AppendLine("MMA5")
					stb.AppendLine("MMA6")
					stb.AppendLine("MMA7")
					stb.AppendLine("MMA8")
					stb.AppendLine("MMA9")
					stb.AppendLine("MMA10")
					stb.AppendLine("MMA11")
					stb.AppendLine("MMA12")
				End If
				cFile.WriteAsciiForced(builderPath, stb.ToString)
			End If
		Catch ex As Exception
			modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
		
		Try
			modGlobals.cLog.Add("Filling combo from " & builderPath)
			Dim lBuf As String = ""
			
			If (cFile.ReadTextFile(builderPath, lBuf)) Then
				' Lines end in LF or CRLF. Empty lines, including the one after the final line
				' break, are kept as blank entries.
				Dim LinesArray() As String = Split(Replace(lBuf, vbCr, ""), vbLf)
				Dim i As Integer
				Dim myline As String
				For i = 0 To LinesArray.Length - 1
					myline = LinesArray(i).Trim
					cmbTerm1.Items.Add(myline)
				Next
				' cmbTerm2 gets each term followed by its "Previous" form, so term k sits at index
				' 2k and "Previous" term k at 2k+1.
				For i = 0 To cmbTerm1.Items.Count - 1
					cmbTerm2.Items.Add(cmbTerm1.Items(i).ToString)
					cmbTerm2.Items.Add("Previous " & cmbTerm1.Items(i).ToString)
				Next i
				cmbTerm1.SelectedIndex = 0
				' Index 14 is term 7 in cmbTerm2, which is "MA2" in the generated file; a file
				' with fewer than eight lines makes this throw, and the catch below logs it and
				' skips the comparison selection.
				cmbTerm2.SelectedIndex = 14
				
				' Index 1 selects "greater than or equal to" from the list filled above.
				cmbComparison1.SelectedIndex = 1
			End If
			
		Catch ex As Exception
			modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
		
		Try
			Text1.Text = DefaultFormula
		Catch ex As Exception
			modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
		
		Try
			FillExamples()
		Catch ex As Exception
			modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
	
	''' <summary>
	''' Example: Text1 holds "Close &gt; EMA1" (length 12) and CursorLoc is 5; the text becomes
	''' "Close AND  &gt; EMA1" and CursorLoc moves to 10, just after the insert, so repeated clicks
	''' build up in order.
	''' </summary>
	Private Sub InsertItem(ByVal StringToInsert As String)
		On Error GoTo ErrorHandler
		If CursorLoc <> Len(Text1.Text) Then
			Text1.Text = CompatStd.Left(Text1.Text, CursorLoc) & StringToInsert & Mid(Text1.Text, CursorLoc + 1)
		Else
			' Reached when CursorLoc equals the length, so a value of 0 here means Text1 is empty
			' and prepending is the same as setting it.
			If CursorLoc = 0 Then
				Text1.Text = StringToInsert & Text1.Text
			Else
				Text1.Text = Text1.Text & StringToInsert
			End If
		End If
		CursorLoc = CursorLoc + Len(StringToInsert)
		
		Exit Sub
ErrorHandler: 
		modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		' Logs the error and carries on at the next statement, so a failed insert still advances
		' CursorLoc.
		Resume Next
	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		On Error GoTo ErrorHandler
		' Leave fires before a button's Click when focus moves to that button, so the caret
		' position is saved before the insert that uses it.
		CursorLoc = Text1.SelectionStart
		
		Exit Sub
ErrorHandler: 
		modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub


    Private Sub cmdFormulaDB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFormulaDB.Click

        modGlobals.cWWW.WebSiteVisit("http://www.chartsoftware.example/FormulaFAQ.html")

    End Sub

    ''' <summary>
    ''' The order of these items must match the Case numbers in InsertExample, which picks by index
    ''' and not by text.
    ''' </summary>
    Private Sub FillExamples()
        Try
            cmbExamples.Items.Clear()
            cmbExamples.Items.Add("EMA1 crosses over EMA2")
            cmbExamples.Items.Add("EMA2 crosses over EMA3")
            cmbExamples.Items.Add("MACD Signal crossover")

            cmbExamples.Items.Add("Close cross over EMA1")
            cmbExamples.Items.Add("Close cross under EMA1")

            cmbExamples.Items.Add("Volume above average, Price highest for 5 days")
            cmbExamples.SelectedIndex = 0
        Catch ex As Exception
            modGlobals.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    Private Sub InsertExample()
        On Error GoTo ErrorHandler

        ' Each example replaces the whole formula rather than inserting at CursorLoc, and
        ' CursorLoc is not updated; an index of -1 matches no case and leaves Text1 unchanged.
        Select Case cmbExamples.SelectedIndex
            Case 0
                Text1.Text = "EMA1 > EMA2 and Previous EMA1 < Previous EMA2"
            Case 1
                Text1.Text = "EMA2 > EMA3 and Previous EMA2 < Previous EMA3"
            Case 2
                Text1.Text = "MACDSignal > MACDLine and Previous MACDSignal < Previous MACDLine"
            Case 3
                'Cross over EMA1
                Text1.Text = "Close > EMA1 and Previous Close < Previous EMA1"
            Case 4
                'Closes under EMA1
                Text1.Text = "Close < EMA1 and Previous Close > Previous EMA1"
            Case 5
                Text1.Text = "Volume > MAVol and Close >= Highest_Close[5]"
        End Select

        Exit Sub

ErrorHandler:
        modGlobals.cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


End Class
