' Keeps the program's watchlists. colWLItemsByID holds clsWatchListItem objects keyed by their ID
' as text, and colWLByTitle maps each title to its ID; ReindexTitles rebuilds the title map from
' the ID collection after each change. Watchlist 0, "All", is created on every load and never
' written to file. DeleteWLByID refuses ID 0, and UpdateWL refuses ID 0 and the title mapped to 0.
' LoadWatchlists reads a tag-delimited text file and adds three defaults when the file yields no
' lists; SaveWatchlists writes back every list with an ID above 0. Lookups, company counts and
' checklist filling draw on the global company collection cCo and the global cWLs.
Option Explicit On

Imports LibLorbetoWin.Globals
Imports FCharts2.modGlobalsWatchlist

Public Class clsWatchListItems
    Implements IEnumerable


    ''' <summary>
    ''' Builds and parses the tag-enclosed text of the watchlist file.
    ''' </summary>
    Private cHtml As New LibLorbeto.XMLClasses.clsXml
    ''' <summary>
    ''' Keys are CStr(ID); enumeration follows insertion order, so "All" comes first after a load.
    ''' </summary>
    Private colWLItemsByID As New Collection
    ''' <summary>
    ''' Keys are titles and values are IDs; Visual Basic Collection keys ignore case, so "Tech" and
    ''' "tech" count as the same title.
    ''' </summary>
    Private colWLByTitle As New Collection

    Public ReadOnly Property Count As Integer
        Get
            Count = colWLItemsByID.Count
        End Get
    End Property

    ''' <summary>
    ''' The file is erased and then rewritten whole; the result is whether WriteTextFile succeeded.
    ''' </summary>
    Public Function SaveWatchlists() As Boolean
        SaveWatchlists = False
        Try
            cFile.EraseFile(WATCHLIST_FILE)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            ' Swallow erasure errors. It probably means the file hasn't yet been created.
        End Try

        Dim sb As New System.Text.StringBuilder

        Try
            sb.AppendLine("<WATCHLISTS>")
            Dim cWL As clsWatchListItem

            For Each cWL In colWLItemsByID
                ' ID 0 is left out because LoadWatchlists always recreates it.
                If cWL.ID > 0 Then
                    sb.AppendLine(vbTab & "<WL>")
                    sb.AppendLine(vbTab & vbTab & cHtml.EncloseInt(cWL.ID, "<ID>", "</ID>"))
                    sb.AppendLine(vbTab & vbTab & cHtml.Enclose(cWL.Title, "<TITLE>", "</TITLE>"))
                    sb.AppendLine(vbTab & "</WL>")
                End If
            Next cWL
            sb.AppendLine("</WATCHLISTS>")
            Dim Written As Boolean = cFile.WriteTextFile(WATCHLIST_FILE, sb.ToString, False)
            ReindexTitles()
            SaveWatchlists = Written
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public Function LoadWatchlists() As Boolean
        Dim cWL As clsWatchListItem

        LoadWatchlists = False
        colWLItemsByID.Clear()
        colWLByTitle.Clear()

        Dim strBuffer As String = ""

        Try
            ' "All" is added with ID 0 before the file is read, so file entries cannot take that
            ' key.
            cWL = New clsWatchListItem("All", 0)
            colWLItemsByID.Add(cWL, CStr(cWL.ID))
            cFile.LoadTextFile(WATCHLIST_FILE, strBuffer, False)
            Dim arrWL(1) As String
            Dim str As String

            If cHtml.ExtractXMLArray(strBuffer, "<WATCHLISTS>", "</WATCHLISTS>", "</WL>", arrWL) Then
                For Each str In arrWL
                    ' Pieces without a <WL> tag are skipped.
                    If str.Contains("<WL>") Then
                        cWL = New clsWatchListItem()
                        cWL.ID = cHtml.ExtractInt(str, "<ID>", "</ID>")
                        cWL.Title = cHtml.ExtractBetweenTags(str, "<TITLE>", "</TITLE>")
                        ' A duplicate ID in the file makes Add throw, so the load ends in the
                        ' Catch, returns False and leaves only the lists read so far.
                        colWLItemsByID.Add(cWL, CStr(cWL.ID))
                    End If
                Next
            End If

            ' A count of 1 means only "All" was loaded, so lists 1 to 3 are added and saved at
            ' once.
            If colWLItemsByID.Count = 1 Then
                AddDefaultWL()
            End If
            ReindexTitles()
            LoadWatchlists = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public Function ClearWatchlists() As Boolean
        colWLItemsByID.Clear()
        colWLByTitle.Clear()
    End Function

    ''' <summary>
    ''' Returns the list with this ID and creates a "Watch n" list when the ID is missing. Nothing
    ''' is returned, and the failure logged, when the lookup still fails.
    ''' </summary>
    Public Function WLByID(ByVal ID As Integer) As clsWatchListItem
        Dim cWL As clsWatchListItem
        Dim IDkey As String

        Try
            IDkey = CStr(ID)

            If colWLItemsByID.Contains(IDkey) = False Then
                ' Add empty watchlist
                cWL = New clsWatchListItem("Watch " & CStr(ID), ID)
                ' Creation goes through the global cWLs rather than this instance. For ID 0,
                ' UpdateWL refuses, so the Item lookup below throws.
                cWLs.UpdateWL(cWL)
            End If
            WLByID = CType(colWLItemsByID.Item(IDkey), clsWatchListItem)
        Catch ex As Exception
            cLog.AddAction("Watchlist ID " & ID & " does not exist", System.Reflection.MethodBase.GetCurrentMethod)
            WLByID = Nothing
        End Try
    End Function

    ''' <summary>
    ''' An unknown title throws on Item and returns Nothing.
    ''' </summary>
    Public Function WLByTitle(ByVal WLTitle As String) As clsWatchListItem
        Dim ID As Integer
        Dim cWL As clsWatchListItem

        Try
            ID = CType(colWLByTitle.Item(WLTitle), Integer)
            cWL = WLByID(ID)

            WLByTitle = cWL
        Catch ex As Exception
            cLog.AddAction("Title " & WLTitle & " not found", System.Reflection.MethodBase.GetCurrentMethod)
            WLByTitle = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the new ID, or -1 when the title is already used or an error occurs.
    ''' </summary>
    Public Function AddWL(ByVal Title As String) As Integer
        Dim cWL As clsWatchListItem
        Dim ID As Integer

        Try
            If colWLByTitle.Contains(Title) = True Then
                ' Title exists
                AddWL = -1
            Else
                cWL = New clsWatchListItem(Title, UnusedID())
                colWLItemsByID.Add(cWL, CStr(cWL.ID))
                AddWL = cWL.ID
            End If
            ReindexTitles()
        Catch ex As Exception
            AddWL = -1
        End Try
    End Function

    ''' <summary>
    ''' Companies that still list the deleted ID are not changed here.
    ''' </summary>
    Public Function DeleteWLByID(ByVal ID As Integer) As Boolean
        DeleteWLByID = False

        If ID = 0 Then
            cLog.AddAction("User attemped to delete watchlist 0. Denied.", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Function
        End If

        Dim IDkey As String
        IDkey = CStr(ID)

        Try
            If colWLItemsByID.Contains(IDkey) = True Then
                colWLItemsByID.Remove(IDkey)
                ReindexTitles()
                DeleteWLByID = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public Function DeleteWLByTitle(ByVal Title As String) As Boolean
        DeleteWLByTitle = False

        Try
            If colWLByTitle.Contains(Title) = True Then
                DeleteWLByTitle = DeleteWLByID(CType(colWLByTitle.Item(Title), Integer))
                ReindexTitles()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Inserts or replaces a list in a fixed order. It refuses ID 0, gives a negative ID an unused
    ''' one, names an untitled list, refuses the title of "All", removes any entry with the same ID,
    ''' merges any other list with the same title into this one and then adds WL.
    ''' </summary>
    Public Function UpdateWL(ByVal WL As clsWatchListItem) As Boolean
        Dim ID As Integer
        Dim IDkey As String

        UpdateWL = False
        If WL.ID = 0 Then
            cLog.AddAction("User attemped to modify watchlist 0. Denied.", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Function
        End If

        If WL.ID < 0 Then
            ' The new ID is written to the caller's object, so callers can read it back after the
            ' call.
            WL.ID = UnusedID()
        End If
        IDkey = CStr(WL.ID)

        Try
            If WL.Title = "" Then WL.Title = "Watchlist ID " & IDkey
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        ' This blocks replacing "All" by title, such as an update titled "All" with ID 5.
        If colWLByTitle.Contains(WL.Title) AndAlso CType(colWLByTitle.Item(WL.Title), Integer) = 0 Then
            cLog.AddAction("User attemped to replace watchlist 0. Denied.", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Function
        End If

        Try
            If colWLItemsByID.Contains(IDkey) = True Then
                colWLItemsByID.Remove(IDkey)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            ' If list 4 is titled "Tech" and WL is ID 7 titled "Tech", list 4 is removed and its
            ' companies move to list 7. When the title already belongs to WL.ID itself, companies
            ' are removed and re-added to the same ID.
            If colWLByTitle.Contains(WL.Title) Then
                ID = CType(colWLByTitle.Item(WL.Title), Integer)
                If colWLItemsByID.Contains(CStr(ID)) Then
                    colWLItemsByID.Remove(CStr(ID))
                End If
                colWLByTitle.Remove(WL.Title)

                ' Move any companies in the replaced watchlist to this one
                For Each c As clsCompany In cCo
                    If c.InWatchByID(ID) Then
                        c.RemoveFromWatchByID(ID)
                        c.AddToWatchByID(WL.ID)
                    End If
                Next
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            ' An Add failure is ignored, and the method still returns True.
            colWLItemsByID.Add(WL, IDkey)
        Catch
        End Try
        ReindexTitles()
        UpdateWL = True
    End Function

    ''' <summary>
    ''' With duplicate titles, the Add throws, so the error is logged and the title map is left
    ''' partly built.
    ''' </summary>
    Private Function ReindexTitles()
        Dim cWL As clsWatchListItem

        colWLByTitle.Clear()
        Try
            For Each cWL In colWLItemsByID
                colWLByTitle.Add(cWL.ID, cWL.Title)
            Next cWL
            ReindexTitles = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            ReindexTitles = False
        End Try
    End Function

    Private Function UnusedID() As Integer
        Dim ID As Integer

        ' Starts at Count + 1 and counts up; with IDs 0, 1, 2 and 5 the count is 4, so 5 is tried,
        ' found taken, and 6 is returned.
        ID = colWLItemsByID.Count + 1
        Do While colWLItemsByID.Contains(CStr(ID))
            ID += 1
        Loop
        UnusedID = ID
    End Function

    Public Function Contains(ByVal ID As Integer) As Boolean
        Dim Key As String

        Key = CStr(ID)
        Contains = colWLItemsByID.Contains(Key)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return colWLItemsByID.GetEnumerator
    End Function

    Private Sub AddDefaultWL()
        Dim WL As clsWatchListItem

        WL = New clsWatchListItem("Favourites", 1)
        colWLItemsByID.Add(WL, CStr(WL.ID))
        WL = New clsWatchListItem("Close Watch", 2)
        colWLItemsByID.Add(WL, CStr(WL.ID))
        WL = New clsWatchListItem("Held", 3)
        colWLItemsByID.Add(WL, CStr(WL.ID))
        SaveWatchlists()
    End Sub

    Public Sub FillWatchListCheckList(ByRef chklstWL As CheckedListBox)
        Dim cWLItem As clsWatchListItem

        Try
            chklstWL.SuspendLayout()
            chklstWL.Items.Clear()

            ' Items show their TitleWithCount property, so CountCompanyPerWatchlist should run
            ' first for the counts to be current.
            chklstWL.DisplayMember = "TitleWithCount"

            ' This enumerates the global cWLs, not this instance, and leaves out "All".
            For Each cWLItem In cWLs
                If cWLItem.ID > 0 Then chklstWL.Items.Add(cWLItem)
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        ' ResumeLayout sits outside the Try so that it runs even after an error.
        chklstWL.ResumeLayout()
    End Sub

    Public Sub TickWL(ByRef chklstWL As CheckedListBox, ByVal cCompany As clsCompany)
        Dim i As Integer
        Dim cWLI As clsWatchListItem

        If chklstWL.Items.Count > 0 Then
            For i = 0 To chklstWL.Items.Count - 1
                cWLI = CType(chklstWL.Items(i), clsWatchListItem)

                ' Items are only ever checked here, never unchecked, so the list should be freshly
                ' filled before this call.
                If cCompany.InWatchByID(cWLI.ID) Then
                    chklstWL.SetItemChecked(i, True)
                End If
            Next i
        End If
    End Sub

    Public Sub CountCompanyPerWatchlist()
        Dim cWL As clsWatchListItem
        Dim cCompany As clsCompany
        Dim i As Integer

        For Each cWL In colWLItemsByID
            cWL.Count = 0
        Next

        ' "All" counts every company, whatever its memberships.
        WLByID(0).Count = cCo.Count

        For Each cCompany In cCo
            For i = 1 To cCompany.WatchCount
                ' WatchID is read from 1 to WatchCount, and WLByID creates any list that a company
                ' names but that does not exist.
                WLByID(cCompany.WatchID(i)).Count += 1
            Next
        Next
    End Sub
End Class
