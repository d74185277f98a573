' Lets the user pick a preset pair of scan formulas from a list read from PresetScans.txt in the
' application folder. On Load, LoadSamples parses the file into parallel arrays and ShowSamples
' lists each title. Choosing a title and clicking OK (or double-clicking it) copies that entry
' into the public fields and closes with DialogResult.OK, so callers should read those fields only
' after an OK result.
Option Strict Off
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoWin.Globals
Imports System.IO

Public Class frmFormulaPresets
	
	''' <summary>
	''' Parallel arrays indexed by preset number. Slot 1 holds the first TITLE, and slot 0 holds
	''' only fields that appear before any TITLE line.
	''' </summary>
	Private Titles() As String
	Private FirstDescs() As String
	Private SecondDescs() As String
    Private LastDayOnlys() As Boolean
    Private FirstFormula() As String
    Private SecondFormula() As String
    Private FormulaCount As Integer
	
    ''' <summary>
    ''' Output values filled by cmdOK_Click from the selected preset.
    ''' </summary>
    Public FormulaOne As String
    Public FormulaTwo As String
    Public LastDayOnly As Boolean
    Public Desc1 As String
    Public Desc2 As String

	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
	End Sub
	
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
		
		If lstScans.SelectedIndex = -1 Then
			MsgBox("Please select a formula before clicking OK.")
			Exit Sub
		End If
		
		' List positions are zero-based and preset slots start at 1, hence the +1. This works
		' because ShowSamples adds titles in slot order.
		FormulaOne = FirstFormula(lstScans.SelectedIndex + 1)
		FormulaTwo = SecondFormula(lstScans.SelectedIndex + 1)
		LastDayOnly = LastDayOnlys(lstScans.SelectedIndex + 1)
		Desc1 = FirstDescs(lstScans.SelectedIndex + 1)
		Desc2 = SecondDescs(lstScans.SelectedIndex + 1)
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
	End Sub


    Private Sub frmPresetFormula_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadSamples()
        ' Hiding does not stop this handler, so ShowSamples still runs, and with a count of zero
        ' it adds nothing.
        If FormulaCount = 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Hide()
        End If
        ShowSamples()
    End Sub

    ''' <summary>
    ''' Returns True only when at least one TITLE was parsed. Every failure path leaves the result
    ''' False.
    ''' </summary>
    Private Function LoadSamples() As Boolean
        On Error GoTo Err_Handler

        Dim intCount As Integer
        Dim strPath As String
        Dim lngLoadTotalLines As Integer
        Dim strTemp As String
        Dim vLines() As String

        Dim Pair() As String
        Dim intLoop As Integer

        Dim lngRatio As Integer

        strTemp = ""
        strPath = Path.Combine(My.Application.Info.DirectoryPath, "PresetScans.txt")

        cFile.LoadTextFile(strPath, strTemp, False)
        If Trim(strTemp) = "" Then
            MsgBox("Cannot show presets - Preset Scans file missing (PresetScans.txt)")
            LoadSamples = False
            Exit Function
        End If
        vLines = Split(strTemp, vbCrLf)
        lngLoadTotalLines = UBound(vLines)
        ' UBound is the last line index, so fewer than four lines are rejected.
        If lngLoadTotalLines < 3 Then
            MsgBox("Cannot show presets - Preset Scans file is empty (PresetScans.txt)")
            LoadSamples = False
            Exit Function
        End If
        ' Sizes the arrays from the line count, assuming about three lines per preset. For
        ' example, 13 lines give UBound 12 and ratio 4, which means slots 0 to 4 and room for four
        ' titles. More titles than that raise an error, caught below.
        lngRatio = lngLoadTotalLines \ 3 'Note: int divide (could round down) 
        ReDim Titles(lngRatio)
        ReDim FirstFormula(lngRatio)
        ReDim SecondFormula(lngRatio)
        ReDim LastDayOnlys(lngRatio)
        ReDim FirstDescs(lngRatio)
        ReDim SecondDescs(lngRatio)

        For intLoop = 0 To lngLoadTotalLines
            ' The limit of 2 keeps any further colons inside the value. Lines without a colon are
            ' skipped, and field names are case-sensitive.
            Pair = Split(vLines(intLoop), ":", 2)
            If UBound(Pair) > 0 Then
                Select Case Pair(0)
                    Case "TITLE"
                        ' Each TITLE starts a new preset. The fields that follow it, until the
                        ' next TITLE, go into the same slot.
                        intCount = intCount + 1
                        Titles(intCount) = Pair(1)
                    Case "DESC1"
                        FirstDescs(intCount) = Pair(1)
                    Case "DESC2"
                        SecondDescs(intCount) = Pair(1)
                    Case "FORMULA1"
                        FirstFormula(intCount) = Pair(1)
                    Case "FORMULA2"
                        SecondFormula(intCount) = Pair(1)
                    Case "LASTDAYONLY"
                        ' Accepts "true" in any case, or "-1". Every other value becomes False.
                        If LCase(Pair(1)) = "true" Or Pair(1) = "-1" Then
                            LastDayOnlys(intCount) = True
                        Else
                            LastDayOnlys(intCount) = False
                        End If
                    Case Else
                        cLog.AddAction("Unrecognised field " & Pair(0) & " in " & strPath)
                End Select
            End If
        Next

        FormulaCount = intCount
        If FormulaCount <= 0 Then
            Exit Function
        End If
        LoadSamples = True

        Exit Function
' An overflowing TITLE fails after intCount was already incremented, so subtracting 1 keeps only
' the fully stored presets.
Err_Handler:
        FormulaCount = intCount - 1
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    End Function

	
	Private Sub ShowSamples()
		
		Dim lngCount As Integer
		
		For lngCount = 1 To FormulaCount
			lstScans.Items.Add(Titles(lngCount))
		Next lngCount
		
	End Sub

    Private Sub lstScans_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstScans.SelectedIndexChanged
        ' Ignores indexing errors while the selection changes.
        On Error Resume Next
        lblDesc.Text = FirstDescs(lstScans.SelectedIndex + 1) & ". " & SecondDescs(lstScans.SelectedIndex + 1)
    End Sub
	
	Private Sub lstScans_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstScans.DoubleClick
		
		' Routes through the OK handler so that the same selection check and field copying apply.
		cmdOK.PerformClick()
		
	End Sub
	
	
    Private Sub lblDesc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDesc.Click

    End Sub
End Class
