' Draws and runs a skinned horizontal scrollbar made of left and right arrow images, a two-tone
' channel, and a thumb built from five images, with a translucent tint laid over it all. The Value
' setter and PerformChange clamp moValue to Minimum through GetRealRange. SetThumbLeft turns that
' value into the pixel offset moThumbLeft, which OnPaint and the mouse hit tests read. Clicks on
' the arrows or the channel go through PerformChange, which moves the thumb, raises ValueChanged
' and Scroll, and arms TimerRepeat to keep stepping while the button is held. Dragging the thumb
' works the other way, with MoveThumb turning a pixel offset back into a value.
' ScrollbarControlDesignerH limits the design-time sizing handles when AutoSize is on.
Namespace CustomControls
<System.ComponentModel.Designer(GetType(ScrollbarControlDesignerH))> _
Public Class SJScrollbarH

        ''' <summary>
        ''' Delay before the first repeat step while a button is held; after that tick the timer
        ''' switches to SubsequentRepeatInterval. SetupBrushTint also uses this number as the tint's
        ''' alpha, so changing it changes the overlay's opacity too.
        ''' </summary>
        Private Const FirstRepeatInterval As Integer = 120
    Private Const SubsequentRepeatInterval As Integer = 40
    ''' <summary>
    ''' Floor for CalcThumbWidth, so a large Maximum still leaves a thumb that can be grabbed; it is
    ''' applied after the track-width cap, so it wins when the track is narrower than 56 pixels.
    ''' </summary>
    Private Const MinThumbWidth As Integer = 56

    Private DefaultChannelColor As Color = Color.FromArgb(90, 90, 90)
    ''' <summary>
    ''' Overlay painted last in OnPaint; it starts as Color.Empty and is rebuilt only by
    ''' SetupBrushTint, which SetBarBG calls.
    ''' </summary>
    Private ThumbBrush As New SolidBrush(Color.Empty)
    Protected moChannelColor As Color = Color.Empty
    Protected moRightArrowImage As Image = Nothing
    Protected moLeftArrowImage As Image = Nothing
    Protected moThumbLeftImage As Image = Nothing
    Protected moThumbLeftSpanImage As Image = Nothing
    Protected moThumbRightImage As Image = Nothing
    Protected moThumbRightSpanImage As Image = Nothing
    Protected moThumbMiddleImage As Image = Nothing
    Protected moLargeChange As Integer = 10
    Protected moSmallChange As Integer = 1
    Protected moMinimum As Integer = 0 'This is what is exposed
    Protected moMaximum As Integer = 100 'This is what is exposed
    Private UserMin As Integer = moMinimum 'This is what was set by the most recent write
    Private UserMax As Integer = moMaximum 'to the minimum or maximum
    Protected moValue As Integer = 0
    ''' <summary>
    ''' Horizontal offset of the mouse inside the thumb at MouseDown, so that MoveThumb keeps the
    ''' same spot of the thumb under the cursor while dragging.
    ''' </summary>
    Dim nClickPoint As Integer
    ''' <summary>
    ''' Pixel offset of the thumb's left edge from the end of the left arrow, from 0 through
    ''' GetPixelRange; SetThumbLeft and MoveThumb write it, and DrawThumb and the MouseDown hit
    ''' tests read it.
    ''' </summary>
    Protected moThumbLeft As Integer = 0
    Protected moAutoSize As Boolean = False

    ''' <summary>
    ''' True from a MouseDown inside the thumb until MouseUp; MouseMove and MoveThumb drag only
    ''' while it is set.
    ''' </summary>
    Private moThumbHeld As Boolean = False
    Private moThumbDragging As Boolean = False

    Public Event ValueChanged As EventHandler
    Public Event Scroll As EventHandler

    Private WithEvents TimerRepeat As New Windows.Forms.Timer

    ''' <summary>
    ''' Step size and direction saved by StartRepeatTimer for TimerRepeat_Tick to replay.
    ''' </summary>
    Private RepeatAmount As Integer
    Private RepeatDirection As ArrowDirection

    Private DebugOutput As Boolean = False

    ''' <summary>
    ''' Thumb length is LargeChange's share of Maximum, applied to the track width. Example:
    ''' LargeChange 10, Maximum 100 and a track of 300 give 10 / 100 * 300 = 30, which is then
    ''' raised to 56. A Maximum of 0 returns 0 and skips the division.
    ''' </summary>
    Private Function CalcThumbWidth() As Integer
        Dim nReturn As Integer

        If Me.moMaximum = 0 Then
            nReturn = 0
        Else
            Dim nTrackWidth As Integer = GetTrackWidth()
            Dim nThumbWidth As Integer
            nThumbWidth = CInt(Me.LargeChange / Me.moMaximum * nTrackWidth)
            If nThumbWidth > nTrackWidth Then nThumbWidth = nTrackWidth
            If nThumbWidth < MinThumbWidth Then nThumbWidth = MinThumbWidth
            nReturn = nThumbWidth
        End If
        Return nReturn
    End Function

    ''' <summary>
    ''' Unlike the ChannelColor setter, this also rebuilds the tint brush from the new colour and
    ''' repaints.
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
        ' Together with ResizeRedraw and DoubleBuffer, each Invalidate repaints the whole control
        ' off-screen, so the layered drawing in OnPaint does not flicker.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)

        Me.moChannelColor = Me.DefaultChannelColor

        ' The images must be set before the sizing lines below, which read their widths and
        ' heights; GetTrackWidth and the hit tests also dereference them.
        Me.LeftArrowImage = My.Resources.leftarrow
        Me.RightArrowImage = My.Resources.rightarrow

        Me.ThumbRightImage = My.Resources.thumbsideR
        Me.ThumbRightSpanImage = My.Resources.thumbspanR

        Me.ThumbLeftImage = My.Resources.thumbsideL
        Me.ThumbLeftSpanImage = My.Resources.thumbspanL

        Me.ThumbMiddleImage = My.Resources.thumbmiddleLR


        Me.Height = Me.LeftArrowImage.Height
        ' The minimum width fits both arrows plus one thumb; CalcThumbWidth here uses the current
        ' Width and yields at least 56 unless Maximum is 0.
        Me.MinimumSize = New Size(Me.LeftArrowImage.Width + Me.RightArrowImage.Width + CalcThumbWidth, Me.LeftArrowImage.Height)
        Me.TimerRepeat.Interval = FirstRepeatInterval

    End Sub

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.DefaultValue(False), _
    System.ComponentModel.Category("Behavior"), _
    System.ComponentModel.Description("LargeChange")> _
    Public Property LargeChange() As Integer
        Get
            Return moLargeChange
        End Get
        Set(ByVal Value As Integer)
            ' LargeChange also feeds CalcThumbWidth and GetRealRange, but moThumbLeft is not
            ' recomputed here, so the thumb keeps its old offset until the next SetThumbLeft call
            ' from Value, PerformChange or a resize.
            Me.moLargeChange = Value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
   System.ComponentModel.Browsable(True), _
   System.ComponentModel.DefaultValue(False), _
   System.ComponentModel.Category("Behavior"), _
   System.ComponentModel.Description("SmallChange")> _
   Public Property SmallChange() As Integer
        Get
            Return moSmallChange
        End Get
        Set(ByVal Value As Integer)
            Me.moSmallChange = Value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.DefaultValue(False), _
    System.ComponentModel.Category("Behavior"), _
    System.ComponentModel.Description("Minimum")> _
    Public Property Minimum() As Integer
        Get
            Return Me.moMinimum
        End Get
        Set(ByVal Value As Integer)
            ' moValue is raised to the new Minimum when it is below it, but moThumbLeft is not
            ' recomputed here.
            Me.moMinimum = Value
            If moValue < Value Then moValue = Value
            UserMin = Value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.DefaultValue(False), _
    System.ComponentModel.Category("Behavior"), _
    System.ComponentModel.Description("Maximum")> _
    Public Property Maximum() As Integer
        Get
            Return Me.moMaximum
        End Get
        Set(ByVal Value As Integer)
            ' moValue is not touched here; the next Value write or PerformChange step clamps it
            ' against the new GetRealRange.
            Me.moMaximum = Value
            UserMax = Value
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
       System.ComponentModel.Browsable(True), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Category("Behavior"), _
       System.ComponentModel.Description("Value")> _
       Public Property Value() As Integer
        Get
            Return moValue
        End Get
        Set(ByVal Value As Integer)

            ' The upper bound is GetRealRange, not Maximum. With the defaults that is 100 - (10 -
            ' 1) = 91, so setting 95 stores 91. This setter raises neither ValueChanged nor
            ' Scroll.
            If Value < Minimum Then
                Value = Minimum
            ElseIf Value > GetRealRange() Then
                Value = GetRealRange()
            End If

            moValue = Value
            Call Me.SetThumbLeft()
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
       System.ComponentModel.Browsable(True), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Category("Skin"), _
       System.ComponentModel.Description("Channel Color")> _
       Public Property ChannelColor() As Color
        Get
            Return moChannelColor
        End Get
        Set(ByVal Value As Color)
            ' Only the field changes; no repaint is requested, and the tint brush keeps its old
            ' colour.
            moChannelColor = Value
        End Set
    End Property


    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
       System.ComponentModel.Browsable(True), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Category("Skin"), _
       System.ComponentModel.Description("Left Arrow Graphic")> _
      Public Property LeftArrowImage() As Image
        Get
            Return moLeftArrowImage
        End Get
        Set(ByVal Value As Image)
            moLeftArrowImage = Value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
       System.ComponentModel.Browsable(True), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Category("Skin"), _
       System.ComponentModel.Description("Left Arrow Graphic")> _
      Public Property RightArrowImage() As Image
        Get
            Return moRightArrowImage
        End Get
        Set(ByVal Value As Image)
            moRightArrowImage = Value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
      System.ComponentModel.Browsable(True), _
      System.ComponentModel.DefaultValue(False), _
      System.ComponentModel.Category("Skin"), _
      System.ComponentModel.Description("Up Arrow Graphic")> _
       Public Property ThumbLeftImage() As Image
        Get
            Return moThumbLeftImage
        End Get
        Set(ByVal Value As Image)
            moThumbLeftImage = Value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
      System.ComponentModel.Browsable(True), _
      System.ComponentModel.DefaultValue(False), _
      System.ComponentModel.Category("Skin"), _
      System.ComponentModel.Description("Up Arrow Graphic")> _
       Public Property ThumbLeftSpanImage() As Image
        Get
            Return moThumbLeftSpanImage
        End Get
        Set(ByVal Value As Image)
            moThumbLeftSpanImage = Value
        End Set
    End Property


    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
      System.ComponentModel.Browsable(True), _
      System.ComponentModel.DefaultValue(False), _
      System.ComponentModel.Category("Skin"), _
      System.ComponentModel.Description("Up Arrow Graphic")> _
       Public Property ThumbRightImage() As Image
        Get
            Return moThumbRightImage
        End Get
        Set(ByVal Value As Image)
            moThumbRightImage = Value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
      System.ComponentModel.Browsable(True), _
      System.ComponentModel.DefaultValue(False), _
      System.ComponentModel.Category("Skin"), _
      System.ComponentModel.Description("Up Arrow Graphic")> _
       Public Property ThumbRightSpanImage() As Image
        Get
            Return moThumbRightSpanImage
        End Get
        Set(ByVal Value As Image)
            moThumbRightSpanImage = Value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
       System.ComponentModel.Browsable(True), _
       System.ComponentModel.DefaultValue(False), _
       System.ComponentModel.Category("Skin"), _
       System.ComponentModel.Description("Up Arrow Graphic")> _
     Public Property ThumbMiddleImage() As Image
        Get
            Return moThumbMiddleImage
        End Get
        Set(ByVal Value As Image)
            moThumbMiddleImage = Value
        End Set
    End Property

    ' Needed internally to deal with Minimum, Maximum, and LargeChange values
    Public ReadOnly Property RealMax() As Integer
        Get
            ' Gives the same number as GetRealRange; with the defaults, 100 + 1 - 10 = 91.
            Return Me.Maximum + Me.SmallChange - Me.LargeChange
        End Get
    End Property

    ''' <summary>
    ''' Maps moValue onto the pixel range. Example: value 45, real range 91, pixel range 201 gives
    ''' 45 / 91 * 201 = 99.4, rounded to 99. A real range equal to Minimum puts the thumb at 0.
    ''' </summary>
    Private Sub SetThumbLeft()
        Dim nPixelRange As Integer = GetPixelRange()
        Dim nRealRange As Integer = GetRealRange()

        Dim nPercentage As Single = 0.0

        If nRealRange <> Minimum Then
            ' The ratio is measured from Minimum.
            nPercentage = (moValue - Minimum) / (nRealRange - Minimum)
        End If

        Dim nNewThumbLeft As Single = nPercentage * nPixelRange
        Me.moThumbLeft = CInt(Math.Round(nNewThumbLeft))
    End Sub

    ''' <summary>
    ''' Highest value the bar can reach. Value, PerformChange and MoveThumb use it as the upper
    ''' clamp, and SetThumbLeft uses it as the top of its ratio.
    ''' </summary>
    Private Function GetRealRange() As Integer
        Return moMaximum - (LargeChange - SmallChange)
    End Function
    ''' <summary>
    ''' Pixels between the two arrows, plus one. Example: a Width of 200 with 16-pixel arrows gives
    ''' 200 - 32 + 1 = 169.
    ''' </summary>
    Private Function GetTrackWidth() As Integer
        Return CInt(Me.Width - (Me.LeftArrowImage.Width + Me.RightArrowImage.Width) + 1)
    End Function
    ''' <summary>
    ''' How far the thumb's left edge can travel; SetThumbLeft and MoveThumb map 0 through this onto
    ''' Minimum through GetRealRange. Example: a track of 169 with a 56-pixel thumb gives 113.
    ''' </summary>
    Private Function GetPixelRange() As Integer
        Return GetTrackWidth() - CalcThumbWidth()
    End Function

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Nearest-neighbour keeps the stretched skin images sharp at the pixel level instead of
        ' blurred.
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor

        If LeftArrowImage IsNot Nothing Then
            e.Graphics.DrawImage(LeftArrowImage, New Rectangle(New Point(0, 0), New Size(Me.LeftArrowImage.Width, Me.Height)))
        End If

        'Double Box UI.
        Dim DarkBrush As Brush = New SolidBrush(Me.moChannelColor)
        Dim WhiteBrush As Brush = New SolidBrush(Color.FromArgb(255, 255, 255))

        ' White one-pixel lines run along the top and bottom edges, with the channel colour
        ' filling the space between them, all starting after the left arrow. Their width runs on
        ' under the right arrow, which is drawn later and covers the overlap.
        e.Graphics.FillRectangle(WhiteBrush, New Rectangle(Me.LeftArrowImage.Width, 0, Me.Width - Me.RightArrowImage.Width, 1))
        e.Graphics.FillRectangle(WhiteBrush, New Rectangle(Me.LeftArrowImage.Width, Me.Height - 1, Me.Width - Me.RightArrowImage.Width, 1))
        e.Graphics.FillRectangle(DarkBrush, New Rectangle(Me.LeftArrowImage.Width, 1, Me.Width - Me.RightArrowImage.Width, Me.Height - 2))
        DarkBrush.Dispose()
        WhiteBrush.Dispose()

        ' The thumb is drawn after the channel so it sits on top of it, and before the right
        ' arrow.
        DrawThumb(e)


        ' Drawn after the channel and the thumb so that it covers anything they spill into its
        ' area.
        If RightArrowImage IsNot Nothing Then e.Graphics.DrawImage(RightArrowImage, New Rectangle(New Point(CInt(Me.Width - Me.RightArrowImage.Width), 0), New Size(Me.RightArrowImage.Width, Me.Height)))

        ' Tint laid over everything already drawn, covering the clip rectangle.
        e.Graphics.FillRectangle(ThumbBrush, e.ClipRectangle)

    End Sub

    Public Overrides Property AutoSize() As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal value As Boolean)
            MyBase.AutoSize = value
            If MyBase.AutoSize Then
                ' Snaps the height to the left arrow image when AutoSize is switched on; the
                ' designer class below reads this property to choose the sizing handles.
                Me.Height = Me.moLeftArrowImage.Height
            End If
        End Set
    End Property

    Private Sub DrawThumb(ByVal e As PaintEventArgs)

        ''Build Thumb
        Dim SpanWidth As Integer = CInt(Math.Round((CalcThumbWidth() - (Me.ThumbMiddleImage.Width + Me.ThumbLeftImage.Width + Me.ThumbRightImage.Width)) / 2))

        ' nThumbLeft is a running x in control coordinates; it starts at the thumb offset plus the
        ' left arrow width and moves right after each piece. Every piece is inset by one pixel at
        ' the top and bottom so it sits inside the white channel lines.
        Dim nThumbLeft As Integer = Me.moThumbLeft + Me.LeftArrowImage.Width
        e.Graphics.DrawImage(Me.ThumbLeftImage, New Rectangle(New Point(nThumbLeft, 1), New Size(Me.ThumbLeftImage.Width, Me.Height - 2)))
        nThumbLeft += Me.ThumbLeftImage.Width

        Dim TapeSpanRect As New Rectangle(nThumbLeft, 1, SpanWidth, Me.Height - 2)
        e.Graphics.DrawImage(Me.ThumbLeftSpanImage, CSng(nThumbLeft), 1, SpanWidth * 2, Me.Height - 2)

        nThumbLeft += SpanWidth
        e.Graphics.DrawImage(Me.ThumbMiddleImage, New Rectangle(New Point(nThumbLeft, 1), New Size(Me.ThumbMiddleImage.Width, Me.Height - 2)))
        nThumbLeft += Me.ThumbMiddleImage.Width

        TapeSpanRect = New Rectangle(nThumbLeft, 1, SpanWidth, Me.Height - 2)
        e.Graphics.DrawImage(Me.ThumbRightSpanImage, TapeSpanRect)

        nThumbLeft = CInt(nThumbLeft + SpanWidth / 2)
        e.Graphics.DrawImage(Me.ThumbRightImage, New Rectangle(New Point(nThumbLeft, 1), New Size(SpanWidth, Me.Height - 2)))

    End Sub

    Private Sub CustomScrollbar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' The position comes from the cursor, converted to client coordinates, rather than from e.
        Dim mousepoint As Point = MyBase.PointToClient(System.Windows.Forms.Cursor.Position)
        Dim nTrackWidth As Integer = GetTrackWidth()
        Dim nThumbWidth As Integer = CalcThumbWidth()
        Dim nRealRange As Integer = GetRealRange()
        Dim nNewThumbLeft As Integer = Me.moThumbLeft + Me.LeftArrowImage.Width

        ' The thumb hit box uses the thumb's full width and the middle image's height. None of the
        ' four zones below overlaps it, so a click on the thumb only records the grab offset for a
        ' drag.
        Dim ThumbArea As New Rectangle(New Point(nNewThumbLeft, 1), New Size(nThumbWidth, Me.ThumbMiddleImage.Height))

        If ThumbArea.Contains(mousepoint) Then
            nClickPoint = mousepoint.X - nNewThumbLeft
            moThumbHeld = True
        End If

        ' When there is no room to scroll (a real range of 0 or less), clicks outside the thumb do
        ' nothing.
        If nRealRange > 0 Then
            ' r1 is the left arrow, r2 the right arrow, r3 the channel left of the thumb and r4
            ' the channel right of it. r4 is wide enough to reach over r2, so testing r2 first in
            ' the ElseIf order is what gives right-arrow clicks to r2.
            Dim r1 As New Rectangle(New Point(0, 1), New Size(LeftArrowImage.Width, LeftArrowImage.Height))
            Dim r2 As New Rectangle(New Point(LeftArrowImage.Width + nTrackWidth, 1), New Size(LeftArrowImage.Width, LeftArrowImage.Height))
            Dim r3 As New Rectangle(New Point(LeftArrowImage.Width, 1), New Size(moThumbLeft, LeftArrowImage.Height))
            Dim r4 As New Rectangle(New Point(LeftArrowImage.Width + moThumbLeft + CalcThumbWidth, 1), New Size(r2.Left, LeftArrowImage.Height))

            ' Arrows step by SmallChange and channel clicks page by LargeChange. The repeat timer
            ' is armed only when the first step actually moved the value, so a click at a bound
            ' starts nothing.
            If r1.Contains(mousepoint) Then
                If PerformChange(ArrowDirection.Left, SmallChange) Then
                    StartRepeatTimer(ArrowDirection.Left, SmallChange)
                End If
            ElseIf r2.Contains(mousepoint) Then


                If PerformChange(ArrowDirection.Right, SmallChange) Then
                    StartRepeatTimer(ArrowDirection.Right, SmallChange)
                End If

            ElseIf r3.Contains(mousepoint) Then
                If PerformChange(ArrowDirection.Left, LargeChange) Then
                    StartRepeatTimer(ArrowDirection.Left, LargeChange)
                End If
            ElseIf r4.Contains(mousepoint) Then
                If PerformChange(ArrowDirection.Right, LargeChange) Then
                    StartRepeatTimer(ArrowDirection.Right, LargeChange)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets to the longer first delay each time, because an earlier hold left the interval at
    ''' SubsequentRepeatInterval.
    ''' </summary>
    Private Sub StartRepeatTimer(ByVal Dir As ArrowDirection, ByVal ScrollAmount As Integer)
        TimerRepeat.Interval = FirstRepeatInterval
        RepeatAmount = ScrollAmount
        RepeatDirection = Dir
        TimerRepeat.Start()
    End Sub

    ''' <summary>
    ''' Moves moValue one step and clamps it to Minimum through GetRealRange. It returns True only
    ''' when the value changed, after moving the thumb, raising ValueChanged then Scroll, and
    ''' repainting; callers treat False as a reason to skip or stop repeating. Example with the
    ''' defaults: a value of 88 stepping right by 10 clamps to 91 and returns True, and a second
    ''' step returns False.
    ''' </summary>
    Private Function PerformChange(ByVal Dir As ArrowDirection, ByVal ScrollAmount As Integer) As Boolean

        Dim lOldValue As Integer = moValue

        Select Case Dir
            Case ArrowDirection.Left
                ' The lower bound here is Minimum.
                If (moValue - ScrollAmount) < Minimum Then
                    moValue = Minimum
                Else
                    moValue -= ScrollAmount
                End If
            Case ArrowDirection.Right
                If (moValue + ScrollAmount) > GetRealRange() Then
                    moValue = GetRealRange()
                Else
                    moValue += ScrollAmount
                End If
        End Select

        If lOldValue <> moValue Then
            Call Me.SetThumbLeft()
            DebugPrint()
            RaiseEvent ValueChanged(Me, New System.EventArgs)
            RaiseEvent Scroll(Me, New System.EventArgs)
            Me.Invalidate()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Ends a drag and any repeat stepping, whichever one was active.
    ''' </summary>
    Private Sub CustomScrollbar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        moThumbHeld = False
        moThumbDragging = False
        TimerRepeat.Stop()
    End Sub
    ''' <summary>
    ''' Reverse of SetThumbLeft: clamps the new left edge to 0 through the pixel range and turns it
    ''' back into a value. Example: offset 99 of 201 with Minimum 0 and a real range of 91 gives 0 +
    ''' 99 / 201 * 91 = 44.8, stored as 45. Nothing happens unless the thumb is held and both ranges
    ''' are positive, which also keeps the division away from zero.
    ''' </summary>
    Private Sub MoveThumb(ByVal X As Integer)
        Dim nRealRange As Integer = GetRealRange()
        Dim nTrackWidth As Integer = GetTrackWidth()
        Dim nThumbWidth As Integer = CalcThumbWidth()
        Dim nClickPoint As Integer = Me.nClickPoint
        Dim nPixelRange As Integer = GetPixelRange()

        If (moThumbHeld) Then

            If nRealRange > 0 AndAlso nPixelRange > 0 Then
                ' Subtracting the grab offset keeps the point first clicked on under the cursor.
                Dim nNewThumbLeft As Integer = X - (Me.LeftArrowImage.Width + nClickPoint)

                ' Clamping to 0 through the pixel range keeps the derived value within Minimum
                ' through the real range, which is why moValue is written directly here.
                If nNewThumbLeft < 0 Then
                    nNewThumbLeft = 0
                ElseIf nNewThumbLeft > nPixelRange Then
                    nNewThumbLeft = nPixelRange
                Else
                    nNewThumbLeft = X - (Me.LeftArrowImage.Width + nClickPoint)
                End If


                If nNewThumbLeft <> moThumbLeft Then
                    moThumbLeft = nNewThumbLeft
                    Dim nNewValue As Single = Minimum + moThumbLeft / nPixelRange * (nRealRange - Minimum)
                    moValue = CInt(nNewValue)
                    ' Lets pending window messages run before the repaint is requested.
                    System.Windows.Forms.Application.DoEvents()
                    Me.Invalidate()
                End If
            End If
        End If
    End Sub

    Private Sub DebugPrint()

    End Sub

    ''' <summary>
    ''' Raises ValueChanged and Scroll on every move while the thumb is held, even when MoveThumb
    ''' left the value unchanged.
    ''' </summary>
    Private Sub CustomScrollbar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If moThumbHeld Then
            moThumbDragging = True

            MoveThumb(e.X)

            RaiseEvent ValueChanged(Me, New System.EventArgs)
            RaiseEvent Scroll(Me, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Stops repeat stepping when focus is lost; moThumbHeld keeps its state until MouseUp.
    ''' </summary>
    Private Sub CustomScrollbar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        moThumbDragging = False
        TimerRepeat.Stop()
    End Sub

    ''' <summary>
    ''' After the first tick the interval drops to 40 ms for faster repeats. The timer stops once a
    ''' step no longer changes the value, which happens at Minimum or at GetRealRange.
    ''' </summary>
    Private Sub TimerRepeat_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRepeat.Tick
        If Not PerformChange(RepeatDirection, RepeatAmount) Then
            TimerRepeat.Stop()
        Else
            TimerRepeat.Interval = SubsequentRepeatInterval
        End If
    End Sub


    Private Sub CustomScrollbar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub SetupBrushTint()
        ' The tint is the channel colour at alpha 120 (FirstRepeatInterval); the old brush is
        ' disposed before it is replaced.
        Dim BrushColor As Color = Color.FromArgb(FirstRepeatInterval, Me.moChannelColor)
        ThumbBrush.Dispose()
        ThumbBrush = New SolidBrush(BrushColor)

    End Sub

    Public Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    ''' <summary>
    ''' Forwards the base KeyUp through this class's own KeyUp event, with the same sender and
    ''' arguments.
    ''' </summary>
    Private Sub CustomScrollbar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        RaiseEvent KeyUp(sender, e)
    End Sub

    ''' <summary>
    ''' Both go through the Value setter, which clamps, moves the thumb and repaints but raises no
    ''' events.
    ''' </summary>
    Private Sub Decrement(ByVal Amount As Integer)
        Me.Value -= Amount
        If Me.Value < Me.Minimum Then Me.Value = Me.Minimum
    End Sub

    Private Sub Increment(ByVal Amount As Integer)
        Me.Value += Amount
        If Me.Value > Me.Maximum Then Me.Value = Me.Maximum
    End Sub

    Private Sub CustomScrollbar_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The pixel range depends on Width, so the thumb offset is recomputed here; the check
        ' guards GetTrackWidth, which reads both arrow images.
        If Me.LeftArrowImage IsNot Nothing AndAlso Me.RightArrowImage IsNot Nothing Then Call Me.SetThumbLeft()
        Me.Invalidate()
    End Sub

    Private Sub CustomScrollbarH_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class

''' <summary>
''' Design-time helper named by the Designer attribute on SJScrollbarH; it only changes which sizing
''' handles the designer shows.
''' </summary>
Friend Class ScrollbarControlDesignerH
    Inherits System.Windows.Forms.Design.ControlDesigner

    Public Sub New()

    End Sub

    Public Overrides ReadOnly Property SelectionRules() As System.Windows.Forms.Design.SelectionRules
        Get
            ' When the component has no AutoSize property, the base rules are returned unchanged.
            Dim selectionRules__1 As System.Windows.Forms.Design.SelectionRules = MyBase.SelectionRules

            ' Get the property descriptor for the AutoSize property 
            ' of the Control we are designing, using the ComponentModel 
            ' TypeDescriptor. 
            Dim prop As System.ComponentModel.PropertyDescriptor = System.ComponentModel.TypeDescriptor.GetProperties(Me.Component)("AutoSize")

            ' If the property descriptor was found, the control 
            ' being designed has an AutoSize property.
            If prop IsNot Nothing Then
                ' Get the value of the AutoSize property on the 
                ' control; if it is true, then the control has 
                ' an AutoSize of true, and shows only top and 
                ' bottom sizing handles. If AutoSize is false,
                ' the designer supports sizing in all directions. 
                If CBool(prop.GetValue(Me.Component)) Then
                    selectionRules__1 = System.Windows.Forms.Design.SelectionRules.Moveable Or System.Windows.Forms.Design.SelectionRules.Visible Or System.Windows.Forms.Design.SelectionRules.TopSizeable Or System.Windows.Forms.Design.SelectionRules.BottomSizeable
                Else
                    selectionRules__1 = System.Windows.Forms.Design.SelectionRules.Moveable Or System.Windows.Forms.Design.SelectionRules.Visible Or System.Windows.Forms.Design.SelectionRules.TopSizeable Or System.Windows.Forms.Design.SelectionRules.BottomSizeable Or System.Windows.Forms.Design.SelectionRules.LeftSizeable Or System.Windows.Forms.Design.SelectionRules.RightSizeable
                End If
            End If

            Return selectionRules__1
        End Get
    End Property
End Class
End Namespace
