' Caches the latest price for one ticker from the clsIntradayDB or clsEODDB store chosen at
' construction. It reloads the price through LatestPrice only when the price file's modified date
' differs from the one recorded at the last load.
Imports LibLorbetoWin.Globals

Public Class clsPriceCacheRec
    Private mvarTicker As String
    Private mvarFileModDate As Date
    Private mvarPriceRec As clsPrice
    Private mvarPriceDBFile As String
    Private mvarIntraday As Boolean
    Private cPriceDB As clsPriceDB
    Public Sub New(ByVal Intraday As Boolean, ByVal Ticker As String)
        If Intraday Then
            cPriceDB = New clsIntradayDB
        Else
            cPriceDB = New clsEODDB
        End If
        ' Sentinel date, so the first Price read reloads unless the file reports this same date.
        mvarFileModDate = #1/1/1900#
        mvarPriceRec = New clsPrice
        mvarPriceDBFile = cPriceDB.PriceFileWithPath(Ticker)
        mvarTicker = Ticker
        mvarIntraday = Intraday
    End Sub
    Public ReadOnly Property Ticker() As String
        Get
            Ticker = mvarTicker
        End Get
    End Property
    Friend ReadOnly Property Price() As clsPrice
        Get
            If mvarTicker = "" Then Return Nothing
            If cFile.FileModifiedDate(mvarPriceDBFile) <> mvarFileModDate Then
                mvarPriceRec = cPriceDB.LatestPrice(mvarTicker)
                mvarFileModDate = cFile.FileModifiedDate(mvarPriceDBFile)
            End If
            Price = mvarPriceRec
        End Get
    End Property
End Class
