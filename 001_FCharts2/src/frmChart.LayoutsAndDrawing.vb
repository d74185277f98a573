' Handles this chart window's toolbar panels, drawing-mode buttons, user defined indicator menus,
' watchlist and rating filters, date-span controls and named layouts stored as XML files under
' LAYOUT_PATH. Each toolbar panel's visibility follows its menu item's Checked state: handlers
' flip or clear that flag and then call AfterChangingToolbars, and UpdateToolbarVisibility copies
' the flags onto the panels. A layout is read by LoadLayout into mvarLayout and handed to each
' chart pane. RedrawExistingChartsUsingLayout then applies the layout's frequency and span through
' ChangeFreqAndSpan, redraws, and brings the combos into line. SuppressLayoutChange stops the
' layouts combo from reloading while code changes its selection, and Registered gates several
' panels, layout editing and UDI entries.
Option Strict Off
Option Explicit On
Imports FCharts2.FCSubs
Imports FCharts2.modGlobalsWatchlist
Imports FCharts2.FCConstsEnums
Imports FCharts2.FCConstsDrawing
Imports FCharts2.FCConstsGeneral
Imports FCharts2.modUI
Imports LibLorbetoWin.Globals.modGlobals
Imports FCharts2.FCVar
Imports LibLorbeto.cColours.modColours
Imports FCharts2.modLinesColours
Imports FCharts2.modCentering
Imports SJFilter
Imports FCharts2.modBuildCode
Imports FCharts2.modGrids
Imports LibLorbetoWin.Globals
Imports FCharts2.modSearch
Imports LibLorbeto
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports LibLorbetoWin

Partial Public Class frmChart
    Inherits System.Windows.Forms.Form

    Private Sub lblFormulaNumber_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetFormulaLabelColours()
    End Sub
    Private Sub lblFormulaNumber_MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        cLog.AddAction("Stub", System.Reflection.MethodBase.GetCurrentMethod)
    End Sub
    ''' <summary>
    ''' Draws the text centred on the first chart's picture box, at 12 point in the system window
    ''' text colour, at vertical position yPos.
    ''' </summary>
    Private Sub PrintOnChart(ByVal ToShow As String, ByVal Centered As Boolean, ByVal ChartIndex As Integer, ByVal yPos As Integer)
        Dim cD As New clsDraw(Font)
        cD.PrintDeadCenter(cCharts(0).PB, ToShow, False, 12, SystemColors.WindowText, yPos)
    End Sub
    ''' <summary>
    ''' Blanks every chart pane and then writes an explanation on the first pane in red ink. For
    ''' example, with rating 3 and a watchlist titled Miners, the message names both the rating and
    ''' Miners. With rating 0 it names only the watchlist.
    ''' </summary>
    Private Sub NoRecords(ByVal WatchID As Integer, ByVal Rating As Integer)
        Dim ChartIndex As Integer
        Dim strMsg As String

        For ChartIndex = 0 To ChartCount - 1
            With cCharts(ChartIndex)
                ' Either image may be Nothing, so each is cleared only when present. Using
                ' disposes the Graphics once the clear is done.
                If .PB.Image IsNot Nothing Then
                    Using g As Graphics = Graphics.FromImage(.PB.Image)
                        g.Clear(BackgroundColour)
                    End Using
                End If
                If .picFloat.Image IsNot Nothing Then
                    Using g As Graphics = Graphics.FromImage(.picFloat.Image)
                        g.Clear(BackgroundColour)
                    End Using
                End If
            End With
        Next

        ' A rating of 0 picks the wording without a rating, matching a filter on the watchlist
        ' alone.
        If Rating = 0 Then
            strMsg = "There are no records in watchlist '" & cWLs.WLByID(WatchID).Title & "'"
        Else
            strMsg = "There are no records with a rating of '" & Rating & "' in watchlist '" & cWLs.WLByID(WatchID).Title & "'"
        End If

        With cCharts(0)
            cProgress.PrintCentered(.PB, strMsg, True, RedInk)
        End With
    End Sub
    Private Sub LineDrawMouseDown(ByRef Index As Integer, ByRef Button As Integer, ByRef Shift As Integer, ByRef x As Single, ByRef y As Single)
        cLog.AddAction("Stub", System.Reflection.MethodBase.GetCurrentMethod)
    End Sub
    Public Sub RememberCurrentTicker()
        ' Stores the current stock code under the "LastViewed" setting.
        cSettings.sSet("LastViewed", PriceData.StockCode)
    End Sub
    Private Sub mnuBackFill_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuBackfill.Click
        ' Passes the current code out through the BackFill event; this form does no back-filling
        ' itself.
        RaiseEvent BackFill(CurrentCode)
    End Sub
    Private Sub ShowDatePickerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowDatePickerToolStripMenuItem.Click
        ' The menu item's Checked flag is the stored state of the date picker panel. Flipping it
        ' and then calling AfterChangingToolbars applies it to the screen.
        ShowDatePickerToolStripMenuItem.Checked = Not ShowDatePickerToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub
    Private Sub cmdHideDatePicker_Click(sender As Object, e As EventArgs) Handles cmdHideDatePicker.Click
        ' The hide button only clears the menu flag, so the menu tick and the panel cannot
        ' disagree.
        ShowDatePickerToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub
    Private Sub cmdHide3and4_Click(sender As System.Object, e As System.EventArgs) Handles cmdHide3and4.Click
        ' For unregistered users the click does nothing and the boxes stay as they are.
        If Registered Then
            Show34FormulaBoxesToolStripMenuItem.Checked = False
            AfterChangingToolbars()
        End If
    End Sub
    Private Sub cmdHide1and2_Click(sender As System.Object, e As System.EventArgs) Handles cmdHide1and2.Click
        Show12FormulaBoxesToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        ' Both pickers share this logic, so moving either end restricts the price data to the span
        ' between the two pickers and redraws. Setting a picker in code, as the mouse wheel does,
        ' also runs this handler.
        PriceData.RestrictToFixedSpan(DateTimePicker1.Value, DateTimePicker2.Value)
        RedrawCharts(False)
        HScroll1.Visible = True
    End Sub
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        PriceData.RestrictToFixedSpan(DateTimePicker1.Value, DateTimePicker2.Value)
        RedrawCharts(False)
        HScroll1.Visible = True
    End Sub
    Private Sub Show34FormulaBoxesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Show34FormulaBoxesToolStripMenuItem.Click
        ' The 3 and 4 formula boxes can only be toggled when Registered.
        If Registered Then
            Show34FormulaBoxesToolStripMenuItem.Checked = Not Show34FormulaBoxesToolStripMenuItem.Checked
            AfterChangingToolbars()
        End If
    End Sub
    Private Sub lblFormulaNumber_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub cmdToggleFormulae_Click(sender As Object, e As EventArgs) Handles cmdToggleFormulae.Click
        ' Hides the status bar panel by clearing its menu flag and reapplying the toolbars.
        ShowStatusBarToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub
    Public Sub ChangeFreqAndSpan(ByVal NewFreq As eFrequency, ByVal NewSpan As eSpan)
        ' DataChanged becomes True when the frequency or span differs, or when a fixed date span
        ' was in force. Only then is a data refresh forced, yet every call ends in DrawAllCharts.
        ' For example, calling with the current frequency and span and no fixed span redraws
        ' without refreshing.
        Dim DataChanged As Boolean
        If PriceData.Frequency <> NewFreq Then
            PriceData.Frequency = NewFreq
            DataChanged = True
        End If
        If PriceData.Span <> NewSpan Then
            PriceData.Span = NewSpan
            DataChanged = True
        End If
        ' The layout always takes the requested values, even when PriceData already had them, so a
        ' later save records what is shown.
        mvarLayout.Span = NewSpan
        mvarLayout.Freq = NewFreq
        ' Leaving a fixed date span clears the flag and resets both dates to the OLE Automation
        ' zero date. This counts as a data change, because the data was cut to the old span.
        If FixedDateSpan Then
            DataChanged = True
            FixedDateSpan = False
            FixedDateEnd = System.DateTime.FromOADate(0)
            FixedDateStart = System.DateTime.FromOADate(0)
        End If
        If DataChanged Then
            PriceData.ForceRefresh()
        End If
        DrawAllCharts()
    End Sub
    Private Sub AllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllToolStripMenuItem.Click
        ' Shows or hides every toolbar at once through ToggleAllToolbars.
        ToggleAllToolbars()
    End Sub
    Private Sub InfoBarsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowInfoBarsToolStripMenuItem.Click
        ShowInfoBarsToolStripMenuItem.Checked = Not ShowInfoBarsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub
    Private Sub AllOfTheAboveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllOfTheAboveToolStripMenuItem.Click
        Try
            With cCh.ChartSettings.Overlays
                ' If either the date box or the price box is active, all three overlays are turned
                ' off; otherwise all three are turned on. So a chart with only the line overlay
                ' active counts as off and has all three activated.
                If .IsActive(eOverlays.DateBox) Or .IsActive(eOverlays.PriceBox) Then
                    .DeactivateOverlay(eOverlays.LineOverlay)
                    .DeactivateOverlay(eOverlays.DateBox)
                    .DeactivateOverlay(eOverlays.PriceBox)
                Else
                    .ActivateOverlay(eOverlays.LineOverlay, False)
                    .ActivateOverlay(eOverlays.DateBox, False)
                    .ActivateOverlay(eOverlays.PriceBox, False)
                End If
                RedrawCharts(CurrentCode)
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub ChartToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles ChartToolStripMenuItem.DropDownOpening
        Try
            With cCh.ChartSettings.Overlays
                ' The ticks are read from the current chart's overlays each time the menu opens,
                ' rather than being kept in step elsewhere.
                DateAxisToolStripMenuItem.Checked = .IsActive(eOverlays.DateBox)
                DrawPriceAxisToolStripMenuItem.Checked = .IsActive(eOverlays.PriceBox)
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub frmChart_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        ' The wheel delta is 120 per notch, scaled by the system's lines-per-notch setting. One
        ' notch forward with 3 lines gives 120*3/120 = 3. The start then moves 3 days earlier and
        ' the end 3 days later, widening the span. One notch back gives -3 and narrows the span by
        ' 3 days at each end. A result of 0 changes nothing. Each picker assignment raises its
        ' ValueChanged handler, so one notch can restrict and redraw twice.
        Dim numberOfTextLinesToMove As Integer = CInt(e.Delta * SystemInformation.MouseWheelScrollLines / 120)

        If numberOfTextLinesToMove < 0 Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-numberOfTextLinesToMove)
            DateTimePicker2.Value = DateTimePicker2.Value.AddDays(numberOfTextLinesToMove)
        ElseIf numberOfTextLinesToMove > 0 Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-numberOfTextLinesToMove)
            DateTimePicker2.Value = DateTimePicker2.Value.AddDays(numberOfTextLinesToMove)
        End If
    End Sub
    Public Sub ChangeWatchlist(ByVal NewWatchID As Integer)
        ' Rebuilds the watchlist filter from WLP after storing the new ID. With no current code it
        ' moves to the first ticker and draws it. With a current code it keeps that stock only if
        ' the company belongs to the new watchlist; otherwise it jumps to the first ticker. When
        ' the stock is kept, nothing is redrawn here.
        WLP.WatchID = NewWatchID
        WL.CreateFilter(WLP)
        If CurrentCode = "" Then
            WL.MoveFirst()
            DrawAllCharts(WL.CurrentTicker())
            Exit Sub
        End If

        If Not CurrentCompany.InWatchByID(NewWatchID) Then
            WL.MoveFirst()
            DrawAllCharts(WL.CurrentTicker())
        End If
    End Sub
    Public Sub ChangeRating(ByVal NewRating As Integer)
        ' Works like ChangeWatchlist, but tests the company's rating. For example, a company rated
        ' 3 with NewRating 0 no longer matches, so the view jumps to the first ticker of the new
        ' filter.
        WLP.Rating = NewRating
        WL.CreateFilter(WLP)
        If CurrentCode = "" Then
            WL.MoveFirst()
            DrawAllCharts(WL.CurrentTicker())
            Exit Sub
        End If

        If CurrentCompany.Rating <> NewRating Then
            WL.MoveFirst()
            DrawAllCharts(WL.CurrentTicker())
        End If
    End Sub
    Private Sub chkSeq12_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeq12.CheckedChanged
        ' While Initialising is set, checkbox changes are not passed to PriceData, so setting the
        ' box during set-up has no side effect.
        If Not Initialising Then
            PriceData.AlternatingLong = chkSeq12.Checked
        End If
    End Sub
    Private Sub chkSeq34_CheckedChanged(sender As Object, e As EventArgs) Handles chkSeq34.CheckedChanged
        ' The 3 and 4 sequence setting is passed on only for registered users, in addition to the
        ' Initialising guard.
        If Not Initialising Then
            If Registered Then
                PriceData.AlternatingShort = chkSeq34.Checked
            End If
        End If
    End Sub
    Private Sub mnuUDIs_DropDownOpening(sender As Object, e As EventArgs) Handles mnuUDIs.DropDownOpening
        ' The menu is rebuilt each time it opens: an editor entry, a separator, then one item per
        ' UDI in UDIDB, tagged with its ID and ticked when that UDI is active as an overlay on the
        ' current chart.
        mnuUDIs.DropDownItems.Clear()
        Dim cU As clsUDI
        Dim mnu As New ToolStripMenuItem
        mnu.Text = "Edit User Defined Indicators (UDI)"
        mnuUDIs.DropDownItems.Add(mnu)
        AddHandler mnu.Click, AddressOf ShowUDIEditor
        Dim s As New System.Windows.Forms.ToolStripSeparator
        mnuUDIs.DropDownItems.Add(s)

        For Each cU In UDIDB
            mnu = New ToolStripMenuItem
            mnu.Tag = cU.ID
            mnu.Text = cU.ID & ": " & cU.Name
            If cCh.ChartSettings.Overlays.UDIIsActive(cU.ID) Then
                mnu.Checked = True
            Else
                mnu.Checked = False
            End If
            mnuUDIs.DropDownItems.Add(mnu)
            If Not Registered Then
                ' The count includes the editor entry and the separator. After the first UDI the
                ' count is 3, after the second it is 4, and the third makes it 5. So unregistered
                ' users can use only the first two UDIs.
                If mnuUDIs.DropDownItems.Count > 4 Then
                    mnu.Enabled = False
                End If
            End If
            ' Disabled items get no click handler; enabled ones toggle an overlay through
            ' ctxUDIOverlay_Click.
            If mnu.Enabled Then
                AddHandler mnu.Click, AddressOf ctxUDIOverlay_Click
            End If
        Next
    End Sub
    Private Sub tsmUDICharts_DropDownOpening(sender As Object, e As EventArgs) Handles tsmUDICharts.DropDownOpening
        ' Same construction as the overlay menu, except the tick marks the UDI whose ID equals the
        ' chart's UDIID. Clicking an item changes the chart type rather than adding an overlay.
        tsmUDICharts.DropDownItems.Clear()
        Dim cU As clsUDI
        Dim mnu As New ToolStripMenuItem
        mnu.Text = "Edit User Defined Indicators (UDI)"
        tsmUDICharts.DropDownItems.Add(mnu)
        AddHandler mnu.Click, AddressOf ShowUDIEditor
        Dim s As New System.Windows.Forms.ToolStripSeparator
        tsmUDICharts.DropDownItems.Add(s)

        For Each cU In UDIDB
            mnu = New ToolStripMenuItem
            mnu.Tag = cU.ID
            mnu.Text = cU.ID & ": " & cU.Name
            If cCh.ChartSettings.UDIID = cU.ID Then
                mnu.Checked = True
            Else
                mnu.Checked = False
            End If
            tsmUDICharts.DropDownItems.Add(mnu)
            If Not Registered Then
                If tsmUDICharts.DropDownItems.Count > 4 Then
                    mnu.Enabled = False
                End If
            End If
            If mnu.Enabled Then
                AddHandler mnu.Click, AddressOf ctxUDIChart_Click
            End If
        Next
    End Sub
    Private Sub ctxUDIOverlay_Click(sender As Object, e As EventArgs)
        ' The UDI ID comes from the item's Tag, set when the menu was built. After the toggle, the
        ' tick is read back from the overlay state, so it shows what actually happened.
        Dim mnu As System.Windows.Forms.ToolStripMenuItem
        mnu = DirectCast(sender, ToolStripMenuItem)
        Dim strUDIID As String
        strUDIID = CStr(mnu.Tag)
        Try
            With cCh.ChartSettings.Overlays
                .ToggleUDI(strUDIID)
                If .UDIIsActive(strUDIID) Then
                    mnu.Checked = True
                Else
                    mnu.Checked = False
                End If
            End With
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub ctxUDIChart_Click(sender As Object, e As EventArgs)
        ' ChangeChart receives the clicked item itself as sender; its Tag carries the UDI ID that
        ' the menu set.
        Dim mnu As System.Windows.Forms.ToolStripMenuItem
        mnu = DirectCast(sender, ToolStripMenuItem)
        Dim strUDIID As String
        strUDIID = CStr(mnu.Tag)
        Try
            ChangeChart(sender, eChartTypes.UDI)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub cmdHideLayoutsPanel_Click(sender As Object, e As EventArgs) Handles cmdHideLayoutsPanel.Click
        ShowLayoutsToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub
    Private Sub ShowLayoutsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowLayoutsToolStripMenuItem.Click
        ' The layouts panel can only be toggled when Registered.
        If Registered Then
            ShowLayoutsToolStripMenuItem.Checked = Not ShowLayoutsToolStripMenuItem.Checked
            AfterChangingToolbars()
        End If
    End Sub
    Public Sub SetSecondCode(NewSecondCode As String)
        ' The layout takes the value back from PriceData rather than from the argument, so it
        ' records what PriceData kept. LoadLayout copies it the other way.
        PriceData.SecondCode = NewSecondCode
        mvarLayout.SecondStockCode = PriceData.SecondCode
    End Sub
    Private Sub mnuVolatility_Click(sender As Object, e As EventArgs) Handles mnuVolatility.Click
        ' Toggles the volatility overlay on the current chart and redraws that chart.
        cCh.Toggle(eOverlays.VolatilityOverlay)
        cCh.Redraw("")
    End Sub
    Private Sub RedVsGreenCandlesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedVsGreenCandlesToolStripMenuItem.Click
        ' Switches the current chart to the red-versus-green type; errors are logged only.
        Try
            cCh.ChartSettings.ChartType = eChartTypes.RedVsGreenType
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub cmdToggleDrawing_Click(sender As Object, e As EventArgs) Handles cmdToggleDrawing.Click
        ShowDrawingToolsToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub
    Private Sub DrawingToolsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowDrawingToolsToolStripMenuItem.Click
        ShowDrawingToolsToolStripMenuItem.Checked = Not ShowDrawingToolsToolStripMenuItem.Checked
        ' Trend-line editing is updated before the toolbars are reapplied, and the panel shows
        ' afterwards.
        EnableTrendLinesIfDrawingActive()
        AfterChangingToolbars()
    End Sub
    Private Sub tsbDrawLine_Click(sender As Object, e As EventArgs) Handles tsbDrawLine.Click
        ' Each drawing button only selects a mode through SetDrawMode. Some modes are passed as
        ' DrawMode members, others as the numbers shown with their labels.
        SetDrawMode(DrawMode.Normal)
    End Sub
    Private Sub tsbDrawLSQR_Click(sender As Object, e As EventArgs) Handles tsbDrawLSQR.Click
        SetDrawMode(12) ' Lsqr
    End Sub
    Private Sub tsbDrawPitchfork_Click(sender As Object, e As EventArgs) Handles tsbDrawPitchfork.Click
        SetDrawMode(10)  ' Pitchfork
    End Sub
    Private Sub tsbDrawParallel_Click(sender As Object, e As EventArgs) Handles tsbDrawParallel.Click
        SetDrawMode(6) ' Parallel
    End Sub
    Private Sub tsbDrawFib_Click(sender As Object, e As EventArgs) Handles tsbDrawFib.Click
        SetDrawMode(DrawMode.OwnerDrawVariable)  ' Fib
    End Sub
    Private Sub tsbDrawHFib_Click(sender As Object, e As EventArgs) Handles tsbDrawHFib.Click
        SetDrawMode(3) ' HFib
    End Sub
    Private Sub tsbDrawFan_Click(sender As Object, e As EventArgs) Handles tsbDrawFan.Click
        SetDrawMode(5) ' Fan
    End Sub
    Private Sub tsbDrawSquare_Click(sender As Object, e As EventArgs) Handles tsbDrawBox.Click
        SetDrawMode(4) ' Square
    End Sub
    Private Sub tsbDrawCircle_Click(sender As Object, e As EventArgs) Handles tsbDrawCircle.Click
        SetDrawMode(8) ' Circle
    End Sub
    Private Sub tsbDrawOval_Click(sender As Object, e As EventArgs) Handles tsbDrawOval.Click
        SetDrawMode(9)  ' Oval
    End Sub
    Private Sub tsbDrawArc_Click(sender As Object, e As EventArgs) Handles tsbDrawArc.Click
        SetDrawMode(7)  ' Arc
    End Sub
    Private Sub tsbDrawText_Click(sender As Object, e As EventArgs) Handles tsbDrawText.Click
        SetDrawMode(11)  ' Comment
    End Sub
    Private Sub EditWatchlistsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditWatchlistsToolStripMenuItem.Click
        ' The watchlist editor is modal, and charts are redrawn only when it closes with OK.
        ' Cancel leaves the display as it was.
        Dim useFrm As frmEditWatchlists
        Dim enReturn As DialogResult
        Try
            useFrm = New frmEditWatchlists

            enReturn = useFrm.ShowDialog()
            If enReturn = Windows.Forms.DialogResult.OK Then
                RedrawCharts(False)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub cmdNewLayout_Click(sender As Object, e As EventArgs) Handles cmdNewLayout.Click
        ' Creating a new layout is open only to registered users.
        If FCVar.Registered Then
            SaveLayoutAs()
        End If
    End Sub
    Private Sub cmbLayouts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLayouts.SelectedIndexChanged
        ' SuppressLayoutChange is set whenever code fills or selects the combo. So only a user's
        ' pick loads the layout and redraws the charts.
        If Not SuppressLayoutChange Then
            LoadLayout(cmbLayouts.Text)
            RedrawExistingChartsUsingLayout()
        End If
    End Sub
    Private Sub FillLayoutCombo()
        ' Lists each .xml file under LAYOUT_PATH by its bare name, then reselects LayoutName if it
        ' is among them.
        Dim cF As clsCollection(Of String)
        Dim V As String
        ' Clearing and selecting raise SelectedIndexChanged, so the guard is set first. It is
        ' cleared after the Try, so an exception still lets later user picks work.
        SuppressLayoutChange = True
        Try
            cmbLayouts.Items.Clear()
            cF = New clsCollection(Of String)
            cFile.FillFiles(LAYOUT_PATH, "*.xml", cF)
            For Each V In cF
                cmbLayouts.Items.Add(cFile.FileOnly(cFile.FileWithoutExt(V)))
            Next
            If cmbLayouts.FindStringExact(LayoutName) >= 0 Then
                cmbLayouts.SelectedIndex = cmbLayouts.FindStringExact(LayoutName)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        SuppressLayoutChange = False
    End Sub
    Private Sub SaveWindowData()
        Try
            ' Registered windows record their own layout name under "WindowLayout_" plus the
            ' window ID. Unregistered windows always record the default layout name.
            If FCVar.Registered Then
                mvarLayout.Name = LayoutName
                mvarLayout.ID = LayoutName
                cSettings.sSet("WindowLayout_" & ID, LayoutName)
            Else
                mvarLayout.Name = FCSubs.DefaultLayoutName()
                mvarLayout.ID = FCSubs.DefaultLayoutName()
                cSettings.sSet("WindowLayout_" & ID, FCSubs.DefaultLayoutName())
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub cmdSaveLayout_Click(sender As Object, e As EventArgs) Handles cmdSaveLayout.Click
        SaveLayout()
    End Sub
    Private Sub cmdDeleteLayout_Click(sender As Object, e As EventArgs) Handles cmdDeleteLayout.Click
        DeleteLayout(cmbLayouts.Text, False)
    End Sub
    Private Sub mnuSaveLayoutAs_Click(sender As Object, e As EventArgs) Handles mnuSaveLayoutAs.Click
        If FCVar.Registered Then
            SaveLayoutAs()
        End If
    End Sub
    Private Sub mnuSaveCurrentLayout_Click(sender As Object, e As EventArgs) Handles mnuSaveCurrentLayout.Click
        SaveLayout()
    End Sub
    Private Function SaveLayoutAs(Optional SuggestedName As String = "") As Boolean
        ' Returns True only when a new name was accepted and the layout was written under it. An
        ' empty reply cancels with False.
        Dim strNewName As String
        SaveLayoutAs = False
        Try

            If SuggestedName = "" Then
                SuggestedName = "New Layout"
            End If
            strNewName = modGetinput.GetInput("Enter a name for this layout", SuggestedName, -1, True)
            If strNewName = "" Then Exit Function
            ' Characters not allowed in file names are stripped before the duplicate check, so the
            ' check sees the name the file will have.
            strNewName = cFile.StripBadFileChar(strNewName)

            ' FindStringExact ignores case, so "default" is refused when "Default" is listed.
            If cmbLayouts.FindStringExact(strNewName) >= 0 Then
                MsgBox("You already have a layout called '" & strNewName & "'")
                Exit Function
            End If

            ' LayoutName must change before SaveLayout runs, because SaveLayout picks the file
            ' name from LayoutName for registered users.
            LayoutName = strNewName

            Dim cNew As New clsLayout

            SaveWindowSettings()

            SaveLayout()

            cLayouts.AddLayout(cNew)

            cmbLayouts.Items.Add(strNewName)

            ' The guard stops the new selection from reloading the layout just written.
            SuppressLayoutChange = True
            cmbLayouts.SelectedIndex = cmbLayouts.FindStringExact(LayoutName)
            SuppressLayoutChange = False

            SaveLayoutAs = True

            ' Listeners get the new name once the file exists and the combo shows it.
            RaiseEvent AddedLayout(LayoutName)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    Private Sub mnuRenameLayout_Click(sender As Object, e As EventArgs) Handles mnuRenameLayout.Click
        RenameCurrentLayout()
    End Sub
    Private Sub RenameCurrentLayout()
        ' Saves under the new name first and deletes the old file only if that succeeded. If the
        ' user keeps the old name, SaveLayoutAs refuses it as a duplicate and nothing is deleted.
        Dim strOldName As String
        strOldName = LayoutName

        If SaveLayoutAs(strOldName) Then
            Dim strNewName As String = LayoutName
            DeleteLayout(strOldName, True)
            ' DeleteLayout loads the default layout, so the new name is restored afterwards and
            ' its layout reloaded and redrawn.
            LayoutName = strNewName
            LoadLayout(strNewName)
            RedrawExistingChartsUsingLayout()
        End If

    End Sub
    Private Sub DeleteLayout(ByVal strLayoutName As String, ByVal SuppressWarning As Boolean)
        Dim enAns As MsgBoxResult

        ' The default layout cannot be deleted by name.
        If strLayoutName = FCSubs.DefaultLayoutName() Then
            MsgBox("You can't delete the Default layout")
            Exit Sub
        End If

        If Not SuppressWarning Then
            enAns = MsgBox("Are you sure you want to delete layout '" & strLayoutName & "'?" & vbNewLine & "(All windows using this layout will revert to " & "Default instead)", MsgBoxStyle.YesNo)

            ' Only a No answer cancels; the prompt offers no other way out.
            If enAns = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The path is built the same way as in SaveLayout and LoadLayout, so the file removed is
        ' the one those use.
        cFile.EraseFile(System.IO.Path.Combine(LAYOUT_PATH, strLayoutName & ".xml"))

        ' Refills the combo without the deleted name, then moves this window to the default layout
        ' and redraws it.
        FillLayoutCombo()
        LoadLayout(FCSubs.DefaultLayoutName())

        RedrawExistingChartsUsingLayout()

        ' Other holders of the name can then react, for example through LayoutWasDeleted.
        RaiseEvent DeletedLayout(strLayoutName)

    End Sub

    Public Sub LayoutWasDeleted(DeletedLayout As String)
        Dim DoLoad As Boolean
        ' Only a window showing the deleted layout in its combo reloads, and it falls back to the
        ' literal name "Default". Every window refills its combo so the deleted name disappears
        ' from it.
        If DeletedLayout = cmbLayouts.Text Then
            DoLoad = True
            LayoutName = "Default"
        End If

        FillLayoutCombo()
        If DoLoad Then
            LoadLayout(LayoutName)
            RedrawExistingChartsUsingLayout()
        End If
    End Sub
    Private Sub RedrawExistingChartsUsingLayout()
        ' Frequency and span are applied first, so the price data matches the layout before the
        ' redraw. The combos are then set from the resulting state.
        ChangeFreqAndSpan(mvarLayout.Freq, mvarLayout.Span)
        RedrawCharts(True)

        UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)
    End Sub
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        DeleteLayout(cmbLayouts.Text, False)
    End Sub
    ''' <summary>
    ''' Each registered window gets its own default file, named by suffixing its ID. Unregistered
    ''' windows share the default layout, which is the one they load.
    ''' </summary>
    Private Sub SaveDefaultLayout()
        If FCVar.Registered Then
            SaveLayout(FCSubs.DefaultLayoutName() & "_" & ID)
        Else
            SaveLayout(FCSubs.DefaultLayoutName())
        End If
    End Sub
    Private Sub SaveLayout()
        ' Unregistered users always save to the default file, whatever LayoutName holds.
        Try
            If FCVar.Registered Then
                SaveLayout(LayoutName)
            Else
                SaveLayout(FCSubs.DefaultLayoutName)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub SaveLayout(ByVal strLayoutName As String)
        Dim strAllData As String
        Try
            ' Span and frequency are taken from PriceData at save time, so the file matches the
            ' displayed data even if mvarLayout fell behind.
            mvarLayout.Span = PriceData.Span
            mvarLayout.Freq = PriceData.Frequency
            strAllData = mvarLayout.DataAsXML()
            ' The file is LAYOUT_PATH plus the layout name and ".xml"; a write error is logged,
            ' not raised.
            cFile.SaveTextFile(System.IO.Path.Combine(LAYOUT_PATH, strLayoutName & ".xml"), strAllData, False)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub ReadControlVisibility()
    End Sub
    ''' <summary>
    ''' Reads LAYOUT_PATH\&lt;name&gt;.xml, as SaveLayout writes it, into this window's layout and
    ''' hands each chart pane its settings from it, so a later save holds the panes' current
    ''' settings. With no such file the window gets a price chart with its trendlines and a
    ''' volume chart, both with axes, at the current frequency and span. The layout is kept in
    ''' cLayouts under its ID. The caller applies the layout's frequency and span
    ''' (RedrawExistingChartsUsingLayout).
    ''' </summary>
    Public Sub LoadLayout(ByVal strLayoutName As String)
        Dim strAllData As String = ""
        Dim strFile As String = System.IO.Path.Combine(LAYOUT_PATH, strLayoutName & ".xml")
        Try
            ' A successful read fills the existing mvarLayout. Otherwise a new layout object
            ' replaces it.
            If cFile.LoadTextFile(strFile, strAllData, False) Then
                mvarLayout.CreateFromXML(strAllData)
            Else
                mvarLayout = New clsLayout
                mvarLayout.Name = strLayoutName
                mvarLayout.ChartCount = 2
                mvarLayout.Span = PriceData.Span
                mvarLayout.Freq = PriceData.Frequency
                mvarLayout(0).ChartType = eChartTypes.OHLCType
                mvarLayout(1).ChartType = eChartTypes.VolType
                mvarLayout(0).ShowTrendlines = True
                For ChartIndex As Integer = 0 To 1
                    mvarLayout(ChartIndex).Overlays.ActivateOverlay(eOverlays.PRICEAXIS)
                    mvarLayout(ChartIndex).Overlays.ActivateOverlay(eOverlays.DATEAXIS)
                Next
            End If

            ' Settings go to every pane up to MaxCharts, not only the ChartCount in use, so panes
            ' shown later already hold the layout's settings.
            For ChartIndex As Integer = 0 To MaxCharts() - 1
                cCharts(ChartIndex).ApplySettings(mvarLayout(ChartIndex))
            Next
            PriceData.SecondCode = mvarLayout.SecondStockCode
            cLayouts.AddLayout(mvarLayout)
            LayoutID = mvarLayout.ID
            LayoutLoaded = True
            DisplayActiveChartWindows()
            UpdateToolbarVisibility()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Shows each toolbar panel, the watchlist box and the info panels of the charts in use as
    ''' their menu items are ticked, and turns line drawing on with the drawing tools.
    ''' </summary>
    Public Sub UpdateToolbarVisibility()
        TableLayout1And2.Visible = Show12FormulaBoxesToolStripMenuItem.Checked
        TableLayout3And4.Visible = Show34FormulaBoxesToolStripMenuItem.Checked
        TableLayoutStatusbar.Visible = ShowStatusBarToolStripMenuItem.Checked
        PanelPickDates.Visible = ShowDatePickerToolStripMenuItem.Checked
        TableLayouts.Visible = ShowLayoutsToolStripMenuItem.Checked
        PanelDrawing.Visible = ShowDrawingToolsToolStripMenuItem.Checked
        TableLayoutHolding.Visible = ShowHoldingsToolStripMenuItem.Checked
        TableLayoutFixedScale.Visible = ShowFixedScaleToolStripMenuItem.Checked
        chkboxWL.Visible = ShowWatchlistsToolStripMenuItem.Checked
        SplitterWL.Visible = ShowWatchlistsToolStripMenuItem.Checked
        ' Info bars are set only for the first ChartCount panes; panes beyond that keep their
        ' visibility.
        For ChartIndex As Integer = 0 To ChartCount - 1
            cCharts(ChartIndex).picFloat.Visible = ShowInfoBarsToolStripMenuItem.Checked
        Next
        ' With the drawing tools showing, a left drag on a chart draws; otherwise it zooms.
        For Each c As clsChart In cCharts
            If ShowDrawingToolsToolStripMenuItem.Checked Then c.EnableLineDrawing() Else c.DisableLineDrawing()
        Next
    End Sub
    Private Sub SaveWindowSettings()
        Dim ChartIndex As Integer

        Try
            For ChartIndex = 0 To ChartCount - 1
                ' Each pane's height is kept as a fraction of the form height. For example, a 300
                ' pixel pane in a 900 pixel form stores 0.333, so pane sizes follow the window
                ' size when restored.
                cCharts(ChartIndex).ChartSettings.PercentageHeight = cCharts(ChartIndex).PB.Height / Me.Height
            Next

            ' The panel flags are saved from the menu items, which hold the visibility state for
            ' each panel.
            cSettings.sSet("Panel12Visible", Show12FormulaBoxesToolStripMenuItem.Checked)
            cSettings.sSet("PanelInfoVisible", ShowInfoBarsToolStripMenuItem.Checked)
            cSettings.sSet("PanelStatusVisible", ShowStatusBarToolStripMenuItem.Checked)
            cSettings.sSet("PanelDrawingVisible", ShowDrawingToolsToolStripMenuItem.Checked)
            cSettings.sSet("Panel34Visible", Show34FormulaBoxesToolStripMenuItem.Checked)
            cSettings.sSet("PanelDateVisible", ShowDatePickerToolStripMenuItem.Checked)
            cSettings.sSet("PanelLayoutsVisible", ShowLayoutsToolStripMenuItem.Checked)
            cSettings.sSet("PanelWatchlistsVisible", ShowWatchlistsToolStripMenuItem.Checked)
            cSettings.sSet("PanelHoldingsVisible", ShowHoldingsToolStripMenuItem.Checked)
            cSettings.sSet("PanelFixedScaleVisible", ShowFixedScaleToolStripMenuItem.Checked)
            cSettings.sSet("RatingLast", WLP.Rating)
            cSettings.sSet("WatchLast", WLP.WatchID)
            cSettings.sSet("Sequential12", chkSeq12.Checked)
            ' For unregistered users Sequential34 is not written, so any earlier stored value
            ' stays.
            If FCVar.Registered Then
                cSettings.sSet("Sequential34", chkSeq34.Checked)
            End If

            ' The form's own placement is stored under "Window_" plus the window ID, so each
            ' window restores separately.
            cSettingsW.StoreWindowSettings("Window_" & ID, Me)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub cmdShowTrans_Click(sender As Object, e As EventArgs) Handles cmdShowTrans.Click
    End Sub
    Private Sub cmdCompany_Click(sender As Object, e As EventArgs) Handles cmdCompany.Click
    End Sub
    Private Sub cmdToggleHolding_Click(sender As Object, e As EventArgs) Handles cmdToggleHolding.Click
        ' Unlike the other hide buttons, this one also hides the panel directly before reapplying
        ' the toolbars.
        ShowHoldingsToolStripMenuItem.Checked = False
        TableLayoutHolding.Visible = False
        AfterChangingToolbars()
    End Sub
End Class
