Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

''' <summary>
''' Ticker list held in a 1-based VB Collection. Items are upper-cased, and sorting is done only
''' when a sorted read asks for it.
''' </summary>
Public Class clsTickers
	Implements System.Collections.IEnumerable

	Private mCol As New Collection
	''' <summary>
	''' Cleared by each add. Readers that need order call SortTickers first.
	''' </summary>
	Private mvarSorted As Boolean
	''' <summary>
	''' Set only while SortTickers runs, so a nested call returns without sorting.
	''' </summary>
	Private DoingSort As Boolean
    ' we have put the maintenance of a sorted list
    ' in this class. Too bad really.


    Public ReadOnly Property TickersSorted() As Collection
        Get
            ' Returns the live collection, so changes made through it bypass mvarSorted.
            If Not mvarSorted Then
                SortTickers()
            End If

            TickersSorted = mCol
        End Get
    End Property

    ''' <summary>
    ''' Joins with commas and no trailing comma, e.g. A, B, C gives "A,B,C". An empty list gives "".
    ''' </summary>
    Public ReadOnly Property TickersSortedList() As String
        Get
            Dim i As Integer
            If Not mvarSorted Then
                SortTickers()
            End If
            TickersSortedList = ""
            If mCol.Count > 0 Then
                For i = 1 To mCol.Count - 1
                    TickersSortedList = TickersSortedList & mCol.Item(i) & ","
                Next i
                TickersSortedList = TickersSortedList & mCol.Item(mCol.Count)
            End If

        End Get
    End Property
    Public ReadOnly Property TickersUnsorted() As Collection
        Get
            TickersUnsorted = mCol
        End Get
    End Property
    Public ReadOnly Property TickerCount() As Integer
        Get
            TickerCount = mCol.Count
        End Get
    End Property
    ''' <summary>
    ''' Index is 1-based. Zero, negative or past-the-end values return "" instead of throwing.
    ''' </summary>
    Default Public ReadOnly Property TickerByIndex(ByVal Index As Integer) As String
        Get
            If Index <= 0 Or Index > mCol.Count() Then
                TickerByIndex = ""
            Else
                If Not mvarSorted Then
                    SortTickers()
                End If
                TickerByIndex = mCol.Item(Index)
            End If
        End Get
    End Property

    Public Function InList(ByVal Ticker As String) As Boolean
        If mCol.Count = 0 Then
            InList = False
            Exit Function
        End If

        ' Collection keys compare without regard to case, so "bhp" finds a ticker added as "BHP".
        InList = mCol.Contains(Ticker)

    End Function

    Public Function AddToList(ByVal Ticker As String) As Boolean
        ' Check that ticker is not on list
        ' otherwise this processing will add several hundred items to the 
        ' "held" list.
        If Not mCol.Contains(Ticker) Then
            ' The item is stored upper-cased but keyed by the ticker as passed. A repeat differing
            ' only in case is rejected and returns False.
            mCol.Add(Ticker.ToUpper, Ticker)
            AddToList = True
            mvarSorted = False
        Else
            AddToList = False
        End If
    End Function

    ''' <summary>
    ''' Returns False when the ticker is absent. Removal keeps the remaining order, so mvarSorted is
    ''' left alone.
    ''' </summary>
    Public Function DeleteFromList(ByVal Ticker As String) As Boolean
        If mCol.Contains(Ticker) Then
            ' cannot remove what isn't there.
            mCol.Remove(Ticker)
            DeleteFromList = True
        End If
    End Function

    Public Sub Clear()
        mCol.Clear()
    End Sub

    Public Function FillAllTickers() As Boolean
        ' puts all stock codes into the
        ' class.
        FillAllTickers = LocalFillTickers(0, 0, False)
    End Function

    Public Function FillTickersInIndex(ByVal IndexNumber As Integer) As Boolean
        ' puts all stock codes within the index into the
        ' class.
        FillTickersInIndex = LocalFillTickers(0, IndexNumber, False)
    End Function

    Public Function FillHeldTickers() As Boolean
        ' puts all stock codes that we hold into the
        ' class.
        FillHeldTickers = LocalFillTickers(0, 0, True)
    End Function

    ''' <summary>
    ''' Binary search over the sorted 1-based collection. Returns the position, or -1 when absent.
    ''' Input is trimmed and upper-cased to match stored items.
    ''' </summary>
    Public Function IndexOfTicker(ByVal Ticker As String) As Integer
        Dim Bottom As Integer
        Dim Top As Integer
        Dim Mid As Integer
        Dim UpperBoundaryChanged As Boolean

        IndexOfTicker = -1

        If Not mvarSorted Then
            SortTickers()
        End If

        Ticker = UCase(Trim(Ticker))
        Bottom = 1
        Top = mCol.Count()
        If Top = 0 Then
            ' nothing there
            Exit Function
        End If

        ' UpperBoundaryChanged marks a hit. The loop also ends once Bottom passes Top.
        Do While (Bottom <= Top) And (Not UpperBoundaryChanged)
            Mid = (Bottom + Top) \ 2
            ' Besides Mid, both ends are checked each pass, so a ticker at Top or Bottom is found
            ' without further halving.
            If mCol.Item(Mid) = Ticker Then
                UpperBoundaryChanged = True
            ElseIf mCol.Item(Top) = Ticker Then
                Mid = Top
                UpperBoundaryChanged = True
            ElseIf mCol.Item(Bottom) = Ticker Then
                Mid = Bottom
                UpperBoundaryChanged = True
            ElseIf mCol.Item(Mid) > Ticker Then
                Top = Mid - 1
            ElseIf mCol.Item(Mid) < Ticker Then
                Bottom = Mid + 1
            End If
        Loop

        If UpperBoundaryChanged Then
            IndexOfTicker = Mid
        End If
    End Function

    ''' <summary>
    ''' Replaces the list with matching undeleted companies. Filters apply in the order held, watch,
    ''' index, and each later one overwrites AddAction, so the last filter given decides.
    ''' </summary>
    Private Function LocalFillTickers(ByVal WatchID As Integer, ByVal IndexNumber As Integer, ByVal HeldOnly As Boolean) As Boolean
        ' The handler logs, returns False and resumes at the next statement, so one failing
        ' company does not stop the fill.
        On Error GoTo ErrorHandler
        LocalFillTickers = True

        Dim FilteredProcess As Boolean
        If WatchID <= 0 And IndexNumber <= 0 And Not HeldOnly Then
            ' just fill all tickers
            FilteredProcess = False
        Else
            FilteredProcess = True
        End If

        Clear()

        Dim cCo As clsCompany
        Dim AllAdded As Boolean
        Dim Stock1 As String
        Dim Stock2 As String
        Dim AddAction As Boolean

        AllAdded = False
        Stock1 = ""
        Stock2 = ""
        For Each cCo In FCVar.cCo
            If Not cCo.Deleted Then
                AddAction = False

                If Not FilteredProcess Then
                    ' just fill all tickers
                    AddAction = True
                Else
                    ' we are going through the list of holdings
                    ' so just add those that are held.
                    If HeldOnly Then
                        If cCo.QtyHeld <> 0 Then AddAction = True
                    End If
                    If WatchID > 0 Then
                        If cCo.InWatchByID(WatchID) Then
                            AddAction = True
                        Else
                            AddAction = False
                        End If
                    End If
                    If IndexNumber > 0 Then
                        If cCo.InIndex(IndexNumber) Then
                            AddAction = True
                        Else
                            AddAction = False
                        End If
                    End If
                End If
                If AddAction Then
                    Stock2 = Stock1
                    Stock1 = cCo.StockCode
                    ' Stock2 starts empty, so the first code never counts as out of order.
                    If Stock1 < Stock2 Then
                        AllAdded = True
                    End If
                    AddToList(Stock1)
                End If
            End If
        Next cCo
        ' if we have added the tickers in alphabetical
        ' order then we don't need to sort them which saves
        ' some time. 
        If Not AllAdded Then
            ' Marked sorted only when every code arrived in non-decreasing order, which skips the
            ' sort entirely.
            mvarSorted = True
        Else
            mvarSorted = False
        End If
        Exit Function
ErrorHandler:
        LocalFillTickers = False
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    ''' <summary>
    ''' Copies to an array and sorts only when out of order. It then rebuilds the collection with
    ''' each upper-cased item as its own key.
    ''' </summary>
    Private Sub SortTickers()
        Dim i As Integer
        Dim Unsorted() As String, s As String, Stock As String
        Dim UpperCount As Integer
        Dim AllAdded As Boolean
        Dim Position As Integer
        Dim cStk As String

        ' if we are already doing the sort then
        ' don't duplicate it
        If DoingSort Then Exit Sub
        ' if there are no tickers, then there is nothing to sort
        If mCol.Count = 0 Then
            Exit Sub
        End If
        ' set the flag as doing the sort
        ' so that we prevent this routine being re-entered
        DoingSort = True
        Try
            Position = 0
            cStk = ""
            UpperCount = mCol.Count
            ' dimension array as string.
            ReDim Unsorted(UpperCount - 1)
            ' add collection to array
            For Each Stock In mCol
                Unsorted(Position) = Stock
                ' cStk starts empty, so the first item never triggers a sort.
                If Stock < cStk Then
                    AllAdded = True
                End If
                cStk = Stock
                Position = Position + 1
            Next Stock
            ' if the stocks are not in alphabetical order
            ' then sort them, otherwise we just use the array
            If AllAdded = True Then
                Array.Sort(Of String)(Unsorted, System.StringComparer.Ordinal)
                ' we can't reorder a collection, so we just
                ' clear the collection and add in the sorted values
                ' from the array.
                mCol.Clear()
                For i = 0 To UpperCount - 1
                    s = Unsorted(i)
                    mCol.Add(s, s)
                Next i
            End If
            ' Set even when no reorder was needed. After an exception it stays False, so the next
            ' sorted read tries again.
            mvarSorted = True
        Catch ex As System.Exception

            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)


        End Try
        ' now turn off the flag to indicate that 
        ' we are not sorting.
        DoingSort = False
    End Sub

	''' <summary>
	''' Enumerates in the current stored order, which may be unsorted because SortTickers is not
	''' called here.
	''' </summary>
	Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        '   allow "for each" on the class to go directly to the tickers collection
        '   and bypass the class.
        GetEnumerator = mCol.GetEnumerator()
    End Function

End Class
