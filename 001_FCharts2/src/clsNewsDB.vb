' Keeps every news note in a keyed Collection and saves the whole set as one XML file. Each key is
' the ticker, the date as yyyyMMdd and a counter from 0 for notes that share a ticker and date, so
' lookups probe keys 0, 1, 2 until one is missing. AddNewsItem gives each note the lowest free
' counter and sets the company's AnyNews flag. Deletions can leave gaps in the counters, so they
' are followed by Reindex, which re-adds every note so the counters run from 0 again. Loading goes
' through CreateFromXML and AddNewsItem, and saving goes through DataAsXML.
Imports System.IO
Imports System.Text
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Friend Class clsNewsDB
    Implements IEnumerable

    ''' <summary>
    ''' Holds clsNewsItem objects keyed by ticker, date and counter.
    ''' </summary>
    Private colNews As New Collection
    ' The news file of the database now open.
    Private ReadOnly Property NewsFileWithPath As String
        Get
            Return Path.Combine(DATAPATH, "xml")
        End Get
    End Property

#Region " Public Methods "
    Public ReadOnly Property Count() As Integer
        Get
            Return colNews.Count
        End Get
    End Property

    Public Sub Clear()
        colNews.Clear()
    End Sub

    ''' <summary>
    ''' Removes only the first note on that ticker and date whose details match. The company flag is
    ''' cleared first, and Reindex then sets it again for any company that still has notes.
    ''' </summary>
    Public Sub DeleteNewsItem(Ticker As String, NewsDate As Date, NewsDetails As String, WithSave As Boolean)
        On Error GoTo L0

        Dim n As Integer
        Dim NewsKey As String

        If Ticker <> "@" Then
            cCo.CompanyByCode(Ticker).AnyNews = False
        End If

        NewsKey = Ticker & Format(NewsDate, "yyyyMMdd")
        n = 0
        Do While colNews.Contains(NewsKey & n)
            If cText.StringsEqual(colNews(NewsKey & n).NewsDetails, NewsDetails) Then
                colNews.Remove(NewsKey & n)
                Exit Do
            End If
            n += 1
        Loop
        ' The file is saved before Reindex, so it holds the old keys; those keys are replaced with
        ' fresh ones whenever the file is loaded.
        If WithSave Then SaveAllNews()
        Reindex()
        Return

' Any error, not only a missing key, ends the routine with this message logged.
L0:
        cLog.AddAction("News item " & NewsKey & " not found.", System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    ''' <summary>
    ''' Removes every note for the ticker whose details contain SearchString, ignoring case, then
    ''' always saves and reindexes.
    ''' </summary>
    Public Sub DeleteNewsMatchingString(NewsTicker As String, SearchString As String)
        On Error GoTo L0

        If colNews.Count = 0 Then Exit Sub
        cCo.CompanyByCode(NewsTicker).AnyNews = False
        Dim n As Integer

        n = 1
        ' Collection positions start at 1. After a removal the next note moves into position n, so
        ' n grows only when nothing is removed.
        Do While n <= colNews.Count
            ' The ticker compare here is case-sensitive. InStr returns the match position, and any
            ' nonzero position counts as a match.
            If colNews(n).NewsTicker = NewsTicker And Microsoft.VisualBasic.InStr(1, colNews(n).NewsDetails, SearchString, vbTextCompare) Then
                colNews.Remove(n)
            Else
                n += 1
            End If
        Loop
        SaveAllNews()
        Reindex()
        Exit Sub

L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Reads one note's details by 1-based position; on error it logs and returns an empty string.
    ''' </summary>
    Private Function NewsItem(Index As Integer) As String
        Dim RV As String = ""

        Try
            RV = colNews(Index).NewsDetails
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return RV
    End Function

    Private Function NewsDate(Index As Integer) As String
        On Error GoTo L0

        Dim RV As String = colNews(Index).NewsDate
        Return RV

L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    Private Function NewsTicker(Index As Integer) As String
        Dim RV As String = ""

        Try
            RV = colNews(Index).NewsTicker
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return RV
    End Function

    ''' <summary>
    ''' Joins the details of every note for that ticker and date, each followed by CRLF, and stops
    ''' at the first missing counter. With no notes it returns an empty string.
    ''' </summary>
    Public Function GetNewsOnDate(Ticker As String, NewsDate As Date) As String
        On Error GoTo L0

        Dim n As Integer
        Dim RV As String = ""
        Dim cNews As clsNewsItem
        Dim NewsKey As String

        NewsKey = Ticker & Format(NewsDate, "yyyyMMdd")
        n = 0
        Do While colNews.Contains(NewsKey & n)
            cNews = colNews(NewsKey & n)
            RV &= cNews.NewsDetails & vbCrLf
            n += 1
        Loop
        GetNewsOnDate = RV
        Exit Function

L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    Public Function NewsOnDate(Ticker As String, NewsDate As Date) As Boolean
        ' Checking only counter 0 is enough, because AddNewsItem and Reindex keep the counters
        ' starting at 0 with no gaps; when the key is absent the result stays False.
        Dim NewsKey As String = Ticker & Format(NewsDate, "yyyyMMdd") & "0"
        If colNews.Contains(NewsKey) Then
            NewsOnDate = True
        End If
    End Function

    Public Function LoadAllNews(ClearFirst As Boolean) As Boolean
        Return LoadAllNews(NewsFileWithPath, ClearFirst)
    End Function

    ''' <summary>
    ''' With ClearFirst False, the file's notes join those already held and each takes the next free
    ''' counter, so loading the same file twice holds every note twice.
    ''' </summary>
    Public Function LoadAllNews(Filename As String, ClearFirst As Boolean) As Boolean
        Dim OK As Boolean = False

        If ClearFirst Then colNews.Clear()

        Try
            Dim XMLstring As String = ""
            cFile.LoadTextFile(Filename, XMLstring, False)
            OK = CreateFromXML(XMLstring)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return OK
    End Function

    ''' <summary>
    ''' Always writes to the current database's file, whatever file LoadAllNews last read.
    ''' </summary>
    Public Function SaveAllNews() As Boolean
        Dim OK As Boolean = False

        Try
            cFile.WriteTextFile(NewsFileWithPath, DataAsXML, False)
            OK = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return OK
    End Function

    Friend Sub AddNewsItem(Ticker As String, NewsDate As Date, NewsItem As String, WithSave As Boolean)
        Dim OneItem As New clsNewsItem
        OneItem.NewsDate = NewsDate
        OneItem.NewsDetails = NewsItem
        OneItem.NewsTicker = Ticker
        AddNewsItem(OneItem, WithSave)
    End Sub

    ''' <summary>
    ''' Tries counters from 0 upward and takes the first unused one; with keys ending in 0 and 1
    ''' already taken, the note gets 2. The caller's object itself is stored, and its Key is
    ''' overwritten.
    ''' </summary>
    Friend Sub AddNewsItem(ByRef cNewsitem As clsNewsItem, WithSave As Boolean)
        Dim NewsKey As String
        Dim i As Integer = 0

        Do
            NewsKey = cNewsitem.NewsTicker & Format(cNewsitem.NewsDate, "yyyyMMdd") & i
            i += 1
        Loop While colNews.Contains(NewsKey)

        cNewsitem.Key = NewsKey
        colNews.Add(cNewsitem, NewsKey)
        If cNewsitem.NewsTicker <> "@" Then
            cCo.CompanyByCode(cNewsitem.NewsTicker).AnyNews = True
        End If
        If WithSave Then SaveAllNews()
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds every key with counters from 0, in the collection's order. Re-adding goes through
    ''' the four-argument AddNewsItem, so the stored objects are new ones.
    ''' </summary>
    Private Sub Reindex()
        'Remove the whole collection and reinsert it

        Dim cTemp As New Collection
        For Each News As clsNewsItem In colNews
            News.Key = ""
            cTemp.Add(News)
        Next
        colNews.Clear()
        For Each News As clsNewsItem In cTemp
            AddNewsItem(News.NewsTicker, News.NewsDate, News.NewsDetails, False)
        Next
        cTemp.Clear()

    End Sub

    Private Function DataAsXML() As String
        Dim RV As String
        Dim FileData As New StringBuilder

        FileData.AppendLine("<News>")
        For Each News As clsNewsItem In colNews
            FileData.AppendLine(News.DataAsXML)
        Next
        FileData.Append("</News>")
        RV = FileData.ToString

        Return RV
    End Function

    Private Function CreateFromXML(XMLData As String) As Boolean
        Dim OK As Boolean = False

        Try
            Dim AllNews(1) As String
            cXML.ExtractXMLArray(XMLData, "<News>", "</News>", "</NewsItem>", AllNews)

            For i As Integer = 0 To AllNews.Length - 1
                ' Pieces without an opening NewsItem tag are skipped. Each item read gets a new
                ' key, and nothing is saved.
                If InStr(1, AllNews(i), "<NewsItem>", vbTextCompare) > 0 Then
                    Dim NewsItem As New clsNewsItem
                    NewsItem.CreateFromXML(AllNews(i))
                    AddNewsItem(NewsItem, False)
                End If
            Next
            AllNews = Nothing
            OK = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Return OK
    End Function
#Region " IEnumerable "
    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return colNews.GetEnumerator()
    End Function
#End Region
End Class
