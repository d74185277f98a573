Namespace CustomControls
''' <summary>
''' Vertical scrollbar painted from skin images, the upright twin of SJScrollbarH. Value runs up to
''' Maximum minus (LargeChange - SmallChange), and the thumb's pixel position is kept in step with it.
''' </summary>
Public Class SJScrollbarV

    ''' <summary>
    ''' Milliseconds before the first auto-repeat step while an arrow or the track is held down, and
    ''' between later steps once the first tick has run.
    ''' </summary>
    Private Const FirstRepeatInterval As Integer = 120
    Private Const SubsequentRepeatInterval As Integer = 40
    ''' <summary>
    ''' Floor for the thumb height in pixels. CalcThumbHeight applies it after the cap at the track
    ''' height, so on a short control the thumb can end up taller than its track.
    ''' </summary>
    Private Const MinThumbHeight As Integer = 56

    Private DefaultChannelColor As Color = Color.FromArgb(90, 90, 90)
    ''' <summary>
    ''' Tint laid over the painted area at the end of OnPaint. It starts as Color.Empty, whose alpha
    ''' is 0, so nothing shows until SetBarBG builds it from the channel colour.
    ''' </summary>
    Private ThumbBrush As New SolidBrush(Color.Empty)
    Protected moChannelColor As Color = Color.Empty
    Protected moUpArrowImage As Image = Nothing
    Protected moDownArrowImage As Image = Nothing
    Protected moThumbTopImage As Image = Nothing
    Protected moThumbTopSpanImage As Image = Nothing
    Protected moThumbBottomImage As Image = Nothing
    Protected moThumbBottomSpanImage As Image = Nothing
    Protected moThumbMiddleImage As Image = Nothing
    Protected moLargeChange As Integer = 10
    Protected moSmallChange As Integer = 1
    Protected moMinimum As Integer = 0
    Protected moMaximum As Integer = 100
    Protected moValue As Integer = 0
    ''' <summary>
    ''' Offset of the grab point from the thumb's top edge, recorded on MouseDown.
    ''' </summary>
    Dim nClickPoint As Integer
    ''' <summary>
    ''' Thumb top edge in pixels, measured from the bottom edge of the up arrow.
    ''' </summary>
    Protected moThumbTop As Integer = 0

    ''' <summary>
    ''' True from a MouseDown on the thumb to the next MouseUp; MouseMove drags only while it is
    ''' set.
    ''' </summary>
    Private moThumbHeld As Boolean = False

    Public Event ValueChanged As EventHandler

    Private WithEvents TimerRepeat As New Windows.Forms.Timer

    ''' <summary>
    ''' Step size and direction that each timer tick applies again; StartRepeatTimer copies them
    ''' from the press that started the repeat.
    ''' </summary>
    Private RepeatAmount As Integer
    Private RepeatDirection As ArrowDirection

    ''' <summary>
    ''' Sizes the thumb in proportion to LargeChange over Maximum across the track. Example: a track
    ''' of 261 px with LargeChange 10 and Maximum 100 gives CInt(26.1) = 26, which the floor raises
    ''' to 56.
    ''' </summary>
    Private Function CalcThumbHeight() As Integer
        ' A zero Maximum gives a thumb of no height rather than a division by zero.
        If Me.moMaximum = 0 Then Return 0
        Dim nTrackHeight As Integer = GetTrackHeight()
        Dim nThumbHeight As Integer = CInt(Me.LargeChange / Me.moMaximum * nTrackHeight)
        If nThumbHeight > nTrackHeight Then nThumbHeight = nTrackHeight
        If nThumbHeight < MinThumbHeight Then nThumbHeight = MinThumbHeight
        Return nThumbHeight
    End Function

    ''' <summary>
    ''' Changes the channel colour, rebuilds the tint brush and repaints. The ChannelColor setter
    ''' only stores the colour.
    ''' </summary>
    Public Sub SetBarBG(ByVal NewBG As Color)
        Me.moChannelColor = NewBG
        Me.SetupBrushTint()
        Me.Invalidate()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        ' Together with ResizeRedraw these make every resize repaint the whole control through one
        ' double-buffered OnPaint.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)

        Me.moChannelColor = Me.DefaultChannelColor

        Me.UpArrowImage = My.Resources.uparrow
        Me.DownArrowImage = My.Resources.downarrow

        Me.ThumbBottomImage = My.Resources.thumbbottom
        Me.ThumbBottomSpanImage = My.Resources.thumbspanbottom

        Me.ThumbTopImage = My.Resources.thumbtop
        Me.ThumbTopSpanImage = My.Resources.thumbspantop

        Me.ThumbMiddleImage = My.Resources.thumbmiddle

        ' The width follows the up-arrow image. The minimum height leaves room for both arrows
        ' plus a thumb sized for the control's height at this point.
        Me.Width = Me.UpArrowImage.Width
        Me.MinimumSize = New Size(Me.UpArrowImage.Width, Me.UpArrowImage.Height + Me.DownArrowImage.Height + CalcThumbHeight)
        Me.TimerRepeat.Interval = FirstRepeatInterval

    End Sub

    Public Property LargeChange() As Integer
        Get
            Return moLargeChange
        End Get
        Set(ByVal Value As Integer)
            ' Only repaints: moValue and moThumbTop stay as they are, while the thumb height and
            ' the real range use the new amount from the next paint or step.
            Me.moLargeChange = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property SmallChange() As Integer
        Get
            Return moSmallChange
        End Get
        Set(ByVal Value As Integer)
            Me.moSmallChange = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property Minimum() As Integer
        Get
            Return Me.moMinimum
        End Get
        Set(ByVal Value As Integer)
            Me.moMinimum = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return Me.moMaximum
        End Get
        Set(ByVal Value As Integer)
            Me.moMaximum = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Clamped to Minimum and the real range. SJList moves its rows through ValueChanged, so a
    ''' change made in code raises it too.
    ''' </summary>
    Public Property Value() As Integer
        Get
            Return moValue
        End Get
        Set(ByVal Value As Integer)
            ' The upper clamp runs first, so if the real range is below Minimum the value ends at
            ' Minimum.
            If Value > GetRealRange() Then Value = GetRealRange()
            If Value < Minimum Then Value = Minimum

            Dim lOldValue As Integer = moValue
            moValue = Value
            Call Me.SetThumbTop()
            Me.Invalidate()
            ' Only a real change raises ValueChanged, so setting the same value twice raises it
            ' once.
            If lOldValue <> moValue Then RaiseEvent ValueChanged(Me, New System.EventArgs)
        End Set
    End Property

    Public Property ChannelColor() As Color
        Get
            Return moChannelColor
        End Get
        Set(ByVal Value As Color)
            ' Only stores the colour. The channel picks it up on the next repaint, but the tint
            ' brush changes only through SetBarBG.
            moChannelColor = Value
        End Set
    End Property

    Public Property UpArrowImage() As Image
        Get
            Return moUpArrowImage
        End Get
        Set(ByVal Value As Image)
            moUpArrowImage = Value
        End Set
    End Property

    Public Property DownArrowImage() As Image
        Get
            Return moDownArrowImage
        End Get
        Set(ByVal Value As Image)
            moDownArrowImage = Value
        End Set
    End Property

    Public Property ThumbTopImage() As Image
        Get
            Return moThumbTopImage
        End Get
        Set(ByVal Value As Image)
            moThumbTopImage = Value
        End Set
    End Property

    Public Property ThumbTopSpanImage() As Image
        Get
            Return moThumbTopSpanImage
        End Get
        Set(ByVal Value As Image)
            moThumbTopSpanImage = Value
        End Set
    End Property

    Public Property ThumbBottomImage() As Image
        Get
            Return moThumbBottomImage
        End Get
        Set(ByVal Value As Image)
            moThumbBottomImage = Value
        End Set
    End Property

    Public Property ThumbBottomSpanImage() As Image
        Get
            Return moThumbBottomSpanImage
        End Get
        Set(ByVal Value As Image)
            moThumbBottomSpanImage = Value
        End Set
    End Property

    Public Property ThumbMiddleImage() As Image
        Get
            Return moThumbMiddleImage
        End Get
        Set(ByVal Value As Image)
            moThumbMiddleImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps the value to a pixel top as Value / RealRange times PixelRange, rounded. Example:
    ''' height 300 with 20 px arrows gives track 261, thumb 56 and pixel range 205; Maximum 100,
    ''' LargeChange 10 and SmallChange 1 give real range 91, so Value 45 puts the top at
    ''' Math.Round(101.37) = 101.
    ''' </summary>
    Private Sub SetThumbTop()
        Dim nRealRange As Integer = GetRealRange()
        Dim nPercentage As Single = 0.0
        ' A zero range leaves the percentage at 0, so the thumb sits at the top of the track.
        If nRealRange <> 0 Then
            nPercentage = moValue / nRealRange
        End If
        Me.moThumbTop = CInt(Math.Round(nPercentage * GetPixelRange()))
    End Sub

    Private Function GetRealRange() As Integer
        ' The highest value a step or drag can reach. Maximum 100, LargeChange 10 and SmallChange
        ' 1 give 100 - 9 = 91.
        Return moMaximum - (LargeChange - SmallChange)
    End Function
    Private Function GetTrackHeight() As Integer
        ' The pixels between the two arrow images, plus one.
        Return Me.Height - (Me.UpArrowImage.Height + Me.DownArrowImage.Height) + 1
    End Function
    ''' <summary>
    ''' How far the thumb's top edge can travel: the track less the thumb.
    ''' </summary>
    Private Function GetPixelRange() As Integer
        Return GetTrackHeight() - CalcThumbHeight()
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Nearest-neighbour sampling keeps the skin images hard-edged when they are stretched to
        ' the control's width.
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor

        If UpArrowImage IsNot Nothing Then
            e.Graphics.DrawImage(UpArrowImage, New Rectangle(New Point(0, 0), New Size(Me.Width, Me.UpArrowImage.Height)))
        End If

        Dim DarkBrush As Brush = New SolidBrush(Me.moChannelColor)
        Dim WhiteBrush As Brush = New SolidBrush(Color.FromArgb(255, 255, 255))

        ' White columns left and right, dark channel between.
        e.Graphics.FillRectangle(WhiteBrush, New Rectangle(0, Me.UpArrowImage.Height, 1, Me.Height - Me.DownArrowImage.Height))
        e.Graphics.FillRectangle(WhiteBrush, New Rectangle(Me.Width - 1, Me.UpArrowImage.Height, 1, Me.Height - Me.DownArrowImage.Height))
        e.Graphics.FillRectangle(DarkBrush, New Rectangle(1, Me.UpArrowImage.Height, Me.Width - 2, Me.Height - Me.DownArrowImage.Height))
        DarkBrush.Dispose()
        WhiteBrush.Dispose()

        DrawThumb(e)

        ' Drawn after the channel and the thumb, so it covers the part of the channel rectangles
        ' that runs below the track.
        If DownArrowImage IsNot Nothing Then e.Graphics.DrawImage(DownArrowImage, New Rectangle(New Point(0, Me.Height - Me.DownArrowImage.Height), New Size(Me.Width, Me.DownArrowImage.Height)))

        ' The partly transparent tint goes over everything drawn above, arrows included.
        e.Graphics.FillRectangle(ThumbBrush, e.ClipRectangle)

    End Sub

    ''' <summary>
    ''' Draws top cap, top span, middle, bottom span and bottom cap from top to bottom, each two
    ''' pixels narrower than the control so they sit inside the white border columns.
    ''' </summary>
    Private Sub DrawThumb(ByVal e As PaintEventArgs)

        ' The two spans share what is left of the thumb after the three fixed pieces. Example: a
        ' thumb of 56 with a 10 px middle and 6 px caps leaves (56 - 22) / 2 = 17 px for each
        ' span.
        Dim SpanHeight As Integer = CInt(Math.Round((CalcThumbHeight() - (Me.ThumbMiddleImage.Height + Me.ThumbTopImage.Height + Me.ThumbBottomImage.Height)) / 2))

        ' moThumbTop is measured from below the up arrow, so the arrow's height converts it to
        ' control coordinates.
        Dim nThumbTop As Integer = Me.moThumbTop + Me.UpArrowImage.Height
        e.Graphics.DrawImage(Me.ThumbTopImage, New Rectangle(New Point(1, nThumbTop), New Size(Me.Width - 2, Me.ThumbTopImage.Height)))
        nThumbTop += Me.ThumbTopImage.Height

        e.Graphics.DrawImage(Me.ThumbTopSpanImage, New Rectangle(1, nThumbTop, Me.Width - 2, SpanHeight))
        nThumbTop += SpanHeight

        e.Graphics.DrawImage(Me.ThumbMiddleImage, New Rectangle(New Point(1, nThumbTop), New Size(Me.Width - 2, Me.ThumbMiddleImage.Height)))
        nThumbTop += Me.ThumbMiddleImage.Height

        e.Graphics.DrawImage(Me.ThumbBottomSpanImage, New Rectangle(1, nThumbTop, Me.Width - 2, SpanHeight))
        nThumbTop += SpanHeight

        e.Graphics.DrawImage(Me.ThumbBottomImage, New Rectangle(New Point(1, nThumbTop), New Size(Me.Width - 2, Me.ThumbBottomImage.Height)))

    End Sub

    ''' <summary>
    ''' Records a thumb grab, then handles arrow and track clicks while the real range is positive.
    ''' </summary>
    Private Sub CustomScrollbar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim mousepoint As Point = MyBase.PointToClient(System.Windows.Forms.Cursor.Position)
        Dim nTrackHeight As Integer = GetTrackHeight()
        Dim nThumbHeight As Integer = CalcThumbHeight()
        Dim nNewThumbTop As Integer = Me.moThumbTop + Me.UpArrowImage.Height

        ' The offset of the press inside the thumb is kept, so a drag moves the thumb without its
        ' grab point jumping to the cursor.
        If New Rectangle(New Point(1, nNewThumbTop), New Size(Me.Width - 2, nThumbHeight)).Contains(mousepoint) Then
            nClickPoint = mousepoint.Y - nNewThumbTop
            moThumbHeld = True
        End If

        ' With no positive real range there is nothing to scroll, so arrow and track presses are
        ' ignored; a thumb grab is still recorded above.
        If GetRealRange() > 0 Then
            ' r1 is the up arrow, r2 the down arrow, r3 the track above the thumb and r4 the track
            ' below it. The thumb lies in none of them, so a press on it only starts a drag.
            Dim r1 As New Rectangle(New Point(0, 0), New Size(Me.Width, UpArrowImage.Height))
            Dim r2 As New Rectangle(New Point(0, UpArrowImage.Height + nTrackHeight), New Size(Me.Width, DownArrowImage.Height))
            Dim r3 As New Rectangle(New Point(0, UpArrowImage.Height), New Size(Me.Width, moThumbTop))
            Dim r4 As New Rectangle(New Point(0, nNewThumbTop + nThumbHeight), New Size(Me.Width, r2.Top - (nNewThumbTop + nThumbHeight)))

            If r1.Contains(mousepoint) Then
                ' One step happens at once. The timer starts only if that step moved the value, so
                ' holding at an end does nothing.
                If PerformChange(ArrowDirection.Up, SmallChange) Then StartRepeatTimer(ArrowDirection.Up, SmallChange)
            ElseIf r2.Contains(mousepoint) Then
                If PerformChange(ArrowDirection.Down, SmallChange) Then StartRepeatTimer(ArrowDirection.Down, SmallChange)
            ElseIf r3.Contains(mousepoint) Then
                If PerformChange(ArrowDirection.Up, LargeChange) Then StartRepeatTimer(ArrowDirection.Up, LargeChange)
            ElseIf r4.Contains(mousepoint) Then
                If PerformChange(ArrowDirection.Down, LargeChange) Then StartRepeatTimer(ArrowDirection.Down, LargeChange)
            End If
        End If
    End Sub

    Private Sub StartRepeatTimer(ByVal Dir As ArrowDirection, ByVal ScrollAmount As Integer)
        ' Each press restarts at the slower first interval; TimerRepeat_Tick switches to the
        ' faster one after its first step.
        TimerRepeat.Interval = FirstRepeatInterval
        RepeatAmount = ScrollAmount
        RepeatDirection = Dir
        TimerRepeat.Start()
    End Sub

    ''' <summary>
    ''' Steps moValue and reports whether it changed; events and repaint follow only a change.
    ''' </summary>
    Private Function PerformChange(ByVal Dir As ArrowDirection, ByVal ScrollAmount As Integer) As Boolean

        Dim lOldValue As Integer = moValue

        If Dir = ArrowDirection.Up Then
            ' Up steps stop at 0 and down steps at the real range; Minimum is not consulted here.
            moValue = Math.Max(0, moValue - ScrollAmount)
        Else
            moValue = Math.Min(GetRealRange(), moValue + ScrollAmount)
        End If

        ' The thumb top is recomputed before ValueChanged is raised, so handlers see a thumb that
        ' matches the new value.
        If lOldValue <> moValue Then
            Call Me.SetThumbTop()
            RaiseEvent ValueChanged(Me, New System.EventArgs)
            Me.Invalidate()
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub CustomScrollbar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        moThumbHeld = False
        ' Releasing the button ends both a thumb drag and any auto-repeat.
        TimerRepeat.Stop()
    End Sub

    ''' <summary>
    ''' Maps the cursor Y back to a value while the thumb is held.
    ''' </summary>
    Private Sub MoveThumb(ByVal Y As Integer)
        Dim nRealRange As Integer = GetRealRange()
        Dim nPixelRange As Integer = GetPixelRange()

        If moThumbHeld AndAlso nRealRange > 0 AndAlso nPixelRange > 0 Then
            ' The cursor Y, less the arrow height and the grab offset, gives the thumb top in
            ' track coordinates. It is then clamped to 0 through the pixel range.
            Dim nNewThumbTop As Integer = Y - (Me.UpArrowImage.Height + nClickPoint)
            nNewThumbTop = Math.Max(0, Math.Min(nPixelRange, nNewThumbTop))

            If nNewThumbTop <> moThumbTop Then
                moThumbTop = nNewThumbTop
                ' The inverse of SetThumbTop: a top of 101 in a pixel range of 205 with real range
                ' 91 gives CInt(44.83) = 45. This bypasses the Value setter, so there is no clamp
                ' or event here; MouseMove raises the event.
                moValue = CInt(moThumbTop / nPixelRange * nRealRange)
                ' Lets pending window messages run before the repaint is requested.
                System.Windows.Forms.Application.DoEvents()
                Me.Invalidate()
            End If
        End If
    End Sub

    Private Sub CustomScrollbar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If moThumbHeld Then
            MoveThumb(e.Y)
            ' Raised on every move while the thumb is held, whether or not MoveThumb changed the
            ' value.
            RaiseEvent ValueChanged(Me, New System.EventArgs)
        End If
    End Sub

    Private Sub CustomScrollbar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Auto-repeat also ends when focus leaves the control, not only on MouseUp.
        TimerRepeat.Stop()
    End Sub

    Private Sub TimerRepeat_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRepeat.Tick
        ' A step that no longer changes the value, such as at either end, stops the repeat.
        ' Otherwise the later ticks use the shorter interval.
        If Not PerformChange(RepeatDirection, RepeatAmount) Then
            TimerRepeat.Stop()
        Else
            TimerRepeat.Interval = SubsequentRepeatInterval
        End If
    End Sub

    Private Sub SetupBrushTint()
        ' Channel colour at alpha 120 of 255, so the overlay is partly transparent.
        ThumbBrush.Dispose()
        ThumbBrush = New SolidBrush(Color.FromArgb(FirstRepeatInterval, Me.moChannelColor))
    End Sub

    Private Sub CustomScrollbar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The pixel range depends on the height, so the thumb top is recomputed on resize. This is
        ' skipped until both arrow images are set, because GetTrackHeight reads their heights.
        If Me.UpArrowImage IsNot Nothing AndAlso Me.DownArrowImage IsNot Nothing Then Call Me.SetThumbTop()
    End Sub

End Class
End Namespace
