' Keeps the in-memory set of companies in a SortedList keyed by upper-cased ticker, so enumeration
' and FirstCompany follow ticker order. Add is the common insertion path for Update, the
' CompanyByCode setter, AddTicker, AddNewCompany, ChangeTicker and CopyFrom, and it replaces any
' existing entry with the same ticker. Most mutators set Dirty, and setting Dirty to True also
' stamps LastChange, which tells callers the set needs saving. Deletion has two stages:
' MarkDeleted and the rating culls only flag companies, while DeleteNow and RemoveDeletedStocks
' take entries out of the list. Lookups return either a fresh "Unknown company" placeholder or
' Nothing, depending on the member.
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoWin.cSubs

Public Class clsCompanies
    Implements System.Collections.IEnumerable
    Private listCo As New SortedList
    Private mvarDirty As Boolean
    ''' <summary>
    ''' Set whenever Dirty is set to True. AddNewCompaniesFromcTickers also sets it directly, even
    ''' when it adds nothing.
    ''' </summary>
    Private mvarLastChange As Date

    Public ReadOnly Property Count() As Integer
        Get
            Return listCo.Count
        End Get
    End Property
    ''' <summary>
    ''' Returns the company with the lowest key. An empty list gives a placeholder instead of
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property FirstCompany() As clsCompany
        Get
            Dim C As clsCompany
            Try
                If listCo.Count > 0 Then
                    C = listCo.GetByIndex(0)
                Else
                    C = BlankCompany
                End If
            Catch ex As Exception
                C = BlankCompany
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

            Return C
        End Get
    End Property
    Default Public ReadOnly Property Company(ByVal Key As String) As clsCompany
        Get
            Dim clsTemp As clsCompany

            ' SortedList returns Nothing for an unknown key.
            clsTemp = listCo.Item(Key.ToUpper)

            Return clsTemp
        End Get
    End Property
    Public ReadOnly Property LastChange() As Date
        Get
            Return mvarLastChange
        End Get
    End Property

    ''' <summary>
    ''' The getter returns a placeholder for an unknown ticker. The setter stores Value under
    ''' Value's own Ticker, so if the two differ, the entry at Ticker is removed and Value lands
    ''' under a different key.
    ''' </summary>
    Public Property CompanyByCode(ByVal Ticker As String) As clsCompany
        Get
            Ticker = Ticker.ToUpper
            If TickerUsed(Ticker) Then
                Return Company(Ticker)
            Else
                Return BlankCompany
            End If
        End Get
        Set(ByVal Value As clsCompany)
            Ticker = Ticker.ToUpper
            If TickerUsed(Ticker) Then DeleteNow(Ticker)
            Add(Value)
        End Set
    End Property
    Public ReadOnly Property CompanyOrNothing(ByVal Ticker As String) As clsCompany
        Get
            If TickerUsed(Ticker) Then
                Return Company(Ticker)
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' Linear scan in ticker order that returns the first company matching by cText.StringsEqual.
    ''' Two companies with equal titles cannot both be found.
    ''' </summary>
    Public Function CompanyByTitleOrBlank(ByVal Title As String) As clsCompany
        Dim C As clsCompany

        CompanyByTitleOrBlank = BlankCompany

        For Each C In listCo.Values
            If cText.StringsEqual(Title, C.Title) Then
                CompanyByTitleOrBlank = C
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Each call builds a new object, so changes made to the placeholder are never stored in the
    ''' list.
    ''' </summary>
    Private ReadOnly Property BlankCompany() As clsCompany
        Get
            Dim cNew As clsCompany
            cNew = New clsCompany
            cNew.Title = "Unknown company"
            Return cNew
        End Get
    End Property
    ''' <summary>
    ''' Setting False leaves LastChange untouched.
    ''' </summary>
    Public Property Dirty() As Boolean
        Get
            Return mvarDirty
        End Get
        Set(ByVal Value As Boolean)
            mvarDirty = Value
            If Value Then mvarLastChange = Now
        End Set
    End Property

    ''' <summary>
    ''' Yields the company objects in key order. Adding or removing entries during a For Each over
    ''' this enumerator throws InvalidOperationException.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return listCo.Values.GetEnumerator
    End Function

    ''' <summary>
    ''' Returns an empty string for an unknown ticker.
    ''' </summary>
    Public Function CompanyTitle(ByVal Ticker As String) As String
        Dim cTemp As clsCompany

        cTemp = Company(Ticker)
        If cTemp Is Nothing Then Return ""
        Return cTemp.Title
    End Function
    Public Sub ResetAllWatch()
        For Each cCo As clsCompany In listCo.Values
            cCo.ClearWatchLists()
        Next
        Dirty = True
    End Sub
    Public Sub ResetWatchByID(ByVal WLID As Integer)
        For Each cCo As clsCompany In listCo.Values
            cCo.RemoveFromWatchByID(WLID)
        Next
        Dirty = True
    End Sub
    Public Sub ResetAllRatings()
        For Each cCo As clsCompany In listCo.Values
            cCo.Rating = 0
        Next
        Dirty = True
    End Sub
    Public Function Update(ByRef cCompany As clsCompany) As Boolean
        'If not used drop it in, otherwise delete the current item and drop in new value
        If TickerUsed(cCompany.Ticker) Then DeleteNow(cCompany.Ticker)
        Add(cCompany)
        Dirty = True
    End Function
    ''' <summary>
    ''' Returns False without change when the ticker already exists. A new company gets its ticker
    ''' as its title, which ChangeTicker later relies on to rename the title.
    ''' </summary>
    Public Function AddTicker(ByVal Ticker As String) As Boolean
        Dim cTemp As clsCompany

        Ticker = Ticker.ToUpper

        If TickerUsed(Ticker) Then Exit Function

        'Get a new company, set its ticker and add
        cTemp = New clsCompany
        cTemp.StockCode = Ticker
        'initially create ticker and company
        cTemp.Title = Ticker
        AddTicker = Add(cTemp)
    End Function
    Public Function AddNewCompany(ByVal Ticker As String, ByVal Title As String) As Boolean
        Dim cTemp As clsCompany

        Ticker = Ticker.ToUpper
        If TickerUsed(Ticker) Then Exit Function

        'Get a new company, set its ticker and add
        cTemp = New clsCompany
        cTemp.StockCode = Ticker
        cTemp.Title = Title
        AddNewCompany = Add(cTemp)
    End Function

    ''' <summary>
    ''' The existing entry is removed first because SortedList.Add throws on a duplicate key. A
    ''' Nothing argument fails on .Ticker, is logged, and returns False.
    ''' </summary>
    Public Function Add(ByRef cCompany As clsCompany) As Boolean
        Dim CCode As String

        Try

            CCode = cCompany.Ticker.ToUpper

            If TickerUsed(CCode) Then DeleteNow(CCode)
            listCo.Add(CCode, cCompany)
            Add = True
            Dirty = True
        Catch ex As Exception
            Add = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    ''' <summary>
    ''' The entry stays in the list, so TickerUsed and the lookups still find it until
    ''' RemoveDeletedStocks runs.
    ''' </summary>
    Public Function MarkDeleted(ByVal Ticker As String) As Boolean
        Try
            If TickerUsed(Ticker) Then
                Company(Ticker).Deleted = True
                Dirty = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    Public Function DeleteNow(ByVal Ticker As String) As Boolean
        Try
            If TickerUsed(Ticker) Then
                listCo.Remove(Ticker.ToUpper)
                Dirty = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    Public Function Contains(ByVal Ticker As String) As Boolean
        Return listCo.Contains(Ticker.ToUpper)
    End Function
    ''' <summary>
    ''' Contains, TickerUsed and TickerExists run the same case-insensitive key check.
    ''' </summary>
    Public Function TickerUsed(ByVal Ticker As String) As Boolean
        Return listCo.Contains(Ticker.ToUpper)
    End Function
    Public Function TickerExists(ByVal Ticker As String) As Boolean
        Return listCo.Contains(Ticker.ToUpper)
    End Function

    Public Sub Clear()
        listCo.Clear()
    End Sub
    ''' <summary>
    ''' The passed collection is emptied only after every ticker has been added. If an exception
    ''' occurs partway, the earlier tickers remain added and the collection is left intact.
    ''' </summary>
    Private Function AddCompanies(ByRef NewTickers As Collection) As Boolean
        Try
            For Each Ticker As String In NewTickers
                AddTicker(Ticker)
            Next

            NewTickers.Clear()

            Return True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' After adding the tickers, every ticker is also appended to a file named from
    ''' FCVar.NEW_TICKER_FILE, with "@" replaced by the current time. Resume Next means a failed
    ''' file open is logged and each later write logs again.
    ''' </summary>
    Public Sub AddNewCompaniesFromcTickers(ByVal cTickers As clsTickers)
        On Error GoTo ErrorHandler
        'Not yet saved, but dirty now
        Dim fileTemp As System.IO.StreamWriter

        If cTickers.TickerCount > 0 Then
            AddCompanies(cTickers.TickersUnsorted)
            Dirty = True
            fileTemp = cFile.OpenAppendAsciiFile(Replace(FCVar.NEW_TICKER_FILE, "@", Format(Now, "yyyy-MM-dd hh.mm")))
            For Each Ticker As Object In cTickers
                fileTemp.WriteLine(Ticker)
            Next
            fileTemp.Close()
        End If
        mvarLastChange = Now
        Exit Sub
ErrorHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Only a rating of exactly -1 is flagged. Other negative ratings are left alone.
    ''' </summary>
    Public Sub DeleteAllWithNegRating()
        Dim cCo As clsCompany

        For Each cCo In listCo.Values
            If cCo.Rating = -1 Then
                cCo.Deleted = True
            End If
        Next
        Dirty = True
    End Sub
    Public Sub DeleteCompaniesWithSub500Rating()
        Dim cCo As clsCompany

        For Each cCo In listCo.Values
            ' Companies are only flagged Deleted.
            If cCo.Rating < 500 Then
                cCo.Deleted = True
            End If
        Next
        Dirty = True
    End Sub
    ''' <summary>
    ''' An OriginalCode that is not present does nothing. Otherwise the company object is taken out
    ''' and re-added under NewCode, and any existing NewCode entry is dropped so Add cannot collide
    ''' with it.
    ''' </summary>
    Public Sub ChangeTicker(ByVal OriginalCode As String, ByVal NewCode As String)
        On Error GoTo ErrorHandler
        Dim cTemp As clsCompany

        NewCode = NewCode.ToUpper
        OriginalCode = OriginalCode.ToUpper

        If TickerUsed(OriginalCode) Then
            ' The reference is captured before DeleteNow removes it from the list. Note that
            ' RemoveDeletedStocks below also purges every other company currently flagged Deleted.
            cTemp = Company(OriginalCode)
            'delete the new one if it already exists - not a normal situation
            DeleteNow(NewCode)
            'delete the old code
            DeleteNow(OriginalCode)
            'Sweep away the already deleted items from the database
            RemoveDeletedStocks()
            'set the new code
            cTemp.StockCode = NewCode
            'set to undeleted
            cTemp.Deleted = False
            'Set the title to the new code if it is currently the same
            If cTemp.Title = OriginalCode Then cTemp.Title = NewCode
            'add the new code
            Add(cTemp)
            'make sure we save this
            Dirty = True
        End If
        Exit Sub
ErrorHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' The loop walks backwards so that RemoveAt only shifts entries already visited. For example,
    ''' removing index 3 of 5 leaves indices 0 to 2 in place.
    ''' </summary>
    Private Sub RemoveDeletedStocks()
        Dim intCount As Integer
        Dim Msged As Boolean

        For intCount = listCo.Count - 1 To 0 Step -1
            If listCo.GetByIndex(intCount).Deleted Then
                listCo.RemoveAt(intCount)
                Msged = True
            End If
        Next
        If Msged Then Dirty = True
    End Sub
    Public Function CompanyByTitleOrNothing(ByVal Title As String) As clsCompany
        Dim C As clsCompany
        CompanyByTitleOrNothing = Nothing
        For Each C In listCo.Values
            If cText.StringsEqual(C.Title, Title) Then
                CompanyByTitleOrNothing = C
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Prices are scaled by PreQty/AfterQty and quantities by AfterQty/PreQty. For a 2-for-1 split
    ''' (PreQty 1, AfterQty 2), a TargetBuy of 10 becomes 5 and a QtyHeld of 100 becomes 200.
    ''' Companies flagged Deleted are skipped.
    ''' </summary>
    Public Sub UpdateForSplit(ByVal Ticker As String, ByVal PreQty As Decimal, ByVal AfterQty As Decimal, ByVal OnOrBefore As Date)
        Dim cCo As clsCompany
        Dim cTran As clsTran
        Dim intcount As Integer

        Ticker = Ticker.ToUpper
        If TickerExists(Ticker) Then
            cCo = listCo.Item(Ticker)
            If Not cCo.Deleted Then
                cCo.TargetBuy = cCo.TargetBuy * PreQty / AfterQty
                cCo.TargetSell = cCo.TargetSell * PreQty / AfterQty
                cCo.StopLoss = cCo.StopLoss * PreQty / AfterQty
                cCo.QtyHeld = cCo.QtyHeld / PreQty * AfterQty
                cCo.TotalPaid = cCo.TotalPaid * PreQty / AfterQty
                ' Transactions are indexed from 1 through the company's default property. Only
                ' buys and sells dated on or before OnOrBefore are adjusted; later ones keep their
                ' recorded values.
                For intcount = 1 To cCo.TranCount
                    cTran = cCo(intcount)
                    If cTran.TranDate <= OnOrBefore Then
                        If cTran.TranType = eTranTypes.eBuy _
                        Or cTran.TranType = eTranTypes.eSell Then
                            cTran.Qty = cTran.Qty / PreQty * AfterQty
                            cTran.Ea = cTran.Ea * PreQty / AfterQty
                        End If
                    End If
                Next
                cCo.RecalcHoldings(Now.Date)
                Dirty = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Add stores the same company objects, so both collections then share them. A ticker already
    ''' present is replaced by the incoming company.
    ''' </summary>
    Public Sub CopyFrom(ByVal cDB As clsCompanies, ByVal ClearFirst As Boolean)
        Dim cCo As clsCompany
        Dim Total As Integer
        Dim LastTicker As String

        If ClearFirst Then Call Clear()

        LastTicker = ""

        For Each cCo In cDB
            If Add(cCo) Then
                Total += 1
                If cCo.Ticker < LastTicker Then LastTicker = cCo.Ticker
            End If
        Next
        Dirty = True
    End Sub

    Public Sub ClearSectors()
        Dim C As clsCompany

        Call BusyMouse()
        For Each C In listCo.Values
            C.Sector = ""
        Next
        Dirty = True
        Call NormalMouse()
    End Sub
    ''' <summary>
    ''' Each company removes its own transactions; this only fans the call out and marks the set
    ''' dirty.
    ''' </summary>
    Public Sub RemoveTranOnOrAfter(ByVal TranDate As Date)
        Dim C As clsCompany

        For Each C In listCo.Values
            C.RemoveTranOnOrAfter(TranDate)
        Next
        Dirty = True
    End Sub

End Class
