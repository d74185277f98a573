' Converts the tab-separated price files of a PSM export into comma-separated files in a working
' folder under DATAPATH, then hands that folder to clsImportPrices for bulk import. Load sets the
' working folder and a default cutoff date. The Import button runs the conversion once for each
' ticked subfolder, EndOfDay then Intraday, and each run empties the working folder first, so each
' bulk import sees only its own subfolder's output. Progress events from the importer are drawn on
' Picture1.
Imports System.IO
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin


Public Class frmImportPSM
	' frmImportPSM - Import from PSM Export format
	'       10th December 2016

    Private WithEvents cProgress As New clsProgress
    Private WithEvents NewImp As clsImportPrices
    ''' <summary>
    ''' Stays empty until the form's Load handler sets it.
    ''' </summary>
    Dim OutPath As String = ""

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Hide()
    End Sub

    Private Sub cmdImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImport.Click

        On Error GoTo ErrHandler
        ' If the folder already exists, MkDir raises an error; the handler logs it and Resume Next
        ' carries on with the import.
        MkDir(OutPath)
        If chkEOD.Checked = True Then
            ImportPSM(Path.Combine(txtPSMPath.Text, "EndOfDay"))
        End If
        If chkIntraday.Checked = True Then
            ImportPSM(Path.Combine(txtPSMPath.Text, "Intraday"))
        End If

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdPSMPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPSMPath.Click

        txtPSMPath.Text = cFileSel.GetPath(txtPSMPath.Text, False)

    End Sub

    Private Sub frmImportPSM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo LoadError

        OutPath = Path.Combine(DATAPATH, "PSM") 'Default
        NewImp = New clsImportPrices
        ' Subtracts 14 whole days from the OLE date value, so the default cutoff is two weeks
        ' before today.
        lblDate.Text = cDateSubs.ShortFormatDate(Date.FromOADate(Now.ToOADate - 14))
        Exit Sub

LoadError:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub ImportPSM(ByVal InPath As String)
        Dim FNum As Integer
        Dim OutFile As StreamWriter
        Dim AfterDate As Boolean
        Dim LimitDate As Date ' earliest date to include
        Dim FName As String
        Dim DoFile As Boolean
        Dim Info() As String

        On Error GoTo ErrHandler

        If chkAfterDate.Checked = True Then
			AfterDate = True
			LimitDate = DateValue(lblDate.Text)
		Else
			AfterDate = False
		End If

        ' Deletes the previous run's .txt output so that BulkImportFromPath below picks up only
        ' the files written in this call.
        FName = Dir(Path.Combine(OutPath, "*.txt"))
        Do While FName <> ""
            cFile.EraseFile(Path.Combine(OutPath, FName))
            FName = Dir()
        Loop

        FName = Dir(Path.Combine(InPath, "*.txt"))
        If FName = "" Then
            cProgress.ShowProgressString(Picture1, 0, 0, "No data in " & InPath)
			Exit Sub
		End If
		Do While FName <> ""
			DoFile = True
			If LCase(FName) = "txtinfo.txt" Then DoFile = False
			If LCase(FName) = "entireportfolio_datek__total.txt" Then DoFile = False
			' Files with names longer than 44 characters are skipped along with the two named
			' files and any empty file.
			If Len(FName) > 44 Then DoFile = False

			If FileLen(Path.Combine(InPath, FName)) = 0 Then DoFile = False

			If DoFile Then
				OutFile = cFile.CreateOutputAsciiFile(Path.Combine(OutPath, FName))
				If Not OutFile Is Nothing Then
					FNum = FreeFile()
					FileOpen(FNum, Path.Combine(InPath, FName), OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
					Do While EOF(FNum) = False
						Info = Split(LineInput(FNum), vbTab)
						' Lines with fewer than seven tab fields are dropped silently.
						If UBound(Info) >= 6 Then
							' The cutoff is inclusive: a row dated on LimitDate is kept.
							If (AfterDate = False) Or (AfterDate = True And LimitDate <= DateValue(Info(0))) Then
								' 4 Sep 2013 - tidy up intraday dates
								OutFile.Write(Info(0) & ",") 'date
								' Input columns are date, time, low, open, high, close, ticker;
								' output is date, time unless it is 00:00, then ticker, open,
								' high, low, close. For example, "1/12/2016 00:00 9.5 10 11 10.5
								' ABC" becomes "1/12/2016,ABC,10,11,9.5,10.5".
								If Info(1) <> "00:00" Then
									OutFile.Write(Info(1) & ",") 'time
								End If
								OutFile.Write(Info(6) & ",") 'ticker
								OutFile.Write(Info(3) & ",") 'open
								OutFile.Write(Info(4) & ",") 'high
								OutFile.Write(Info(2) & ",") 'low
								OutFile.WriteLine(Info(5)) 'close
							End If
						End If
					Loop
					FileClose(FNum)
					OutFile.Close()
				End If
			End If
			FName = Dir()
		Loop

        NewImp.BulkImportFromPath(OutPath, False)

        Exit Sub

ErrHandler:
		' FNum is still zero if no input file was opened. On any error the open files are closed
		' and a message is shown, and the bulk import for this folder is skipped.
		If FNum Then
			FileClose(FNum)
		End If
		If Not (OutFile Is Nothing) Then
			OutFile.Close()
		End If
		MsgBox(Err.Number & " - " & Err.Description & " (ImportPSM) in " & InPath & FName)

	End Sub

    Private Sub lblDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDate.Click
        Dim Cut As Date

        On Error GoTo ErrHandler
        Cut = cGetDate.GetDate("Enter earliest date", Now)
        ' A picked date whose OLE value truncates to zero leaves the label unchanged.
        If CLng(Cut.ToOADate) <> 0 Then
            lblDate.Text = cDateSubs.ShortFormatDate(Cut)
        End If

        Exit Sub
ErrHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub NewImp_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles NewImp.Progress
        cProgress.ShowProgressString(Picture1, CurrentCount, TotalCount, StatusString)
    End Sub
End Class
