' Keeps the list of tickers that pass the current rating, watchlist and sector filter, plus a
' 1-based cursor into it for first, next, previous and last navigation with wrap-around.
' CreateFilter rebuilds the list and, in the same pass, recounts stocks per rating into
' RatingCount and per watchlist into the Count of each item in the shared cWLs collection. It
' therefore has to run before navigation or the count lookups. The combo fillers then show the
' filtered titles and the watchlists with their counts.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Imports LibLorbetoControls

Public Class clsFilter

    ''' <summary>
    ''' Filtered tickers, indexed from 1 through Current.
    ''' </summary>
    Private cTickers As New clsTickers
    ''' <summary>
    ''' Cursor into cTickers: 0 after ClearWatchList, otherwise between 1 and TickerCount.
    ''' </summary>
    Private Current As Integer
    ''' <summary>
    ''' Slots 0 to 20: slot 0 counts every non-deleted company, and slots 1 to 20 count companies
    ''' with that rating.
    ''' </summary>
    Private RatingCount(20) As Integer

    Public ReadOnly Property TickersSortedList() As String
        Get
            Return cTickers.TickersSortedList
        End Get
    End Property

    Public ReadOnly Property TickersSorted() As Collection
        Get
            Return cTickers.TickersSorted
        End Get
    End Property

    Public ReadOnly Property TickersUnsorted() As Collection
        Get
            Return cTickers.TickersUnsorted
        End Get
    End Property


    '/////////////////////////////////////////////////////////////////////
    ' NUMBER OF STOCKS IN WATCHLIST
    '/////////////////////////////////////////////////////////////////////
    Public ReadOnly Property StocksInCurrentFilter() As Integer
        Get
            Return cTickers.TickerCount
        End Get
    End Property

    '/////////////////////////////////////////////////////////////////////
    ' MOVE TO FIRST STOCK IN WATCHLIST
    '/////////////////////////////////////////////////////////////////////
    Public Sub MoveFirst()
        Current = 1
    End Sub

    '/////////////////////////////////////////////////////////////////////
    ' MOVE TO LAST STOCK IN WATCHLIST
    '/////////////////////////////////////////////////////////////////////
    Public Sub MoveLast()
        Current = cTickers.TickerCount
    End Sub

    '/////////////////////////////////////////////////////////////////////
    ' MOVE TO NEXT STOCK IN WATCHLIST
    '/////////////////////////////////////////////////////////////////////
    Public Sub MoveNext(ByVal sCurrentTicker As String)
        ' The ticker passed in re-seats the cursor first, so the caller's ticker wins over the
        ' stored position. With 3 tickers and the last one passed, Current becomes 4 and wraps to
        ' 1.
        ChangeCurrentTo(sCurrentTicker)
        Current = Current + 1

        If Current > cTickers.TickerCount Then
            Current = 1
        End If
    End Sub

    '/////////////////////////////////////////////////////////////////////
    ' MOVE TO PREVIOUS STOCK IN WATCHLIST
    '/////////////////////////////////////////////////////////////////////
    Public Sub MovePrevious(ByVal sCurrentTicker As String)
        ChangeCurrentTo(sCurrentTicker)
        Current = Current - 1
        If Current <= 0 Then
            Current = cTickers.TickerCount
        End If
    End Sub

    Public Sub ChangeCurrentTo(ByVal Ticker As String)
        ' A ticker not in the list puts the cursor at 1, so a following MoveNext lands on the
        ' second ticker.
        If cTickers.InList(Ticker) = True Then
            Current = cTickers.IndexOfTicker(Ticker)
        Else
            Current = 1
        End If
    End Sub

    '/////////////////////////////////////////////////////////////////////
    ' RESET WATCHLIST
    '/////////////////////////////////////////////////////////////////////
Public Sub CreateFilter(ByVal cFilterParam As clsFilterParam)

    Dim c As clsCompany
    Dim Add As Boolean
    Dim SimpleRatings As Boolean

        On Error GoTo ErrHandler

    SimpleRatings = cSettings.sGet("SimplifiedRatings", True)

    ClearWatchList()
    ResetStoredCount()

    ' With no companies, the list stays empty and Current stays 0.
    If cCo.Count = 0 Then Exit Sub

    cFilterParam.SectorCode = LCase(Trim(cFilterParam.SectorCode))
    ' With simplified ratings on, a rating above 5 is turned into 0, which disables the rating
    ' test.
    If SimpleRatings = True And cFilterParam.Rating > 5 Then
        cFilterParam.Rating = 0
    End If

    'Add Stocks That Meet All Parameters
    For Each c In cCo

        ' The tests combine with AND; once Add is False, the later tests are skipped.
        Add = True

        If c.Deleted = False Then

            If cFilterParam.Rating <> 0 Then
                If (c.Rating <> cFilterParam.Rating) Then Add = False
            End If
            If Add = True And cFilterParam.WatchID > 0 Then
                If c.InWatchByID(cFilterParam.WatchID) = False Then Add = False
                End If
                If Add = True And cFilterParam.SectorCode <> "" Then
                    If cText.StringsEqual(c.Sector, cFilterParam.SectorCode) = False Then Add = False
                End If

            If Add = True Then
                cTickers.AddToList(c.Ticker)
            End If

            ' Counts include every non-deleted company, whether or not it passed the filter.
            AddToCount(c)

        End If
    Next

    Current = 1
    Exit Sub

' An error is logged and ends the method without resuming, so Current is not set to 1.
ErrHandler:
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod())
End Sub

    Public Function FirstTicker() As String

    Current = 1
    Return cTickers(Current)

End Function

Public Function NextTicker(ByVal sCurrentTicker As String) As String

        On Error GoTo ErrHandler

        ChangeCurrentTo(sCurrentTicker)

    Current = Current + 1
    If Current > cTickers.TickerCount Then
        Current = 1
    ElseIf Current <= 0 Then
        Current = 1
    End If

    NextTicker = cTickers(Current)

    Exit Function

' On an error the result is an empty string, and Resume Next continues after the failing line.
ErrHandler:
    NextTicker = ""
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod())
    Resume Next
End Function

Public Function PreviousTicker(ByVal sCurrentTicker As String) As String

        On Error GoTo ErrHandler

        ChangeCurrentTo(sCurrentTicker)

    Current = Current - 1
    If Current <= 0 Then
        Current = cTickers.TickerCount
    End If

    PreviousTicker = cTickers(Current)

    Exit Function

ErrHandler:
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod())
    Resume Next
End Function

Public Function LastTicker() As String

        On Error GoTo ErrHandler

    Current = cTickers.TickerCount

    LastTicker = cTickers(Current)

    Exit Function

ErrHandler:
    LastTicker = ""
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod())
    Resume Next
End Function

Public Function CurrentTicker() As String

        On Error GoTo ErrHandler

        ' An empty list returns an empty string instead of indexing cTickers.
        If cTickers.TickerCount = 0 Then Return ""

        CurrentTicker = cTickers(Current)

    Exit Function

ErrHandler:
    CurrentTicker = ""
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod())
    Resume Next
End Function

Private Function SpecificTicker(ByVal Index As Integer) As String
    Return cTickers(Index)
End Function


    Private Sub ClearWatchList()
        cTickers.Clear()
        Current = 0
    End Sub

    Public Function StocksInRating(ByVal RatingNumber As Integer) As Integer
        Return RatingCount(RatingNumber)
    End Function

    Public Function StocksInWatchByID(ByVal WatchID As Integer) As Integer

        Dim Key As String

        Key = CStr(WatchID)
        
        If cWLs.Contains(CInt(Key)) Then
            Return cWLs.WLByID(WatchID).Count
        Else
            ' Nothing converts to 0 for an Integer, so an unknown watchlist ID returns 0.
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' The watchlist with ID 0 starts at the full cCo.Count, deleted companies included. Every
    ''' other watchlist starts at 0 for AddToCount to raise.
    ''' </summary>
    Public Sub ResetStoredCount()

        Dim i As Integer
        For i = 0 To 20
            RatingCount(i) = 0
        Next i

        For Each wli As clsWatchListItem In cWLs
            If wli.ID = 0 Then
                wli.Count = cCo.Count
            Else
                wli.Count = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Three separate Try blocks keep a failure in one tally from skipping the others. A rating
    ''' above 20 falls outside RatingCount, and the resulting exception is logged.
    ''' </summary>
    Private Sub AddToCount(ByVal cCompany As clsCompany)

        Dim i As Integer
        Dim WatchID As Integer
        Dim WatchLimit As Integer

    Try
        RatingCount(0) += 1
    Catch ex As Exception
        cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
    End Try

        Try
            With cCompany
            i = .Rating
            If i > 0 Then
                RatingCount(i) = RatingCount(i) + 1
            End If
        End With
        Catch ex As Exception
        cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
    End Try


    Try
        With cCompany
            WatchLimit = .WatchCount

            ' Watch slots are read from 1 to WatchCount, and IDs of zero or less are not counted.
            For i = 1 To WatchLimit
                WatchID = .WatchID(i)
                If WatchID > 0 Then
                 cWLs.WLByID(WatchID).Count += 1
                End If
            Next
        End With
    Catch ex As Exception
        cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
    End Try

    End Sub

    ''' <summary>
    ''' Adds one item per filtered ticker, in unsorted list order, and shows the company title
    ''' looked up in cCo.
    ''' </summary>
    Public Sub FillTitles(ByRef ComboList As System.Windows.Forms.ComboBox)

        Dim ComboItem As clsComboItem
        Dim Key As String
        Dim Ticker As String
        Dim Title As String

        ComboList.SuspendLayout()
        ComboList.Items.Clear()

        Try
            ComboList.DisplayMember = "Title"

            'ranks list of companies for the company selection box
            For Each Key In cTickers.TickersUnsorted
                Ticker = CType(Key, String)
                Title = cCo.CompanyTitle(Key)
                ComboItem = New clsComboItem(Ticker, Title)
                ComboList.Items.Add(ComboItem)
            Next Key

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
        End Try

        ComboList.ResumeLayout()
    End Sub

#Region "Watchlist"
    Public Sub FillWatchListCombo(ByRef cmbWatchList As System.Windows.Forms.ComboBox)

        Dim i As Integer
        Dim WatchItem As clsWatchListItem
        Dim SelID As Integer

        ' The selected watchlist ID is saved before the items are cleared, so the same list can be
        ' reselected by ID. If that list is gone or nothing was selected, the first item is
        ' chosen.
        Try
            If cmbWatchList.SelectedIndex <> -1 Then
                WatchItem = CType(cmbWatchList.SelectedItem, clsWatchListItem)
                SelID = WatchItem.ID
            Else
                SelID = 0
            End If

            cmbWatchList.SuspendLayout()
            cmbWatchList.Items.Clear()

            ' TitleWithCount shows the counts set by ResetStoredCount and AddToCount.
            cmbWatchList.DisplayMember = "TitleWithCount"

            For Each WatchItem In cWLs
                cmbWatchList.Items.Add(WatchItem)
            Next

            For i = 0 To cmbWatchList.Items.Count - 1
                If CType(cmbWatchList.Items(i), clsWatchListItem).ID = SelID Then
                    cmbWatchList.SelectedIndex = i
                    Exit For
                End If
            Next

            If cmbWatchList.SelectedIndex = -1 Then
                cmbWatchList.SelectedIndex = 0
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod())
        End Try

        cmbWatchList.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Raises one watchlist's stored count by one without rerunning CreateFilter.
    ''' </summary>
    Public Sub AddToWatchCount(ByVal WLID As Integer)
        cWLs.WLByID(WLID).Count += 1
    End Sub

    ''' <summary>
    ''' Lowers one watchlist's stored count by one without rerunning CreateFilter.
    ''' </summary>
    Public Sub DeductFromWatchCount(ByVal WLID As Integer)
        cWLs.WLByID(WLID).Count -= 1
    End Sub
#End Region

End Class
