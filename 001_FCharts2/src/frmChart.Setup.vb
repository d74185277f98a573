' Builds and drives one chart window. The constructor creates the price, layout and watchlist
' objects, groups the formula controls into arrays, sizes the chart array and restores window
' placement. FirstSetup then runs once to restore saved panels, the watchlist filter, the layout,
' the last ticker and the menus. The keyboard handlers route keys to ticker stepping, toolbar
' toggles, end-date navigation, chart-type changes and events raised to the host. All charts share
' the one PriceData object, and cCh is the chart the keys act on; FirstSetup sets it to
' cCharts(0), and the key-up handler does nothing while it is Nothing.
Imports LibLorbeto
Imports LibLorbeto.cColours.modColours
Imports LibLorbetoControls.modControls
Imports LibLorbetoWin
Imports LibLorbetoWin.cSubs
Imports LibLorbetoWin.Globals
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmChart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Turns the zoom flag on and shows the horizontal scroll bar before redrawing, so the redraw
    ''' sees the zoomed state.
    ''' </summary>
    Public Sub ZoomView()
        mvarZoomed = True
        Me.HScroll1.Visible = True
        RedrawCharts(False)
    End Sub


    ''' <summary>
    ''' Clears the zoom flag and redraws; it does not change the scroll bar's visibility.
    ''' </summary>
    Public Sub NormalView()
        mvarZoomed = False
        RedrawCharts(False)
    End Sub

    ''' <summary>
    ''' The fields are set before InitializeComponent, and anything that needs the designer controls
    ''' comes after it. ID keys the saved window settings and, once registered, the window's layout
    ''' name.
    ''' </summary>
    Public Sub New(ByVal ID As String, ByVal StockCode As String)
        cProgress = New clsProgress()
        HasBeenSetup = False
        mvarCurrentCodeHidden = ""
        mvarWindowTitle = ""
        PrevEODFreqIdx = 5
        PrevIntradayFreqIdx = 7
        LayoutName = ""
        mvarLayout = New clsLayout()
        PriceData = New clsPriceData()
        WL = New clsFilter()
        WLP = New clsFilterParam()
        Initialising = True
        LayoutID = ""
        LayoutLoaded = False
        SuppressWLClick = True
        CodeBoxBackColour = SystemColors.Window
        CodeBoxForeColour = SystemColors.WindowText
        DrawingColours = New Color() {BlackInk, GreyInk, DarkRedInk, RedInk, DarkGreenInk, GreenInk, BlueInk, LightBlueInk, BrownInk, YellowInk, PurpleInk, PinkInk}

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mvarCurrentCodeHidden = StockCode
        ' Kept for later, because FirstSetup and the settings calls build their keys from the
        ' window ID.
        mvarID = ID

        ' Grouping the four formula boxes lets both key handlers check focus in one loop; this
        ' must follow InitializeComponent, because the boxes are created there.
        txtFormula = New TextBox() {txtFormula1, txtFormula2, txtFormula3, txtFormula4}

        lblFormula = New Label() {lblFormula1, lblFormula2, lblFormula3, lblFormula4}

        ' Only sizes the array to MaxCharts() entries, which all stay Nothing until
        ' InitChartWindows fills them in FirstSetup.
        ReDim cCharts(0 To MaxCharts() - 1)

        ' Placement is read last, once the form's controls exist; the key is "Window_" plus the
        ' ID, so each window keeps its own position.
        cSettingsW.ReadWindowSettings("Window_" & ID, Me, True)
    End Sub

    ''' <summary>
    ''' Checked by FormClosing: while True, the close is cancelled after the window state has been
    ''' saved.
    ''' </summary>
    Public Property CannotClose As Boolean
        Get
            Return mvarCannotClose
        End Get
        Set(ByVal value As Boolean)
            mvarCannotClose = value
        End Set
    End Property

    ''' <summary>
    ''' Does its work only while HasBeenSetup is False, so later calls return at once. Initialising
    ''' stays True from the constructor until the end of this method.
    ''' </summary>
    Private Sub FirstSetup()
        Dim k As Integer
        Dim MI As ToolStripMenuItem

        If Not HasBeenSetup Then

            ' Need to initialise here (as well as at design-time) so that charts are given the correct
            ' visibility when they register to receive details of changes to panel visibility

            Show12FormulaBoxesToolStripMenuItem.Checked = cSettings.sGet("Panel12Visible", True)
            ShowInfoBarsToolStripMenuItem.Checked = cSettings.sGet("PanelInfoVisible", True)
            ShowStatusBarToolStripMenuItem.Checked = cSettings.sGet("PanelStatusVisible", True)
            ShowDrawingToolsToolStripMenuItem.Checked = cSettings.sGet("PanelDrawingVisible", False)
            ' Unregistered users keep the designer defaults for these extra panels.
            If Registered Then
                ShowHoldingsToolStripMenuItem.Checked = cSettings.sGet("PanelHoldingsVisible", False)
                Show34FormulaBoxesToolStripMenuItem.Checked = cSettings.sGet("Panel34Visible", False)
                ShowDatePickerToolStripMenuItem.Checked = cSettings.sGet("PanelDateVisible", False)
                ShowLayoutsToolStripMenuItem.Checked = cSettings.sGet("PanelLayoutsVisible", False)
                ShowWatchlistsToolStripMenuItem.Checked = cSettings.sGet("PanelWatchlistsVisible", False)
                ShowFixedScaleToolStripMenuItem.Checked = cSettings.sGet("PanelFixedScaleVisible", False)
            End If

            WLP.Rating = cSettings.sGet("RatingLast", 0)
            ' only one rating setting has ever got written to the registry, so if it was a simplified rating,
            ' the last setting would be 1-5, which translates as 0!!
            If SimplifiedRatings And WLP.Rating > 4 Then WLP.Rating = 0
            ' The saved watchlist and rating together form the filter that is built next.
            WLP.WatchID = cSettings.sGet("WatchLast", 0)
            WL.CreateFilter(WLP)
            ' If the restored filter holds no stocks, both criteria are reset to 0 and the filter
            ' is rebuilt, so the window does not open on an empty list.
            If WL.StocksInCurrentFilter = 0 Then
                WLP.WatchID = 0
                WLP.Rating = 0
                WL.CreateFilter(WLP)
            End If

            chkSeq12.Checked = cSettings.sGet("Sequential12", True)
            ' The second pair of formula boxes is never sequential for unregistered users.
            If Registered Then
                chkSeq34.Checked = cSettings.sGet("Sequential34", True)
            Else
                chkSeq34.Checked = False
            End If
            FillColours()
            If Registered Then
                ' Registered users get a layout name saved per window ID; otherwise every window
                ' uses the default.
                LayoutName = cSettings.sGet("WindowLayout_" & ID, DefaultLayoutName)
            Else
                LayoutName = DefaultLayoutName()
            End If

            ' Must come before cCh is set, because cCharts holds only Nothing until the charts are
            ' created here.
            InitChartWindows()

            cCh = cCharts(0)

            ' Reads the LastWatchID and LastRating settings, which are separate keys from the
            ' WatchLast and RatingLast values used for the filter above.
            FillCombos(cSettings.sGet("LastWatchID", 0), cSettings.sGet("LastRating", 0))

            If Registered Then
                ' Registered windows load a per-window layout named default name plus "_" plus ID;
                ' unregistered windows all share the default layout.
                LoadLayout(DefaultLayoutName() & "_" & ID)
            Else
                LoadLayout(DefaultLayoutName())
            End If

            SetDrawMode(cSettings.sGet("LineDrawMode", 0))
            TickDrawButton()

            FillLayoutCombo()

            cmbCode.Text = cSettings.sGet("LastUsedTicker", "")
            ' A saved ticker that is no longer in the company list is cleared, not shown.
            If Not cCo.TickerExists(cmbCode.Text) Then cmbCode.Text = ""

            mnuRenko.Visible = False
            mnuKagi.Visible = False

            ' Adds ten index menu items tagged 1 to 10; they all share one click handler, so the
            ' Tag is the only thing that tells them apart.
            For k = 1 To 10
                MI = New ToolStripMenuItem
                MI.Tag = k
                mnuAddToIndex.DropDownItems.Add(MI)
                AddHandler MI.Click, AddressOf ctxAddToIndex_Click
            Next

            DisableWatchMenus()
            FillAddToWatchMenu()
            FillMoveToWatchMenu()
            FillIndexMenu()
            ' don't show fan yet - It'll need to be finished off
            If Not InIDE() Then tsbDrawFan.Visible = False

            SetupForSE()
            FillFormulaBoxes()

            ' Cleared only after the combos, menus and formula boxes are filled, so the whole fill
            ' sequence runs while Initialising is True.
            Initialising = False

            HasBeenSetup = True

        End If
    End Sub

    ''' <summary>
    ''' Tells the host this window became active, then raises it above the other windows.
    ''' </summary>
    Private Sub frmChart_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        RaiseEvent ChartActivated(Me)
        BringToFront()
    End Sub

    Private Sub frmChart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Do nothing
    End Sub

    ''' <summary>
    ''' The settings, window data and default layout are saved before CannotClose is checked, so
    ''' they are written even when the close is cancelled. ClosedForm is raised only when the close
    ''' goes ahead.
    ''' </summary>
    Private Sub frmWindow_FormClosing(ByVal sender As System.Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        SaveWindowSettings()
        SaveWindowData()
        SaveDefaultLayout()

        If CannotClose Then
            e.Cancel = True
            Exit Sub
        End If
        RaiseEvent ClosedForm(ID)
    End Sub

    ''' <summary>
    ''' The loop returns early while any formula box has focus, so typed characters reach the text
    ''' and not the shortcuts.
    ''' </summary>
    Private Sub frmChart_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim TB As TextBox
        Dim Key As Integer

        ' ignore keypresses if formula is being edited
        For Each TB In txtFormula
            If TB.Focused Then Exit Sub
        Next

        Key = e.KeyCode
        ' PageUp and PageDown step through tickers. Handled is set, so the key is not passed to
        ' the host at the end.
        If e.KeyCode = Keys.Prior Then
            e.Handled = True
            ShowPrevTicker()
        ElseIf e.KeyCode = Keys.Next Then
            e.Handled = True
            ShowNextTicker()
        End If


        If ShiftKeyHeld() And CtrlKeyHeld() Then
            Select Case Key
                Case Keys.L
                    e.Handled = True
                    ToggleLayoutToolbar()
                    Exit Select
                Case Keys.D
                    e.Handled = True
                    ToggleDrawingToolbar()
                    Exit Select
                Case Keys.S
                    e.Handled = True
                    ToggleStatusToolbar()
                    Exit Select
                Case Keys.A
                    e.Handled = True
                    ToggleAllToolbars()
                    Exit Select
                Case Keys.I
                    e.Handled = True
                    ToggleInfoToolbar()
                    Exit Select
            End Select
        End If

        ' Shift plus arrow keys move the fixed end of the chart for registered users. Right and
        ' Left move one record, Up moves ten back and Down ten forward. Key is zeroed once a move
        ' is taken.
        If Registered Then
            If e.Shift Then
                If Key = Keys.Right Then
                    Key = 0
                    ' With an end date set, the clicked last record moves one forward.
                    ' LastRecordInSpan is read after that call: at or past AbsoluteLastRecord the
                    ' fixed end is cleared with 0, otherwise the end date becomes the date of the
                    ' following record.
                    If EndDateSet Then
                        cCh.SetClickedLastRecord(PriceData.LastRecordInSpan + 1)
                        If PriceData.LastRecordInSpan >= PriceData.AbsoluteLastRecord Then
                            cCh.SetClickedLastRecord(0)
                            EndDateSet = False
                        Else
                            cCh.SetLastDate(PriceData.DateOfTrade(PriceData.LastRecordInSpan + 1))
                            EndDateSet = True
                        End If
                        RedrawCharts(True)
                        Exit Sub
                    ElseIf cCh.FixedDateEnd.ToOADate <> 0 Then
                        ' Intraday
                        If PriceData.SeekDateOrFirstLower(cCh.FixedDateEnd) < PriceData.AbsoluteLastRecord Then
                            ' Intraday charts use a fixed date window instead. Both ends shift one
                            ' record forward, so a window over records 100 to 150 becomes 101 to
                            ' 151 and keeps its width. ForceRefresh runs before the redraw.
                            cCh.FixedDateStart = PriceData.DateOfTrade(PriceData.SeekDateOrFirstLower(cCh.FixedDateStart) + 1)
                            cCh.FixedDateEnd = PriceData.DateOfTrade(PriceData.SeekDateOrFirstLower(cCh.FixedDateEnd) + 1)
                            PriceData.ForceRefresh()
                            RedrawCharts(True)
                            Exit Sub
                        End If
                    End If
                ElseIf Key = Keys.Left Then
                    If EndDateSet Then
                        Key = 0
                        ' The end date is set only if the resulting FixedLastRecord is above 0.
                        cCh.SetClickedLastRecord(PriceData.LastRecordInSpan - 1)
                        If cCh.FixedLastRecord > 0 Then cCh.SetLastDate(PriceData.DateOfTrade(cCh.FixedLastRecord))
                        EndDateSet = True
                        RedrawCharts(True)
                        Exit Sub
                    Else
                        If cCh.FixedDateEnd.ToOADate <> 0 Then
                            ' Intraday
                            If PriceData.SeekDateOrFirstLower(cCh.FixedDateStart) > 1 Then
                                ' Shifts both ends one record back, but only while the start
                                ' record is above 1, so the window cannot move before the first
                                ' record.
                                cCh.FixedDateStart = PriceData.DateOfTrade(PriceData.SeekDateOrFirstLower(cCh.FixedDateStart) - 1)
                                cCh.FixedDateEnd = PriceData.DateOfTrade(PriceData.SeekDateOrFirstLower(cCh.FixedDateEnd) - 1)
                                PriceData.ForceRefresh()
                                RedrawCharts(True)
                                Exit Sub
                            End If
                        End If
                    End If
                ElseIf Key = Keys.Up Then
                    If EndDateSet Then
                        Key = 0
                        ' Ten records back works like Shift+Left. Without an end date set,
                        ' Shift+Up does nothing here and falls through to the later checks.
                        cCh.SetClickedLastRecord(PriceData.LastRecordInSpan - 10)
                        If cCh.FixedLastRecord > 0 Then cCh.SetLastDate(PriceData.DateOfTrade(cCh.FixedLastRecord))
                        EndDateSet = True
                        RedrawCharts(True)
                        Exit Sub
                    End If

                ElseIf Key = Keys.Down Then
                    ' Ten records forward needs an existing end date. As with Shift+Right, the end
                    ' is cleared once the span reaches the last record.
                    If Not EndDateSet Then Exit Sub
                    Key = 0
                    cCh.SetClickedLastRecord(PriceData.LastRecordInSpan + 10)
                    If PriceData.LastRecordInSpan >= PriceData.AbsoluteLastRecord Then
                        cCh.SetClickedLastRecord(0)
                        EndDateSet = False
                    Else
                        cCh.SetLastDate(PriceData.DateOfTrade(cCh.FixedLastRecord))
                        EndDateSet = True
                    End If
                    RedrawCharts(True)
                    Exit Sub
                End If
            End If
        End If

        ' Ctrl+Q works whether or not the user is registered; it raises QuickQuote for the current
        ' code.
        If e.Control And Not e.Shift Then
            If Key = Keys.Q Then
                Key = 0
                e.Handled = True
                RaiseEvent QuickQuote(CurrentCode)
                Exit Sub
            End If
        End If

        If Registered Then
            If Not e.Shift And Not e.Alt Then
                If e.Control And Key = Keys.U Then
                    Key = 0
                    RaiseEvent BackFill(CurrentCode)
                    Exit Sub
                End If

                If e.Control And Key = Keys.N Then
                    e.Handled = True
                    RaiseEvent BackFill2(CurrentCode)
                    Exit Sub
                End If
                If e.Control And e.KeyCode = Keys.I Then
                    e.Handled = True
                    DownloadIntradayPrice()
                End If
            End If
        End If

        ' Keys this window did not handle are passed on to the host.
        If Not e.Handled Then
            RaiseEvent KeyDownEvent(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Chart-type and P&amp;F shortcuts act on key release, on the chart held in cCh.
    ''' </summary>
    Private Sub frmChart_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        Dim Key As Integer
        Dim Boxes As Integer
        Dim Penetration As Single
        Dim TB As TextBox

        ' Ignore keypresses if formula is being edited
        For Each TB In txtFormula
            If TB.Focused Then Exit Sub
        Next

        ' Returns while cCh is Nothing, which is the case until FirstSetup has run.
        If cCh Is Nothing Then Exit Sub
        Key = e.KeyCode

        ' Penetration is a local that starts at 3 on every call.
        Penetration = 3

        If e.Control And Not e.Shift Then
            ' Point & figure (Z) and Heikin-Ashi (H) are only for registered users; O, G, K and L
            ' switch chart types for everyone.
            If Registered Then
                If Key = Keys.Z Then
                    e.Handled = True
                    cCh.ChartSettings.ChartType = eChartTypes.PFType
                    cCh.Redraw("")
                End If
                If Key = Keys.H Then
                    e.Handled = True
                    cCh.ChartSettings.ChartType = eChartTypes.HeikinAshiType
                    cCh.Redraw("")
                End If
            End If
            If Key = Keys.O Then
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.OHLCType
                cCh.Redraw("")
            End If
            If Key = Keys.G Then
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.GANNType
                cCh.Redraw("")
            End If
            If Key = Keys.K Then    ' Like a candlestick
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.CandleType
                cCh.Redraw("")
            End If
            If Key = Keys.L Then    ' like a line chart, ie. closing price
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.LineType
                cCh.Redraw("")
            End If

            ' Ctrl+D, E, R and B act on the stock or its price bars, whatever the chart type.
            If Key = Keys.D Then
                e.Handled = True
                DeleteThisStock()
            End If

            If Key = Keys.E Then
                e.Handled = True
                ViewEditPrice()
            End If

            If Key = Keys.R Then
                e.Handled = True
                RemovePriceBar()
            End If

            If Key = Keys.B Then
                e.Handled = True
                SetBWBars()
            End If

            ' Numpad + and - thicken or thin the price bars, but only on OHLC and HLC charts.
            If cCh.ChartSettings.ChartType = eChartTypes.OHLCType Or cCh.ChartSettings.ChartType = eChartTypes.HLCType Then
                If Key = Keys.Add Then
                    Key = 0
                    cCh.ChartSettings.ThickPriceBars = True
                    cCh.Redraw("")
                End If
                If Key = Keys.Subtract Then
                    Key = 0
                    cCh.ChartSettings.ThickPriceBars = False
                    cCh.Redraw("")
                End If
            End If
        End If

        ' P&F keys need no modifier. F3 and F4 keep the reversal count between 1 and 10: an unset
        ' count of 0 is treated as 2, so F3 gives 1 and F4 gives 3.
        If cCh.ChartSettings.ChartType = eChartTypes.PFType Then
            Boxes = cCh.ChartSettings.PFReversalBoxes
            ' An unset count draws as 2 (SetReversalBoxes), so the keys step from 2.
            If Boxes <= 0 Then Boxes = 2

            If Key = Keys.F3 Then
                If Boxes > 1 Then
                    Boxes -= 1
                    cCh.ChartSettings.PFReversalBoxes = Boxes
                    RedrawCharts(CurrentCode)
                End If
                Key = 0
            End If

            If Key = Keys.F4 Then
                If Boxes < 10 Then
                    Boxes += 1
                    cCh.ChartSettings.PFReversalBoxes = Boxes
                    RedrawCharts(CurrentCode)
                End If
                Key = 0
            End If

            If Key = Keys.F5 Then
                ' A decrease is applied only if the result stays above zero.
                If Penetration - 0.01 > 0 Then
                    Penetration -= 0.01
                    RedrawCharts(CurrentCode)
                End If
                Key = 0
            End If

            If Key = Keys.F6 Then
                Penetration += 0.01
                RedrawCharts(CurrentCode)
                Key = 0
            End If

        End If
    End Sub

    Private Sub ReadPrices()

    End Sub

    Private Sub ForceRedraw()

    End Sub

    ''' <summary>
    ''' Creates MaxCharts() clsChart objects, all sharing picStatus and PriceData, and subscribes
    ''' the form's handlers to their events. Each splitter and panel is parented to PanelCharts and
    ''' each picture box to its own panel. On an exception the error is logged, and the entries not
    ''' yet created stay Nothing.
    ''' </summary>
    Private Sub InitChartWindows()
        Dim loopint As Integer
        Dim loopCharts As clsChart

        ' Fills the client area so the charts parented to it get all remaining space.
        PanelCharts.Dock = DockStyle.Fill

        Try
            For loopint = 0 To MaxCharts() - 1
                loopCharts = New clsChart(loopint, picStatus, PriceData)
                AddHandler loopCharts.SetToActive, AddressOf SetToActive
                AddHandler loopCharts.DisplayRelevantWatchlists, AddressOf Chart_DisplayRelevantWatchlists
                AddHandler loopCharts.MouseTooltip, AddressOf Chart_MouseTooltip
                AddHandler loopCharts.ZoomCancelled, AddressOf Chart_ZoomCancelled
                AddHandler loopCharts.SplitterMoved, AddressOf Chart_SplitterMoved

                loopCharts.Spl.Parent = PanelCharts
                loopCharts.Pnl.Parent = PanelCharts
                loopCharts.PB.Parent = loopCharts.Pnl
                loopCharts.Spl.Parent = PanelCharts
                loopCharts.Pnl.BackColor = BackgroundColour
                loopCharts.PB.BackColor = BackgroundColour
                loopCharts.picFloat.BackColor = BackgroundColour
                loopCharts.SetContextMenu(ctxMain)
                cCharts(loopint) = loopCharts
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' The tooltip is set only when its text changes, so repeated mouse events with the same status
    ''' skip the call.
    ''' </summary>
    Private Sub Chart_MouseTooltip(ChartIndex As Integer, StatusString As String)
        If ToolTip1.GetToolTip(cCharts(ChartIndex).PB) <> StatusString Then ToolTip1.SetToolTip(cCharts(ChartIndex).PB, StatusString)
    End Sub

    ''' <summary>
    ''' Does nothing unless an end date is set. Otherwise it clears the clicked last record on every
    ''' chart, not just the one that raised the event, and resets EndDateSet.
    ''' </summary>
    Public Sub Chart_ZoomCancelled(ChartIndex As Integer)
        If EndDateSet Then
            For Each C As clsChart In cCharts
                C.SetClickedLastRecord(0)
            Next
            EndDateSet = False
        End If
    End Sub


End Class
