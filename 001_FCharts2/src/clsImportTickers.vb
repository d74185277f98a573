' Asks the user for a CSV file and creates company records for any tickers in it that are not yet
' known. The file is read line by line, and tickers from a given column are collected in a
' clsTickers list seeded with all existing tickers. The new ones are then passed in one call to
' FCVar.cCo.AddNewCompaniesFromcTickers. The folder of the chosen file is saved as TICKERPATH so
' the next dialog opens there.
Imports LibLorbetoWin.Globals

Public Class clsImportTickers
	''Events
	Public Event Started()
	Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
	Public Event Finished(ByVal Cancelled As Boolean)
	
	Private Filter As New clsFilterData
	
	Sub ImportTickers()
		On Error GoTo bye
		
		
		Dim Filename As String
		
		Dim s As String
		' Starts in the last used folder, or in DATAPATH if that folder no longer exists.
		s = cSettings.sGet("TICKERPATH", FCVar.DATAPATH)
		
		If Not cFile.FolderExists((s)) Then
			s = FCVar.DATAPATH
		End If
		
		' An empty name means the user cancelled, and nothing is done.
		Filename = cFileSel.AskForFilename("Choose a TICKER file to import", s, "*.CSV")
		If Filename = "" Then
			''abandon
		Else
			If cFile.FileExists((Filename)) Then
				
				' ForceAdd is True, so the DoNotAddNewCompanies setting and the length limits are
				' bypassed. The line count returned is not used.
				CountLinesAndAddNewTickers((Filename), 0, True)
				s = cFile.PathOnly((Filename))
				cSettings.sSet("TICKERPATH", s)
			End If
		End If
		
		Exit Sub
bye: 
		
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
		' Execution resumes at the statement after the one that failed.
		Resume Next
	End Sub
	
	
	
	''' <summary>
	''' Returns the number of lines read. Lines are counted even when adding is turned off, and
	''' after an error the count reached so far is returned.
	''' </summary>
	Private Function CountLinesAndAddNewTickers(ByVal Filename As String, ByVal ZeroBasedTickerCol As Integer, ByVal ForceAdd As Boolean) As Integer
		On Error GoTo Bye
		Dim i As Integer
		
		i = 0
		
		
		If Not cFile.FileExists(Filename) Then
			CountLinesAndAddNewTickers = i
			Exit Function
		End If
		
		
		Dim MaxTickerSize As Integer
		Dim MinTickerSize As Integer
		' These length limits, 1 to 40 by default, apply only when ForceAdd is False.
		MaxTickerSize = cSettings.sGet("MaxCodeLen", 40)
		MinTickerSize = cSettings.sGet("MinCodeLen", 1)
		Dim DoNotAddNewCompanies As Boolean
		DoNotAddNewCompanies = cSettings.sGet("DoNotAddNewCompanies", False)
		
		
		
		
		
		RaiseEvent Progress("Adding New Company Records", 0, 0)
		
		Dim F As Integer
		Dim li As String
		
		Dim Columns() As String
		Dim Ticker As String
		
		''we'll probably add tickers
		
		Dim TList As clsTickers
		TList = New clsTickers
		
		
		' Seeding the list with every known ticker lets InList reject codes that already exist.
		' This is done only when adding is allowed.
		If ForceAdd Or Not DoNotAddNewCompanies Then
			TList.FillAllTickers()
		End If
		
		F = FreeFile()
		FileOpen(F, Filename, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
		Dim TickersAdded As Integer
		TickersAdded = 0
		
		Do While Not EOF(F)
			
			li = LineInput(F) ''gets the next line
			
			If ForceAdd Or Not DoNotAddNewCompanies Then
				Columns = Split(li, ",")
				If UBound(Columns) < 0 Then
					Ticker = ""
				Else
					' If a line has fewer fields than ZeroBasedTickerCol + 1, this raises an error
					' and control goes to Bye. None of the collected tickers are then added.
					Ticker = UCase((Columns(ZeroBasedTickerCol)))
					' A header cell reading "ticker" in any case is skipped, because the value was
					' uppercased first.
					If Ticker = "TICKER" Then
						
						Ticker = ""
					End If
				End If
				
				' Example: with limits 1 to 40 and ForceAdd False, "BHP" (length 3) passes. A
				' repeat of "BHP" later in the file fails, because InList already holds it.
				If (ForceAdd Or ((Len(Ticker) >= MinTickerSize) And (Len(Ticker) <= MaxTickerSize))) _
				   And Ticker <> "" And Not (TList.InList(Ticker)) Then
					TList.AddToList(Ticker)
					cLog.AddAction("Adding ticker " & Ticker)
					TickersAdded = TickersAdded + 1
				End If
			End If
			i = i + 1
		Loop 
		
		FileClose((F))
		
		If ForceAdd Or Not DoNotAddNewCompanies Then
			' Companies are created only after the whole file has been read.
			FCVar.cCo.AddNewCompaniesFromcTickers((TList))
			RaiseEvent Progress("Added " & CStr(TickersAdded) & "  Tickers", 0, 0)
		End If
		
		TList = Nothing
		CountLinesAndAddNewTickers = i
		Exit Function
Bye: 
		' On error the file is closed and logged, and the collected tickers are not added.
		FileClose((F))
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
		CountLinesAndAddNewTickers = i
	End Function
End Class
