Option Strict On
Option Explicit On
Imports LibLorbetoWin.Globals

Public Class clsImportFC1News


    Private Const FC1_NEWS_FILENAME As String = "dat"

    Public Sub ImportNews(ByVal FCharts1PricePath As String)

        Dim NewsItem As clsNewsItem
        Dim NewsFile As String, NewsText As String
        Dim NewsText2() As String, NewsLine() As String

        ' The existing news file is erased first, so the import replaces the news rather than
        ' adding to it. If the old file cannot be loaded, an empty list is still saved.
        cFile.EraseFile(NEWS_PATH_AND_FILE)
        Dim News As New clsNews
        News.Clear()

        'say the news file
        NewsFile = IO.Path.Combine(FCharts1PricePath, FC1_NEWS_FILENAME)
        NewsText = ""
        If cFile.LoadTextFile(NewsFile, NewsText, False) Then
            'parse each line (save each line in an object)
            NewsText2 = Split(NewsText, vbCrLf)
            For Each NewsTextLine As String In NewsText2
                ' Only the first three fields are used, so any details after a further comma are
                ' dropped.
                NewsLine = Split(NewsTextLine, ",")
                Dim NewsDate As Date
                If NewsLine.Length >= 3 AndAlso Date.TryParse(NewsLine(1), NewsDate) Then
                    NewsItem = New clsNewsItem
                    NewsItem.NewsTicker = NewsLine(0)
                    ' The date is parsed with the current culture; lines with an unreadable date are skipped.
                    NewsItem.NewsDate = NewsDate
                    NewsItem.NewsDetails = NewsLine(2)
                    News.AddNews(NewsItem, False)
                End If
            Next NewsTextLine
        End If
        News.SaveAllNews()

    End Sub

End Class
