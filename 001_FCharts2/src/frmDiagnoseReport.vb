Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' Shows what frmDiagnose found: frmDiagnose fills List1 with the files it found, then
''' GenerateReport writes the program's folders and each file's size and date into the report.
''' </summary>
Public Class frmDiagnoseReport

	Public Sub GenerateReport()
		Dim SB As New System.Text.StringBuilder
		Try
			SB.AppendLine("FCharts2 version " & LibLorbetoWin.App.App.Version & IIf(Registered, " (Pro)", " (SE)"))
			SB.AppendLine("Settings folder: " & APPLICATION_DATA_FOLDER)
			SB.AppendLine("Settings file:   " & SETTINGS_FILE_WITH_PATH)
			SB.AppendLine("Database:        " & DB_SETTINGS_FILEWITHPATH)
			SB.AppendLine("Data folder:     " & DATAPATH)
			SB.AppendLine("Log file:        " & cLog.CurrentLogFilename)
			SB.AppendLine()
			SB.AppendLine(List1.Items.Count & " files found:")
			For Each FileName As String In List1.Items
				If IO.File.Exists(FileName) Then
					Dim FI As New IO.FileInfo(FileName)
					SB.AppendLine(FileName & vbTab & FI.Length & " bytes" & vbTab & FI.LastWriteTime.ToString("yyyy-MM-dd HH:mm"))
				Else
					SB.AppendLine(FileName)
				End If
			Next
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
		txtReport.Text = SB.ToString
	End Sub

	Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
		If txtReport.Text <> "" Then My.Computer.Clipboard.SetText(txtReport.Text)
	End Sub

End Class
