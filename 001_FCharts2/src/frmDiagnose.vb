' Scans a chosen folder or drive for files related to the program and shows them in a report
' dialog. The scan covers the chosen location plus the program's local application folder and, in
' some cases, its Program Files folder. Paths that contain a keyword from ValidFiles are added to
' the report's list before the report is generated and shown. Load must run first because it
' creates Report and connects the library's FillingFolder event to the status bar. Stop and Quit
' interrupt a scan by setting a shared flag that the scan loop checks.
Option Strict Off
Option Explicit On
Imports LibLorbeto
Imports LibLorbeto.SJFile
Imports LibLorbeto.cColours
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoWin.App
Public Class frmDiagnose
	''' <summary>
	''' Pieces are separated by spaces so Split can break them apart, and each piece starts with
	''' cSubs.SepChar, so a keyword only matches where a path segment begins with that name.
	''' </summary>
	Private ValidFiles As String = cSubs.SepChar & "FCharts2.ini " & cSubs.SepChar & "FCharts2.exe " & cSubs.SepChar & "FC2Co.xml " & cSubs.SepChar & "dll"
	''' <summary>
	''' A semicolon-separated list of wildcard patterns passed to the recursive file search.
	''' </summary>
	Const ValidExtensions As String = "*.fcharts2;*.xml;*.ini"
	Private Report As frmDiagnoseReport
	''' <summary>
	''' Set by Stop or Quit and checked by cmdNext_Click between its phases and on each file.
	''' </summary>
	Private StopFilling As Boolean
	Private FilesArray() As String
	Private WithEvents cProgress As New LibLorbetoWin.clsProgress
	Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNext.Click
		On Error GoTo ErrorHandler
		Dim l As Integer
		Dim KeyWord As String
		Dim t As Integer
		Dim i As Integer
		Dim Buflen As Integer
		Dim DirectoryString As String
		Dim FileString As String
		Dim Files As clsCollection(Of String)
		Dim sindex As Integer

		FilesArray = Nothing
		FilesArray = Split(ValidFiles)
		' Split with no delimiter splits on spaces, giving four keywords, so Buflen is 3.
		Buflen = UBound(FilesArray)
		Report.List1.Items.Clear()
		' A Stop pressed during an earlier scan must not end this one.
		StopFilling = False
		cmdStop.Visible = True

		If Option1.Checked = True Then
			DirectoryString = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
			cLog.AddAction("Starting scan of " & DirectoryString)
		ElseIf optDataFolder.Checked Then
			DirectoryString = FCVar.DATAPATH
			cLog.AddAction("Starting scan of " & FCVar.DATAPATH)
		ElseIf optMyDocs.Checked Then
			DirectoryString = My.Computer.FileSystem.SpecialDirectories.MyDocuments
			cLog.AddAction("Starting scan of " & DirectoryString)
		Else
			DirectoryString = cmbDrive.Text
			DirectoryString = Strings.Left(DirectoryString, InStr(DirectoryString, " ") - 1)
			DirectoryString = DirectoryString & cSubs.SepChar()
			cLog.AddAction("Starting scan of entire drive " & DirectoryString)
		End If

		Files = New clsCollection(Of String)

		cProgress.ShowProgressString(picStatus, 0, 1, "Scanning " & DirectoryString, BlackInk, WhiteInk)
		cDelay.DoEvents()
		cSubs.BusyBGmouse()

		' Both app folders are searched without recursion and without the extension filter. When
		' Option1 is chosen, Program Files is skipped here because the recursive scan below
		' already covers it.
		cFile.FillFiles(cSpecialFolders.LocalAppFolderNoVersion, "*.*", Files)
		If Not Option1.Checked Then
			cFile.FillFiles(System.IO.Path.Combine(cSpecialFolders.ProgramFilesFolder, "FCharts2"), "*.*", Files)
		End If
		cFile.FillFilesRecursed(DirectoryString, ValidExtensions, Files)
		If StopFilling Then
			cSubs.NormalMouse()
			Exit Sub
		End If

		l = Files.Count
		' This loop treats Files as 1-based.
		For i = 1 To l
			t += 1
			' t counts up to 51 before it is reset, so the progress bar is redrawn once every 51
			' files rather than on every file.
			If t > 50 Then
				cProgress.ShowProgressString(picStatus, i, l, i & " of " & l)
				t = 0
			End If
			If StopFilling Then
				cSubs.NormalMouse()
				Exit Sub
			End If
			FileString = Files.Item(i)

			For sindex = 0 To Buflen
				KeyWord = FilesArray(sindex)
				' InStr returns the match position, and any nonzero value counts as True. Text
				' comparison ignores case, so a path segment starting "fcharts2.ini" still
				' matches. Exit For stops a path from being listed twice when it holds two
				' keywords.
				If InStr(1, FileString, KeyWord, CompareMethod.Text) Then
					Report.List1.Items.Add(DirectoryString & Files.Item(i))
					Exit For
				End If
			Next
		Next i
		cProgress.ShowProgressStringForced(picStatus, 1, 1, "Finished scanning " & DirectoryString)

		cSubs.NormalMouse()
		cDelay.DoEvents()
		cLog.AddAction("Finished scan. Generating report.")

		Report.GenerateReport()

		cmdStop.Visible = False
		cLog.AddAction("Displaying report")
		Report.ShowDialog()
		Exit Sub
' Each failing statement is logged, and execution then continues at the statement after it, so the
' scan goes on instead of ending.
ErrorHandler:
		cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub

    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        ' cFile.StopFill is the library's flag. StopFilling is the flag checked by this form's own
        ' loop.
        cFile.StopFill = True
        StopFilling = True
        cDelay.DoEvents()
        Me.Hide()
        cDelay.DoEvents()

    End Sub

    ''' <summary>
    ''' Returns Filename when it appears anywhere in the ValidFiles text, ignoring case, and an
    ''' empty string otherwise. Because this is a substring test, partial names such as "FCharts2"
    ''' also match.
    ''' </summary>
    Private Function FChartsFile(ByVal Filename As String) As String
        FChartsFile = ""
        If InStr(1, ValidFiles, Filename, CompareMethod.Text) Then
            FChartsFile = Filename
        End If
    End Function

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        cmdStop.Visible = False
        cFile.StopFill = True
        StopFilling = True
        cProgress.ShowProgressString(picStatus, 0, 1, "Stopped", RedInk, WhiteInk)
    End Sub

    Private Sub cmdViewLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewLog.Click
        cFile.RunFile(cLog.CurrentLogFilename)
    End Sub

    Private Sub frmDiagnose_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Each FillingFolder event from the file search updates the status bar with the folder
        ' being scanned.
        AddHandler cFile.FillingFolder, AddressOf cFile_FillingFolder
        Me.Text = "FCharts Diagnostics Version " & LibLorbetoWin.App.App.Version

        Report = New frmDiagnoseReport

		SetupDriveLetters()
		cmbDrive.Enabled = True
		StopFilling = False
		Option1.Text = "Scan " & My.Computer.FileSystem.SpecialDirectories.ProgramFiles
		optMyDocs.Text = "Scan " & My.Computer.FileSystem.SpecialDirectories.MyDocuments
		cLog.AddAction("Starting Diagnostic")
	End Sub

    Private Sub frmDiagnose_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        cLog.AddAction("Finishing Diagnostic")
        ' The report form is created once in Load and reused for every scan, so it is closed here
        ' with its owner.
        Report.Close()
        Report = Nothing
    End Sub

    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        ' eventSender is an Object, so reading .Checked depends on late binding, which Option
        ' Strict Off allows.
        If eventSender.Checked Then
            cmbDrive.Enabled = False
        End If
    End Sub

    Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
        If eventSender.Checked Then
            cmbDrive.Enabled = True
        End If
    End Sub

    Private Sub cFile_FillingFolder(ByVal FolderName As String)
        cProgress.ShowProgressString(picStatus, 0, 1, "Scanning " & FolderName, BlackInk, WhiteInk)
    End Sub

    Private Sub SetupDriveLetters()
        Dim i As Short
        Dim TDL As String
        Dim CurrentChar As String
        Dim ADriveNum As Integer

        cmbDrive.Items.Clear()
        Try
            ADriveNum = 65
            ' Character codes 65 through 90 are the letters A through Z.
            For i = ADriveNum To ADriveNum + 25
                CurrentChar = Chr(i)
                Select Case cFile.DriveType(CurrentChar)

                    ' Letters with no drive, or whose type is unknown, are left out of the list.
                    Case LibLorbetoWin.Globals.modGlobals.DriveTypes.Unknown,
                        LibLorbetoWin.Globals.modGlobals.DriveTypes.NoRootDir
                        'do nothing
                    Case Else
                        TDL = CurrentChar & ":" & cSubs.SepChar()

                        cmbDrive.Items.Add(TDL)

                End Select
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            ' If no drive was added, the list is empty and setting the index throws, which is
            ' ignored here.
            cmbDrive.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub
End Class
