' Holds border and axis-margin sizes in pixels and turns them, for a given bitmap size, into the
' edges, midline and pixel extent of the plot area. The setters store new sizes and raise the
' changed flag. Recalc then derives TopOfChart, BotOfChart, LeftSide, RightSide, MidLine, TotalXPx
' and TotalYPx and clears the flag, so it must run after any border change and before those fields
' are read. ChartOffsetPixels is added to both horizontal borders, so a non-zero offset moves the
' left edge right and the right edge left.
Option Strict On
Option Explicit On

Public Class clsChartBorders

    Public MaxX As Integer = 0
    Public MaxY As Integer = 0
    Public MinX As Integer = 0
    Public MinY As Integer = 0
    Public TotalYPx As Integer
    Public TotalXPx As Integer

    Public MidLine As Integer
    Public BotOfChart As Integer
    Public TopOfChart As Integer
    Public LeftSide As Integer
    Public RightSide As Integer

    ''' <summary>
    ''' Set by every setter and ForceRecalc, and cleared by Recalc.
    ''' </summary>
    Private mvarChanged As Boolean
    Private mvarRightBorder As Integer = 5
    Private mvarLeftBorder As Integer = 5
    Private mvarTopBorder As Integer = 5
    Private mvarBottomBorder As Integer = 5
    Private mvarPriceAxisMargin As Integer = 50
    Private mvarDateAxisMargin As Integer = 20
    ''' <summary>
    ''' Added to the left and right borders through LeftBorder and RightBorder; Clear returns it to
    ''' zero.
    ''' </summary>
    Public ChartOffsetPixels As Integer

    Public Sub Clear()
        ChartOffsetPixels = 0
    End Sub

    Public Sub ForceRecalc()
        mvarChanged = True
    End Sub

    Public Sub SetBorders(ByVal Left As Integer, ByVal Right As Integer, ByVal Top As Integer,
                          ByVal Bottom As Integer)
        mvarLeftBorder = Left
        mvarRightBorder = Right
        mvarTopBorder = Top
        mvarBottomBorder = Bottom
        mvarChanged = True
    End Sub

    Public Sub SetBorders(ByVal Left As Integer, ByVal Right As Integer, ByVal Top As Integer,
                          ByVal Bottom As Integer, ByVal PriceAxisMargin As Integer, ByVal DateAxisMargin As Integer)
        mvarLeftBorder = Left
        mvarRightBorder = Right
        mvarTopBorder = Top
        mvarBottomBorder = Bottom
        mvarPriceAxisMargin = PriceAxisMargin
        mvarDateAxisMargin = DateAxisMargin
        mvarChanged = True
    End Sub

    Public Sub SetRightBorder(ByVal Right As Integer)
        mvarRightBorder = Right
        mvarChanged = True
    End Sub

    Public ReadOnly Property BottomBorder() As Integer
        Get
            BottomBorder = mvarBottomBorder
        End Get
    End Property

    Public ReadOnly Property TopBorder() As Integer
        Get
            TopBorder = mvarTopBorder
        End Get
    End Property

    Public ReadOnly Property LeftBorder() As Integer
        Get
            LeftBorder = mvarLeftBorder + ChartOffsetPixels
        End Get
    End Property

    Public ReadOnly Property RightBorder() As Integer
        Get
            RightBorder = mvarRightBorder + ChartOffsetPixels
        End Get
    End Property

    Public ReadOnly Property PriceAxisMargin() As Integer
        Get
            PriceAxisMargin = mvarPriceAxisMargin
        End Get
    End Property

    Public ReadOnly Property DateAxisMargin() As Integer
        Get
            DateAxisMargin = mvarDateAxisMargin
        End Get
    End Property

    ''' <summary>
    ''' Example with a 400 by 300 bitmap, default sizes, both axes and zero offset: TopOfChart 5,
    ''' BotOfChart 300-(5+20)=275, LeftSide 5, RightSide 400-(5+50)=345, TotalXPx 340, TotalYPx 270,
    ''' MidLine 5+135=140. It always returns True.
    ''' </summary>
    Public Function Recalc(ByVal WithDateAxis As Boolean, ByVal WithPriceAxis As Boolean,
                           ByVal ChartBitmapWidth As Integer, ByVal ChartBitmapHeight As Integer) As Boolean
        MinX = 0
        MinY = 0
        MaxX = ChartBitmapWidth
        MaxY = ChartBitmapHeight

        TopOfChart = MinY + TopBorder
        If WithDateAxis Then BotOfChart = MaxY - (mvarBottomBorder + DateAxisMargin) Else BotOfChart = MaxY - mvarBottomBorder

        'Mid line of chart
        MidLine = CInt(TopBorder + (BotOfChart - TopOfChart) / 2)
        LeftSide = MinX + LeftBorder
        ' The price axis margin is taken from the right, so the axis labels sit outside the plot
        ' area.
        If WithPriceAxis Then RightSide = MaxX - (RightBorder + PriceAxisMargin) Else RightSide = MaxX - RightBorder

        TotalXPx = RightSide - LeftSide
        TotalYPx = BotOfChart - TopOfChart

        mvarChanged = False
        Recalc = True
    End Function

End Class
