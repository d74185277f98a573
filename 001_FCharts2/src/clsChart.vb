' Hosts one stock chart on a panel: a picture box PB for the plot, a strip picFloat docked above
' it for price or indicator details, a splitter and a Reset Zoom button. Redraw looks up the
' company for the current ticker and applies any fixed price scale. It then hands the surfaces,
' the price data and the shared chOpt, chBorders and cVar objects to the nested clsDraw, whose
' DrawChart renders the chosen chart type into a new bitmap for PB.Image. Mouse handlers on PB
' drive the crosshairs, tooltip text and status bar, and a left-button press, move and release
' either drags a zoom band or creates, moves or deletes the company's drawn lines. StartLineDraw
' must run before the move and release steps, since it takes the CBM snapshot they paint over and
' sets the mode they act on.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Cursors
Imports FCharts2.Globals
Imports LibLorbeto
Imports LibLorbeto.cColours
Imports LibLorbetoWin
Imports LibLorbetoWin.cGraphics
Imports LibLorbetoWin.Globals
Imports LibLorbetoControls.Globals
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Interaction

''' <summary>
''' One instance per chart slot; every event except SplitterMoved carries ChartIndex, so a host
''' holding several charts can tell which one raised it.
''' </summary>
Public Class clsChart
    ''' <summary>
    ''' Stays True until the first Redraw gets past its empty-data check. Until then the mouse,
    ''' double-click and resize handlers and the crosshair and tooltip drawing return at once, so
    ''' they never use borders or coordinates that have not been worked out yet.
    ''' </summary>
    Private Initialising As Boolean = True
    Private cDraw As New clsDraw
    Public Event SetToActive(ChartIndex As Integer)
    Public Event MouseTooltip(ChartIndex As Integer, StatusString As String)
    Public Event DisplayRelevantWatchlists(ChartIndex As Integer)
    Public Event ZoomCancelled(ChartIndex As Integer)
    Public Event SplitterMoved()
    ''' <summary>
    ''' Status picture box supplied by the caller; DrawStatusBar paints chart details into it from a
    ''' background worker.
    ''' </summary>
    Dim picStatus As PictureBox
    Dim cDrawStatus As New clsDrawStatus
    Dim mvarLineDrawingEnabled As Boolean
    Public CurrentY As Single
    ''' <summary>
    ''' Record index under the mouse, set by Chart_MouseMove through RecordAtX. StartZoomDrag,
    ''' ZoomIn, the LSQR start and ShowNews all read the value left by the last processed move, so
    ''' they depend on a move having been handled before the click.
    ''' </summary>
    Dim mvarPointedToRecord As Integer
    Dim PointedToValue As Double
    ''' <summary>
    ''' Anchor record for the bar, day and range figures in DrawMouseValue; zero means no anchor and
    ''' leaves only the price in the tooltip. ResetMouseClickVars clears it.
    ''' </summary>
    Dim FirstBar As Integer
    ''' <summary>
    ''' Record the mouse was over at the previous move; the status bar is rebuilt only when the
    ''' record changes, so moving within one bar starts no background work.
    ''' </summary>
    Dim PreviousPointedTo As Integer

    Public WithEvents Pnl As New Panel
    Public WithEvents Spl As New Splitter
    Public WithEvents PB As New PictureBox
    Public WithEvents picFloat As New PictureBox
    Private WithEvents cmdResetZoom As New Button
    Public ChartIndex As Integer
    Public PriceData As clsPriceData
    Public chOpt As New clsChartOptions
    Public chBorders As New clsChartBorders
    Public cVar As New clsChartVariables
    ''' <summary>
    ''' Snapshot of PB.Image taken on each left-button press. RestoreChart paints it back before a
    ''' zoom band or an unsaved line is drawn, so each mouse move replaces the previous rubber-band
    ''' drawing instead of piling on top of it.
    ''' </summary>
    Dim CBM As Bitmap
    Dim CTR As New clsDrawTrendlines(cVar)
    Dim cConv As New clsConvertCoords
    Dim mvarCurrentCompany As clsCompany
    Dim mvarCurrentTicker As String
    Public ChartSettings As clsChartSettings
    Private WithEvents fSelectOverlays As frmSelectOverlays
    Public RightBorderMargin As Integer = 3000
    Const DefaultFloatWidth As Integer = 500
    Dim DefaultFloatHeight As Integer
    Dim MovingFloat As Boolean
    Dim FloatXOffset As Single
    Dim FloatYOffset As Single
    Public SuppressRedraw As Boolean
    Dim ShowCrosshairs As Boolean
    Dim SuppressCrosshairs As Boolean
    ''' <summary>
    ''' Crosshair bookkeeping: the X and Y last drawn and whether each line is on screen now. A
    ''' reversible line is erased by drawing it again at the same place, so these values must match
    ''' what was actually drawn.
    ''' </summary>
    Dim OldxPos As Single
    Dim VerticalLineExists As Boolean
    Dim OldYPos As Single
    Dim HorizontalLineExists As Boolean
    ''' <summary>
    ''' Hit tolerance in pixels for picking a line or one of its points. The tests use a strict
    ''' less-than, so a press 4 pixels from a line selects it and one 5 pixels away does not.
    ''' </summary>
    Const END_POINT_DIST As Integer = 5 ' ' pixels
    Dim LineMode As eLineModes
    ''' <summary>
    ''' mPos1 holds the pixel where the left button went down and mPos2 the last mouse position seen
    ''' during the drag. The zoom band runs from mPos1, whole-line drags step by the difference from
    ''' mPos2, and SaveTargets reads both Y values.
    ''' </summary>
    Dim mPos1 As Point
    Dim mPos2 As Point
    Dim linedrawG As Graphics
    Dim linedrawB As Bitmap
    ''' <summary>
    ''' Line being created or edited in the current drag; a new line is not in the company's
    ''' collection until EndLineDraw, or the last pitchfork click, adds it.
    ''' </summary>
    Dim mvarSelectedLine As clsLine
    ''' <summary>
    ''' Which point of mvarSelectedLine is being dragged, counted from 1: 1 is cX(0)/cY(0), 2 is
    ''' cX(1)/cY(1) and 3 is the pitchfork's cX(2)/cY(2). LineDrawMoving subtracts one to get the
    ''' array index.
    ''' </summary>
    Dim m_MovingEndPoint As Integer
    ''' <summary>
    ''' True from the press that starts a zoom drag until ZoomIn runs on release; while it is set,
    ''' mouse moves only redraw the band.
    ''' </summary>
    Dim ZoomDrawMode As Boolean
    Dim AlreadyTryingToDrawZoomed As Boolean
    Dim LinedrawColour As Color
    Dim FirstLSQRRecord As Integer
    Dim SecondLSQRRecord As Integer
    ''' <summary>
    ''' Clicks taken so far for a pitchfork: 0 before the first, 1 after the pivot, 2 after the
    ''' first prong end. The third click adds the line and sets it back to 0, and SetDrawMode also
    ''' clears it, dropping a half-built pitchfork.
    ''' </summary>
    Dim PitchforkPointCount As Integer
    ''' <summary>
    ''' Pitchfork under construction across its three separate presses, since mvarSelectedLine is
    ''' replaced on each press.
    ''' </summary>
    Dim APFSeg As clsLine
    Dim mvarMode As eModes = eModes.MODE_NONE
    ''' <summary>
    ''' When True the chart shows only FixedDateStart to FixedDateEnd; Redraw shows the Reset Zoom
    ''' button while it is set and CancelZoom clears it.
    ''' </summary>
    Public FixedDateSpan As Boolean
    Public FixedDateStart As Date
    Public FixedDateEnd As Date
    ''' <summary>
    ''' Set only from outside through SetClickedLastRecord and SetLastDate, and returned unchanged
    ''' by FixedLastRecord and FixedLastDate.
    ''' </summary>
    Dim vClickedLastRecord As Integer
    Dim vClickedLastDate As Date


    ''' <summary>
    ''' Binds the chart to the caller's status picture box and price data, which every later redraw
    ''' and status update uses, and builds the panel layout.
    ''' </summary>
    Sub New(Index As Integer, ByRef StatusPicture As PictureBox, ByRef PriceDataClass As clsPriceData)
        ChartIndex = Index
        picStatus = StatusPicture
        PriceData = PriceDataClass
        ' The company is looked up with the ticker, so a Redraw of that same ticker has it.
        CurrentTicker = PriceDataClass.Ticker
        mvarCurrentCompany = cCo.CompanyByCode(CurrentTicker)
        PB.Cursor = Cursors.Cross

        PB.Parent = Pnl
        picFloat.Parent = Pnl
        picFloat.Dock = DockStyle.Top
        PB.Dock = DockStyle.Fill
        cmdResetZoom.Text = "Reset Zoom"
        cmdResetZoom.AutoSize = True
        cmdResetZoom.AutoSizeMode = AutoSizeMode.GrowOnly
        ' picFloat is sent to the back because WinForms lays out docked controls from the back of
        ' the z-order first, so the top strip takes its height before PB fills what remains of the
        ' panel.
        picFloat.SendToBack()
        HideResetZoomButton()

        DefaultFloatHeight = 21

        ' Equal minimum and maximum heights of 10 pixels hold the splitter to a fixed thickness.
        Spl.MinimumSize = New Size(0, 10)
        Spl.MaximumSize = New Size(0, 10)

        ' The colour for new lines starts from the saved setting, black when none is stored;
        ' SetDrawColour can change it later.
        LinedrawColour = cSettings.sGet("DrawingColour", Color.Black)

    End Sub

    ''' <summary>
    ''' Must be called before the first Redraw or mouse move, since both read ChartSettings without
    ''' checking it for Nothing.
    ''' </summary>
    Public Sub ApplySettings(ByRef ChartSettingsClass As clsChartSettings)
        ChartSettings = ChartSettingsClass
    End Sub

    ''' <summary>
    ''' The button is parented to PB on each call, so it sits at 5,2 in the chart's top-left corner
    ''' above the plot; failures are logged rather than raised.
    ''' </summary>
    Public Sub ShowResetZoomButton()
        Try
            cmdResetZoom.Parent = PB
            cmdResetZoom.Left = 5
            cmdResetZoom.Top = 2
            cmdResetZoom.Visible = True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Public Sub HideResetZoomButton()
        cmdResetZoom.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the tooltip anchor and the previous-record marker, so DrawMouseValue shows the price
    ''' alone and the next move over any record but 0 rebuilds the status bar.
    ''' </summary>
    Public Sub ResetMouseClickVars()
        FirstBar = 0
        PreviousPointedTo = 0
    End Sub
    Public ReadOnly Property PointedToRecord As Integer
        Get
            PointedToRecord = mvarPointedToRecord
        End Get
    End Property
    ''' <summary>
    ''' Displays the ticker and redraws chart
    ''' </summary>
    Public Function Draw(Ticker As String) As Boolean
        ' An empty ticker is refused with a message and the function returns False without
        ' drawing; otherwise the ticker and its company are set before Redraw, whose result is
        ' returned.
        If Ticker = "" Then
            MsgBox("Can't redraw with an empty ticker")

        Else
            CurrentTicker = Ticker
            mvarCurrentCompany = cCo.CompanyByCode(Ticker)
            Draw = Redraw()

        End If
    End Function
    ''' <summary>
    ''' Undocking first stops Fill docking from sizing PB back to the panel, so the requested print
    ''' size holds; the ClientSizeChanged handler then redraws at that size unless SuppressRedraw is
    ''' set.
    ''' </summary>
    Public Sub ResizePBForPrinting(Width As Integer, Height As Integer)
        PB.Dock = DockStyle.None
        PB.Size = New Size(Width, Height)

    End Sub
    ''' <summary>
    ''' The details strip is undocked for the same reason, so top docking does not reset its width
    ''' and height.
    ''' </summary>
    Public Sub ResizePicFloatForPrinting(Width As Integer, Height As Integer)
        picFloat.Dock = DockStyle.None
        picFloat.Width = Width
        picFloat.Height = Height

    End Sub
    Public Function Redraw(Optional Ticker As String = "") As Boolean
        ' A Static local in an instance method belongs to that instance, so this guard is per
        ' chart; a nested call during a draw logs and returns False.
        Static Redrawing As Boolean
        If Redrawing Then
            cLog.AddAction("Already redrawing - exiting", Reflection.MethodBase.GetCurrentMethod())
            Exit Function

        End If
        ' The Reset Zoom button follows FixedDateSpan on every redraw, so ZoomIn and CancelZoom
        ' only need to set the flag and call Redraw.
        If FixedDateSpan Then
            ShowResetZoomButton()

        Else
            HideResetZoomButton()

        End If
        ' Crosshairs are read from program settings on each redraw, defaulting to shown.
        ShowCrosshairs = cProgramSettings.sGet("ShowCrosshairs", True)
        ' A ticker must come from the argument or an earlier call; with neither, the call logs and
        ' returns False.
        If CurrentTicker = "" And Ticker = "" Then
            cLog.AddAction("Chart " & ChartIndex & " - can't call redraw until you set the current ticker", Reflection.MethodBase.GetCurrentMethod())
            Exit Function

        ElseIf Ticker <> "" Then
            ' mvarCurrentCompany is looked up here, when a different ticker is passed in, and by
            ' Draw and the constructor, which set CurrentTicker.
            If CurrentTicker <> Ticker Then
                ' ' look for it now
                CurrentTicker = Ticker
                mvarCurrentCompany = cCo.CompanyByCode(Ticker)

            End If

        End If

        Try
            ' No records means nothing to draw. This exit comes before Redrawing is set and skips
            ' the clearing of Initialising, so the mouse handlers stay idle until a redraw with
            ' data succeeds.
            If PriceData.AbsoluteLastRecord = 0 Then Exit Function
            Redrawing = True
            PB.SuspendLayout()

            ' ProtectHiLo is reset each time, so a company's fixed scale applies only while it is
            ' shown. For a price chart of a company with FixedScale the bounds come from its
            ' stored limits and the one-percent margins are turned off.
            chOpt.ProtectHiLo = False
            If IsPriceChart(ChartSettings.ChartType) Then
                If mvarCurrentCompany.FixedScale Then
                    chOpt.ProtectHiLo = True
                    chOpt.OnePercentMargins = False
                    chOpt.FixedLow = mvarCurrentCompany.FixedLowerScale
                    chOpt.FixedHigh = mvarCurrentCompany.FixedUpperScale
                End If
            End If
            ' DrawChart's result becomes Redraw's return value; PB.Image is replaced only when
            ' DrawChart reaches its end.
            Redraw = cDraw.DrawChart(PB, picFloat, ChartSettings, PriceData, chBorders, chOpt, cVar)

            PB.ResumeLayout()
            PB.Refresh()

        Catch ex As Exception
            ' Error number 23500 is shown to the user in a message box and any other error goes to
            ' the log. Layout is resumed on both paths so PB is not left suspended.
            If Err.Number = 23500 Then
                MsgBox(Err.Description)

            Else
                cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())

            End If
            PB.ResumeLayout()
        End Try
        ' Cleared after the Try, so a failed draw does not leave the guard set.
        Redrawing = False
        Initialising = False
    End Function
    Private Sub EditLine(Index As Integer, SegmentIndex As Integer)
        ' ' Opens the data entry screen for this line
        Dim cTempLine As clsLine
        Dim Desc As String
        Dim LM As eLineModes
        Dim fAddLine As frmAddTrendLine
        On Error GoTo L0

        ' SegmentIndex is the 1-based position in colLines. Comments are edited through a text
        ' prompt where a blank answer keeps the old text; other lines go through the trend line
        ' dialog.
        cTempLine = mvarCurrentCompany.colLines(SegmentIndex)
        If cTempLine.Mode = eLineModes.eComment Then
            Desc = GetInput("Enter comment", cTempLine.Desc, 50, True)
            If Trim(Desc) <> "" Then
                cTempLine.Desc = Desc

            End If
        Else
            fAddLine = New frmAddTrendLine
            fAddLine.Price1 = cTempLine.cY(0)
            fAddLine.Price2 = cTempLine.cY(1)
            fAddLine.Date1 = cTempLine.cX(0)
            fAddLine.Date2 = cTempLine.cX(1)
            fAddLine.SelectedColour = cTempLine.Colour
            ' The dialog is filled from the line's first two points only, so a pitchfork's pivot
            ' is untouched by the edit. The mode is read before the dialog and written back with
            ' the saved values, so an edit never changes the line's kind.
            LM = cTempLine.Mode
            fAddLine.PriceData = PriceData
            fAddLine.ShowDialog()
            If fAddLine.Saved Then
                With cTempLine
                    ' Only the date part of each dialog value is kept, so the points land on whole
                    ' days.
                    .cX(0) = fAddLine.Date1.Date
                    .cX(1) = fAddLine.Date2.Date
                    .cY(0) = fAddLine.Price1
                    .cY(1) = fAddLine.Price2
                    .Colour = fAddLine.SelectedColour
                    .Mode = LM

                End With
            End If
        End If

        ' The chart is redrawn whether or not anything was saved; any error is logged and
        ' execution resumes at the next statement.
        Redraw()
        Exit Sub

L0:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub
    Private Function SegmentAt(x As Single, y As Single) As clsLine
        ' ' Returns a clsImportLine at a given point

        Dim tSeg As clsLine
        Dim cTempLine As clsLine
        Dim i As Integer

        ' Lines are tested in collection order and the first match wins, so where two lines pass
        ' within the tolerance the one added earlier is picked. Deleted lines are skipped, which
        ' is how a Shift-click deletion stops a line being picked.
        For i = 1 To mvarCurrentCompany.LineCount
            cTempLine = mvarCurrentCompany.colLines(i)
            If Not cTempLine.Deleted Then
                With cTempLine
                    tSeg = cTempLine
                    If DistToSegment(x, y, tSeg.cX(0), tSeg.cY(0), tSeg.cX(1), tSeg.cY(1)) < (END_POINT_DIST + 0) Then
                        SegmentAt = tSeg
                        Exit Function

                    ElseIf tSeg.Mode = eLineModes.eAPF Then
                        ' A pitchfork also counts as hit along its handle, from the pivot
                        ' cX(2)/cY(2) to the midpoint of the two prong ends. The midpoint date
                        ' averages the OLE date numbers: ends at 100 and 110 give 105, and prices
                        ' 2.0 and 3.0 give 2.5.
                        If DistToSegment(x, y, tSeg.cX(2), tSeg.cY(2), Date.FromOADate(((tSeg.cX(0).ToOADate() + tSeg.cX(1).ToOADate()) / 2)), (tSeg.cY(0) + tSeg.cY(1)) / 2) < (END_POINT_DIST + 0) Then
                            SegmentAt = tSeg
                            Exit Function

                        End If
                    End If
                End With
            End If
        Next

        SegmentAt = Nothing

    End Function
    ''' <summary>
    ''' Works in pixels: the two line points are converted from date and price to screen coordinates
    ''' with the current chart layout, and the pointer is measured to the nearest point of the
    ''' segment.
    ''' </summary>
    Private Function DistToSegment(ByVal Px As Single, ByVal Py As Single, ByVal cX1 As Date, _
            ByVal cY1 As Single, ByVal cX2 As Date, ByVal cY2 As Single) As Single
        ' ' Calculates the (unsquared) distance from point P to the segment
        ' ' defined by vertices V1 and V2

        Dim dx As Single
        Dim dy As Single
        Dim t As Single
        Dim X1 As Single
        Dim X2 As Single
        Dim Y1 As Single
        Dim Y2 As Single

        X1 = cConv.ConvertDateToXCoord(PriceData, cX1, cVar, chOpt, chBorders)
        X2 = cConv.ConvertDateToXCoord(PriceData, cX2, cVar, chOpt, chBorders)
        Y1 = cConv.ConvertPriceToYCoord(PriceData, cY1, cVar, chOpt, chBorders)
        Y2 = cConv.ConvertPriceToYCoord(PriceData, cY2, cVar, chOpt, chBorders)
        dx = X2 - X1
        dy = Y2 - Y1
        ' A segment with both ends on one pixel would make the projection below divide by zero, so
        ' the distance to that single point is used.
        If dx = 0 And dy = 0 Then
            ' ' Got the same section
            dx = Px - X1
            dy = Py - Y1
            DistToSegment = Math.Sqrt(dx * dx + dy * dy)
            Exit Function

        End If
        ' ' Interpolation factor
        t = (dx * (Px - X1) + dy * (Py - Y1)) / (dx * dx + dy * dy)
        ' t is where the pointer projects onto the segment, 0 at the first end and 1 at the
        ' second. For ends (0,0) and (10,0) and pointer (5,3), t = 50/100 = 0.5, the nearest point
        ' is (5,0) and the distance 3. Pointer (15,4) gives t = 1.5, so the second end is used and
        ' the distance is the square root of 25 + 16, about 6.4.
        If t < 0 Then
            ' ' Outside range
            dx = Px - X1
            dy = Py - Y1

        ElseIf t > 1 Then
            ' ' Outside range
            dx = Px - X2
            dy = Py - Y2

        Else
            ' ' Between V1 and V2
            X2 = X1 + t * dx
            Y2 = Y1 + t * dy
            dx = Px - X2
            dy = Py - Y2

        End If
        DistToSegment = Math.Sqrt(dx * dx + dy * dy)

    End Function
    ''' <summary>
    ''' Pixel distance from a screen point to a stored date and price under the current layout;
    ''' StartLineDraw uses it to tell an end point from the body of a line.
    ''' </summary>
    Private Function DistToPoint(ByVal X1 As Single, ByVal Y1 As Single, ByVal cX As Date, _
            ByVal cY As Single) As Single

        Dim dx As Single
        Dim dy As Single
        Dim X As Single
        Dim Y As Single

        X = cConv.ConvertDateToXCoord(PriceData, cX, cVar, chOpt, chBorders)
        Y = cConv.ConvertPriceToYCoord(PriceData, cY, cVar, chOpt, chBorders)
        dx = X1 - X
        dy = Y1 - Y
        DistToPoint = Math.Sqrt(dx * dx + dy * dy)

    End Function
    ''' <summary>
    ''' Switching mode drops any pitchfork points already clicked.
    ''' </summary>
    Public Sub SetDrawMode(NewLineMode As eLineModes)
        PitchforkPointCount = 0
        LineMode = NewLineMode

    End Sub
    Public Sub SetDrawColour(NewColour As Color)
        LinedrawColour = NewColour
    End Sub
    Private Sub ClearLinesLoaded()
    End Sub
    ''' <summary>
    ''' Does nothing for unregistered use. An open selector is restored and raised rather than
    ''' opened twice; otherwise a new one gets the chart's overlay set, and its Finished event
    ''' clears the reference so the next call opens a fresh form.
    ''' </summary>
    Public Sub ShowOverlaySelector()
        If Not Registered Then Exit Sub
        If fSelectOverlays IsNot Nothing Then
            fSelectOverlays.Show()
            fSelectOverlays.WindowState = FormWindowState.Normal
            fSelectOverlays.BringToFront()
        Else
            fSelectOverlays = New frmSelectOverlays
            fSelectOverlays.cOverlays = ChartSettings.Overlays
            fSelectOverlays.Show()
        End If
    End Sub
    ''' <summary>
    ''' The selector asks for a redraw after each change and is brought forward again afterwards so
    ''' it stays above the chart.
    ''' </summary>
    Private Sub fSelectOverlays_RedrawChart() Handles fSelectOverlays.RedrawChart
        Redraw()
        fSelectOverlays.BringToFront()
    End Sub
    Private Sub fSelectOverlays_Finished() Handles fSelectOverlays.Finished
        fSelectOverlays = Nothing
    End Sub
    ''' <summary>
    ''' Flips one overlay in the chart settings; nothing is redrawn here, so callers must call
    ''' Redraw to show the change.
    ''' </summary>
    Public Sub Toggle(Overlay As eOverlays)
        If ChartSettings.Overlays.IsActive(Overlay) Then
            ChartSettings.Overlays.DeactivateOverlay(Overlay)
        Else
            ChartSettings.Overlays.ActivateOverlay(Overlay, False)
        End If
    End Sub
    Public Sub Activate(Overlay As eOverlays)
        ChartSettings.Overlays.ActivateOverlay(Overlay, False)
    End Sub
    Public Sub Deactivate(Overlay As eOverlays)
        ChartSettings.Overlays.DeactivateOverlay(Overlay)
    End Sub
    Public Sub SetClickedLastRecord(vLastRecord As Integer)
        vClickedLastRecord = vLastRecord

    End Sub
    ''' <summary>
    ''' Last record clicked on while this is still the active chart, or the last record in the price data.
    ''' </summary>
    Public ReadOnly Property FixedLastRecord As Integer
        Get
            FixedLastRecord = vClickedLastRecord
        End Get
    End Property
    ''' <summary>
    ''' Returns the last KNOWN good record. This may be earlier than absolutelastrecord
    ''' </summary>
    Public ReadOnly Property FixedLastDate As Date
        Get
            FixedLastDate = vClickedLastDate

        End Get
    End Property
    Public Sub SetLastDate(vLastDate As Date)
        vClickedLastDate = vLastDate

    End Sub
    Private Sub Chart_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles PB.Click
    End Sub
    ''' <summary>
    ''' Any press makes this the active chart; only a left press with data loaded starts a line or
    ''' zoom drag.
    ''' </summary>
    Private Sub Chart_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles PB.MouseDown
        RaiseEvent SetToActive(ChartIndex)
        If eventArgs.Button = Windows.Forms.MouseButtons.Left Then
            If PriceData.AbsoluteLastRecord > 0 Then
                StartLineDraw(eventArgs.X, eventArgs.Y)
            End If
        End If
    End Sub

    Private Sub Chart_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles PB.MouseMove
        Dim X As Integer
        Dim Y As Integer
        Dim GotPattern As Boolean
        ' Returns before anything is worked out until the first successful Redraw, and while
        ' redraws are suppressed.
        If Initialising Then Exit Sub
        If SuppressRedraw Then Exit Sub
        X = eventArgs.X
        Y = eventArgs.Y

        ' With no records in span the pointer maps to record 0 and value 0, which DrawMouseValue
        ' treats as nothing to show. Point and figure and Renko charts have no bar per record, so
        ' no record or value is worked out for them.
        If PriceData.NumRecordsInSpan = 0 Then
            mvarPointedToRecord = 0
            PointedToValue = 0
        ElseIf ChartSettings.ChartType = eChartTypes.PFType Or ChartSettings.ChartType = eChartTypes.RenkoType Then


        Else

            ' RecordAtX can give an index outside the data, such as in the margins; only indices
            ' from 0 to AbsoluteLastRecord update the status bar and tooltip.
            If chOpt.NumberRecords > 0 Then
                mvarPointedToRecord = cConv.RecordAtX(cVar, PriceData, chBorders, X)

                If mvarPointedToRecord >= 0 And mvarPointedToRecord <= PriceData.AbsoluteLastRecord Then
                    If mvarPointedToRecord <> PreviousPointedTo Then
                        DrawStatusBar()

                    End If
                    PointedToValue = cConv.PriceAtY(cVar, chOpt, chBorders, Y)

                    ' The top 20 pixels form a strip where a day with a company transaction shows
                    ' news and transaction text instead of the price. Below it, candle charts show
                    ' a pattern name from record 2 onward when candle names are on, and otherwise
                    ' the price.
                    If Y > 20 Then
                        If ShowCandleNames Then
                            If ChartSettings.ChartType = eChartTypes.CandleType Then
                                If mvarPointedToRecord > 1 Then
                                    If mvarPointedToRecord <= PriceData.AbsoluteLastRecord Then
                                        CheckCandlePattern(mvarPointedToRecord, PointedToValue)
                                        GotPattern = True
                                    End If
                                End If
                            End If
                        End If
                        If Not GotPattern Then DrawMouseValue(PointedToValue)
                    Else
                        If mvarCurrentCompany.TransactionOnDate(PriceData.DateOfTrade(mvarPointedToRecord)) Then
                            ' ' allows it to see deleted dates
                            ShowNews(False)
                        Else
                            DrawMouseValue(PointedToValue)
                        End If
                    End If
                End If
            End If
            ' Stored even when out of range, so coming back to the same bar later still counts as
            ' a change.
            PreviousPointedTo = mvarPointedToRecord

        End If

        ' Dragging and crosshairs run for every chart type, including those that skip the record
        ' lookup above.
        LineDrawMoving(eventArgs.Button, eventArgs.X, eventArgs.Y)
        If ShowCrosshairs Then
            DrawCrosshairs(X, Y)
            PB.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Release ends whatever drag StartLineDraw began.
    ''' </summary>
    Private Sub Chart_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles PB.MouseUp
        If Initialising Then Exit Sub
        EndLineDraw()

    End Sub
    ''' <summary>
    ''' Each changed record starts a new BackgroundWorker that writes the details for
    ''' mvarPointedToRecord into picStatus off the UI thread. In a WinForms app RunWorkerCompleted
    ''' is raised back on the UI thread, where BGWS_Finished refreshes the box.
    ''' </summary>
    Private Sub DrawStatusBar()
        With New System.ComponentModel.BackgroundWorker
            AddHandler .DoWork, AddressOf BGWS_DrawStatus
            AddHandler .RunWorkerCompleted, AddressOf BGWS_Finished
            .RunWorkerAsync()

        End With
    End Sub
    Private Sub BGWS_DrawStatus()
        cDrawStatus.UpdateChartDetails(picStatus, ChartSettings, ChartIndex, PriceData, mvarPointedToRecord)

    End Sub
    Private Sub BGWS_Finished()
        picStatus.Refresh()

    End Sub
    Private Sub Chart_DoubleClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles PB.DoubleClick
        If Initialising Then Exit Sub
        ' A double click on a line opens it for editing.
        Dim P As Point = PB.PointToClient(Control.MousePosition)
        Dim L As clsLine = SegmentAt(P.X, P.Y)
        ' Matching by reference turns the line found under the pointer into the 1-based index
        ' EditLine needs.
        For i As Integer = 1 To mvarCurrentCompany.LineCount
            If mvarCurrentCompany.colLines(i) Is L Then EditLine(ChartIndex, i)
        Next

    End Sub
    Private Sub DrawMouseValue(NewValue As Double)
        ' ' Displays the value of the mouse pointer on the RHY axis
        Dim Text2 As String
        Dim VolSum As Double
        Dim DS As String
        Dim BarCount As Integer
        Dim Days As Integer
        If Initialising Then Exit Sub

        Try
            ' A value of 0 stands for no record under the pointer, so the tooltip is left as it
            ' is.
            If NewValue = 0 Then Exit Sub

            If FCVar.ShowPriceAtMouse Then
                Text2 = MyRound(NewValue)
                ' With an anchor bar set, the tooltip adds the bar count, the calendar days
                ' between the two trade dates, and the pointed bar's high less the anchor bar's
                ' low. An anchor at record 40 and the pointer at 50, ten days apart, reads Bars:10
                ' Days:10.
                If FirstBar <> 0 Then
                    Days = Math.Round(PriceData.DateOfTrade(mvarPointedToRecord).ToOADate - PriceData.DateOfTrade(FirstBar).ToOADate, 0)
                    Text2 = Text2 & "  Bars:" & (mvarPointedToRecord - FirstBar) & "  Days:" & Days & "  VolSum:" & VolSum & "  H-L Range:" & Math.Round(PriceData.High(mvarPointedToRecord) - PriceData.Low(FirstBar), 2)

                End If

            Else
                ' With the price display off an empty string is still raised, which clears the
                ' tooltip.
                Text2 = ""

            End If
            RaiseEvent MouseTooltip(ChartIndex, Text2)

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub
    ''' <summary>
    ''' Both lines are erased by drawing them a second time with DrawReversibleLine, which inverts
    ''' what it draws over; nothing happens while crosshairs are turned off.
    ''' </summary>
    Private Sub RemoveCrosshairs()
        If Not ShowCrosshairs Then Exit Sub
        RemoveVerticalCrosshair()
        RemoveHorizontalCrosshair()

    End Sub
    Private Sub RemoveVerticalCrosshair()
        Dim pt1 As Point
        Dim pt2 As Point

        Try
            If VerticalLineExists Then
                ' The erase uses OldxPos and the current borders, so it only cancels the earlier
                ' line exactly when the borders have not changed since that line was drawn.
                pt1 = New Point(OldxPos, chBorders.BotOfChart)
                pt2 = New Point(OldxPos, chBorders.TopOfChart)
                ControlPaint.DrawReversibleLine(PB.PointToScreen(pt1), PB.PointToScreen(pt2), BackgroundColour)
                VerticalLineExists = False

            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub
    ''' <summary>
    ''' Runs on each mouse move: a line is moved only when its coordinate changed, and a line
    ''' outside the plot area is removed but not drawn again.
    ''' </summary>
    Private Sub DrawCrosshairs(X As Integer, Y As Integer)
        If Initialising Then Exit Sub
        Try

            If SuppressCrosshairs Then Exit Sub

            DrawVerticalCrosshair(X)
            DrawHorizontalCrosshair(Y)
            PB.Refresh()

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub DrawVerticalCrosshair(X As Integer)
        Dim pt1 As Point
        Dim pt2 As Point

        Try
            ' ' Don't re-draw the same line (it gets wiped immediately)
            If X = OldxPos Then Exit Sub

            ' The old line goes first so at most one vertical line is on screen; positions left or
            ' right of the plot area leave none.
            RemoveVerticalCrosshair()

            If SuppressCrosshairs Then Exit Sub

            If X < chBorders.LeftSide Or X > chBorders.RightSide Then
                Exit Sub

            End If
            ' DrawReversibleLine works in screen coordinates, so the client points are converted
            ' with PointToScreen.
            pt1 = New Point(X, chBorders.BotOfChart)
            pt2 = New Point(X, chBorders.TopOfChart)
            ControlPaint.DrawReversibleLine(PB.PointToScreen(pt1), PB.PointToScreen(pt2), BackgroundColour)
            OldxPos = X
            VerticalLineExists = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub DrawHorizontalCrosshair(Y As Integer)
        Dim pt1 As Point
        Dim pt2 As Point

        Try
            ' ' Don't re-draw the same line (it gets wiped immediately)
            If Y = OldYPos Then Exit Sub

            RemoveHorizontalCrosshair()

            If SuppressCrosshairs Then Exit Sub

            ' Y must lie between the top and bottom of the chart area, the same range the vertical
            ' line spans.
            If Y < chBorders.TopOfChart Or Y > chBorders.BotOfChart Then
                Exit Sub

            End If
            pt1 = New Point(chBorders.LeftSide, Y)
            pt2 = New Point(chBorders.RightSide, Y)
            ControlPaint.DrawReversibleLine(PB.PointToScreen(pt1), PB.PointToScreen(pt2), BackgroundColour)
            OldYPos = Y
            HorizontalLineExists = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub
    Private Sub RemoveHorizontalCrosshair()
        Dim pt1 As Point
        Dim pt2 As Point

        Try
            If HorizontalLineExists Then
                pt1 = New Point(chBorders.LeftSide, OldYPos)
                pt2 = New Point(chBorders.RightSide, OldYPos)
                ControlPaint.DrawReversibleLine(PB.PointToScreen(pt1), PB.PointToScreen(pt2), BackgroundColour)
                HorizontalLineExists = False

            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub
    Private Sub cmdResetZoom_Click(sender As Object, e As EventArgs) Handles cmdResetZoom.Click
        CancelZoom()

    End Sub
    ''' <summary>
    ''' The event is raised before the data is put back to the chart's normal span; with
    ''' FixedDateSpan cleared, Redraw also hides the button.
    ''' </summary>
    Public Sub CancelZoom()
        RaiseEvent ZoomCancelled(ChartIndex)
        FixedDateSpan = False
        PriceData.RestrictToCurrentSpan(PriceData.Span)
        Redraw()

    End Sub
    Public Sub Wipe()

        Dim g As Graphics

        ' Clears the on-screen surfaces and the images the picture boxes hold, so a repaint keeps
        ' them clear.
        g = picFloat.CreateGraphics()
        g.Clear(BackgroundColour)
        g.Dispose()

        g = Me.PB.CreateGraphics()
        g.Clear(BackgroundColour)
        g.Dispose()
        If PB.Image IsNot Nothing Then Graphics.FromImage(PB.Image).Clear(BackgroundColour)
        If picFloat.Image IsNot Nothing Then Graphics.FromImage(picFloat.Image).Clear(BackgroundColour)

    End Sub

    Private Sub Spl_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles Spl.SplitterMoved
        RaiseEvent SplitterMoved()

    End Sub
    ''' <summary>
    ''' The zoom starts at the date of the record under the pointer at the last move and draws a 1
    ''' pixel band. If that fails, zoom mode is switched off so the release does not try to zoom.
    ''' </summary>
    Private Sub StartZoomDrag(X As Integer, Y As Integer)
        Try
            ZoomDrawMode = True
            mPos1.X = X
            mPos1.Y = Y
            FixedDateStart = PriceData.DateOfTrade(mvarPointedToRecord)
            PlotZoomRect(X, Y, 1)

        Catch ex As Exception
            ZoomDrawMode = False
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub
    ''' <summary>
    ''' Paints the CBM snapshot into PB.Image, then draws the band over it from the top to the
    ''' bottom of PB, so each call replaces the band from the previous move. The fill uses alpha 50
    ''' of 255, so the chart shows through.
    ''' </summary>
    Private Sub PlotZoomRect(X As Single, Y As Single, Width As Single)
        Dim g As Graphics
        Dim cFillColour As Color
        Dim bFillBrush As SolidBrush
        Dim cBorderColour As Pen

        g = Graphics.FromImage(PB.Image)
        cFillColour = Color.FromArgb(50, SystemColors.Highlight)

        bFillBrush = New SolidBrush(cFillColour)
        cBorderColour = New Pen(SystemColors.Highlight)

        Try
            ' A negative width means the mouse is left of the start: X 300 with width -80 becomes
            ' X 220 with width 80.
            If Width < 0 Then
                X = X + Width
                Width = -Width
            End If
            If Width = 0 Then Width = 1
            g.SmoothingMode = SmoothingMode.HighQuality
            RestoreChart(g)

            g.DrawRectangle(cBorderColour, X, 0, Width, PB.ClientSize.Height - 1)
            g.FillRectangle(bFillBrush, X, 1, Width, PB.ClientSize.Height - 3)

            g.Dispose()
            PB.Refresh()

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub
    ''' <summary>
    ''' The end date comes from the record under the pointer at the last move, and the two dates are
    ''' swapped if the drag went right to left, so the span always runs forward.
    ''' </summary>
    Private Sub ZoomIn()
        ZoomDrawMode = False
        FixedDateEnd = PriceData.DateOfTrade(mvarPointedToRecord)
        ' ' Try left to right
        If FixedDateEnd < FixedDateStart Then
            Dim TempDate As Date
            TempDate = FixedDateEnd
            FixedDateEnd = FixedDateStart
            FixedDateStart = TempDate

        End If
        ' Equal dates, from a click without a drag or a drag inside one bar, zoom nothing and the
        ' snapshot is painted back to remove the band. Otherwise the data is restricted to the
        ' range, refreshed and redrawn, and FixedDateSpan makes Redraw show Reset Zoom.
        If FixedDateStart < FixedDateEnd Then
            FixedDateSpan = True
            PriceData.RestrictToFixedSpan(FixedDateStart, FixedDateEnd)
            PriceData.ForceRefresh()
            Redraw()

        Else
            Dim g As Graphics
            g = Graphics.FromImage(PB.Image)
            g.SmoothingMode = SmoothingMode.HighQuality
            RestoreChart(g)
            g.Dispose()
            PB.Refresh()

        End If

    End Sub

    Private Sub StartLineDraw(X As Integer, Y As Integer)
        Dim NewDesc As String
        ' ' Restart with an unadorned bitmap
        CBM = New Bitmap(PB.ClientSize.Width, PB.ClientSize.Height)
        Dim g As Graphics
        g = Graphics.FromImage(CBM)
        ' ' Unadorned bitmap is whatever's in PB.Image already (oringinally the chart, subsequently PB.Image is _
        ' ' the image with pending line or whatever ...
        g.DrawImage(PB.Image, 0, 0)
        g.Dispose()
        ' With line drawing off, every left press becomes a zoom drag instead.
        If mvarLineDrawingEnabled = False Then
            StartZoomDrag(X, Y)
            Exit Sub

        End If
        ' A press is accepted only when the chart is idle or a pitchfork is waiting for its next
        ' click; any other mode ignores it.
        If mMode <> eModes.MODE_NONE And Not (mMode = eModes.MODE_PITCHFORK) Then
            Exit Sub
        End If

        mPos1.X = X
        mPos1.Y = Y
        mPos2.X = X
        mPos2.Y = Y
        ' A press near an existing line selects it for moving or deleting; otherwise a new line
        ' starts with both points at the pressed date and price, in the current colour and mode.
        mvarSelectedLine = SegmentAt(X, Y)
        If mvarSelectedLine Is Nothing Then
            mvarSelectedLine = New clsLine
            mvarSelectedLine.Colour = LinedrawColour
            mvarSelectedLine.Mode = LineMode
            mvarSelectedLine.DashStyle = DashStyle.Solid
            mvarSelectedLine.cX(0) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
            mvarSelectedLine.cX(1) = mvarSelectedLine.cX(0)
            mvarSelectedLine.cY(0) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
            mvarSelectedLine.cY(1) = mvarSelectedLine.cY(0)
            mvarSelectedLine.ChartType = ChartSettings.ChartType
            mvarSelectedLine.Tickercode = CurrentTicker
            ' A comment needs no drag: it is added to the company as soon as text is entered, and
            ' a blank entry cancels it.
            If LineMode = eLineModes.eComment Then
                NewDesc = GetInput("Enter comment", "", 50, True).Trim()
                If NewDesc = "" Then
                    Exit Sub
                End If
                mvarSelectedLine.Desc = NewDesc
                mvarCurrentCompany.AddLine(mvarSelectedLine)
                Redraw()
                Exit Sub
            End If
            ' ' Build a new one
            ' ' Each two clicks for hLine or vLine constitutes a new line
            Select Case LineMode
                Case eLineModes.eAPF
                    ' Pitchfork presses: the first sets the pivot in slot 2, the second the first
                    ' prong end in slot 0, and the third the other end in slot 1, then adds the
                    ' line. mMode stays MODE_PITCHFORK until the count is back to 0, when
                    ' EndLineDraw returns to MODE_NONE and redraws.
                    If PitchforkPointCount = 2 Then
                        PitchforkPointCount = 0
                        With APFSeg
                            .cX(1) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
                            .cY(1) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
                            mvarCurrentCompany.AddLine(APFSeg)
                            APFSeg = Nothing
                            mMode = eModes.MODE_PITCHFORK
                            Exit Sub

                        End With
                    ElseIf PitchforkPointCount = 1 Then
                        PitchforkPointCount = 2
                        With APFSeg
                            .cX(0) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
                            .cY(0) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
                            ' Red numbered dots mark the presses so far; they are drawn into
                            ' PB.Image and go at the next redraw.
                            PlotPitchforkProgressDot(X, Y, PitchforkPointCount)
                            mMode = eModes.MODE_PITCHFORK
                            Exit Sub

                        End With
                    Else
                        APFSeg = mvarSelectedLine
                        With APFSeg
                            .cX(2) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
                            .cY(2) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
                            PitchforkPointCount = 1
                            PlotPitchforkProgressDot(X, Y, PitchforkPointCount)
                            mMode = eModes.MODE_PITCHFORK
                            Exit Sub

                        End With
                    End If
                ' The LSQR mode only records the record under the pointer and enters MODE_LSQR,
                ' which EndLineDraw resets on release.
                Case eLineModes.eLSQR
                    FirstLSQRRecord = Me.PointedToRecord
                    mMode = eModes.MODE_LSQR
                    Exit Sub

                ' Peak and trough lines get fixed styles, green dotted for peaks and red dashed
                ' for troughs, in place of the chosen colour.
                Case eLineModes.ePeak
                    mvarSelectedLine.DashStyle = Dot
                    mvarSelectedLine.Colour = Color.Green
                    mMode = eModes.MODE_NEWSEGMENT

                Case eLineModes.eTrough
                    mvarSelectedLine.DashStyle = Dash
                    mvarSelectedLine.Colour = Color.Red
                    mMode = eModes.MODE_NEWSEGMENT

                Case Else
                    mMode = eModes.MODE_NEWSEGMENT

            End Select

        Else
            ' ' A segement has been selected - MovingEndPoint or MovingSegment?
            If ShiftKeyHeld() Then
                ' Shift-click marks the line deleted rather than removing it from the collection,
                ' so SegmentAt no longer picks it; mMode stays MODE_NONE, so the release redraws.
                mvarSelectedLine.Deleted = True
                Exit Sub

            End If
            With mvarSelectedLine

                ' Comment lines move only as a whole. For other lines the first end is checked
                ' before the second and the pitchfork pivot last, so when two points lie within 5
                ' pixels of the press the earlier one is dragged; a press away from every point
                ' drags the whole line.
                If .Mode = eLineModes.eComment Then
                    PB.Cursor = SizeAll
                    mMode = eModes.MODE_DRAGSEGMENT

                ElseIf DistToPoint(X, Y, .cX(0), .cY(0)) < END_POINT_DIST Then
                    ' ' Start point selected
                    PB.Cursor = NoMoveHoriz
                    m_MovingEndPoint = 1
                    mMode = eModes.MODE_DRAGENDPOINT


                ElseIf DistToPoint(X, Y, .cX(1), .cY(1)) < END_POINT_DIST Then
                    ' ' End point selected
                    PB.Cursor = NoMoveHoriz
                    m_MovingEndPoint = 2
                    mMode = eModes.MODE_DRAGENDPOINT

                ElseIf .Mode = eLineModes.eAPF And DistToPoint(X, Y, .cX(2), .cY(2)) < END_POINT_DIST Then
                    ' ' Pitchfork reversal point selected
                    PB.Cursor = NoMoveHoriz
                    m_MovingEndPoint = 3
                    mMode = eModes.MODE_DRAGENDPOINT

                Else
                    ' ' Whole segement moveck
                    PB.Cursor = SizeAll
                    mMode = eModes.MODE_DRAGSEGMENT

                End If
            End With
        End If

    End Sub
    ''' <summary>
    ''' Follows a left-button drag started in StartLineDraw: the zoom band, the loose end of a new
    ''' line, a dragged end point or a whole dragged line. mPos2 keeps the last mouse position.
    ''' </summary>
    Private Sub LineDrawMoving(Button As MouseButtons, X As Integer, Y As Integer)
        ' Only left-button moves count, so hovering never changes a line.
        If Button <> MouseButtons.Left Then Exit Sub
        Try
            If ZoomDrawMode Then
                PlotZoomRect(mPos1.X, mPos1.Y, X - mPos1.X)
                Exit Sub
            End If
            If Not mvarLineDrawingEnabled Or mvarSelectedLine Is Nothing Then Exit Sub
            With mvarSelectedLine
                Select Case mMode
                    Case eModes.MODE_NEWSEGMENT, eModes.MODE_DRAGENDPOINT
                        ' A new line always moves its second point, index 1; an end point drag
                        ' moves index m_MovingEndPoint - 1, so 3, the pitchfork pivot, becomes
                        ' index 2.
                        Dim i As Integer = If(mMode = eModes.MODE_NEWSEGMENT, 1, m_MovingEndPoint - 1)
                        .cX(i) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
                        .cY(i) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
                    Case eModes.MODE_DRAGSEGMENT
                        ' Each point moves on screen by the mouse's step since the last move.
                        For i As Integer = 0 To .HighestPair
                            Dim P As Point = .dP(i)
                            .cX(i) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, P.X + X - mPos2.X)
                            .cY(i) = cConv.PriceAtY(cVar, chOpt, chBorders, P.Y + Y - mPos2.Y)
                        Next
                    Case Else
                        Exit Sub
                End Select
            End With
            ' mPos2 is updated after the move so the next whole-line step is measured from here.
            mPos2.X = X
            mPos2.Y = Y
            ' A new line is drawn over the snapshot taken at mouse-down; a saved line is redrawn
            ' with the chart so its old position goes.
            If mMode = eModes.MODE_NEWSEGMENT Then
                Dim g As Graphics = Graphics.FromImage(PB.Image)
                RestoreChart(g)
                CTR.DrawTrendLine(g, chBorders, chOpt, mvarSelectedLine, PriceData)
                g.Dispose()
                PB.Refresh()
            Else
                Redraw()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Sub EndLineDraw()

        If ZoomDrawMode Then
            ZoomIn()

        End If

        ' After a zoom drag this returns here, since zoom drags only start while line drawing is
        ' off.
        If Not mvarLineDrawingEnabled Then Exit Sub

        If CurrentTicker = "" Then
            cLog.AddAction("currentticker is empty", Reflection.MethodBase.GetCurrentMethod())
            Exit Sub

        End If

        Select Case mMode
            Case eModes.MODE_DRAGENDPOINT
                mMode = eModes.MODE_NONE

            Case eModes.MODE_DRAGSEGMENT
                mMode = eModes.MODE_NONE

            Case eModes.MODE_DRAWZOOM
                mMode = eModes.MODE_NONE

            Case eModes.MODE_LSQR
                mMode = eModes.MODE_NONE

            ' A finished new line is saved to the company found again by ticker, except in targets
            ' mode, where the drag sets the target prices and no line is kept.
            Case eModes.MODE_NEWSEGMENT
                If LineMode = eLineModes.eTargets Then
                    SaveTargets()

                Else
                    cCo.CompanyByCode(CurrentTicker).AddLine(mvarSelectedLine)

                End If
                mMode = eModes.MODE_NONE

            Case eModes.MODE_PITCHFORK
                If PitchforkPointCount = 0 Then
                    mMode = eModes.MODE_NONE
                End If
        End Select

        ' The cross cursor comes back after every release; a redraw follows only once the chart is
        ' idle, so a pitchfork in progress keeps its numbered dots.
        PB.Cursor = Cursors.Cross
        If Me.mMode = eModes.MODE_NONE Then
            Redraw()

        End If

    End Sub
    Private Sub SaveTargets()

        Dim OKToSave As Boolean

        ' A drag with no vertical movement sets no targets, and existing non-zero targets are
        ' replaced only after the user agrees.
        If mPos1.Y = mPos2.Y Then
            Exit Sub

        End If
        If cCo.CompanyByCode(CurrentTicker).TargetBuy <> 0 Or _
           cCo.CompanyByCode(CurrentTicker).TargetSell <> 0 Then
            If MsgBox("Replace existing target buy/sell values?", vbYesNo + vbQuestion) = vbYes Then
                OKToSave = True

            End If
        Else
            OKToSave = True
        End If
        If OKToSave Then
            Dim Price1 As Integer
            Dim Price2 As Integer
            ' Screen Y grows downward, so the end lower on the screen goes to TargetBuy and the
            ' higher one to TargetSell: with Y values 200 and 120, 200 feeds TargetBuy. Both
            ' pixels are converted to prices and rounded, and both target lines are switched on
            ' for this chart.
            If mPos1.Y < mPos2.Y Then
                Price1 = mPos2.Y
                Price2 = mPos1.Y
            Else
                Price1 = mPos1.Y
                Price2 = mPos2.Y

            End If
            cCo.CompanyByCode(CurrentTicker).TargetBuy = MyRound(cConv.PriceAtY(cVar, chOpt, chBorders, Price1))
            cCo.CompanyByCode(CurrentTicker).TargetSell = MyRound(cConv.PriceAtY(cVar, chOpt, chBorders, Price2))
            Me.ChartSettings.ShowTargetBuyLine = True
            Me.ChartSettings.ShowTargetSellLine = True

        End If

    End Sub
    ''' <summary>
    ''' Converts a pixel in PB to its date and price under the last drawn layout; on failure the
    ''' error is logged and the outputs keep whatever the caller passed in.
    ''' </summary>
    Public Sub ConvertPointToPriceAndDate(ByVal P As Point, ByRef dDate As Date, ByRef dPrice As Double)
        Try
            dDate = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, P.X)
            dPrice = cConv.PriceAtY(cVar, chOpt, chBorders, P.Y)

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    Private Property CurrentTicker As String
        ' ' this means we can have two copies of the same stock on different charts
        Get
            CurrentTicker = mvarCurrentTicker
        End Get
        Set(NewValue As String)
            mvarCurrentTicker = NewValue
        End Set
    End Property
    ''' <summary>
    ''' DrawChart sizes its bitmap to PB's client area, so a size change needs a fresh draw; none is
    ''' done before the first draw or while redraws are suppressed.
    ''' </summary>
    Private Sub PB_ClientSizeChanged(sender As Object, e As EventArgs) Handles PB.ClientSizeChanged
        ' ' Force a redraw
        If Initialising Then
            Exit Sub
        ElseIf SuppressRedraw Then
            Exit Sub

        Else
            Redraw()

        End If

    End Sub
    ''' <summary>
    ''' Draws a 3 by 3 red dot with its click number just to the right straight into PB.Image, then
    ''' refreshes so it shows.
    ''' </summary>
    Private Sub PlotPitchforkProgressDot(X As Single, Y As Single, DotNum As Integer)
        Dim g As Graphics
        Dim c As Color = Color.Red

        g = Graphics.FromImage(PB.Image)
        Dim ip As New Pen(c)
        Dim B As New SolidBrush(c)

        g.FillEllipse(B, X, Y, 3, 3)
        g.DrawString(DotNum, PB.Font, B, X + 3, Y)
        g.Dispose()
        PB.Refresh()

    End Sub
    ''' <summary>
    ''' Current drag state: StartLineDraw sets it on press, LineDrawMoving acts on it and
    ''' EndLineDraw returns it to MODE_NONE.
    ''' </summary>
    Private Property mMode As eModes
        Get
            mMode = mvarMode
        End Get
        Set(NewMode As eModes)
            mvarMode = NewMode
        End Set
    End Property
    ''' <summary>
    ''' Leaving the chart erases the crosshairs, because reversible lines are drawn on the screen
    ''' and would otherwise stay behind.
    ''' </summary>
    Private Sub PB_MouseLeave(sender As Object, e As EventArgs) Handles PB.MouseLeave
        RemoveCrosshairs()
        PB.Refresh()

    End Sub
    Private Sub PB_MouseEnter(sender As Object, e As EventArgs) Handles PB.MouseEnter

    End Sub
    Private Sub PB_Invalidated(sender As Object, e As System.Windows.Forms.InvalidateEventArgs) Handles PB.Invalidated

    End Sub
    ''' <summary>
    ''' Gathers the ticker's news, the news filed under '@' and the company's transactions for the
    ''' date of the record under the pointer, and shows nothing when all are empty. Unregistered use
    ''' gets nothing, and errors are logged and skipped.
    ''' </summary>
    Private Sub ShowNews(WithMessageBox As Boolean)
        ' ' Used when MOUSING OVER a piece of news in mouse mode
        On Error GoTo L0
        Dim Text As String
        Dim DateSelected As Date
        Dim P As Integer

        If Not Registered Then Exit Sub
        ' ' can happen
        P = PointedToRecord
        If P < 0 Or P > PriceData.AbsoluteLastRecord Then
            Exit Sub
        End If
        DateSelected = PriceData.DateOfTrade(P)
        Text = cNews.GetNewsOnDate(PriceData.Ticker, DateSelected)
        Text = Text & cNews.GetNewsOnDate("@", DateSelected)
        Text = Text & cCo.CompanyByCode(CurrentTicker).TransactionsOnDate(DateSelected)
        If Text = "" Then Exit Sub
        If WithMessageBox Then
            MsgBox(Text)
        Else
            RaiseEvent MouseTooltip(ChartIndex, Text)

        End If
        Exit Sub

L0:
        cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub
    Public Sub SetContextMenu(ByRef ctx As ContextMenuStrip)
        ' ' When you right click, this fn is called from frmtest to set the context variable in this class
        ' ' which allows popups to use it
        PB.ContextMenuStrip = ctx
        picFloat.ContextMenuStrip = ctx

    End Sub
    ''' <summary>
    ''' Turns left-button drags from zooming into line drawing; see StartLineDraw.
    ''' </summary>
    Public Sub EnableLineDrawing()
        mvarLineDrawingEnabled = True
    End Sub
    Public Sub DisableLineDrawing()
        mvarLineDrawingEnabled = False
    End Sub

    Private Sub PB_LostFocus(sender As Object, e As EventArgs) Handles PB.LostFocus
        ' ' if we use a keyup handler then the left/right pgup/pgdn buttons take
        ' ' on their old functions

        RemoveCrosshairs()
        PB.Refresh()
        ' Crosshairs stay hidden until PB gets focus back.
        SuppressCrosshairs = True

    End Sub
    Private Sub PB_GotFocus(sender As Object, e As EventArgs) Handles PB.GotFocus
        ' ' see LostFocus
        SuppressCrosshairs = False

    End Sub
    ''' <summary>
    ''' Relies on CBM from StartLineDraw; it is called only during a left-button drag or its
    ''' release, after that snapshot exists.
    ''' </summary>
    Private Sub RestoreChart(ByRef G As Graphics)
        G.DrawImage(CBM, 0, 0)

    End Sub
    ''' <summary>
    ''' Read from settings on each call, defaulting to shown.
    ''' </summary>
    Private ReadOnly Property ShowCandleNames() As Boolean
        Get
            Return cSettings.sGet("ShowCandleNames", True)

        End Get
    End Property
    ''' <summary>
    ''' Each matching test overwrites Text, so the last matching name wins: a bar that is both a
    ''' Doji and a Hammer shows Hammer. Unregistered use gets nothing.
    ''' </summary>
    Private Sub CheckCandlePattern(RecNum As Integer, MousePrice As Double)

        Dim Text As String

        If Not Registered Then
            Exit Sub

        End If
        Text = ""
        Try
            If PriceData.Doji(RecNum) Then Text = "Doji"
            If PriceData.DragonFlyDoji(RecNum) Then Text = "Dragonfly Doji"
            If PriceData.GravestoneDoji(RecNum) Then Text = "Gravestone Doji"
            If PriceData.InvertedHammer(RecNum) Then Text = "Inverted Hammer"
            If PriceData.Hammer(RecNum) Then Text = "Hammer"
            If PriceData.LongWhiteLine(RecNum) Then Text = "Long White Line"
            If PriceData.LongBlackLine(RecNum) Then Text = "Long Black Line"
            If PriceData.SpinningTop(RecNum) Then Text = "Spinning Top"
            ' With the price display on, the rounded price comes first, then a dash and the
            ' pattern name; with it off and no pattern, an empty string clears the tooltip.
            If ShowPriceAtMouse Then
                If Text = "" Then
                    Text = MyRound(MousePrice)
                Else
                    Text = MyRound(MousePrice) & " - " & Text
                End If
            End If
            RaiseEvent MouseTooltip(ChartIndex, Text)

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub
    ''' <summary>
    ''' Renders one whole chart into a new bitmap and sets it as the picture box image. The shared
    ''' chOpt, chBorders and cVar are updated along the way, and the mouse code reads the same
    ''' objects to turn pixels into dates and prices, so they describe the last chart drawn.
    ''' </summary>
    Private Class clsDraw
        Private cDrawPriceDetails As New clsDrawPriceDetails
        Private cDrawIndicatorDetails As New clsDrawIndicatorDetails
        Public Function DrawChart(ByRef Chart As PictureBox, ByRef picFloat As PictureBox, ChartSettings As clsChartSettings, ByRef PriceData As clsPriceData, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef cVar As clsChartVariables) As Boolean
            DrawChart = False
            ' A box with no area cannot be drawn into; False is returned and the old image stays.
            If Chart.ClientSize.Width <= 0 Or Chart.ClientSize.Height <= 0 Then
                Exit Function

            End If

            Dim CurrentOverlays As clsOverlays = ChartSettings.Overlays
            Dim ChartType As eChartTypes = ChartSettings.ChartType
            Dim CBM As New Bitmap(Chart.ClientSize.Width, Chart.ClientSize.Height)
            ' Range tracking starts fresh and the first and last records come from the current
            ' span, so a zoomed span is scaled to its own data.
            chOpt.ResetHiLo()
            chOpt.SetFirstLast(PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan)

            chOpt.GridLines = CurrentOverlays.IsActive(eOverlays.GRIDLINESOVERLAY)
            chOpt.DateAxis = CurrentOverlays.IsActive(eOverlays.Dateaxis)
            chOpt.PriceAxis = CurrentOverlays.IsActive(eOverlays.Priceaxis)
            ' The log scale is available for price charts only.
            chOpt.isLogscale = ChartSettings.LogScale And IsPriceChart(ChartType)
            chOpt.isOverlay = False
            Dim DA As New clsDrawPriceAxis(cVar)
            Dim DXA As New clsDrawDateAxis(cVar)
            Dim PriceDetails As Boolean

            ' Borders are worked out from which axes are on and the bitmap size before
            ' cVar.Recalc, which takes them; if they cannot be worked out nothing is drawn and
            ' False is returned.
            If Not chBorders.Recalc(chOpt.DateAxis, chOpt.PriceAxis, CBM.Width, CBM.Height) Then
                cLog.AddAction("Error recalculating Borders", Reflection.MethodBase.GetCurrentMethod())
                Exit Function

            End If

            Dim G As Graphics
            G = Graphics.FromImage(CBM)
            G.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            G.Clear(BackgroundColour)
            cVar.Recalc(chBorders, chOpt, G)
            ' The volume underlay is drawn first so the main chart is painted over it.
            If CurrentOverlays.IsActive(eOverlays.VOLUMEOVERLAY) Then
                Dim cDrawUnderlay As New clsDrawVolumeUnderlay(cVar)
                cDrawUnderlay.DrawVolumeUnderlay(G, chBorders, CurrentOverlays, PriceData)
            End If

            ' Range tracking is reset again after the underlay and before the main chart is drawn.
            chOpt.ResetHiLo()
            If IsPriceChart(ChartType) Then
                cDrawPriceDetails.DisplayPriceDetails(picFloat, PriceData, chOpt, chBorders, CurrentOverlays)
                PriceDetails = True

            Else
                PriceDetails = False
            End If

            ' Each case draws one chart type with its own drawer class; indicator charts also
            ' write their name and details into picFloat, which price charts filled above.
            Select Case ChartType
                Case eChartTypes.CandleType
                    With New clsDrawCandle(cVar)
                        chOpt.BWCandles = ChartSettings.BWCandles
                        chOpt.CandleCentreLine = ChartSettings.CandleCenterLine
                        .Draw(G, chBorders, chOpt, PriceData.Open, PriceData.High, PriceData.Low, PriceData.Close)

                    End With
                Case eChartTypes.HollowCandleType
                    With New clsDrawCandle(cVar)
                        chOpt.CandleCentreLine = ChartSettings.CandleCenterLine
                        If Not Registered Then
                            .Draw(G, chBorders, chOpt, PriceData.Open, PriceData.High, PriceData.Low, PriceData.Close)
                        Else
                            chOpt.HollowCandles = True
                            .Draw(G, chBorders, chOpt, PriceData.Open, PriceData.High, PriceData.Low, PriceData.Close)
                            ' chOpt is kept between redraws, so normal candles are not drawn hollow later.
                            chOpt.HollowCandles = False
                        End If

                    End With
                ' HLC and OHLC share one drawer, with NoOpenTick leaving out the open tick for
                ' HLC. Line thickness goes back to 1 afterwards because chOpt is kept between
                ' redraws.
                Case eChartTypes.HLCType
                    With New clsDrawOHLCChart(cVar)
                        If ChartSettings.ThickPriceBars Then
                            chOpt.LineThickness = 2
                        Else
                            chOpt.LineThickness = 1
                        End If
                        chOpt.NoOpenTick = True
                        .Draw(G, chBorders, chOpt, PriceData)
                        chOpt.LineThickness = 1

                    End With
                Case eChartTypes.LineType
                    With New clsDrawLineChart(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)

                    End With
                Case eChartTypes.MOMType
                    With New clsDrawMomentum(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Momentum")

                    End With
                Case eChartTypes.MACDType
                    With New clsDrawMACD(cVar)
                        .DrawNormal(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "MACD")

                    End With
                Case eChartTypes.ZCMACDType
                    With New clsDrawMACD(cVar)
                        .DrawZeroCentred(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Zero-Centre MACD")

                    End With
                Case eChartTypes.OHLCType
                    With New clsDrawOHLCChart(cVar)
                        If ChartSettings.ThickPriceBars Then
                            chOpt.LineThickness = 2
                        Else
                            chOpt.LineThickness = 1
                        End If
                        chOpt.NoOpenTick = False
                        .Draw(G, chBorders, chOpt, PriceData)
                        chOpt.LineThickness = 1

                    End With
                Case eChartTypes.OHLCTypeOld ' ' DEBUGGING
                    With New clsDrawOHLCChart(cVar)
                        If ChartSettings.ThickPriceBars Then
                            chOpt.LineThickness = 2
                        Else
                            chOpt.LineThickness = 1
                        End If
                        chOpt.UseOldOHLCStyle = True
                        chOpt.NoOpenTick = False
                        .Draw(G, chBorders, chOpt, PriceData)
                        chOpt.LineThickness = 1

                    End With
                Case eChartTypes.RSIType
                    ' The setting only picks the label shown in picFloat; both branches draw the
                    ' same RSI and moving-average series.
                    Dim UseCalculatedRSI As Boolean = cSettings.sGet("UseCalculatedRSI", True)
                    With New clsDrawRSI(cVar)
                        .Draw(G, chBorders, chOpt, PriceData, PriceData.RSI, PriceData.MARSI, RSIPeriod, MARSIPeriod)
                        If UseCalculatedRSI Then
                            cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Calculated RSI")
                        Else
                            cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Averaged RSI")
                        End If

                    End With
                Case eChartTypes.UDI
                    Dim UDI0 As clsUDI
                    ' A failed indicator lookup or draw is logged here, so the trendlines and the
                    ' rest of the chart are still produced.
                    Try
                        UDI0 = UDIDB(ChartSettings.UDIID)
                        With New clsDrawUDI(cVar)
                            .DrawUdiChart(G, chBorders, chOpt, UDI0, PriceData)
                            cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, UDI0.ID & " " & UDI0.Name)

                        End With
                    Catch ex As Exception
                        cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
                    End Try

                Case eChartTypes.VolType
                    With New clsDrawVolume(cVar)
                        .Draw(G, chBorders, chOpt, PriceData, True)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Volume")

                    End With
                Case eChartTypes.ADType
                    With New clsDrawAD(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Accumulation/Distribution Index")

                    End With
                Case eChartTypes.AroonType
                    With New clsDrawAroon(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Aroon")

                    End With
                Case eChartTypes.AroonOscType
                    With New clsDrawAroonOsc(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Aroon Oscillator")

                    End With
                Case eChartTypes.ATRType
                    With New clsDrawATR(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Average True Range")

                    End With
                Case eChartTypes.BullBearType
                    With New clsDrawBullBear(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Elder's Bull/Bear")

                    End With
                Case eChartTypes.CandleShadowType
                    With New clsDrawCandleShadow(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Candlestick Shadows")

                    End With
                Case eChartTypes.CMFOType
                    With New clsDrawCMFO(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Chaikin Money Flow")

                    End With
                Case eChartTypes.CHOType
                    With New clsDrawCHO(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Chaikin Oscillator")

                    End With
                Case eChartTypes.CCIType
                    With New clsDrawCCI(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Commodity Channel Index")

                    End With
                Case eChartTypes.COPPOCKTYPE
                    With New clsDrawCoppock(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Coppock Guide")

                    End With
                Case eChartTypes.DMIType
                    With New clsDrawDMI(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Wilder's DMI (ADX)")

                    End With
                Case eChartTypes.DTType
                    With New clsDrawDT(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "DT Oscillator")

                    End With
                Case eChartTypes.FIType
                    With New clsDrawForceIndex(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Elder's Force Index")

                    End With
                ' Gann charts switch the date axis off and are also left out of the axis pass at
                ' the end.
                Case eChartTypes.GANNType
                    With New clsDrawGannChart(cVar)
                        chOpt.NoTextLabels = False
                        chOpt.DateAxis = False
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Gann")

                    End With
                Case eChartTypes.GANNNoTextType
                    With New clsDrawGannChart(cVar)
                        chOpt.NoTextLabels = True
                        chOpt.DateAxis = False
                        .Draw(G, chBorders, chOpt, PriceData)
                        chOpt.NoTextLabels = False
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Gann")

                    End With
                Case eChartTypes.HeikinAshiType
                    With New clsDrawCandle(cVar)
                        chOpt.BWCandles = ChartSettings.BWCandles
                        chOpt.CandleCentreLine = ChartSettings.CandleCenterLine
                        .Draw(G, chBorders, chOpt, PriceData.HA_Open, PriceData.HA_High, PriceData.HA_Low, _
                            PriceData.HA_Close)

                    End With
                Case eChartTypes.LogLineType
                    With New clsDrawLinePlot(cVar)
                        .Draw(G, chBorders, chOpt, PriceData.Close())

                    End With
                Case eChartTypes.MFIType
                    With New clsDrawMFI(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Money Flow Index")

                    End With
                Case eChartTypes.MMATYPE
                    With New clsDrawMMA(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Guppy MMA")

                    End With
                Case eChartTypes.MOM3WayType
                    With New clsDrawMomentum(cVar)
                        .Draw3WayChart(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "3-way Momentum")

                    End With
                Case eChartTypes.OBVType
                    With New clsDrawOBV(cVar)
                        .Draw(G, chBorders, chOpt, PriceData, False)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "On-Balance Volume")

                    End With
                Case eChartTypes.PercentRType
                    With New clsDrawPercentR(cVar)
                        .DrawNormal(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Williams Percent-R")

                    End With
                Case eChartTypes.PercentRRevType
                    With New clsDrawPercentR(cVar)
                        .DrawReversed(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Reverse Percent-R")

                    End With
                Case eChartTypes.PFType
                    With New clsDrawPF(cVar)
                        ' The reversal box count is set on the price data before PointAndFigure is
                        ' read, so the columns follow this chart's setting.
                        PriceData.SetReversalBoxes(ChartSettings.PFReversalBoxes)
                        .DrawChart(G, chBorders, chOpt, PriceData.PointAndFigure)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "P&F")

                    End With
                Case eChartTypes.RedVsGreenType
                    With New clsDrawLinePlot(cVar)
                        chOpt.DistinguishPosNeg = True
                        chOpt.UpColour = GreenInk
                        chOpt.DownColour = RedInk
                        chOpt.LineStyle = modLinesColours.Solid
                        chOpt.LineThickness = modLinesColours.DefaultThickness
                        .Draw(G, chBorders, chOpt, PriceData.RedVsGreen())

                    End With
                Case eChartTypes.RSIVOLTYPE
                    With New clsDrawRSI(cVar)
                        .Draw(G, chBorders, chOpt, PriceData, PriceData.Rvol, PriceData.RvolMA, RSIVolPeriod, _
                            MARSIVolPeriod)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "RSI of Volume")

                    End With
                Case eChartTypes.STOType
                    With New clsDrawSTOFast(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Stochastics")

                    End With
                Case eChartTypes.SlowSTOType
                    With New clsDrawSTOSlow(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Slow Stochastics")

                    End With
                Case eChartTypes.VolatilityType
                    With New clsDrawVolatility(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, CurrentOverlays, chOpt, "Volatility")

                    End With
                Case eChartTypes.SimpleLineType
                    With New clsDrawLineChart(cVar)
                        .Draw(G, chBorders, chOpt, PriceData)


                    End With
            End Select
            ' Trendlines, overlays and target lines are drawn with antialiasing after the main
            ' series; overlays and target lines only on price charts.
            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            If ChartSettings.ShowTrendlines Then
                With New clsDrawTrendlines(cVar)
                    .DrawAll(G, chBorders, chOpt, ChartType, cCo.CompanyByCode(PriceData.Ticker), PriceData)

                End With
            End If

            ' ' Don't draw overlays for volume etc charts
            If PriceDetails Then
                With New clsDrawOverlays(cVar)
                    .DrawOverlays(G, chBorders, CurrentOverlays, chOpt, PriceData)

                End With
            End If
            If PriceDetails Then
                If Registered Then
                    With New clsDrawTargetLines(cVar)
                        .Draw(G, ChartSettings, chBorders, chOpt, CurrentOverlays, PriceData)

                    End With
                End If
            End If

            G.Dispose()


            ' Axes go on a separate bitmap cleared to the background colour; the chart bitmap is
            ' made transparent and drawn over it, and that combined bitmap becomes the image.
            ' Point and figure and Gann charts skip this pass.
            If (ChartType <> eChartTypes.PFType) And _
                    (ChartType <> eChartTypes.GANNType) And _
                    (ChartType <> eChartTypes.GANNNoTextType) Then
                If chOpt.DateAxis Or chOpt.PriceAxis Then
                    Dim DrawAxisB As New Bitmap(CBM.Width, CBM.Height)
                    Dim AxisG As Graphics = Graphics.FromImage(DrawAxisB)
                    With AxisG
                        .TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                        .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                        .Clear(BackgroundColour)
                        If chOpt.DateAxis Then
                            DXA.Draw(AxisG, chBorders, chOpt, PriceData)
                        End If
                        If chOpt.PriceAxis Then
                            DA.Draw(AxisG, chBorders, chOpt, PriceData, PriceDetails)
                        End If
                        CBM.MakeTransparent()
                        .DrawImageUnscaled(CBM, New Point(0, 0))
                        CBM = DrawAxisB
                        .Dispose()
                    End With
                End If
            End If
            ' PB gets the new image and the result becomes True only here, at the end of a
            ' complete draw.
            Chart.Image = CBM
            DrawChart = True

        End Function
    End Class

End Class
