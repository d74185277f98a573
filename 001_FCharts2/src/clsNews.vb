' Gives the rest of the program one entry point for news notes. It passes storage, lookup and
' enumeration on to the shared cNewsDB and adds the windows for entering notes and for news
' settings. Its own work is the entry dialog and filling a ListView with one ticker's notes.
Imports LibLorbetoWin.Globals

Public Class clsNews
    Implements IEnumerable

    Public Event ShowRegoForm()

#Region " Public Methods "
    ''' <summary>
    ''' Always returns True, because the result of the store is not checked.
    ''' </summary>
    Public Function AddNews(ByRef cNews As clsNewsItem, WithSave As Boolean) As Boolean
        cNewsDB.AddNewsItem(cNews, WithSave)
        Return True
    End Function

    Public Sub Clear()
        cNewsDB.Clear()
    End Sub

    Public Function LoadAllNews(Filename As String, ClearFirst As Boolean) As Boolean
        Return cNewsDB.LoadAllNews(Filename, ClearFirst)
    End Function

    Public Function SaveAllNews() As Boolean
        Return cNewsDB.SaveAllNews()
    End Function

    Public Function NewsOnDate(Ticker As String, NewsDate As Date) As Boolean
        Return cNewsDB.NewsOnDate(Ticker, NewsDate)
    End Function

    Public Function GetNewsOnDate(Ticker As String, NewsDate As Date) As String
        Return cNewsDB.GetNewsOnDate(Ticker, NewsDate)
    End Function

    ''' <summary>
    ''' Returns True when the dialog comes back with a ticker and the item has been stored and
    ''' saved.
    ''' </summary>
    Public Function EnterNewsItem(Ticker As String, DefaultDate As Date) As Boolean
        On Error GoTo L0

        Dim OK As Boolean = False
        ' An empty ticker is stored as "@", which the store leaves out when it sets any company's
        ' news flag.
        If Ticker = "" Then Ticker = "@"

        Dim NewsForm As New frmNewsEntry

        ' An unset date, which is the Date default, is replaced with the current time.
        If DefaultDate = #12:00:00 AM# Then DefaultDate = Now
        NewsForm.SetDate(DefaultDate)
        NewsForm.SetTicker(Ticker)
        NewsForm.ShowDialog()
        If NewsForm.EnteredTicker <> "" Then
            cNewsDB.AddNewsItem(NewsForm.EnteredTicker, NewsForm.EnteredDate, NewsForm.EnteredNews, True)
            OK = True
        End If

        NewsForm.Close()
        NewsForm = Nothing
        Return OK
' Errors are logged, and execution resumes at the statement after the one that failed.
L0:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    Public Sub DeleteNewsMatchingString(NewsTicker As String, SearchString As String)
        cNewsDB.DeleteNewsMatchingString(NewsTicker, SearchString)
    End Sub

    Public Sub Settings()
        Dim SetupNewsForm As New frmSetupNews
        SetupNewsForm.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' Raises ShowRegoForm to any handlers attached to this object.
    ''' </summary>
    Private Sub ShowRego()
        RaiseEvent ShowRegoForm()
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return cNewsDB.GetEnumerator()
    End Function

    ''' <summary>
    ''' Columns are added before ReadColumnSettings so that saved settings can apply to them. The
    ''' ticker match ignores case, and each row shows the date with the details as a subitem.
    ''' </summary>
    Public Sub FillNewsList(Ticker As String, ByRef LV As ListView)
        Try
            LV.Clear()
            LV.Columns.Add("Date", 300, HorizontalAlignment.Left)
            LV.Columns.Add("News", 1300, HorizontalAlignment.Left)
            cSettingsW.ReadColumnSettings("NewsList", LV)

            For Each cNews As clsNewsItem In cNewsDB
                If cNews.NewsTicker.ToLower = Ticker.ToLower Then
                    LV.Items.Add(cNews.NewsDate).SubItems.Add(cNews.NewsDetails)
                End If
            Next
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
