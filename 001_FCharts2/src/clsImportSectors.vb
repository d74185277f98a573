' Reads a sector file of "sector code, stock code" pairs and sets the Sector of each listed
' company in the global company list FCVar.cCo. The file is loaded, passed through clsFilterData,
' split on carriage returns and handled one line at a time, with a Progress event per line.
' Missing sector codes are added as tickers, and missing stock codes are too unless the
' DoNotAddNewCompanies setting is on. Any runtime error jumps to the bye label, which restores the
' mouse and logs the error.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Public Class clsImportSectors
	''Events
	Public Event Started()
	Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
	Public Event Finished(ByVal Cancelled As Boolean)
	
	
	Private Filter As New clsFilterData
	
	
	''General idea
	''we chew through the contents of a file
	
	Sub ImportSectors(ByVal Filename As String)

		On Error GoTo bye
		cSubs.BusyMouse()
		
		Dim sSectorCode As String
		Dim sStockCode As String
		Dim FileContents As String
		FileContents = ""
		
		Dim SectorFileNameParts() As String
		Dim RecordColumns() As String
		Dim bDoNotAddNewCompanies As Boolean
		' When set, unknown stock codes are not created. Sector codes are still added as tickers
		' either way.
		bDoNotAddNewCompanies = cSettings.sGet("DoNotAddNewCompanies", False)
		
		Dim LinesInFile As Integer
		Dim i As Integer
		
		If cFile.FileExists(Filename) Then
			
			cSettings.sSet("SECTORPATH", cFile.PathOnly((Filename)))
			
			cFile.LoadTextFile((Filename), FileContents, False)
			FileContents = Filter.FilterData((FileContents))
			
			' Lines are split on carriage return only.
			SectorFileNameParts = Split(FileContents, vbCr)
			
			LinesInFile = UBound(SectorFileNameParts) + 1
			
			For i = 0 To UBound(SectorFileNameParts)
				
				RecordColumns = Split(SectorFileNameParts(i), ",")
				' Three or more fields, such as "MINING,BHP,X", abort the whole import. Tickers
				' and sectors set on earlier lines stay, and the final progress and cleanup calls
				' below are skipped.
				If UBound(RecordColumns) >= 2 Then
					cSubs.NormalMouse()
					MsgBox("The file format is incorrect." & vbCrLf & "Please make sure your sector file consists of " & vbCrLf & "'Sector code, Stock Code' on sequential lines")
					Exit Sub
				End If
				
				' A line with one field, such as an empty line, is skipped but still counted in
				' progress.
				If UBound(RecordColumns) = 1 Then
					
					sSectorCode = UCase(Trim(RecordColumns(0)))
					sStockCode = UCase(Trim(RecordColumns(1)))
					
					If sSectorCode = "" Or sStockCode = "" Then
						'' just ignore
					Else
						If FCVar.cCo.TickerExists((sSectorCode)) Then
							''' continue
						Else
							FCVar.cCo.AddTicker(sSectorCode)
						End If
						If FCVar.cCo.TickerExists((sStockCode)) Then
							''' continue
						ElseIf bDoNotAddNewCompanies Then
							
						Else
							FCVar.cCo.AddTicker(sStockCode)
						End If
						' This is checked again because the stock may still be missing when adding
						' is turned off. Only existing companies get a sector.
						If FCVar.cCo.TickerExists((sStockCode)) Then
							FCVar.cCo.CompanyByCode(sStockCode).Sector = sSectorCode
						End If
					End If
				End If
				
				' The count covers every line, skipped ones included.
				RaiseEvent Progress("Importing Sectors", i + 1, LinesInFile)
			Next 
		End If
		cSubs.NormalMouse()
		RaiseEvent Progress("Sector file imported", 1, 1)
		ClearExcluded()
		KeepRequiredOnly()
		
		Exit Sub
bye: 
		
		cSubs.NormalMouse()
		cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
		
	End Sub
End Class
