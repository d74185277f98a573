''' <summary>
''' Holds clsDBCacheRec records keyed by ticker, each carrying a SortedList and the file date it
''' came from. Re-adding a ticker removes the old entry and appends the new one at the end. When the
''' count is above 250, the entry at position 1 (the earliest still present) is dropped before
''' adding, so the cache tops out at 251 entries. The indexer throws for an unknown ticker, so check
''' Contains first.
''' </summary>
Public Class clsDBCache
    Private colCache As New Collection
    Private Const CacheMaxCount As Integer = 250

    Public Sub AddCache(ByRef cC As clsDBCacheRec)
        Dim sKey As String = cC.Ticker

        If colCache.Contains(sKey) Then
            colCache.Remove(sKey)
        End If

        If colCache.Count > CacheMaxCount Then
            colCache.Remove(1)
        End If

        colCache.Add(cC, sKey)
    End Sub

    Public Function Contains(ByVal Ticker As String) As Boolean
        Contains = colCache.Contains(Ticker)
    End Function

    Public Sub Remove(ByVal Ticker As String)
        If colCache.Contains(Ticker) Then
            colCache.Remove(Ticker)
        End If
    End Sub
    Default Public ReadOnly Property cC(ByVal Ticker As String) As clsDBCacheRec
        Get
            Return colCache(Ticker)
        End Get
    End Property
End Class

Public Class clsDBCacheRec
    Public listP As SortedList = New SortedList
    Public FileDate As Date
    Public Ticker As String = ""

    Public Sub New()
    End Sub
    Public Sub New(ByVal strTicker As String, ByVal dFileDate As Date)
        FileDate = dFileDate
        Ticker = strTicker
    End Sub
End Class
