Option Strict Off
Option Explicit On

Imports FCharts2.frmChart
Imports LibLorbeto.Core
Imports LibLorbeto.WindowsOS.Windows
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoControls.Windows
Imports FCharts2.Library
Imports System.Reflection
Imports FCharts2.modVariables


Partial Public Class frmChart
    Inherits Form

    Public Delegate Sub AddedLayoutEventHandler(ByVal NewLayoutName As String)
    Public Delegate Sub BackFill2EventHandler(ByVal Ticker As String)
    Public Delegate Sub BackFillEventHandler(ByVal Ticker As String)
    Public Delegate Sub ChangeAllWindowsEventHandler(ByVal Ticker As String)
    Public Delegate Sub ChangeTickerEventHandler(ByVal Ticker As String)
    Public Delegate Sub ChartActivatedEventHandler(ByVal Chart As frmChart)
    Public Delegate Sub ClosedFormEventHandler(ByVal ID As String)
    Public Delegate Sub DeletedLayoutEventHandler(ByVal LayoutName As String)
    Public Delegate Sub KeyDownEventEventHandler(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Delegate Sub NewChartEventHandler(ByVal Ticker As String)
    Public Delegate Sub QuickQuoteEventHandler(ByVal Ticker As String)
    Public Delegate Sub ShowCompanyEventHandler(ByVal Ticker As String)
    Public Delegate Sub ShowIndicatorSettingsEventHandler()
    Public Delegate Sub StartRefreshTimerEventHandler()
    Public Delegate Sub StopRefreshTimerEventHandler()


    Private Sub mnuAddToWatch_DropDownOpening(sender As Object, e As EventArgs) Handles mnuAddToWatch.DropDownOpening
        TickWatchlists(Me.mnuAddToWatch)
    End Sub

    ''' <summary>
    ''' Each drop-down item's Tag holds a watchlist ID. Ticks are only updated for a ticker in use;
    ''' otherwise the existing ticks are left as they are.
    ''' </summary>
    Private Sub TickWatchlists(ByRef MNUPARENT As ToolStripMenuItem)

        Dim ShowWL As ToolStripMenuItem
        Dim ThisWLID As Int32

        If FCVar.cCo.TickerUsed(Me.CurrentCode) Then

            For Each ShowWL In MNUPARENT.DropDownItems
                ThisWLID = CInt(ShowWL.Tag)
                If CurrentCompany.InWatchByID(ThisWLID) Then
                    ShowWL.Checked = True
                Else
                    ShowWL.Checked = False
                End If
            Next ShowWL
        End If
    End Sub

    Private Sub mnuMoveToWatch_Click(sender As Object, e As EventArgs) Handles mnuMoveToWatch.Click
    End Sub

    Private Sub mnuMoveToWatch_DropDownOpening(sender As Object, e As EventArgs) Handles mnuMoveToWatch.DropDownOpening
        TickWatchlists(Me.mnuMoveToWatch)
    End Sub

    Private Sub WatchlistsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowWatchlistsToolStripMenuItem.Click
        ShowWatchlistsToolStripMenuItem.Checked = Not ShowWatchlistsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub RefreshWL()
        If ShowWatchlistsToolStripMenuItem.Checked Then
            ' Filling and ticking the list raises ItemCheck, and that handler would otherwise
            ' write each tick back to the company.
            SuppressWLClick = True
            cWLs.FillWatchListCheckList(Me.chkboxWL)
            cWLs.TickWL(Me.chkboxWL, FCVar.cCo.CompanyByCode(Me.CurrentCode))
            SuppressWLClick = False
        End If
    End Sub

    Private Sub chkboxWL_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles chkboxWL.ItemCheck

        Dim ThisItem As clsWatchListItem

        ' Set while the list is being refilled and ticked in code, so that loading the ticks does
        ' not add the company to watchlists or remove it.
        If SuppressWLClick Then Exit Sub

        ' ItemCheck fires before the check state changes, so e.NewValue is the state about to be
        ' applied. The watchlist is taken from the selected item.
        ThisItem = CType(CType(sender, CheckedListBox).SelectedItem, clsWatchListItem)
        Try
            If e.NewValue = CheckState.Checked Then
                ' Company membership and the filter's watch counts are changed together so the
                ' counts match the membership.
                FCVar.cCo.CompanyByCode(Me.CurrentCode).AddToWatchByID(ThisItem.ID)

                'Update filter too
                WL.AddToWatchCount(ThisItem.ID)
            Else
                FCVar.cCo.CompanyByCode(Me.CurrentCode).RemoveFromWatchByID(ThisItem.ID)

                'Update filter too
                WL.DeductFromWatchCount(ThisItem.ID)
            End If

            'Change watchlist combo
            Call UpdateCombos(WL, Me.CurrentCode, Me.PriceData.Intraday, WLP.Rating, WLP.WatchID, Me.PriceData.Span, Me.PriceData.Frequency, mvarZoomed)
            Me.cmbWatchlist.Refresh()

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Me.ShowNextTicker()
    End Sub

    Public Sub ShowNextTicker()
        Dim NewTicker As String

        Try
            NewTicker = WL.NextTicker(Me.cmbCode.Text)
            Me.cmbCode.Text = NewTicker


            ' With Alt held, the new ticker is sent to every chart window instead of only this
            ' one.
            If FCSubs.AltKeyHeld() Then
                RaiseEvent ChangeAllWindows(Me.cmbCode.Text)
            Else
                DrawAllCharts(Me.cmbCode.Text)
            End If

            cmbCode.Focus()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Me.ShowPrevTicker()
    End Sub

    Public Sub ShowPrevTicker()
        Dim NewTicker As String

        Try
            NewTicker = WL.PreviousTicker(Me.cmbCode.Text)
            cmbCode.Text = NewTicker

            If FCSubs.AltKeyHeld() Then
                RaiseEvent ChangeAllWindows(Me.cmbCode.Text)
            Else
                DrawAllCharts(Me.cmbCode.Text)
            End If
            cmbCode.Focus()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdShow_Click(sender As Object, e As EventArgs) Handles cmdShow.Click
        Me.ClickedShow()
    End Sub

    Public Sub ClickedShow()
        Dim ThisItem As LibLorbetoWin.clsComboItem
        Dim Ticker As String

        Try

            ' A blank or whitespace-only code is rejected before anything is stopped or drawn.
            If cmbCode.Text.Trim = "" Then
                MsgBox("Please enter a ticker in the code box")
                cmbCode.Focus()
                Exit Sub
            End If

            ' The refresh timer is held off while charts are drawn and is restarted after the
            ' ticker is stored.
            RaiseEvent StopRefreshTimer()

            ' Shift+Alt opens one chart per title in the current filter, only when registered, and
            ' is refused above 20 titles.
            If FCSubs.ShiftKeyHeld() And FCSubs.AltKeyHeld() Then
                If FCVar.Registered Then
                    If Me.cmbTitles.Items.Count > 20 Then
                        MsgBox("There are over 20 tickers in the current watchlist. View All cancelled")
                        RaiseEvent StartRefreshTimer()
                        Exit Sub
                    End If

                    ' The items are copied first, so NewChart handlers that refill cmbTitles do
                    ' not change the list being looped over.
                    Dim Coll As New Collection

                    For Each ThisItem In Me.cmbTitles.Items
                        Coll.Add(ThisItem)
                    Next ThisItem

                    For Each ThisItem In Coll
                        Ticker = ThisItem.ID
                        RaiseEvent NewChart(Ticker)
                    Next ThisItem

                    Me.LayoutMdi(MdiLayout.TileVertical)

                End If

            ElseIf FCSubs.ShiftKeyHeld Then
                RaiseEvent NewChart(Me.cmbCode.Text)
            ElseIf FCSubs.AltKeyHeld() Then
                RaiseEvent ChangeAllWindows(Me.cmbCode.Text)
            Else
                DrawAllCharts(Me.cmbCode.Text)
            End If

            AddCode(Me.cmbCode, Me.cmbCode.Text)

            cSettings.sSet("LastUsedTicker", Me.cmbCode.Text)
            RaiseEvent StartRefreshTimer()

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
            RaiseEvent StartRefreshTimer()
        End Try
    End Sub

    Private Sub FillCombos(ByVal WatchId As Int32, ByVal Rating As Int32)

        ' The combos are filled in code; the flag stops their change handlers from redrawing or
        ' changing filters along the way.
        SuppressWLClick = True

        Dim cFilter As New clsFilter
        Dim cFilterP As New clsFilterParam

        cFilterP.WatchID = WatchId
        cFilterP.Rating = Rating

        cFilter.CreateFilter(cFilterP)

        'show this stock in filter
        cFilter.ChangeCurrentTo(Me.cmbCode.Text)

        ' If the ticker is not in the new filter, the code box is emptied rather than showing a
        ' stock that is outside the list.
        If Not (cFilter.CurrentTicker = Me.cmbCode.Text) Then
            Me.cmbCode.Text = ""
        End If

        cFilter.FillWatchListCombo(Me.cmbWatchlist)

        FillRatings(Me.cmbRating, cFilter)

        cFilter.FillTitles(Me.cmbTitles)
        FindTickerInTitleCombo(Me.cmbCode.Text, Me.cmbTitles)

        FCSubs.FillFrequency(Me.cmbFrequency, False)

        ' A fresh fill always starts on daily EOD data over six months.
        FCSubs.SelectFrequencyInCombo(Me.cmbFrequency, eFrequency.pDAY)

        FCSubs.FillSpanCombo(Me.cmbSpan, False)

        FCSubs.SelectSpanInCombo(Me.cmbSpan, False, eSpan.SixMonths)
        SuppressWLClick = False
    End Sub

    Private Sub UpdateCombos(ByVal cFilter As clsFilter, ByVal CurrentCode As String, ByVal Intraday As Boolean, ByVal Rating As Int32, ByVal WatchID As Int32, ByVal Span As eSpan, ByVal Frequency As eFrequency,
                             ByVal Zoomed As Boolean)
        'On change of anything in linked boxes, update these boxes only
        SuppressWLClick = True

        'Check if ticker still exists. If not, clear the code box.
        If FCVar.cCo.TickerExists(CurrentCode) Then
            ' A ticker that no longer exists is cleared rather than left in the box.
            Me.cmbCode.Text = CurrentCode
        Else
            Me.cmbCode.Text = ""
        End If

        Try
            UpdateSpanCombo(Span, Frequency, Intraday)
            UpdateWLCombo(cFilter, WatchID, Rating)
            UpdateFrequencyCombo(Frequency, Intraday)


            HighlightTickerBox()

        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
        Me.chkZoomed.Checked = Zoomed
        SuppressWLClick = False
    End Sub

    Private Sub UpdateSpanCombo(ByVal Span As eSpan, ByVal Frequency As eFrequency, ByVal Intraday As Boolean)
        'If not current frequency then update span combo

        Try
            ' And binds tighter than Or, so this reads as "the mode changed between intraday and
            ' EOD, or the span list is empty". Only then are the span and frequency lists
            ' refilled; otherwise the current lists are kept and only the selection moves.
            If ShowingIntradayCombo And Not Intraday Or Not ShowingIntradayCombo And Intraday Or Me.cmbSpan.Items.Count = 0 Then
                FCSubs.FillSpanCombo(Me.cmbSpan, Intraday)
                SetupFrequencyCombo(Frequency, Intraday)
                ShowingIntradayCombo = Intraday
            End If

            'Test if we need to change the span too
            FCSubs.SelectSpanInCombo(Me.cmbSpan, Intraday, Span)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub UpdateWLCombo(ByRef cFilter As clsFilter, ByVal WatchID As Int32, ByVal Rating As Int32)
        Dim UpdateTitles As Boolean
        Dim Title As String
        Dim Idx As Int32

        UpdateTitles = False

        Try
            If Me.cmbWatchlist.Items.Count = 0 Then
                cFilter.FillWatchListCombo(Me.cmbWatchlist)
                UpdateTitles = True
            End If

            ' The titles are refilled only when the watchlist list was empty, the count differs
            ' from the filter, or the watchlist or rating changed.
            If Not (cFilter.StocksInCurrentFilter = Me.cmbTitles.Items.Count) Then
                UpdateTitles = True
            End If

            ' This is late-bound. With nothing selected it throws, the exception is logged, and
            ' the rating and title steps below still run.
            If Me.cmbWatchlist.SelectedItem.id <> WatchID Then
                Me.cmbWatchlist.SelectedItem = cWLs.WLByID(WatchID)
                UpdateTitles = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

        Try
            ' Rating values are used directly as combo indexes.
            If Not (Me.cmbRating.SelectedIndex = Rating) Then
                Me.cmbRating.SelectedIndex = Rating
                UpdateTitles = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

        If UpdateTitles Then

            cFilter.FillTitles(Me.cmbTitles)
        End If

        Try
            'Look for this stock in the titles
            Try
                ' A ticker with no company falls back to the title "Unknown".
                Title = FCVar.cCo.CompanyByCode(cFilter.CurrentTicker).Title
            Catch ex As Exception
                Title = "Unknown"
            End Try
            Idx = Me.cmbTitles.FindStringExact(Title)

            If Idx >= 0 Then
                Me.cmbTitles.SelectedIndex = Idx
            Else
                Me.cmbTitles.Text = ""
            End If
            ' This clears the text highlight left by the selection change.
            Me.cmbTitles.SelectionStart = 0
            Me.cmbTitles.SelectionLength = 0
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' The indexes kept here are span indexes, one per mode. cmbFrequency_SelectedIndexChanged puts
    ''' them back into cmbSpan when the user switches between intraday and EOD, so each mode gets
    ''' back its last span.
    ''' </summary>
    Private Sub UpdateFrequencyCombo(ByVal Frequency As eFrequency, ByVal Intraday As Boolean)
        Try
            FCSubs.SelectFrequencyInCombo(Me.cmbFrequency, Frequency)
            If Intraday Then
                PrevIntradayFreqIdx = Me.cmbSpan.SelectedIndex
            Else
                PrevEODFreqIdx = Me.cmbSpan.SelectedIndex
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub SetupFrequencyCombo(ByVal CurrentFreq As eFrequency, ByVal Intraday As Boolean)
        FCSubs.FillFrequency(Me.cmbFrequency, Intraday)
        FCSubs.SelectFrequencyInCombo(Me.cmbFrequency, CurrentFreq)
        Me.UsingIntradayCombo = Intraday
    End Sub

    Private Sub HighlightTickerBox()
        Try
            Me.cmbCode.SelectAll()
            ' Focus is only taken when the window is topmost, so updates to other windows do not
            ' pull focus to them.
            If Me.TopMost Then
                Me.cmbCode.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbRating_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbRating.SelectedIndexChanged

        If SuppressWLClick Or Initialising Then Exit Sub

        Try
            Me.ChangeRating(Me.cmbRating.SelectedIndex)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbWatchlist_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWatchList.SelectedIndexChanged

        Dim WatchlistItem As clsWatchListItem

        If SuppressWLClick Or Initialising Then Exit Sub

        Try
            WatchlistItem = Me.cmbWatchlist.SelectedItem
            If Not (WatchlistItem Is Nothing) Then
                Me.ChangeWatchlist(WatchlistItem.ID)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbSpan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSpan.SelectedIndexChanged
        Dim cFreq As eFrequency
        Dim SP As eSpan

        If SuppressWLClick Or Initialising Then Exit Sub
        Try
            'Test for select new span
            'If ShowingIntradaycombo then it is an Intraday span, otherwise it is an eod span
            cFreq = FCSubs.GetFrequency(ShowingIntradayCombo, Me.cmbFrequency)
            SP = FCSubs.GetSpan(ShowingIntradayCombo, Me.cmbSpan)
            ChangeFreqAndSpan(cFreq, SP)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbTitles_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTitles.SelectedIndexChanged

        Dim Ticker As String

        If SuppressWLClick Or Initialising Then Exit Sub

        Try
            Ticker = CType(Me.cmbTitles.SelectedItem, LibLorbetoWin.clsComboItem).ID

            If Not (Ticker = "") Then

                Me.cmbCode.Text = Ticker
                Me.DrawAllCharts(Ticker)

                ' The ticker is added to the code box's list only after the charts have been drawn
                ' for it.
                AddCode(Me.cmbCode, Me.CurrentCode)
                cmbCode.Focus()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbFrequency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFrequency.SelectedIndexChanged
        Dim cFreq As eFrequency
        Dim SP As eSpan

        If SuppressWLClick Or Initialising Then Exit Sub

        Try
            ' Refilling cmbSpan and cmbFrequency below raises their SelectedIndexChanged events.
            ' The flag makes those nested calls exit at once.
            SuppressWLClick = True

            cFreq = FCSubs.GetFrequency(ShowingIntradayCombo, Me.cmbFrequency)

            ' A frequency of 0 is taken as the request to switch between the intraday and EOD
            ' lists. In that case the span list is refilled for the other mode and its remembered
            ' span index is restored.
            If cFreq = 0 Then

                If Me.ShowingIntradayCombo Then
                    Me.ShowingIntradayCombo = False
                    cFreq = eFrequency.pDAY
                    FCSubs.FillSpanCombo(Me.cmbSpan, False)

                    'Now restore previous index
                    Me.cmbSpan.SelectedIndex = PrevEODFreqIdx
                    SetupFrequencyCombo(cFreq, False)
                Else
                    Me.ShowingIntradayCombo = True
                    cFreq = eFrequency.pONEMIN
                    FCSubs.FillSpanCombo(Me.cmbSpan, True)
                    Me.cmbSpan.SelectedIndex = PrevIntradayFreqIdx
                    SetupFrequencyCombo(cFreq, True)
                End If
                SuppressWLClick = False
            End If

            ' Read again, because the frequency combo may have just been refilled for the other
            ' mode.
            cFreq = FCSubs.GetFrequency(ShowingIntradayCombo, Me.cmbFrequency)
            SP = FCSubs.GetSpan(ShowingIntradayCombo, Me.cmbSpan)
            ChangeFreqAndSpan(cFreq, SP)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCode.KeyDown
        'If enter pressed then show new ticker
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Marked handled so Enter is not processed further by the combo.
            e.Handled = True
            ClickedShow()
        End If
    End Sub

    Public Sub RefillCombos()
        Call FillCombos()
    End Sub

    Private Sub FillCombos()

        Try
            ' This is late-bound; with no watchlist selected it throws, and the exception is
            ' logged without refilling.
            FillCombos(Me.cmbWatchlist.SelectedItem.id, Me.cmbRating.SelectedIndex)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub chkZoomed_CheckedChanged(sender As Object, e As EventArgs) Handles chkZoomed.CheckedChanged

        If SuppressWLClick Then
            Exit Sub
        End If

        Try
            If chkZoomed.Checked Then
                Me.ZoomView()
            Else
                Me.NormalView()
            End If

            Me.DrawAllCharts(Me.cmbCode.Text)
            cmbCode.Focus()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCode.Enter
        Me.cmbCode.SelectAll()
    End Sub

    Private Sub UpdateCodeboxColour()
        Me.cmbCode.BackColor = Me.CodeBoxBackColour
        Me.cmbCode.ForeColor = Me.CodeBoxForeColour
    End Sub

    Private Sub frmWindow_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        ' Wheel down moves to the previous ticker and wheel up to the next. A zero delta does
        ' nothing.
        If e.Delta < 0 Then
            cmdPrev.PerformClick()
        ElseIf e.Delta > 0 Then
            cmdNext.PerformClick()
        End If
    End Sub

    Private Sub IndicatorSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IndicatorSettingsToolStripMenuItem.Click
        RaiseEvent ShowIndicatorSettings()
    End Sub

    Private Sub chkboxWL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chkboxWL.SelectedIndexChanged

    End Sub

    Private Sub GannSwingnoTextLabelsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GannSwingnoTextLabelsToolStripMenuItem.Click
        ChangeChart(sender, eChartTypes.GANNNoTextType)
    End Sub

    Private Sub mnuUDIs_Click(sender As Object, e As EventArgs) Handles mnuUDIs.Click
    End Sub

    Public Sub AddLayoutIfMissing(ByVal NewLayoutName As String)

        ' FindStringExact ignores case, so names that differ only in case are not added twice.
        If cmbLayouts.FindStringExact(NewLayoutName) < 0 Then
            cmbLayouts.Items.Add(NewLayoutName)
        End If
    End Sub

    Private Sub UpdateWindowTitle()
        Dim Span As String
        Dim Freq As String

        Try
            If UsingIntradayCombo Then
                ' Index example: intraday span 20 maps to IntraDaySpanNames(0), and intraday
                ' frequency 10 maps to IntradayFreqNames(1). In EOD mode, span 1 maps to
                ' SpanNames(0) and the frequency value is used as the index directly.
                Span = FCVar.IntraDaySpanNames(CInt(PriceData.Span) - 19 - 1)
                Freq = FCVar.IntradayFreqNames(CInt(PriceData.Frequency) - 10 + 1)
                Me.Text = modVar.BourseName & ": " & CurrentCode & " - " & Span & " (" & Freq & ", Intraday)"
            Else
                Span = FCVar.SpanNames(CInt(PriceData.Span) - 1)
                Freq = FCVar.FreqNames(CInt(PriceData.Frequency))
                Me.Text = modVar.BourseName & ": " & CurrentCode & " - " & Span & " (" & Freq & ", EOD)"
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub AllDataToEODIntradayFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllDataToEODIntradayFileToolStripMenuItem.Click
        Dim cExp As New clsExportPrices
        cExp.ExportToEod(False, Nothing, True, 0, CurrentCode)
    End Sub

    Private Sub PanelCharts_Paint(sender As Object, e As PaintEventArgs) Handles PanelCharts.Paint

    End Sub

    Private Sub FixedScaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowFixedScaleToolStripMenuItem.Click
        ShowFixedScaleToolStripMenuItem.Checked = Not ShowFixedScaleToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Private Sub cmdToggleFixedScale_Click(sender As Object, e As EventArgs) Handles cmdToggleFixedScale.Click
        Me.ShowFixedScaleToolStripMenuItem.Checked = False
        TableLayoutFixedScale.Visible = False
        AfterChangingToolbars()
    End Sub

    Private Sub cmdApplyFixedScale_Click(sender As System.Object, e As EventArgs) Handles cmdApplyFixedScale.Click
        ' A value that fails to parse stays 0. If both fail, the bounds are equal, and with fixed
        ' scale on the check below rejects them.
        Dim FL As Double = 0
        Dim FH As Double = 0

        'We should calculate lower and upper bounds. If any values are wrong then revert to automatic values
        Try
            FL = CDbl(txtFixedLower.Text)
            FH = CDbl(txtFixedUpper.Text)
        Catch ex As Exception
        End Try

        ' This requires the lower bound to be strictly below the upper: 10 and 10 is rejected, as
        ' is 12 with 10.
        If chkFixedScale.Checked AndAlso (FL = FH Or FL > FH) Then
            MsgBox("The high value must be greater than the low value")
            chkFixedScale.Checked = False
            Exit Sub
        End If
        ' The bounds are stored even when fixed scale is off, so they are kept for the next time
        ' it is switched on.
        Me.CurrentCompany.FixedScale = chkFixedScale.Checked
        Me.CurrentCompany.FixedLowerScale = FL
        Me.CurrentCompany.FixedUpperScale = FH

        Me.RedrawCharts(True)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles tsmOHLCOld.Click
        ChangeChart(sender, eChartTypes.OHLCTypeOld)
    End Sub

End Class
