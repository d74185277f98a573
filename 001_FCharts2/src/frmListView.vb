' Lists companies from the shared company collection `cCo`, filtered by one of five sources chosen
' with radio buttons: sector, index, watch list, a price-versus-target condition, or rating.
' Checking a source refills the `cmbSelect` combo through `FillCombo`, and picking a combo entry
' refills `ListView1` through the matching `FillGridBy` routine. Each grid row holds the ticker,
' the title and a third value column. The Recalc and Fund buttons fill that third column with a
' percentage change or a company property, and `SortGrid` then orders the rows by it, largest
' first. Menu actions change watch-list or index membership and report it through `MadeChanges`
' and `RaiseIfChanges`, while the chart, edit and double-click actions raise events that carry the
' ticker to the host form.
Option Explicit On

Imports System.IO
Imports System.Reflection
Imports LibLorbetoWin.cSubs
Imports LibLorbeto.SJFile
Imports LibLorbeto.cValidate
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbeto.cColours.modColours
Friend Class frmListView
    ''' <summary>
    ''' One grid row copied out for sorting. The third column is held as a Double so that
    ''' percentages, plain numbers and dates (as OLE automation dates) all sort by the same
    ''' comparison.
    ''' </summary>
    Private Structure tSortType
        Dim ColCode As String
        Dim ColTitle As String
        Dim ColValue As Double
    End Structure
    ''' <summary>
    ''' Set by every action that alters a company's watch-list or index membership. `RaiseIfChanges`
    ''' raises `ChangedSettings` once and clears the flag, so one menu action that touches several
    ''' rows raises a single event.
    ''' </summary>
    Public MadeChanges As Boolean
    Public Event ClosedForm()
    Public Event ChangedSettings()
    ''' <summary>
    ''' These three events carry the trimmed ticker text of the focused row; what happens next is up
    ''' to the handler in the host form.
    ''' </summary>
    Public Event EditCompany(ByVal Ticker As String)
    Public Event CreateExternal(ByVal Ticker As String)
    Public Event ChangeTicker(ByVal Ticker As String)
    ''' <summary>
    ''' The five source buttons in a fixed order. Every position test in the form depends on that
    ''' order, for example position 2 for watch lists and position 1 for indexes. `SetCurrentList`
    ''' takes a 1-based position into this array.
    ''' </summary>
    Dim optSource() As RadioButton
    ''' <summary>
    ''' True while `Load` builds the combo, so that the combo's change handler does not fill the
    ''' grid before setup has finished.
    ''' </summary>
    Dim SuppressChange As Boolean

    ''' <summary>
    ''' These two modes tell `RecalcGridValues` what to put in the third column, and tell `SortGrid`
    ''' how to format it when it writes the sorted rows back.
    ''' </summary>
    Private Const WithPercent As Integer = 1
    Private Const WithFUND As Integer = 2

    Dim miColumnSorted1 As Integer
    Dim miColumnSorted2 As Integer
    Dim miColumnSorted3 As Integer
    Dim miColumnSorted4 As Integer
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The array can only be built after `InitializeComponent`, because the controls do not
        ' exist before then. `Option_CheckedChanged` tests `optSource` for Nothing because
        ' `CheckedChanged` can fire while the designer code is still setting up the buttons.
        optSource = New RadioButton() {optSectors, optIndexes, optWatchlists, optScanResults, optOther}
    End Sub
    Private Sub cmbSectors_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSelect.SelectedIndexChanged

        On Error GoTo ERROR_handler

        ' Ignores combo changes made while the form is loading.
        If SuppressChange Then Exit Sub

        ' The index is -1 just after the combo has been cleared by a refill.
        If cmbSelect.SelectedIndex = -1 Then Exit Sub

        If optSource(0).Checked Then
            FillGridBySector((cmbSelect.Text))
        ElseIf optSource(1).Checked Then
            FillGridByIndex((cmbSelect.Text))
        ElseIf optSource(2).Checked Then
            FillGridByWatchList((cmbSelect.Text))
        ElseIf optSource(3).Checked Then
            ' `Val` reads only the leading digits, so "3 - At or BELOW 'Stop Loss'" becomes 3,
            ' which is the case number `FillGridByOther` expects.
            FillGridByOther(CInt(Val(cmbSelect.Text)))
        ElseIf optSource(4).Checked Then
            ' The rating source passes the combo position rather than the text; `FillGridByRating`
            ' adds 1 to it, so "Lack Data" at position 0 selects rating 1.
            FillGridByRating(cmbSelect.SelectedIndex, cmbSelect.Text)
        End If
        Exit Sub
ERROR_handler:
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
        NormalMouse()

    End Sub
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ExitForm()
    End Sub
    ''' <summary>
    ''' Searches the ticker and title columns for the text in `txtFind`, ignoring case. A first
    ''' search starts at row 0. A next search starts after the focused row and deselects that row. A
    ''' hit focuses the matching row and scrolls to it. A miss moves focus to the starting row and
    ''' shows "No more matches." if the search began past row 0, or "No matches." otherwise.
    ''' </summary>
    Private Sub Find(ByVal NextMatch As Boolean)
        Dim STartLine As Integer

        On Error GoTo ERROR_handler

        ' Upper-casing only changes what the box shows; the comparison below is already
        ' case-insensitive through `CompareMethod.Text`.
        txtFind.Text = UCase(txtFind.Text)
        Dim i As Integer
        Dim Matched As Boolean
        Dim FirstRow As Integer

        If txtFind.Text <> "" Then
            If Not NextMatch Then
                STartLine = 0
            ElseIf ListView1.FocusedItem Is Nothing Then
                STartLine = 0
            Else
                STartLine = ListView1.FocusedItem.Index + 1
                ListView1.FocusedItem.Selected = False
            End If

            FirstRow = STartLine
            ' Keeps the fallback focus row inside the list. With 5 rows and focus on the last one,
            ' the start becomes 5 and is clamped to 4; the loop from `FirstRow` 5 does not run,
            ' and focus returns to row 4.
            If STartLine >= ListView1.Items.Count Then STartLine = ListView1.Items.Count - 1

            For i = FirstRow To ListView1.Items.Count - 1
                If InStr(1, ListView1.Items.Item(i).Text, txtFind.Text, CompareMethod.Text) <> 0 Then
                    Matched = True
                End If
                If InStr(1, ListView1.Items.Item(i).SubItems(1).Text, txtFind.Text, CompareMethod.Text) <> 0 Then
                    Matched = True
                End If
                If Matched Then
                    ListView1.FocusedItem = ListView1.Items(i)
                    Exit For
                End If
            Next
            If Matched = False Then
                ListView1.FocusedItem = ListView1.Items(STartLine)
                If FirstRow <> 0 Then
                    MsgBox("No more matches.")
                Else
                    MsgBox("No matches.")
                End If
            Else
                ListView1.Items.Item(i).EnsureVisible()
            End If
        End If

        Exit Sub
ERROR_handler:
        ' Errors are logged and execution continues at the next statement.
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Checks the typed field name by reading it, late bound, from an empty `clsCompany`. An
    ''' unknown member raises error 438, which the handler turns into a message, so
    ''' `RecalcGridValues` only runs for a property that exists.
    ''' </summary>
    Private Sub cmdFund_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFund.Click
        Dim sField As String
        Dim c As clsCompany

        On Error GoTo ERROR_handler

        sField = Trim(txtFundField.Text)
        If sField = "" Then
            MsgBox("You must specify a valid fundamental field. E.g. Yield, PE, Dividend, etc.")
            Exit Sub
        End If
        c = New clsCompany

        ' The value read here is thrown away; only whether the read raises an error matters.
        CallByName(c, sField, CallType.Get)

        RecalcGridValues(WithFUND, sField)
        Exit Sub
ERROR_handler:
        If Err.Number = 438 Then
            MsgBox("'" & sField & "' is not a valid company fundamental field. Try Yield, PE, Dividend, etc or see the list in the help file.")
        Else
            cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
            Resume Next
        End If
    End Sub
    Private Sub cmdRecalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecalc.Click
        ' Percentage mode does not use a field name, so an empty string is passed.
        RecalcGridValues(WithPercent, "")
    End Sub
    Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
        Dim x As ListViewItem

        SuspendLayout()
        For Each x In ListView1.Items
            x.Selected = True
        Next
        ResumeLayout()
    End Sub
    Private Sub cmdShowAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowAll.Click
        FillGridWithAll()
    End Sub
    ''' <summary>
    ''' `ListIndex` is 1-based: 3 checks `optSource(2)`, the watch-list button, and the resulting
    ''' `CheckedChanged` refills the combo and the grid. Values outside 1 to 5 are ignored.
    ''' </summary>
    Public Sub SetCurrentList(ByVal ListIndex As Integer)
        If ListIndex > 0 And ListIndex <= optSource.Length Then optSource(ListIndex - 1).Checked = True

    End Sub
    Private Sub frmListView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'UPGRADE_NOTE: Form_Load() was upgraded to frmListView_Load(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'

        On Error GoTo ERROR_handler

        ' Blocks the combo handler until the combo is fully built.
        SuppressChange = True

        ' Restores the last period count, with 30 as the default; `ExitForm` saves it again.
        txtPeriods.Text = CStr(cSettings.sGet("ListViewPeriods", 30))

        SetupGrid()
        FillCombo()
        SuppressChange = False

        ' Each watch list gets two menu items, one for the Add submenu and one for the Move
        ' submenu, because a `ToolStripMenuItem` can sit in only one drop-down at a time. `Tag`
        ' holds the watch-list ID that the click handlers read back.
        For Each w As clsWatchListItem In cWLs
            Dim w1 As New ToolStripMenuItem
            w1.Text = w.Title
            w1.Tag = w.ID
            tsmAddToWatch.DropDownItems.Add(w1)
            AddHandler w1.Click, AddressOf mnuAddToWatch_Click

            w1 = New ToolStripMenuItem
            w1.Text = w.Title
            w1.Tag = w.ID
            tsmMoveToWatch.DropDownItems.Add(w1)
            AddHandler w1.Click, AddressOf mnuMvWatch_Click
        Next

        ' The index submenu items are tagged with the index numbers 1 to 10, which
        ' `AddSelectedToIndex` passes to `InIndex`.
        For i As Integer = 1 To 10
            Dim w1 As New ToolStripMenuItem
            w1.Text = IndexTitle(i)
            w1.Tag = i
            tsmAddToIndex.DropDownItems.Add(w1)
            AddHandler w1.Click, AddressOf mnuAddToIndex_Click
        Next


        ' This runs after `SuppressChange` has been cleared, so selecting the first entry fires
        ' the combo handler and fills the grid for the first time.
        If cmbSelect.Items.Count > 0 Then cmbSelect.SelectedIndex = 0

        cDelay.DoEvents()
        Exit Sub
ERROR_handler:
        ' The error is shown and loading carries on with the next statement, so one failing step
        ' does not stop the rest of the setup.
        cShowError.ShowErrObj(Err, "Error Number " & CStr(Err.Number) & " - " & Err.Description & " in FORM_LOAD of module " & MethodBase.GetCurrentMethod.DeclaringType.Name, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Rebuilds the combo for whichever source is checked, choosing by position in `optSource`. If
    ''' no button is checked, the combo is left as it is.
    ''' </summary>
    Private Sub FillCombo()

        On Error GoTo ERROR_handler
        If optSource(0).Checked Then
            FillComboWithSectors()
        ElseIf optSource(1).Checked Then
            FillComboWithIndexes()
        ElseIf optSource(2).Checked Then
            FillComboWithWatchLists()
        ElseIf optSource(3).Checked Then
            FillComboWithOther()
        ElseIf optSource(4).Checked Then
            FillComboWithRatings()
        End If
        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' Collects sector codes from every live company's `Sector`, trimmed and upper-cased, and skips
    ''' blanks and "-". Duplicates are dropped through a `clsTickers` list. Each code is shown as
    ''' the title of the company whose code it is, or as the code itself when that title is empty.
    ''' The list is gathered in `lstSort` and copied after the fixed "Sector Not Defined" entry. On
    ''' an exception it logs and returns False.
    ''' </summary>
    Private Function FillComboWithSectors() As Boolean
        Dim c As clsCompany
        Dim x As String
        Dim t As clsTickers

        Try
            t = New clsTickers
            BusyMouse()
            cmbSelect.Items.Clear()
            lstSort.Items.Clear()
            ' Clears `DisplayMember` because the watch-list source sets it to "Title"; the plain
            ' string entries used here display without it.
            cmbSelect.DisplayMember = ""

            cmbSelect.Items.Add("Sector Not Defined")
            For Each c In cCo
                If Not c.Deleted Then
                    x = c.Sector.Trim.ToUpper
                    If x <> "-" And x <> "" Then
                        If t.InList(x) = False Then
                            t.AddToList(x)
                            Dim t1 As String = cCo.CompanyTitle(x)
                            If t1.Length = 0 Then t1 = x
                            lstSort.Items.Add(t1)
                        End If
                    End If
                End If
            Next

            For i As Integer = 0 To lstSort.Items.Count - 1
                cmbSelect.Items.Add(lstSort.Items.Item(i).ToString)
            Next
            NormalMouse()
            Return True
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Stores the `clsWatchListItem` objects themselves, shown by `Title`. The remove and move
    ''' actions later read the `id` of `SelectedItem`, late bound, to learn the current list.
    ''' </summary>
    Private Sub FillComboWithWatchLists()
        Dim c As clsWatchListItem

        On Error GoTo ERROR_handler

        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = "Title"

        For Each c In cWLs
            cmbSelect.Items.Add(c)
        Next
        Exit Sub

ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' The order of the entries fixes the rating number, which is the position plus 1. In full
    ''' mode, "Lack Data" is position 0 (rating 1), the four "Big" entries are positions 1 to 4,
    ''' "Mid" entries are 5 to 8, and so on; the first "Mid" entry therefore selects rating 6.
    ''' Simplified mode has only five entries.
    ''' </summary>
    Private Sub FillComboWithRatings()

        On Error GoTo ERROR_handler

        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = ""

        cmbSelect.Items.Add("Lack Data")
        If SimplifiedRatings = False Then
            For i As Integer = 0 To 3
                cmbSelect.Items.Add(RatingTitle(i) & " - Big")
            Next

            For i As Integer = 0 To 3
                cmbSelect.Items.Add(RatingTitle(i) & " - Mid")
            Next

            For i As Integer = 0 To 3
                cmbSelect.Items.Add(RatingTitle(i) & " - Sml")
            Next

            For i As Integer = 0 To 3
                cmbSelect.Items.Add(RatingTitle(i) & " - Tny")
            Next
        Else
            For i As Integer = 0 To 3
                cmbSelect.Items.Add(RatingTitle(i))
            Next

        End If
        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' Lists the index titles 1 to 10 in order, so `SelectedIndex + 1` is the index number;
    ''' `mnuRemoveFromIndex_Click` relies on this.
    ''' </summary>
    Private Sub FillComboWithIndexes()

        On Error GoTo ERROR_handler

        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = ""


        For i As Integer = 1 To 10
            cmbSelect.Items.Add(IndexTitle(i))
        Next
        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub
    ''' <summary>
    ''' The leading digit of each entry is the case number handled by `FillGridByOther`, so the text
    ''' and the numbers must stay in step.
    ''' </summary>
    Private Sub FillComboWithOther()
        On Error GoTo ERROR_handler

        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = ""

        cmbSelect.Items.Add("1 - At or BELOW 'Target Buy'")
        cmbSelect.Items.Add("2 - At or ABOVE 'Target Buy'")
        cmbSelect.Items.Add("3 - At or BELOW 'Stop Loss'")
        cmbSelect.Items.Add("4 - At or ABOVE 'Stop Loss'")
        cmbSelect.Items.Add("5 - At or BELOW 'Sell At'")
        cmbSelect.Items.Add("6 - At or ABOVE 'Sell At'")

        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")

    End Sub
    ''' <summary>
    ''' Removes only the rows. The column headers stay as they are, including a third header renamed
    ''' by `RecalcGridValues`.
    ''' </summary>
    Private Sub SetupGrid()

        On Error GoTo ERROR_handler

        ListView1.Items.Clear()
        Exit Sub

ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")

    End Sub
    ''' <summary>
    ''' Turns the chosen title back into a code. "Sector Not Defined" uses a placeholder company
    ''' whose `Ticker` is "-". Any other title is looked up with `CompanyByTitleOrNothing`. The
    ''' match code is that company's trimmed, upper-cased `StockCode`. Rows are added for the
    ''' company whose ticker equals the code, marked "*** ", and for every company in that sector.
    ''' When no code is found, the grid stays empty and shows "No records".
    ''' </summary>
    Private Sub FillGridBySector(ByVal StockTitle As String)
        Dim ListEntry As ListViewItem
        Dim s As String
        Dim c As clsCompany

        Dim Row As Integer

        On Error GoTo ERROR_handler

        SetupGrid()
        BusyMouse()

        If StockTitle = "Sector Not Defined" Then
            c = New clsCompany
            c.Ticker = "-"
        Else
            c = cCo.CompanyByTitleOrNothing(StockTitle)
        End If
        cDelay.DoEvents()
        If c Is Nothing Then
            s = ""
        Else
            s = UCase(Trim(c.StockCode))
        End If
        If s <> "" Then
            Row = 1
            For Each c In cCo
                If Not c.Deleted Then
                    If UCase(Trim(c.Ticker)) = s Or UCase(Trim(c.Sector)) = s Then
                        'A match
                        ListEntry = ListView1.Items.Add(Trim(c.Ticker))
                        ' A new item has only one subitem, its own text. Padding up to the column
                        ' count makes `SubItems(1)` and `SubItems(2)` safe to assign.
                        Do While ListEntry.SubItems.Count < ListView1.Columns.Count
                            ListEntry.SubItems.Add("")
                        Loop
                        If UCase(Trim(c.Ticker)) = s Then
                            ListEntry.SubItems(1).Text = "*** " & Trim(c.Title)
                        ElseIf UCase(Trim(c.Sector)) = s Then
                            ListEntry.SubItems(1).Text = Trim(c.Title)
                        End If
                        ListEntry.SubItems(2).Text = ""
                        Row = Row + 1
                    End If
                End If
            Next
            UnsetAll()
        End If

        ' `Row` starts at 1 once a code is found, so the count is `Row - 1`; three matches leave
        ' `Row` at 4 and the label reads "3 records". `Row` stays 0 only when no code was found.
        If Row > 0 Then
            lblInWhat.Text = "Grid contains " & CStr(Row - 1) & " records in '" & StockTitle & "'"
        Else
            lblInWhat.Text = "No records"
        End If

        NormalMouse()

        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub
    ''' <summary>
    ''' Lists every company not marked deleted. The progress bar is sized to the whole collection,
    ''' deleted companies included. The label uses the actual row count.
    ''' </summary>
    Private Sub FillGridWithAll()
        Dim ListEntry As ListViewItem
        Dim c As clsCompany

        On Error GoTo ERROR_handler

        SetupGrid()
        BusyMouse()
        InitProgress(cCo.Count)
        For Each c In cCo
            IncProgress()
            If Not c.Deleted Then
                ListEntry = ListView1.Items.Add(c.Ticker)
                Do While ListEntry.SubItems.Count < ListView1.Columns.Count
                    ListEntry.SubItems.Add("")
                Loop
                ListEntry.SubItems(1).Text = c.Title
                ListEntry.SubItems(2).Text = ""
            End If
        Next
        HideProgress()
        UnsetAll()

        If ListView1.Items.Count > 0 Then
            lblInWhat.Text = "Grid contains all " & CStr(ListView1.Items.Count) & " records in your database"
        Else
            lblInWhat.Text = "No Records"
        End If

        NormalMouse()

        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub
    ''' <summary>
    ''' Cases 1 and 2 compare the last close with `TargetBuy`, 3 and 4 with `StopLoss`, and 5 and 6
    ''' with `TargetSell`; odd cases mean at or below and even cases mean at or above. A zero target
    ''' leaves the company out. A zero `LastClose` is loaded first through
    ''' `ReadLastPriceIntoCompany`. For example, with `TargetBuy` 2.50 and a close of 2.40 the
    ''' company appears under case 1 but not case 2, and a close of exactly 2.50 appears under both.
    ''' </summary>
    Private Sub FillGridByOther(ByVal OtherIndex As Integer)
        Dim Row As Integer
        Dim EntryStock As ListViewItem
        Dim Include As Boolean
        Dim x As clsCompany
        Dim LastSale As Double

        InitProgress(cCo.Count)
        SetupGrid()
        BusyMouse()

        cDelay.DoEvents()
        Row = 1
        For Each x In cCo
            Include = False
            IncProgress()
            If Not x.Deleted Then
                If OtherIndex = 1 Or OtherIndex = 2 Then
                    If x.TargetBuy <> 0 Then
                        If x.LastClose = 0 Then
                            ReadLastPriceIntoCompany(x.Ticker)
                        End If
                        LastSale = x.LastClose
                        If OtherIndex = 1 And LastSale <= x.TargetBuy Then Include = True
                        If OtherIndex = 2 And LastSale >= x.TargetBuy Then Include = True
                    End If
                End If
                If OtherIndex = 3 Or OtherIndex = 4 Then
                    If x.StopLoss <> 0 Then
                        If x.LastClose = 0 Then
                            ReadLastPriceIntoCompany(x.Ticker)
                        End If
                        LastSale = x.LastClose
                        If OtherIndex = 3 And LastSale <= x.StopLoss Then Include = True
                        If OtherIndex = 4 And LastSale >= x.StopLoss Then Include = True
                    End If
                End If
                If OtherIndex = 5 Or OtherIndex = 6 Then
                    If x.TargetSell <> 0 Then
                        If x.LastClose = 0 Then
                            ReadLastPriceIntoCompany(x.Ticker)
                        End If
                        LastSale = x.LastClose
                        If OtherIndex = 5 And LastSale <= x.TargetSell Then Include = True
                        If OtherIndex = 6 And LastSale >= x.TargetSell Then Include = True
                    End If

                End If
            End If

            If Include = True Then
                EntryStock = ListView1.Items.Add(Trim(x.Ticker))
                Do While EntryStock.SubItems.Count < ListView1.Columns.Count
                    EntryStock.SubItems.Add("")
                Loop
                EntryStock.SubItems(1).Text = Trim(x.Title)
                EntryStock.SubItems(2).Text = ""
                Row = Row + 1
                cDelay.RegularDoEvents()
            End If
        Next
        HideProgress()
        UnsetAll()
        If Row > 0 Then
            lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in your database"
        Else
            lblInWhat.Text = "No Records"
        End If

        NormalMouse()

    End Sub
    ''' <summary>
    ''' Copies the rows into `sSort` and converts column three to a Double. For "DATE", parsable
    ''' dates become OLE automation dates; anything else goes through `Val`, so blank text becomes
    ''' 0. A two-way bubble sort then orders by value, largest first. The rows are rewritten in
    ''' place in that order, and column three is reformatted according to `WithWhat` and
    ''' `TypeOfSort`.
    ''' </summary>
    Private Sub SortGrid(ByVal WithWhat As Integer, ByVal TypeOfSort As String)

        On Error GoTo ERROR_handler

        ' Switching off the list view's own sorting stops it reordering rows while their text is
        ' rewritten below.
        ListView1.Sorting = SortOrder.None
        If ListView1.Items.Count = 0 Then Exit Sub

        BusyMouse()

        Dim SomeOrdered As Boolean
        Dim j As Integer
        Dim x As Integer
        Dim FirstItem As Integer
        Dim LastItem As Integer
        Dim sSort() As tSortType
        Dim sTemp As tSortType
        Dim Entry As ListViewItem
        FirstItem = 0
        LastItem = ListView1.Items.Count - 1

        ReDim sSort(LastItem)

        j = 0
        For Each Entry In ListView1.Items
            sSort(j).ColCode = Entry.Text
            sSort(j).ColTitle = Entry.SubItems(1).Text
            If TypeOfSort = "DATE" AndAlso IsDate(Entry.SubItems(2).Text) Then
                sSort(j).ColValue = CDate(Entry.SubItems(2).Text).ToOADate()
            Else
                sSort(j).ColValue = Val(Entry.SubItems(2).Text)
            End If
            j = j + 1
        Next

        ' Each round makes a backward pass that moves larger values toward the front, then a
        ' forward pass that moves smaller values toward the back. The loop ends after a round with
        ' no swap.
        Do

            SomeOrdered = True
            For j = LastItem To FirstItem + 1 Step -1
                ' Do the bubble
                If (sSort(j - 1).ColValue < sSort(j).ColValue) Then
                    SomeOrdered = False
                    sTemp = sSort(j)
                    sSort(j) = sSort(j - 1)
                    sSort(j - 1) = sTemp
                    x = j

                End If

            Next
            ' `x` holds the position of the last swap; the next pass bounds shrink to it, since
            ' the items beyond that point are already in order.
            FirstItem = x - 1
            If FirstItem < 1 Then FirstItem = 1
            For j = FirstItem To LastItem - 1
                If sSort(j).ColValue < sSort(j + 1).ColValue Then
                    SomeOrdered = False
                    sTemp = sSort(j)
                    sSort(j) = sSort(j + 1)
                    sSort(j + 1) = sTemp
                    x = j
                End If
            Next
            LastItem = x + 1
        Loop Until SomeOrdered = True

        j = 0
        For Each Entry In ListView1.Items
            Entry.Text = sSort(j).ColCode
            Entry.SubItems(1).Text = sSort(j).ColTitle

            If WithWhat = WithPercent Then
                ' Percent values are stored already multiplied by 100, so they are divided back:
                ' 12.34 becomes 0.1234 and displays as "12.34%".
                Entry.SubItems(2).Text = CStr(Format(sSort(j).ColValue / 100, "0.00%"))
            Else

                Select Case TypeOfSort
                    Case "DATE"
                        ' Zero means the text was blank or not a date, so the cell is shown blank.
                        If Val(CStr(sSort(j).ColValue)) = 0 Then
                            Entry.SubItems(2).Text = ""
                        Else
                            Entry.SubItems(2).Text = CStr(Format(DateTime.FromOADate(sSort(j).ColValue), "dd/MMM/yyyy"))
                        End If

                    Case "NUMBER"
                        Entry.SubItems(2).Text = Format(sSort(j).ColValue, "0.00")
                    Case "NONE"
                        Entry.SubItems(2).Text = CStr(sSort(j).ColValue)

                End Select

            End If
            j = j + 1
        Next
        NormalMouse()

        Exit Sub
ERROR_handler:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' A user close runs `ExitForm`, which hides the form, saves the settings, clears the grid and
    ''' raises `ClosedForm`. `Cancel` is written back with the value it arrived with.
    ''' </summary>
    Private Sub frmListView_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'UPGRADE_NOTE: Cancel was upgraded to Cancel_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
        Dim Cancel_Renamed As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        'Cancel Unload stops the form from actually closing, and leaves it hidden.
        If UnloadMode = CloseReason.UserClosing Then ExitForm()
        'Eventually you will have an alternative way of closing and will need toe catch that with an "Else" of some
        'kind.

        eventArgs.Cancel = Cancel_Renamed

    End Sub
    ''' <summary>
    ''' Raises `ChangeTicker` for the focused row, ignoring blank rows and the "-" placeholder
    ''' ticker.
    ''' </summary>
    Private Sub ListView1_DblClick()
        Dim s As String

        On Error GoTo ERROR_handler

        If ListView1.FocusedItem Is Nothing Then Exit Sub
        s = ListView1.FocusedItem.Text
        If s <> "" And s <> "-" Then RaiseEvent ChangeTicker(s)
        Exit Sub
ERROR_handler:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next

    End Sub
    Private Sub ListView1_MouseUp(ByRef Button As Integer, ByRef Shift As Integer, ByRef x As Single, ByRef y As Single)
    End Sub
    Public Sub mnuViewDaily1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmViewDailyChart.Click
        ShowChart(False)
    End Sub
    Public Sub mnuViewIntraday1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmViewIntradayChart.Click
        ShowChart(True)
    End Sub
    Public Sub mnuAddToWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim iWatchID As Integer
        ' The `Tag` was set to the watch-list ID when the menu was built in `Load`; it is read
        ' late bound from the sender.
        iWatchID = CInt(eventSender.tag)
        AddToWatchID(iWatchID)

    End Sub
    Public Sub mnuAddToIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = CInt(eventSender.tag)
        AddSelectedToIndex(Index)

    End Sub

    ''' <summary>
    ''' Marks every selected row's company as being in index number `Index` (1 to 10), without
    ''' changing the grid. Focus then returns to the row that was focused before, or to row 1 when
    ''' nothing was focused. If that position no longer exists, focus goes to the first row.
    ''' </summary>
    Private Sub AddSelectedToIndex(ByVal Index As Integer)
        On Error GoTo ERROR_handler
        Dim ListEntry As ListViewItem
        Dim s As String
        Dim r As Integer
        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.FocusedItem IsNot Nothing Then
            r = ListView1.FocusedItem.Index
        Else
            r = 1
        End If
        For Each ListEntry In ListView1.Items
            If ListEntry.Selected Then
                s = ListEntry.Text
                If s <> "" Then
                    cCo.CompanyByCode(s).InIndex(Index) = True
                    MadeChanges = True
                End If
            End If
        Next
        If r < ListView1.Items.Count Then
            ListView1.FocusedItem = ListView1.Items(r)
        ElseIf ListView1.Items.Count > 0 Then
            ListView1.FocusedItem = ListView1.Items(0)
        End If
        ' `FocusedItem` was set just above whenever rows exist, so scrolling to it is only
        ' attempted in that case.
        If ListView1.Items.Count > 0 Then ListView1.FocusedItem.EnsureVisible()
        RaiseIfChanges()
        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")


    End Sub
    ''' <summary>
    ''' Removes every selected company from the watch list held in the combo's selected item, which
    ''' is a `clsWatchListItem` when the watch-list source filled the combo. Rows leave the grid
    ''' only while that source is checked; otherwise only the company data changes.
    ''' </summary>
    Public Sub mnuRemoveFromWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmRemoveFromWatch.Click
        Dim s As String
        Dim i As Integer
        Dim r As Integer
        On Error GoTo ERROR_handler

        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.FocusedItem IsNot Nothing Then
            r = ListView1.FocusedItem.Index
        Else
            r = 1
        End If
        ' Walking from the last row to the first keeps the index of each row not yet visited valid
        ' after a `RemoveAt`. Removing row 5 does not shift rows 0 to 4.
        For i = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(i).Selected Then
                s = ListView1.Items.Item(i).Text
                If s <> "" Then
                    MadeChanges = True
                    cCo.CompanyByCode(s).RemoveFromWatchByID(CInt(cmbSelect.SelectedItem.id))
                    If optSource(2).Checked Then
                        ListView1.Items.RemoveAt(i)
                    End If
                End If
            End If

        Next
        If r < ListView1.Items.Count Then
            ListView1.FocusedItem = ListView1.Items(r)
        ElseIf ListView1.Items.Count > 0 Then
            ListView1.FocusedItem = ListView1.Items(0)
        End If
        If ListView1.Items.Count > 0 Then ListView1.FocusedItem.EnsureVisible()
        cDelay.DoEvents()
        RaiseIfChanges()
        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
        Exit Sub
        Resume Next

    End Sub
    ''' <summary>
    ''' Works only while the index source is checked, because the index number comes from the combo
    ''' position: `SelectedIndex + 1` matches the 1-to-10 order set by `FillComboWithIndexes`. Each
    ''' selected row is removed from the index and from the grid, walking backwards for the same
    ''' reason as the watch-list removal.
    ''' </summary>
    Public Sub mnuRemoveFromIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmRemoveFromIndex.Click
        Dim s As String
        Dim i As Integer
        Dim r As Integer

        On Error GoTo ERROR_handler

        If ListView1.Items.Count = 0 Then Exit Sub
        If Not optSource(1).Checked Then Exit Sub
        If ListView1.FocusedItem IsNot Nothing Then
            r = ListView1.FocusedItem.Index
        Else
            r = 1
        End If
        For i = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(i).Selected Then
                s = ListView1.Items.Item(i).Text
                If s <> "" Then
                    MadeChanges = True
                    cCo.CompanyByCode(s).InIndex(cmbSelect.SelectedIndex + 1) = False
                    ListView1.Items.RemoveAt(i)
                End If
            End If

        Next

        If r < ListView1.Items.Count Then
            ListView1.FocusedItem = ListView1.Items(r)
        ElseIf ListView1.Items.Count > 0 Then
            ListView1.FocusedItem = ListView1.Items(0)
        End If
        If ListView1.Items.Count > 0 Then ListView1.FocusedItem.EnsureVisible()
        cDelay.DoEvents()
        RaiseIfChanges()
        Exit Sub
ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub
    ''' <summary>
    ''' One handler serves all five buttons. It fires for the button losing its check and for the
    ''' one gaining it, and only the checked one acts. Each button's `Tag` must hold its position in
    ''' `optSource`. The grid is cleared, the tooltip and the button text fill the label and the
    ''' frame caption, and the combo is refilled. Setting the combo's index then fires the grid
    ''' fill, since clearing the combo reset the index to -1.
    ''' </summary>
    Private Sub Option_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optScanResults.CheckedChanged, optIndexes.CheckedChanged, optSectors.CheckedChanged, optWatchlists.CheckedChanged, optOther.CheckedChanged
        Dim Index As Integer
        If Not optSource Is Nothing Then
            If eventSender.Checked Then
                Index = CInt(eventSender.tag)
                On Error GoTo ERROR_handler
                SetupGrid()
                lblDetails.Text = ToolTip1.GetToolTip(optSource(Index))
                fraSectors.Text = optSource(Index).Text
                FillCombo()
                ' Position 4 is the rating source; selecting entry 1 skips "Lack Data" and starts
                ' on the first real rating.
                If Index = 4 Then
                    cmbSelect.SelectedIndex = 1
                Else
                    If cmbSelect.Items.Count > 0 Then cmbSelect.SelectedIndex = 0
                End If
                Exit Sub
ERROR_handler:
                NormalMouse()
                cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")

            End If
        End If
    End Sub
    ''' <summary>
    ''' Finds the index number by matching the title against `IndexTitle(1 to 10)`, taking the first
    ''' match. An unknown title leaves `IndexNo` at 0, and the method exits without clearing the
    ''' grid.
    ''' </summary>
    Private Sub FillGridByIndex(ByVal Title As String)
        Dim Row As Integer
        Dim EntryStock As ListViewItem
        Dim x As clsCompany
        Dim i As Integer
        Dim IndexNo As Integer

        On Error GoTo ERROR_handler

        For i = 1 To 10
            If IndexTitle(i) = Title Then
                IndexNo = i
                Exit For
            End If
        Next
        If IndexNo = 0 Then Exit Sub
        SetupGrid()
        BusyMouse()

        cDelay.DoEvents()
        Row = 1
        For Each x In cCo
            If Not x.Deleted Then
                If x.InIndex(IndexNo) Then
                    EntryStock = ListView1.Items.Add(Trim(x.Ticker))
                    Do While EntryStock.SubItems.Count < ListView1.Columns.Count
                        EntryStock.SubItems.Add("")
                    Loop
                    EntryStock.SubItems(1).Text = Trim(x.Title)
                    EntryStock.SubItems(2).Text = ""
                    Row = Row + 1
                End If
            End If
        Next
        NormalMouse()
        UnsetAll()
        If Row > 0 Then
            lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in '" & Title & "'"
        Else
            lblInWhat.Text = "No Records"
        End If

        Exit Sub

ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' Looks up the watch list by title and lists every live company that is in it. A watch list
    ''' whose ID is 0 shows all companies through `FillGridWithAll`. A failed lookup, or any other
    ''' exception, is logged and the grid is left as it was before the call.
    ''' </summary>
    Private Sub FillGridByWatchList(ByVal Title As String)

        Dim EntryStock As ListViewItem
        Dim WLID As Integer
        Dim x As clsCompany

        Dim Row As Integer

        InitProgress(cCo.Count)

        Try
            WLID = cWLs.WLByTitle(Title).ID

            If WLID = 0 Then
                FillGridWithAll()
            Else
                SetupGrid()
                BusyMouse()

                cDelay.DoEvents()
                Row = 1
                For Each x In cCo
                    IncProgress()
                    If Not x.Deleted Then
                        If x.InWatchByID(WLID) Then
                            EntryStock = ListView1.Items.Add(Trim(x.Ticker))
                            Do While EntryStock.SubItems.Count < ListView1.Columns.Count
                                EntryStock.SubItems.Add("")
                            Loop
                            EntryStock.SubItems(1).Text = Trim(x.Title)
                            EntryStock.SubItems(2).Text = ""
                            Row = Row + 1
                        End If
                    End If
                Next
                NormalMouse()
                UnsetAll()
                If Row > 0 Then
                    lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in '" & Title & "'"
                Else
                    lblInWhat.Text = "No Records"
                End If
                HideProgress()
            End If

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Lists live companies whose `Rating` equals the combo position plus 1, following the entry
    ''' order set by `FillComboWithRatings`. Two subitems are added directly, giving the three
    ''' columns the rest of the form indexes.
    ''' </summary>
    Private Sub FillGridByRating(ByVal cmbIndex As Integer, ByVal Title As String)
        Dim EntryStock As ListViewItem
        Dim Entry As clsCompany
        Dim Row As Integer

        On Error GoTo ERROR_handler

        InitProgress(cCo.Count)

        SetupGrid()
        BusyMouse()

        cDelay.DoEvents()
        Row = 1
        For Each Entry In cCo
            IncProgress()
            If Not Entry.Deleted Then
                If Entry.Rating = cmbIndex + 1 Then
                    EntryStock = ListView1.Items.Add(Trim(Entry.Ticker))

                    EntryStock.SubItems.Add(Trim(Entry.Title))
                    EntryStock.SubItems.Add("")
                    Row = Row + 1
                End If
            End If
        Next

        HideProgress()


        NormalMouse()
        UnsetAll()
        If Row > 0 Then
            lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in '" & Title & "'"
        Else
            lblInWhat.Text = "No Records"
        End If


        Exit Sub

ERROR_handler:
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Public Sub mnuEditCompany1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmEditCompany.Click
        Edit()

    End Sub
    Public Sub mnuEditCompany2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Edit()

    End Sub
    Public Sub mnuEditCompany3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Edit()

    End Sub
    ''' <summary>
    ''' Raises `EditCompany` with the focused row's ticker, or asks the user to pick a row when its
    ''' text is blank. Error 339 gets its own message; all other errors go to the general error
    ''' display.
    ''' </summary>
    Private Sub Edit()
        Dim s As String

        On Error GoTo ERROR_handler

        If ListView1.FocusedItem Is Nothing Then Exit Sub
        s = ListView1.FocusedItem.Text
        If s = "" Then
            MsgBox("Please click a company in the list first")
            Exit Sub
        End If
        RaiseEvent EditCompany(s)
        Exit Sub
ERROR_handler:
        If Err.Number = 339 Then
            If InStr(1, Err.Description, "MSFLx", CompareMethod.Text) <> 0 Then
                MsgBox("You need MSComCtl.ocx to use this option.  You can get this file from www.lorbeto.com (see the Runtimes button)")
            Else
                MsgBox(Err.Description & ".  You can get this file from www.lorbeto.com (see the Runtimes button)")
            End If
        Else
            NormalMouse()
            cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected companies from the watch list shown in the combo to the list whose ID is
    ''' in the menu item's `Tag`. Each company is added to the target list before being removed from
    ''' the current one.
    ''' </summary>
    Public Sub mnuMvWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim WLID As Integer = CInt(eventSender.tag)

        Dim s As String
        Dim ListEntry As Integer
        Dim r As Integer

        On Error GoTo ERROR_handler

        If ListView1.Items.Count = 0 Then Exit Sub
        If ListView1.FocusedItem IsNot Nothing Then
            r = ListView1.FocusedItem.Index
        Else
            r = 1
        End If
        For ListEntry = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items.Item(ListEntry).Selected = True Then
                s = ListView1.Items.Item(ListEntry).Text
                If s <> "" Then
                    MadeChanges = True
                    cCo.CompanyByCode(s).AddToWatchByID(WLID)
                    'Add to watch first so it retains at least 1 index
                    'If the code is to be in as a watch, it cant be 0!
                    cCo.CompanyByCode(s).RemoveFromWatchByID(CInt(cmbSelect.SelectedItem.id))
                End If
            End If
        Next
        ' Rebuilding the grid from the current list drops the moved rows; focus is then restored
        ' by position, as in the other menu actions.
        FillGridByWatchList(cmbSelect.Text)
        If r < ListView1.Items.Count Then
            ListView1.FocusedItem = ListView1.Items(r)
        ElseIf ListView1.Items.Count > 0 Then
            ListView1.FocusedItem = ListView1.Items(0)
        End If
        If ListView1.Items.Count > 0 Then ListView1.FocusedItem.EnsureVisible()
        cDelay.DoEvents()
        RaiseIfChanges()
        Exit Sub
ERROR_handler:

        NormalMouse()

        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub
    ''' <summary>
    ''' Colours the box orange while `Val` of its text is below 1. Non-numeric text counts as 0, so
    ''' "abc" turns it orange. `RecalcGridValues` refuses the same values.
    ''' </summary>
    Private Sub txtPeriods_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriods.TextChanged

        On Error GoTo ERROR_handler

        If Val(txtPeriods.Text) < 1 Then
            txtPeriods.BackColor = OrangeInk
        Else
            txtPeriods.BackColor = WhiteInk
        End If

        Exit Sub
ERROR_handler:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Takes the focused row's ticker, rejecting blank and "-" rows. Both the daily and the
    ''' intraday requests raise the same `CreateExternal` event with that ticker. Errors are raised
    ''' again to the caller, tagged with this method.
    ''' </summary>
    Private Sub ShowChart(ByVal Intraday As Boolean)

        On Error GoTo ERROR_handler

        Dim s As String

        If ListView1.FocusedItem Is Nothing Then Exit Sub
        s = ListView1.FocusedItem.Text
        If s = "" Or s = "-" Then
            MsgBox("Please select a row first")
            Exit Sub
        End If
        If Intraday Then
            RaiseEvent CreateExternal(s)
            Exit Sub
        End If
        RaiseEvent CreateExternal(s)
        Exit Sub

ERROR_handler:
        Err.Raise(Err.Number, MethodBase.GetCurrentMethod, Err.Description)
    End Sub
    ''' <summary>
    ''' Hides the form, saves the period count and clears the rows inside a `Try` that logs
    ''' failures. `ClosedForm` is raised after the `Try`, so the host hears about the close even
    ''' when one of those steps fails.
    ''' </summary>
    Private Sub ExitForm()

        Try
            Hide()
            cDelay.DoEvents()
            cSettings.sSet("ListViewPeriods", txtPeriods.Text)

            ' Added to clear out the items in the listview before closing
            ' This then provides the habit which will become important in later incarnations
            ' when the listview may NOT be the main form
            ' Do NOT unload the listview though, because we want to preserve the data in the list
            ' and refresh it every time the form is reshown
            ' New multiple form environment - Hide this form and load main form again, so don't
            ' unload or the entire app will close!
            ListView1.Items.Clear()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
        RaiseEvent ClosedForm()
    End Sub
    ''' <summary>
    ''' Fills column three for every row with a non-blank ticker, then calls `SortGrid`. In percent
    ''' mode it takes the latest price and the first price on or before `NumDays` days earlier, and
    ''' stores `cMath.Percentage` of their closes times 100, rounded to 2 places. In fund mode it
    ''' reads the named property from the company by late binding; an unknown ticker gets 0. Finally
    ''' the third header is renamed to "%" or to the field name in sentence case.
    ''' </summary>
    Private Sub RecalcGridValues(ByVal WithWhat As Integer, ByVal FundField As String)
        Dim EntryCode As String
        Dim LatestRead As clsPrice
        Dim LastRead As clsPrice
        Dim EntryValue As Double
        Dim CompareTo As Object
        Dim Company As clsCompany

        Dim NumDays As Integer
        Dim TypeOfSort As String
        Dim db As clsEODDB
        Dim LItem As ListViewItem

        InitProgress(ListView1.Items.Count)

        ' `Val` reads the leading number, so "30 days" becomes 30; anything below 1 stops here
        ' before any prices are read.
        NumDays = CInt(Val(txtPeriods.Text))

        If NumDays < 1 Then
            MsgBox("Number of periods must be at least 1")
            Exit Sub
        End If

        BusyMouse()

        db = New clsEODDB
        ListView1.Sorting = SortOrder.None

        TypeOfSort = "NONE"
        For Each LItem In ListView1.Items
            IncProgress()
            EntryCode = Trim(LItem.Text)
            If EntryCode <> "" Then
                tssStatus.Text = "Scanning " & EntryCode

                If WithWhat = WithPercent Then

                    LatestRead = db.LatestPrice(EntryCode)

                    ' `NumDays` is taken as calendar days back from the latest trade date, and the
                    ' nearest earlier trading day is used when that day has no price.
                    LastRead = db.FirstPriceOnOrBefore(EntryCode, LatestRead.DateOfTrade.AddDays(-NumDays))
                    EntryValue = cMath.Percentage(LatestRead.Close, LastRead.Close) * 100
                    LItem.SubItems(2).Text = CStr(Math.Round(EntryValue, 2))
                    TypeOfSort = "PERCENT"
                ElseIf WithWhat = WithFUND Then

                    Company = cCo.CompanyOrNothing(EntryCode)
                    If Company IsNot Nothing Then
                        CompareTo = CallByName(Company, FundField, CallType.Get)


                        If IsDate(CompareTo) Then
                            ' A Date holding only midnight of the default date compares equal to
                            ' this time-only string. It is treated as no date and shown blank,
                            ' which `SortGrid` later reads as 0.
                            If CompareTo = "12:00:00 AM" Then
                                CompareTo = ""
                            Else
                                CompareTo = CDate(CompareTo).Date()
                            End If


                            TypeOfSort = "DATE"
                        ElseIf IsNumeric(CompareTo) Then
                            TypeOfSort = "NUMBER"
                        End If
                        ' `TypeOfSort` is a single variable reset only before the loop, so the
                        ' last row that sets it decides how `SortGrid` formats the whole column.
                        LItem.SubItems(2).Text = CStr(CompareTo)
                    Else
                        LItem.SubItems(2).Text = CStr(0)
                    End If
                End If
            End If
            cDelay.RegularDoEvents()

        Next
        db = Nothing

        SortGrid(WithWhat, TypeOfSort)

        If WithWhat = WithPercent Then
            ListView1.Columns(2).Text = "%"
        ElseIf WithWhat = WithFUND Then
            ListView1.Columns(2).Text = cText.SentenceCase(FundField)
        End If

        HideProgress()

        NormalMouse()

    End Sub


    ''' <summary>
    ''' Adds every selected row's company to watch list `ID`, skipping blank tickers. The grid is
    ''' not changed.
    ''' </summary>
    Private Sub AddToWatchID(ByVal ID As Integer)
        Dim s As String
        Dim ListEntry As ListViewItem

        On Error GoTo ERROR_handler

        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        For Each ListEntry In ListView1.SelectedItems

            s = ListEntry.Text
            If s <> "" Then
                cCo.CompanyByCode(s).AddToWatchByID(ID)
                MadeChanges = True
            End If

        Next
        RaiseIfChanges()
        Exit Sub
ERROR_handler:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Raises `ChangedSettings` only when something changed, then clears the flag. The form is
    ''' brought to the front in every case, after the host has handled the event.
    ''' </summary>
    Private Sub RaiseIfChanges()
        If MadeChanges Then
            RaiseEvent ChangedSettings()
            MadeChanges = False
        End If
        BringToFront()
    End Sub
    ''' <summary>
    ''' Called after each fill so that the new grid starts with nothing selected; any error while
    ''' deselecting is ignored.
    ''' </summary>
    Private Sub UnsetAll()
        Dim e As ListViewItem

        Try
            For Each e In ListView1.Items
                e.Selected = False
            Next
        Catch ex As Exception
            'Do nowt
        End Try

    End Sub

    Private Sub ShowHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowHelpToolStripMenuItem.Click
        cHelp.ShowHelp("listview")

    End Sub

    ''' <summary>
    ''' Asks for a .csv file under `DATAPATH`. It writes one line per row with a non-blank ticker:
    ''' ticker, title and column three, with no header line. Cancelling the dialog gives an empty
    ''' name and nothing is written. The file is closed on both the normal and the error path.
    ''' </summary>
    Private Sub ExportListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportListToolStripMenuItem.Click

        On Error GoTo ERROR_handler

        Dim f As String = cFileSel.AskForFilename("SAVING contents of grid", "csv", DATAPATH, "*.csv")
        If f = "" Then Exit Sub
        Dim WriteFile As StreamWriter
        WriteFile = cFile.CreateOutputAsciiFile(f)
        If WriteFile IsNot Nothing Then
            For Each LItem As ListViewItem In ListView1.Items
                If LItem.Text <> "" Then

                    WriteFile.Write(CsvField(LItem.Text) & ",")
                    WriteFile.Write(CsvField(LItem.SubItems(1).Text) & ",")
                    WriteFile.WriteLine(CsvField(LItem.SubItems(2).Text))
                End If
            Next
            WriteFile.Close()
            MsgBox("File saved to " & f)
        Else
            MsgBox("Unable to create file " & f)
        End If
        Exit Sub
ERROR_handler:
        If WriteFile IsNot Nothing Then WriteFile.Close()
        NormalMouse()
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' Quotes a field only when it contains a comma, a double quote, CR or LF, and doubles any
    ''' quote inside it. 3"x5, Ltd becomes "3""x5, Ltd", while plain text is returned unchanged.
    ''' </summary>
    Private Function CsvField(ByVal Text As String) As String
        If Text.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return Text
        Return """" & Text.Replace("""", """""") & """"
    End Function

    Private Sub cmdShowIntraday_Click(sender As Object, e As EventArgs) Handles cmdShowIntraday.Click
        ShowChart(True)
    End Sub

    Private Sub cmdShowDaily_Click(sender As Object, e As EventArgs) Handles cmdShowDaily.Click
        ShowChart(False)
    End Sub

    Private Sub cmdFindFirst_Click(sender As Object, e As EventArgs) Handles cmdFindFirst.Click
        Find(False)
    End Sub

    Private Sub cmdFindNext_Click(sender As Object, e As EventArgs) Handles cmdFindNext.Click
        Find(True)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Sizes the status-bar progress to `Max` steps and shows it. If the range cannot be set, the
    ''' bar is hidden instead. Callers pass the number of loop passes that will call `IncProgress`.
    ''' </summary>
    Private Sub InitProgress(ByVal Max As Integer)

        Try
            tssProgress.Minimum = 0
            tssProgress.Maximum = Max
            tssProgress.Value = 0
            tssProgress.Visible = True
            tssStatus.Text = ""
        Catch ex As Exception
            tssProgress.Visible = False
        End Try
    End Sub
    Private Sub IncProgress()
        Try
            ' Going past `Maximum` throws, so extra steps are swallowed and the bar stays full.
            tssProgress.Value += 1
        Catch ex As Exception
            'Ignore the error, likely adding too many
        End Try
    End Sub
    ''' <summary>
    ''' Hides the bar and clears the status text, including the "Scanning" message left by
    ''' `RecalcGridValues`.
    ''' </summary>
    Private Sub HideProgress()
        tssProgress.Visible = False
        tssStatus.Text = ""
    End Sub

    Private Sub ctxRC_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxRC.Opening

    End Sub
End Class
