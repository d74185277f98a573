' Keeps the set of index watchlists in memory and saves it to Index.xml in DATAPATH. colIDXByID
' holds clsIDX objects keyed by their ID as text. colIDXByTitle maps each title to its ID and is
' rebuilt by ReindexTitles after every add, delete, update and load, so the ID collection is the
' authoritative one. Loading always puts ID 0 titled "All" first. Saving leaves it out, and
' UpdateIDX and DeleteIDXByID refuse to change it. Enumerating the class walks the ID collection.
Imports System.Text
Imports LibLorbetoWin.Globals

''The object users deal with for Item watchlists
Public Class clsIndexItems
	Implements IEnumerable
	'''All storage for Item watchlists is in these two collections
	Private colIDXByID As New Collection
	''' <summary>
	''' The keys are titles and the values are IDs. Collection keys are case-insensitive, so two
	''' titles that differ only in case collide.
	''' </summary>
	Private colIDXByTitle As New Collection
	
	Public Sub New()
		MyBase.New()
		
	End Sub
	
	
	Public ReadOnly Property Count() As Integer
		Get
			Count = colIDXByID.Count
		End Get
	End Property
	
	Public Function SaveWatchlists() As Boolean
		Dim bResult As Boolean
		bResult = False
		
		Dim IDXFN As String
		IDXFN = IDXFilename()
		
		
		Try
			' A failure to erase the old file is logged and the save still goes ahead.
			cFile.EraseFile((IDXFN))
		Catch ex As Exception
			cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
		End Try
		
		
		Dim IDXString As StringBuilder
		IDXString = New StringBuilder
		
		Dim idx As clsIDX
		
		Try
			IDXString.AppendLine("<INDEXES>")
			
			For Each idx In colIDXByID
				' ID 0 is skipped because LoadWatchlists recreates it.
				If idx.ID > 0 Then
					IDXString.AppendLine(vbTab & "<IDX>")
					IDXString.AppendLine(vbTab & vbTab & cXML.EncloseInt(idx.ID, "<ID>", "</ID>"))
					IDXString.AppendLine(vbTab & vbTab & cXML.Enclose(idx.Title, "<TITLE>", "</TITLE>"))
					IDXString.AppendLine(vbTab & "</IDX>")
				End If
			Next 
			
			IDXString.AppendLine("</INDEXES>")
			cFile.WriteTextFile((IDXFN), (IDXString.ToString), False)
			bResult = True
			
		Catch ex As Exception
			cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
		End Try
		
		Return bResult
	End Function
	
	Public Function LoadWatchlists() As Boolean
		
		Dim bResult As Boolean
		bResult = False
		
		
		''get file into string
		colIDXByID.Clear()
		colIDXByTitle.Clear()
		
		Dim IDXFN As String
		IDXFN = IDXFilename()
		
		Dim s As String
		s = ""
		
		Try
			
			' The built-in "All" entry is added before the file is read, so it exists even if the
			' file is missing or empty.
			Dim idx As New clsIDX
			idx.ID = 0
			idx.Title = "All"
			colIDXByID.Add(idx, CStr(idx.ID))
			
			cFile.LoadTextFile((IDXFN), s, False)
			
			Dim IDXText(1) As String
			
			If cXML.ExtractXMLArray((s), "<INDEXES>", "</INDEXES>", "</IDX>", IDXText) Then
				Dim Line As String
				
				For Each Line In IDXText
					If Line.Contains("<IDX>") Then
						idx = New clsIDX
						idx.ID = cXML.ExtractInt(Line, "<ID>", "</ID>")
						
						
						idx.Title = cXML.ExtractBetweenTags((Line), "<TITLE>", "</TITLE>")
						
						' A file entry whose ID already exists, including 0, makes Add throw. The
						' Catch then returns False with the entries read so far, and the title
						' index is not rebuilt.
						colIDXByID.Add(idx, CStr(idx.ID))
						
						
					End If
				Next 
			End If
			
			ReindexTitles()
			
			bResult = True
			
		Catch ex As Exception
			cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
		End Try
		
		Return bResult
	End Function
	
	
	Public Function ClearWatchlists() As Boolean
		
		colIDXByID.Clear()
		colIDXByTitle.Clear()
		
	End Function
	
	Public Function IDXByID(ByVal ID As Integer) As clsIDX
		Dim s As String
		s = CStr(ID)
		
		Dim idx As clsIDX
		
		Try
			' An unknown ID gets a default entry through the global cIDXs, titled for example
			' "Index 7" for ID 7. If the entry is still absent, Item throws and Nothing is
			' returned.
			If colIDXByID.Contains(s) Then
				
			Else
				idx = New clsIDX
				idx.ID = ID
				idx.Title = "Index " & CStr(ID)
				cIDXs.UpdateIDX((idx))
			End If
			IDXByID = colIDXByID.Item(s)
			
		Catch ex As Exception
			cLog.AddAction("Index ID " & CStr(ID) & " does not exist", Reflection.MethodBase.GetCurrentMethod())
			IDXByID = Nothing
		End Try
		
	End Function
	
	
	Public Function IDXByTitle(ByVal IDXTitle As String) As clsIDX
		
		
		Try
			
			Dim ID As Integer
			' A missing title throws here and gives Nothing. A found title returns the ID stored
			' by ReindexTitles.
			ID = colIDXByTitle.Item(IDXTitle)
			
			IDXByTitle = IDXByID(ID)
			
		Catch ex As Exception
			cLog.AddAction("Title " & IDXTitle & " not found", Reflection.MethodBase.GetCurrentMethod())
			IDXByTitle = Nothing
		End Try
		
	End Function
	
	
	Public Function AddIDX(ByVal Title As String) As Integer
		
		Dim idx As clsIDX
		
		Try
			' A duplicate title returns 0. Since 0 is also the ID of "All", a result of 0 means
			' nothing was added.
			If colIDXByTitle.Contains(Title) Then
				''don't add again
				AddIDX = 0
			Else
				idx = New clsIDX
				idx.Title = Title
				idx.ID = UnusedID()
				
				colIDXByID.Add((idx), CStr(idx.ID))
				
				AddIDX = idx.ID
				
			End If
			
			ReindexTitles()
			
		Catch ex As Exception
			AddIDX = 0
		End Try
		
	End Function
	
	Public Function DeleteIDXByID(ByVal ID As Integer) As Boolean
		Dim bDeleted As Boolean
		
		bDeleted = False
		
		' ID 0 is the "All" entry and cannot be removed.
		If ID = 0 Then
			cLog.AddAction("User attemped to delete index 0. Denied.", Reflection.MethodBase.GetCurrentMethod())
		Else
			Dim s As String
			s = CStr(ID)
			Try
				If colIDXByID.Contains(s) Then
					colIDXByID.Remove(s)
					ReindexTitles()
					bDeleted = True
					
				End If
				
			Catch ex As Exception
				cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
			End Try
			
		End If
		
		Return bDeleted
	End Function
	
	Public Function DeleteIDXByTitle(ByVal Title As String) As Boolean
		
		Dim bDeleted As Boolean
		
		bDeleted = False
		
		Try
			If colIDXByTitle.Contains(Title) Then
				' DeleteIDXByID already rebuilds the title index when it removes an entry.
				bDeleted = DeleteIDXByID(CInt(colIDXByTitle.Item(Title)))
				ReindexTitles()
				
			End If
			
			
		Catch ex As Exception
			cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
		End Try
		
		Return bDeleted
	End Function
	
	''beware of changing the title
	
	Public Function UpdateIDX(ByVal IDX As clsIDX) As Boolean
		
		Dim bResult As Boolean
		bResult = False
		
		''prevent interfering with the All index
		If IDX.ID = 0 Then
			cLog.AddAction("User attemped to modify index 0. Denied.", Reflection.MethodBase.GetCurrentMethod())
		Else
			Dim s As String
			s = CStr(IDX.ID)
			
			Try
				' A blank title becomes "Index ID n". This differs from the "Index n" default used
				' by IDXByID.
				If IDX.Title = "" Then
					IDX.Title = "Index ID " & s
				End If
			Catch ex As Exception
				cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
			End Try
			
			Try
				' Removing and then re-adding replaces any entry with the same ID by the object
				' passed in. A previously unknown ID is simply added, and a failed Add is ignored.
				If colIDXByID.Contains(s) Then
					colIDXByID.Remove(s)
				End If
			Catch ex As Exception
				cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
			End Try
			
			
			Try
				colIDXByID.Add((IDX), s)
			Catch ex As Exception
			End Try
			
			ReindexTitles()
			
			bResult = True
		End If
		
		Return bResult
	End Function
	
	''make titles all consistent
	Private Function ReindexTitles()
		
		colIDXByTitle.Clear()
		
		''and repopulate
		
		Dim ItemList As clsIDX
		
		Try
			For Each ItemList In colIDXByID
				' A duplicate title throws here. The loop stops, so later entries have no title
				' key, and False is returned.
				colIDXByTitle.Add(ItemList.ID, ItemList.Title)
			Next 
			
			ReindexTitles = True
			
		Catch ex As Exception
			cLog.AddAction((ex), Reflection.MethodBase.GetCurrentMethod())
			ReindexTitles = False
		End Try
		
	End Function
	
	
	Private Function UnusedID() As Integer
		
		' The search starts just past the count, which includes "All", and steps up until a free
		' ID is found. Example: with IDs 0, 1 and 3 the count is 3, so 4 is tried and returned.
		' With IDs 0, 1 and 2 the result is 3.
		UnusedID = colIDXByID.Count + 1
		
		Do Until Not colIDXByID.Contains(CStr(UnusedID))
			UnusedID = UnusedID + 1
		Loop 
		
	End Function
	''make the watchlist file name
	
	Public Function IDXFilename() As String
		IDXFilename = IO.Path.Combine(FCVar.DATAPATH, "Index.xml")
	End Function
	
	Public Function Contains(ByVal ID As Integer) As Boolean
		
		Dim s As String
		
		s = CStr(ID)
		Contains = colIDXByID.Contains(s)
		
	End Function
	
	Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
		' Items come back in insertion order, which is "All" first after a load.
		GetEnumerator = colIDXByID.GetEnumerator
	End Function
End Class
