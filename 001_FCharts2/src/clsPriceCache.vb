Imports LibLorbeto.SJFile

''' <summary>
''' Contains records which have a pointer to the most recent date (when they are instanciated)
''' Records are created when they are asked for
''' </summary>
''' <remarks></remarks>
Public Class clsPriceCache

    Private colCache As New Collection
    Private mvarIntraday As Boolean
    ''' <summary>
    ''' The Intraday flag is fixed for the cache, so every entry reads the same kind of price
    ''' database.
    ''' </summary>
    Sub New(ByVal Intraday As Boolean)
        mvarIntraday = Intraday
    End Sub
    Public Sub Clear()
        colCache.Clear()
    End Sub

    Public Sub Remove(ByVal Ticker As String)
        If colCache.Contains(Ticker) Then colCache.Remove(Ticker)
    End Sub


    ''' <summary>
    ''' An entry is created on the first request for a ticker. Collection keys ignore case, so
    ''' tickers differing only in case share one entry.
    ''' </summary>
    Public Function MostRecentPrice(ByVal Ticker As String) As clsPrice
        Dim objCacheRecord As clsPriceCacheRec
        If colCache.Contains(Ticker) = False Then
            objCacheRecord = New clsPriceCacheRec(mvarIntraday, Ticker)
            colCache.Add(objCacheRecord, Ticker)
        Else
            objCacheRecord = colCache(Ticker)
        End If
        MostRecentPrice = objCacheRecord.Price
    End Function

End Class
