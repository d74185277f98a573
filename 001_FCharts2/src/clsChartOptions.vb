Option Strict On
Option Explicit On

Imports LibLorbeto.cColours.modColours

''' <summary>
''' Plotting options for one chart drawing: the record window, style flags, colours, line style and
''' the fixed high/low bounds that clsChartVariables.Recalc scales from.
''' </summary>
Public Class clsChartOptions

    'Chart Axes
    ''' <summary>
    ''' Date axis is shown
    ''' </summary>
    Public DateAxis As Boolean
    Public PriceAxis As Boolean
    Public GridLines As Boolean

    ' Data
    ''' <summary>
    ''' Index of first record to plot
    ''' </summary>
    Public FirstRecord As Integer


    ''' <summary>
    ''' Index of last record to plot
    ''' </summary>
    Public LastRecord As Integer

    'Chart Options
    ''' <summary>
    ''' Suppress the open tick on OHLC charts
    ''' </summary>
    Public NoOpenTick As Boolean
    ''' <summary>
    ''' Plot as overlay (only effects candles and risingfalling)
    ''' </summary>
    Public isOverlay As Boolean
    ''' <summary>
    ''' Draw on a logarithmic scale
    ''' </summary>
    Public isLogscale As Boolean
    ''' <summary>
    ''' Suppress the opening vertical bars of OHLC charts (Equivolume and Renko charts only)
    ''' </summary>
    Public SuppressOpen As Boolean
    ''' <summary>
    ''' Make histogram particularly skinny
    ''' </summary>
    Public SkinnyHistogramBars As Boolean
    ''' <summary>
    ''' Display a vertical line coming out of a line chart
    ''' </summary>
    Public HistogramWithLine As Boolean
    ''' <summary>
    ''' Colour negative values of histogram bar charts differently
    ''' </summary>
    Public DistinguishPosNeg As Boolean
    ''' <summary>
    ''' Plot Histogram bars in red/green bars (unless using UpColour or DownColour)
    ''' </summary>
    Public MultiColouredHistogram As Boolean
    ''' <summary>
    ''' Draw candlebars hollow
    ''' </summary>
    Public HollowCandles As Boolean
    ''' <summary>
    ''' Draw a line across the midpoint of a candle
    ''' </summary>
    Public CandleCentreLine As Boolean
    ''' <summary>
    ''' Display the base of the chart (instead of the low of the chart) as lowest parameter
    ''' </summary>
    Public ZeroBase As Boolean
    ''' <summary>
    ''' Decides whether to draw rising or falling bars for Renko charts
    ''' </summary>
    Public UseTrendArray As Boolean
    ''' <summary>
    ''' Uses old PPG style OHLC charts
    ''' </summary>
    Public UseOldOHLCStyle As Boolean
    ''' <summary>
    ''' Zero centred - Positive and Negative vslues have same magnitude - e.g. Slow %R charts, MACDs
    ''' </summary>
    Public ZeroCentre As Boolean
    ''' <summary>
    ''' Draw lines from dots to centre of histogram
    ''' </summary>
    Public DrawLinesToCentre As Boolean
    ''' <summary>
    ''' Distinguish rising falling bars and candlestick bars
    ''' </summary>
    Public DistinguishRisingBars As Boolean
    ''' <summary>
    ''' Suppress the text labels on the points and figures charts
    ''' </summary>
    Public NoTextLabels As Boolean
    ''' <summary>
    ''' Plot OHLC bar charts as black and white candle charts
    ''' </summary>
    Public BWCandles As Boolean

    ' Colours
    ''' <summary>
    ''' The colour applied to up bars/points/numbers etc... if used
    ''' </summary>
    Public UpColour As Color = DarkGreenInk
    ''' <summary>
    ''' The colour applied to down Barsd/points/numbers etc... if used
    ''' </summary>
    Public DownColour As Color = DarkRedInk
    ''' <summary>
    ''' THe colour applied for any object (such as OHL on candle/OHLC charts) when the actual colours are indeterminate
    ''' </summary>
    Public BarColour As Color = BlueInk
    ''' <summary>
    ''' Use transparency when drawing bars (that is plot semitransparent)
    ''' </summary>
    Public Transparency As Boolean
    ''' <summary>
    ''' The colour applied to the indicator lines
    ''' </summary>
    Public LineColour As Color = RedInk

    'Line Style
    ''' <summary>
    ''' The line thickness
    ''' </summary>
    Public LineThickness As Integer = 1
    ''' <summary>
    ''' The line style (solid, dashed, dotted, dashdotted)
    ''' </summary>
    Public LineStyle As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid

    'FixedMargin
    ''' <summary>
    ''' Add just a 1% margin to a hig/low other than making a new hi/low
    ''' </summary>
    Public OnePercentMargins As Boolean = True

    ''' <summary>
    ''' The low value of a fixed chart boundary
    ''' </summary>
    Public FixedLow As Double
    ''' <summary>
    ''' The high value of a fixed chart boundary
    ''' </summary>
    Public FixedHigh As Double

    ''' <summary>
    ''' True if a hi/low has been passed vi X/Yaxis to function
    ''' </summary>
    Public ProtectHiLo As Boolean 'True if a hi/low has been passed vi X/Yaxis to function

    ''' <summary>
    ''' This is zero after ResetHiLo, unless ProtectHiLo kept the bounds.
    ''' </summary>
    Public ReadOnly Property Range() As Double
        Get
            Range = FixedHigh - FixedLow
        End Get
    End Property

    'Resetting Chart Details
    ''' <summary>
    ''' Resets each chart option to its false or 0 default
    ''' </summary>
    Public Sub ResetChartOptions()
        ' OnePercentMargins, ProtectHiLo, the fixed bounds and the chart's log scale (set for each
        ' drawing from its settings) are not touched here.
        NoOpenTick = False
        isOverlay = False
        SuppressOpen = False
        SkinnyHistogramBars = False
        HistogramWithLine = False
        DistinguishPosNeg = False
        MultiColouredHistogram = False
        HollowCandles = False
        CandleCentreLine = False
        ZeroBase = False
        UseTrendArray = False
        UseOldOHLCStyle = False
        ZeroCentre = False
        DrawLinesToCentre = False
        DistinguishRisingBars = False
        NoTextLabels = False
        BWCandles = False
    End Sub
    ''' <summary>
    ''' Resets UpColour, DownColour, BarColour, LineColour and Transparency to their default values
    ''' </summary>
    Public Sub ResetColours()
        UpColour = DarkGreenInk
        DownColour = DarkRedInk
        BarColour = BlueInk
        LineColour = RedInk
        ' Transparency is reset along with the colours.
        Transparency = False
    End Sub
    ''' <summary>
    ''' Resets line thickness and style to default values
    ''' </summary>
    Public Sub ResetLineStyles()
        LineThickness = 1
        LineStyle = Drawing2D.DashStyle.Solid
    End Sub
    ''' <summary>
    ''' Resets the chart axes to their defaults
    ''' </summary>
    Public Sub ResetChartAxes()
        DateAxis = False
        PriceAxis = False
        GridLines = False
    End Sub
    ''' <summary>
    ''' Resets everything to default
    ''' </summary>
    Public Sub ResetToDefaults()
        ' FirstRecord, LastRecord, OnePercentMargins and ProtectHiLo survive a full reset. The
        ' fixed bounds also survive while ProtectHiLo is set.
        ResetHiLo()
        ResetChartOptions()
        ResetColours()
        ResetLineStyles()
        ResetChartAxes()
    End Sub
    Public Sub ResetHiLo()
        ' Bounds passed in by the caller are kept while ProtectHiLo is True, even through
        ' ResetToDefaults.
        If ProtectHiLo Then Exit Sub
        FixedHigh = 0
        FixedLow = 0
    End Sub
    ''' <summary>
    ''' Sets index of first and last isRecord to plot
    ''' </summary>
    ''' <param name="FirstRecordToPlot">Index of first record to plot</param>
    ''' <param name="LastRecordToPlot">Index of last record to plot</param>
    Public Sub SetFirstLast(ByVal FirstRecordToPlot As Integer, ByVal LastRecordToPlot As Integer)
        ' The two values are stored as given. No ordering between them is enforced.
        FirstRecord = FirstRecordToPlot
        LastRecord = LastRecordToPlot
    End Sub
    ''' <summary>
    ''' Number of records to plot
    ''' </summary>
    Public ReadOnly Property NumberRecords() As Integer
        Get
            ' Inclusive count, so records 10 to 19 give 10. Equal values give 1, and LastRecord
            ' below FirstRecord gives zero or less.
            NumberRecords = LastRecord - FirstRecord + 1
        End Get
    End Property

End Class
