' Collects text into a pending line and adds it to the list as one entry when CR is called, so
' callers build a line with one or more Display calls and then commit it with CR. When the user
' closes the form or presses Close, the form is hidden rather than closed, and its window
' placement is saved under "OutputForm" for Load to restore. Export writes each list entry as a
' comma-separated line.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Friend Class frmOutput
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Holds text from Display calls until CR moves it into the list.
	''' </summary>
	Private NextLine As String
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		cProgramSettingsW.StoreWindowSettings("OutputForm", Me)
		Me.Hide()
		cDelay.DoEvents()
	End Sub
	
	Public Sub Display(ByVal colErrors As Collection)
		Dim Msg As String
		Dim NewMsg As StringBuilder = New StringBuilder
		
		' Messages are joined with no separator, so "a" and "b" become "ab".
		For	Each Msg In colErrors
			NewMsg.Append(Msg)
		Next Msg
		NextLine = NextLine & NewMsg.ToString
	End Sub
	
    Public Sub Display(ByVal TextString As String)
        NextLine = NextLine & TextString
    End Sub
	
	Public Sub CR()
		On Error GoTo ErrorHandler
		
		' Runs even when nothing is pending, so CR alone adds a blank entry.
		List1.Items.Add(NextLine)
		NextLine = ""
		
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		' Logs the error and carries on with the next statement.
		Resume Next
	End Sub
	
	Public Sub ClearAll()
		On Error GoTo ErrorHandler
		
		List1.Items.Clear()
		
		Exit Sub
		
ErrorHandler: 
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Public Sub SetTitle(ByVal NewTitle As String)
		Me.Text = NewTitle
	End Sub
	
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		cLog.AddAction("Stub", System.Reflection.MethodBase.GetCurrentMethod)
		Exit Sub
	End Sub
	
	Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
		On Error GoTo ErrorHandler
		
		Dim NewFile As String = cFileSel.AskForFilename("SAVING contents of output form", "Output.csv", DATAPATH, "*.csv")
		If NewFile = "" Then Exit Sub
		
		Dim SaveText As StreamWriter
		SaveText = CType(cFile, LibLorbeto.SJFile.clsFile).CreateOutputAsciiFile(NewFile)
		
		If SaveText Is Nothing = False Then
			Dim strName As String
			cSubs.BusyMouse()
			Dim Cnt As Integer
			For Cnt = 0 To List1.Items.Count - 1
				
				strName = List1.Items.Item(Cnt).ToString
				' Each space becomes a comma and the loop collapses repeats, so "A  12 3" becomes
				' "A,12,3"; a leading or trailing space still leaves an edge comma.
				strName = Replace(strName, " ", ",")
				Do While InStr(strName, ",,") > 0
					strName = Replace(strName, ",,", ",")
				Loop
				SaveText.WriteLine(strName)
			Next Cnt
			
			SaveText.Close()
			MsgBox("Saved to " & NewFile)
		Else 
			MsgBox("Unable to write to " & NewFile)
		End If
		
		cSubs.NormalMouse()
		
		Exit Sub
		
ErrorHandler: 
		' Closes the writer if it was opened before the error.
		If SaveText Is Nothing = False Then
			SaveText.Close()
		End If
		
		cSubs.NormalMouse()
		cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub

    Private Sub frmOutput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.FCharts2

        cProgramSettingsW.ReadWindowSettings("OutputForm", Me, True)

    End Sub

    Private Sub frmOutput_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then

            ' Cancelling only closes started by the user keeps this form instance for reuse, while
            ' other close reasons proceed.
            Cancel = True

            cProgramSettingsW.StoreWindowSettings("OutputForm", Me)
            Me.Hide()
            cDelay.DoEvents()

        End If
        eventArgs.Cancel = Cancel
    End Sub
End Class
