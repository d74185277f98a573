' Holds the chart's drawing settings as module-wide public fields. Most chart elements have a
' Default... colour that serves as a fallback, plus a live colour field. Many also have a
' DashStyle and an integer pen thickness. LoadColours fills the live fields by passing a string
' key to cSettings.sGet, with a default or a literal 0 or 1 as the fallback, so each live field
' ends up holding either a saved setting or its default. Until LoadColours runs, live colours
' without an initializer hold Color's default empty value and thicknesses without one hold 0. Read
' errors are logged and skipped, so the remaining settings still load.
Imports System.Drawing.Drawing2D
Imports LibLorbeto
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals.modGlobals

Public Module modLinesColours

    ''' <summary>
    ''' Module fields initialize in declaration order. These dash-style shortcuts and
    ''' DefaultThickness therefore have to stay above the EMA and WMA fields whose initializers read
    ''' them.
    ''' </summary>
    Public Solid As DashStyle = DashStyle.Solid
    Public Dot As DashStyle = DashStyle.Dot
    Public Dash As DashStyle = DashStyle.Dash
    Public DashDot As DashStyle = DashStyle.DashDot
    ''' <summary>
    ''' Used only as the initializer for the EMA and WMA thicknesses. LoadColours replaces those
    ''' values with sGet results that fall back to a literal 1, so changing this value alone does
    ''' not change the thickness after loading.
    ''' </summary>
    Public DefaultThickness As Integer = 1

    ' some basic colours
    Public DefaultSMA1Colour As Color = RedInk
    Public DefaultSMA2Colour As Color = DarkGreenInk
    Public DefaultSMA3Colour As Color = BlueInk
    ''' <summary>
    ''' The live SMA colours are empty until LoadColours assigns them, either from settings or from
    ''' the Default... values above.
    ''' </summary>
    Public SMA1Colour As Color
    Public SMA2Colour As Color
    Public SMA3Colour As Color
    ''' <summary>
    ''' These DashDotDot initializers matter. For SMA, EMA and WMA styles, LoadColours passes the
    ''' field's own current value as the sGet fallback. With no stored style, the SMA lines
    ''' therefore stay DashDotDot, the EMA lines Solid and the WMA lines DashDot.
    ''' </summary>
    Public SMA1Style As DashStyle = DashStyle.DashDotDot
    Public SMA2Style As DashStyle = DashStyle.DashDotDot
    Public SMA3Style As DashStyle = DashStyle.DashDotDot
    ''' <summary>
    ''' SMA thicknesses start at 0; LoadColours sets them to 1 when nothing is stored.
    ''' </summary>
    Public SMA1Thickness As Integer
    Public SMA2Thickness As Integer
    Public SMA3Thickness As Integer

    Public DefaultEMA1Colour As Color = RedInk
    Public DefaultEMA2Colour As Color = DarkGreenInk
    Public DefaultEMA3Colour As Color = BlueInk
    Public EMA1Colour As Color
    Public EMA2Colour As Color
    Public EMA3Colour As Color
    Public EMA1Style As DashStyle = Solid
    Public EMA2Style As DashStyle = Solid
    Public EMA3Style As DashStyle = Solid
    Public EMA1Thickness As Integer = DefaultThickness
    Public EMA2Thickness As Integer = DefaultThickness
    Public EMA3Thickness As Integer = DefaultThickness

    Public DefaultWMA1Colour As Color = RedInk
    Public DefaultWMA2Colour As Color = DarkGreenInk
    Public DefaultWMA3Colour As Color = BlueInk
    Public WMA1Colour As Color
    Public WMA2Colour As Color
    Public WMA3Colour As Color
    ''' <summary>
    ''' DashDot here is the module's own shortcut field, read at initialization, so it must already
    ''' hold DashStyle.DashDot. It does, because it is declared earlier.
    ''' </summary>
    Public WMA1Style As DashStyle = DashDot
    Public WMA2Style As DashStyle = DashDot
    Public WMA3Style As DashStyle = DashDot
    Public WMA1Thickness As Integer = DefaultThickness
    Public WMA2Thickness As Integer = DefaultThickness
    Public WMA3Thickness As Integer = DefaultThickness

#Region "MACD colours"
    Public DefaultMACDLineColour As Color = BlueInk
    Public DefaultMACDHistColour As Color = PurpleInk
    Public DefaultMACDHistUpColour As Color = BlueInk
    Public DefaultMACDHistDownColour As Color = DarkRedInk
    Public DefaultMACDSignalColour As Color = RedInk
    ''' <summary>
    ''' The Aroon defaults sit in the MACD region but use the framework's named colours rather than
    ''' the ink constants.
    ''' </summary>
    Public DefaultAroonUColour As Color = Color.Green
    Public DefaultAroonDColour As Color = Color.Red
    Public DefaultAroonOColour As Color = Color.Black
    Public MACDLineColour As Color
    Public MACDHistColour As Color
    Public MACDHistUpColour As Color
    Public MACDHistDownColour As Color
    Public MACDSignalColour As Color
    Public AroonUColour As Color
    Public AroonDColour As Color
    Public AroonOColour As Color
    ''' <summary>
    ''' These Solid initializers are overwritten at load. The MACD styles fall back to 0, which is
    ''' DashStyle.Solid, so the result is the same whether or not anything is stored.
    ''' </summary>
    Public MACDLineStyle As DashStyle = Solid
    Public MACDSignalStyle As DashStyle = Solid
    ''' <summary>
    ''' The MACD thicknesses start at 0 and become 1 at load when no value is saved.
    ''' </summary>
    Public MACDLineThickness As Integer
    Public MACDSignalThickness As Integer
#End Region

    Public DefaultCompareToColour As Color = RedInk
    Public DefaultGridLinesColour As Color = Grey15
    Public DefaultLineChartColour As Color = PurpleInk
    Public DefaultCommentsColour As Color = PurpleInk
    Public DefaultDarvasColour As Color = BlueInk
    Public DefaultDarvasUpperColour As Color = DarkGreenInk
    Public DefaultDarvasLowerColour As Color = DarkRedInk
    Public DefaultMOM1Colour As Color = BlueInk
    Public DefaultMOM2Colour As Color = DarkGreenInk
    Public DefaultMOM3Colour As Color = RedInk

    Public CompareToColour As Color
    ''' <summary>
    ''' LoadColours reads only CompareToColour. CompareToStyle keeps its Dash initializer and
    ''' CompareToThickness keeps Integer's default of 0, since nothing in this module assigns them.
    ''' </summary>
    Public CompareToStyle As DashStyle = DashStyle.Dash
    Public CompareToThickness As Integer
    Public GridLinesColour As Color
    Public LineChartColour As Color
    Public CommentsColour As Color
    Public DarvasColour As Color
    Public DarvasUpperColour As Color
    Public DarvasLowerColour As Color
    Public MOM1Colour As Color
    Public MOM2Colour As Color
    Public MOM3Colour As Color

    Public DefaultpBandColour As Color = GreenInk
    Public DefaultnBandColour As Color = RedInk
    ''' <summary>
    ''' This field is declared without an As clause, so it is typed Object rather than Color. That
    ''' is why LoadColours wraps its sGet result in an explicit CType to Color.
    ''' </summary>
    Public DefaultcBandColour = GreyInk

    Public pBandColour As Color
    Public nBandColour As Color
    Public cBandColour As Color
    ''' <summary>
    ''' The band styles and thicknesses have no initializers. LoadColours gives them 0 (Solid) and 1
    ''' when no stored value exists.
    ''' </summary>
    Public pBandStyle As DashStyle
    Public nBandStyle As DashStyle
    Public cBandStyle As DashStyle
    Public pBandThickness As Integer
    Public nBandThickness As Integer
    Public cBandThickness As Integer

    Public DefaultLowMAColour As Color = DarkRedInk
    Public DefaultHighMAColour As Color = DarkGreenInk

    Public LowMAColour As Color
    Public HighMAColour As Color
    ''' <summary>
    ''' The high and low MA styles likewise start at 0 and load with a 0 fallback, so an unsaved
    ''' style is Solid.
    ''' </summary>
    Public LowMAStyle As DashStyle
    Public HighMAStyle As DashStyle
    Public LowMAThickness As Integer
    Public HighMAThickness As Integer

    Public DefaultATRColour As Color = RedInk
    Public DefaultTRColour As Color = DarkGreenInk

    Public TRColour As Color
    Public ATRColour As Color
    Public TRStyle As DashStyle
    Public ATRStyle As DashStyle
    Public TRThickness As Integer
    Public ATRThickness As Integer

    ' Murrey MAs
    Public DefaultMMAColour(12) As Color
    ''' <summary>
    ''' Both arrays are declared with upper bound 12, so each has 13 slots. LoadColours uses indices
    ''' 1 to 12 and never touches slot 0. No DefaultMMAColour entry is assigned in this module, and
    ''' an unassigned entry is Color's empty value.
    ''' </summary>
    Public MMAColour(12) As Color

    ' SAR colours
    Public DefaultSARInLongColour As Color = BlackInk
    Public DefaultSARInShortColour As Color = RedInk

    ' Minor dot colours
    Public Supp1Colour As Color = GreenInk
    ''' <summary>
    ''' The support and resistance colours have fixed initializers and no Default... partner.
    ''' LoadColours does not read them from settings, so they keep these values here.
    ''' </summary>
    Public Supp2Colour As Color = DarkGreenInk
    Public Res1Colour As Color = RedInk
    Public Res2Colour As Color = DarkRedInk

    Public DefaultCandleUpColour As Color = DarkGreenInk
    Public DefaultCandleDownColour As Color = RedInk
    Public DefaultOHLCUpColour As Color = BlueInk
    Public DefaultOHLCDownColour As Color = RedInk
    Public DefaultVolumeUpColour As Color = GreenInk
    Public DefaultVolumeDownColour As Color = RedInk
    Public DefaultMAVolColour As Color = PurpleInk
    Public DefaultVolumeOverlayColour As Color = Grey10
    Public DefaultVolumeOverlayUpColour As Color = FaintGreen
    Public DefaultVolumeOverlayDownColour As Color = FaintRed
    ''' <summary>
    ''' This is the fallback for VolumeMAOverlayColour. The two names place "MA" at different
    ''' points, so take care when searching for one from the other.
    ''' </summary>
    Public DefaultMAVolumeOverlayColour As Color = PaleGreyInk
    Public DefaultForegroundColour As Color = BlackInk
    Public DefaultBackgroundColour As Color = WhiteInk
    Public DefaultRSIColour As Color = RedInk
    Public DefaultMARSIColour As Color = GreenInk
    Public DefaultOBVColour As Color = BlackInk
    Public DefaultOBVMAColour As Color = GreenInk
    Public DefaultOBVTriggerColour As Color = BlueInk
    Public DefaultPercentDColour As Color = BlueInk
    Public DefaultPercentKColour As Color = RedInk
    Public DefaultFiColour As Color = LightBlueInk
    Public DefaultFima1Colour As Color = RedInk
    Public DefaultFima2Colour As Color = BlueInk
    Public DefaultADxColour As Color = BlackInk
    Public DefaultMDIColour As Color = RedInk
    Public DefaultPDIColour As Color = BlueInk
    Public DefaultCVOLColour As Color = LightGreyInk
    Public DefaultCVOLMAColour As Color = PurpleInk

    Public DefaultCCIColour As Color = DarkRedInk
    Public DefaultCCI2Colour As Color = BlueInk
    Public DefaultGannUpColour As Color = DarkGreenInk
    Public DefaultGannDownColour As Color = DarkRedInk
    Public DefaultBollLowerColour As Color = DarkRedInk
    Public DefaultBollMidColour As Color = BlueInk
    Public DefaultBollUpperColour As Color = DarkGreenInk

    Public DefaultLSQRColour As Color = PurpleInk

    Public DefaultBullColour As Color = PurpleInk
    Public DefaultBearColour As Color = OrangeInk

    Public DefaultPFUpColour As Color = BlueInk
    Public DefaultPFDownColour As Color = RedInk

    ''' <summary>
    ''' These are the live colours for the rest of the chart. None has an initializer, so each is
    ''' the empty Color until LoadColours assigns it.
    ''' </summary>
    Public SARInLongColour As Color
    Public SARInShortColour As Color
    Public CandleUpColour As Color
    Public CandleDownColour As Color
    Public OHLCUpColour As Color
    Public OHLCDownColour As Color
    Public VolumeUpColour As Color
    Public VolumeDownColour As Color
    Public MAVolColour As Color
    Public VolumeOverlayColour As Color
    Public VolumeMAOverlayColour As Color
    Public VolumeOverlayUpColour As Color
    Public VolumeOverlayDownColour As Color

    Public ForegroundColour As Color
    Public BackgroundColour As Color
    Public RSIColour As Color
    Public MARSIColour As Color
    ''' <summary>
    ''' The RSI styles and thicknesses load with fallbacks of 0 (Solid) and 1, like most style and
    ''' thickness pairs below.
    ''' </summary>
    Public RSIStyle As DashStyle
    Public MARSIStyle As DashStyle
    Public RSIThickness As Integer
    Public MARSIThickness As Integer

#Region "obv colours"
    Public OBVColour As Color
    Public OBVMAColour As Color
    Public OBVTriggerColour As Color
    Public OBVStyle As DashStyle
    Public OBVMAStyle As DashStyle
    Public OBVTriggerStyle As DashStyle
    Public OBVThickness As Integer
    Public OBVMAThickness As Integer
    Public OBVTriggerThickness As Integer
#End Region

    Public PercentDColour As Color
    Public PercentKColour As Color
    Public PercentDStyle As DashStyle
    Public PercentKStyle As DashStyle
    Public PercentDThickness As Integer
    Public PercentKThickness As Integer

    ''' <summary>
    ''' The Fi, Gann, Bull/Bear and PF entries have colours only, with no style or thickness field.
    ''' </summary>
    Public FiColour As Color
    Public Fima1Colour As Color
    Public Fima2Colour As Color

    Public ADxColour As Color
    Public MDIColour As Color
    Public PDIColour As Color
    Public ADxStyle As DashStyle
    Public MDIStyle As DashStyle
    Public PDIStyle As DashStyle
    Public ADxThickness As Integer
    Public MDIThickness As Integer
    Public PDIThickness As Integer

    Public CVOLColour As Color
    Public CVOLMAColour As Color
    Public CVOLStyle As DashStyle
    Public CVOLMAStyle As DashStyle
    Public CVOLThickness As Integer
    Public CVOLMAThickness As Integer

    Public CCIColour As Color
    Public CCI2Colour As Color
    Public CCIStyle As DashStyle
    Public CCI2Style As DashStyle
    Public CCIThickness As Integer
    Public CCI2Thickness As Integer

    Public GannUpColour As Color
    Public GannDownColour As Color

    Public BollLowerColour As Color
    Public BollMidColour As Color
    Public BollUpperColour As Color
    Public BollLowerStyle As DashStyle
    Public BollMidStyle As DashStyle
    Public BollUpperStyle As DashStyle
    Public BollLowerThickness As Integer
    Public BollMidThickness As Integer
    Public BollUpperThickness As Integer

    Public LSQRColour As Color
    Public LSQRStyle As DashStyle
    Public LSQRThickness As Integer

    Public BullColour As Color
    Public BearColour As Color

    Public PFUpColour As Color
    Public PFDownColour As Color

    ''' <summary>
    ''' Assigns every live colour, style and thickness listed below from cSettings.sGet, each under
    ''' its own string key with a fallback. The assignment converts the returned value to the
    ''' field's type. Calling it again re-reads every listed field, except MMAColour when
    ''' FCVar.Registered is false. Fields whose fallback is their own current value then keep their
    ''' earlier value if nothing is stored.
    ''' </summary>
    Public Sub LoadColours()

        ' Any runtime error, including a stored value that cannot convert to Color, DashStyle or
        ' Integer, jumps to Err_. The failing field keeps its previous value.
        On Error GoTo Err_

        EMA1Colour = cSettings.sGet("EMA1Colour", DefaultEMA1Colour)
        EMA2Colour = cSettings.sGet("EMA2Colour", DefaultEMA2Colour)
        EMA3Colour = cSettings.sGet("EMA3Colour", DefaultEMA3Colour)
        ' The current field value is the fallback here. With nothing stored, EMA1Style keeps
        ' whatever it held before this call, which on a first call is the Solid initializer.
        EMA1Style = cSettings.sGet("EMA1Style", EMA1Style)
        EMA2Style = cSettings.sGet("EMA2Style", EMA2Style)
        EMA3Style = cSettings.sGet("EMA3Style", EMA3Style)
        ' The fallback is a literal 1, not DefaultThickness, so an unsaved EMA thickness is 1 even
        ' if DefaultThickness is changed.
        EMA1Thickness = cSettings.sGet("EMA1Thickness", 1)
        EMA2Thickness = cSettings.sGet("EMA2Thickness", 1)
        EMA3Thickness = cSettings.sGet("EMA3Thickness", 1)

        SMA1Colour = cSettings.sGet("SMA1Colour", DefaultSMA1Colour)
        SMA2Colour = cSettings.sGet("SMA2Colour", DefaultSMA2Colour)
        SMA3Colour = cSettings.sGet("SMA3Colour", DefaultSMA3Colour)
        SMA1Style = cSettings.sGet("SMA1Style", SMA1Style)
        SMA2Style = cSettings.sGet("SMA2Style", SMA2Style)
        SMA3Style = cSettings.sGet("SMA3Style", SMA3Style)
        SMA1Thickness = cSettings.sGet("SMA1Thickness", 1)
        SMA2Thickness = cSettings.sGet("SMA2Thickness", 1)
        SMA3Thickness = cSettings.sGet("SMA3Thickness", 1)

        WMA1Colour = cSettings.sGet("WMA1Colour", DefaultWMA1Colour)
        WMA2Colour = cSettings.sGet("WMA2Colour", DefaultWMA2Colour)
        WMA3Colour = cSettings.sGet("WMA3Colour", DefaultWMA3Colour)
        WMA1Style = cSettings.sGet("WMA1Style", WMA1Style)
        WMA2Style = cSettings.sGet("WMA2Style", WMA2Style)
        WMA3Style = cSettings.sGet("WMA3Style", WMA3Style)
        WMA1Thickness = cSettings.sGet("WMA1Thickness", 1)
        WMA2Thickness = cSettings.sGet("WMA2Thickness", 1)
        WMA3Thickness = cSettings.sGet("WMA3Thickness", 1)

        MOM1Colour = cSettings.sGet("MOM1Colour", DefaultMOM1Colour)
        MOM2Colour = cSettings.sGet("MOM2Colour", DefaultMOM2Colour)
        MOM3Colour = cSettings.sGet("MOM3Colour", DefaultMOM3Colour)

        BollUpperColour = cSettings.sGet("BollUpperColour", DefaultBollUpperColour)
        BollLowerColour = cSettings.sGet("BollLowerColour", DefaultBollLowerColour)
        BollMidColour = cSettings.sGet("BollMidColour", DefaultBollMidColour)
        ' Most styles fall back to 0, which is DashStyle.Solid, regardless of any initializer. For
        ' example, with nothing stored under BollUpperStyle, BollUpperStyle becomes Solid.
        BollUpperStyle = cSettings.sGet("BollUpperStyle", 0)
        BollLowerStyle = cSettings.sGet("BollLowerStyle", 0)
        BollMidStyle = cSettings.sGet("BollMidStyle", 0)
        BollUpperThickness = cSettings.sGet("BollUpperThickness", 1)
        BollLowerThickness = cSettings.sGet("BollLowerThickness", 1)
        BollMidThickness = cSettings.sGet("BollMidThickness", 1)

        MACDHistColour = cSettings.sGet("MACDHistColour", DefaultMACDHistColour)
        MACDHistUpColour = cSettings.sGet("MACDHistUpColour", DefaultMACDHistUpColour)
        MACDHistDownColour = cSettings.sGet("MACDHistDownColour", DefaultMACDHistDownColour)
        MACDLineColour = cSettings.sGet("MACDLineColour", DefaultMACDLineColour)
        MACDSignalColour = cSettings.sGet("MACDSignalColour", DefaultMACDSignalColour)
        MACDLineStyle = cSettings.sGet("MACDLineStyle", 0)
        MACDSignalStyle = cSettings.sGet("MACDSignalStyle", 0)
        MACDLineThickness = cSettings.sGet("MACDLineThickness", 1)
        MACDSignalThickness = cSettings.sGet("MACDSignalThickness", 1)

        AroonDColour = cSettings.sGet("AroonDColour", DefaultAroonDColour)
        AroonUColour = cSettings.sGet("AroonUColour", DefaultAroonUColour)
        AroonOColour = cSettings.sGet("AroonOColour", DefaultAroonOColour)

        ' Keys are passed exactly as spelled, including mixed casings such as nbandColour,
        ' highmaColour, SARInshortColour and CvolColour. Keep each spelling unchanged so that
        ' values saved earlier are still requested under the same key.
        nBandColour = cSettings.sGet("nbandColour", DefaultnBandColour)
        pBandColour = cSettings.sGet("pbandColour", DefaultpBandColour)
        ' DefaultcBandColour is an Object, so the result is converted explicitly. A value that
        ' cannot become a Color raises an error that Err_ logs, and cBandColour keeps its previous
        ' value.
        cBandColour = CType(cSettings.sGet("cbandColour", DefaultcBandColour), System.Drawing.Color)
        nBandStyle = cSettings.sGet("nbandStyle", 0)
        pBandStyle = cSettings.sGet("pbandStyle", 0)
        cBandStyle = cSettings.sGet("cbandStyle", 0)
        nBandThickness = cSettings.sGet("nbandThickness", 1)
        pBandThickness = cSettings.sGet("pbandThickness", 1)
        cBandThickness = cSettings.sGet("cbandThickness", 1)

        PFUpColour = cSettings.sGet("PFUpColour", DefaultPFUpColour)
        PFDownColour = cSettings.sGet("PFDownColour", DefaultPFDownColour)

        HighMAColour = cSettings.sGet("highmaColour", DefaultHighMAColour)
        LowMAColour = cSettings.sGet("LowMAColour", DefaultLowMAColour)
        HighMAStyle = cSettings.sGet("highmaStyle", 0)
        LowMAStyle = cSettings.sGet("LowMAStyle", 0)
        HighMAThickness = cSettings.sGet("highmaThickness", 1)
        LowMAThickness = cSettings.sGet("LowMAThickness", 1)

        ATRColour = cSettings.sGet("ATRColour", DefaultATRColour)
        TRColour = cSettings.sGet("TRColour", DefaultTRColour)
        ATRStyle = cSettings.sGet("ATRStyle", 0)
        TRStyle = cSettings.sGet("TRStyle", 0)
        ATRThickness = cSettings.sGet("ATRThickness", 1)
        TRThickness = cSettings.sGet("TRThickness", 1)

        ' The twelve MMA colours are loaded only when FCVar.Registered is true. Otherwise
        ' MMAColour keeps its current entries, which are all empty on a first call.
        If FCVar.Registered Then
            For I As Integer = 1 To 12
                ' Builds the keys MMA1Colour to MMA12Colour. For I = 7, the key is "MMA7Colour"
                ' and the fallback is DefaultMMAColour(7).
                MMAColour(I) = cSettings.sGet("MMA" & I & "Colour", DefaultMMAColour(I))
            Next
        End If

        SARInLongColour = cSettings.sGet("SARInLongColour", DefaultSARInLongColour)
        SARInShortColour = cSettings.sGet("SARInshortColour", DefaultSARInShortColour)

        MAVolColour = cSettings.sGet("MAVolColour", DefaultMAVolColour)
        VolumeOverlayColour = cSettings.sGet("VolumeoverlayColour", DefaultVolumeOverlayColour)
        VolumeOverlayUpColour = cSettings.sGet("VolumeOverlayUpColour", DefaultVolumeOverlayUpColour)
        VolumeOverlayDownColour = cSettings.sGet("VolumeOverlayDownColour", DefaultVolumeOverlayDownColour)
        ' VolumeMAOverlayColour takes DefaultMAVolumeOverlayColour as its fallback, despite the
        ' differing word order.
        VolumeMAOverlayColour = cSettings.sGet("VolumeMAOverlayColour", DefaultMAVolumeOverlayColour)
        VolumeUpColour = cSettings.sGet("VolumeUpColour", DefaultVolumeUpColour)
        VolumeDownColour = cSettings.sGet("VolumeDownColour", DefaultVolumeDownColour)
        CandleUpColour = cSettings.sGet("CandleUpColour", DefaultCandleUpColour)
        CandleDownColour = cSettings.sGet("CandleDownColour", DefaultCandleDownColour)
        OHLCUpColour = cSettings.sGet("OHLCUpColour", DefaultOHLCUpColour)
        OHLCDownColour = cSettings.sGet("OHLCDownColour", DefaultOHLCDownColour)
        GridLinesColour = cSettings.sGet("GridLinesColour", DefaultGridLinesColour)
        CommentsColour = cSettings.sGet("CommentsColour", DefaultCommentsColour)
        LineChartColour = cSettings.sGet("LineChartColour", DefaultLineChartColour)
        ' The background and foreground keys use the casing BackGround and ForeGround. Keep them
        ' as written along with the other keys.
        BackgroundColour = cSettings.sGet("BackGroundColour", DefaultBackgroundColour)
        ForegroundColour = cSettings.sGet("ForeGroundColour", DefaultForegroundColour)
        RSIColour = cSettings.sGet("RSIColour", DefaultRSIColour)
        MARSIColour = cSettings.sGet("MARSIColour", DefaultMARSIColour)
        RSIStyle = cSettings.sGet("RSIStyle", 0)
        MARSIStyle = cSettings.sGet("MARSIStyle", 0)
        RSIThickness = cSettings.sGet("RSIThickness", 1)
        MARSIThickness = cSettings.sGet("MARSIThickness", 1)

        OBVColour = cSettings.sGet("OBVColour", DefaultOBVColour)
        OBVMAColour = cSettings.sGet("OBVMAColour", DefaultOBVMAColour)
        OBVTriggerColour = cSettings.sGet("OBVTriggerColour", DefaultOBVTriggerColour)
        OBVStyle = cSettings.sGet("OBVStyle", 0)
        OBVMAStyle = cSettings.sGet("OBVMAStyle", 0)
        OBVTriggerStyle = cSettings.sGet("OBVTriggerStyle", 0)
        OBVThickness = cSettings.sGet("OBVThickness", 1)
        OBVMAThickness = cSettings.sGet("OBVMAThickness", 1)
        OBVTriggerThickness = cSettings.sGet("OBVTriggerThickness", 1)

        ' Only the CompareTo colour is loaded; its style and thickness stay as declared above.
        CompareToColour = cSettings.sGet("CompareToColour", DefaultCompareToColour)

        PercentDColour = cSettings.sGet("PercentDColour", DefaultPercentDColour)
        PercentKColour = cSettings.sGet("PercentKColour", DefaultPercentKColour)
        PercentDStyle = cSettings.sGet("PercentDStyle", 0)
        PercentKStyle = cSettings.sGet("PercentKStyle", 0)
        PercentDThickness = cSettings.sGet("PercentDThickness", 1)
        PercentKThickness = cSettings.sGet("PercentKThickness", 1)

        FiColour = cSettings.sGet("FiColour", DefaultFiColour)
        Fima1Colour = cSettings.sGet("Fima1Colour", DefaultFima1Colour)
        Fima2Colour = cSettings.sGet("Fima2Colour", DefaultFima2Colour)

        ADxColour = cSettings.sGet("ADxColour", DefaultADxColour)
        PDIColour = cSettings.sGet("PDIColour", DefaultPDIColour)
        MDIColour = cSettings.sGet("MDIColour", DefaultMDIColour)
        ADxStyle = cSettings.sGet("ADxStyle", 0)
        PDIStyle = cSettings.sGet("PDIStyle", 0)
        MDIStyle = cSettings.sGet("MDIStyle", 0)
        ADxThickness = cSettings.sGet("ADxThickness", 1)
        PDIThickness = cSettings.sGet("PDIThickness", 1)
        MDIThickness = cSettings.sGet("MDIThickness", 1)

        CVOLColour = cSettings.sGet("CvolColour", DefaultCVOLColour)
        CVOLMAColour = cSettings.sGet("CvolmaColour", DefaultCVOLMAColour)
        ' The Darvas colours are read inside the CVOL block but have no style or thickness of
        ' their own.
        DarvasColour = cSettings.sGet("DarvasColour", DefaultDarvasColour)
        DarvasUpperColour = cSettings.sGet("DarvasUpperColour", DefaultDarvasUpperColour)
        DarvasLowerColour = cSettings.sGet("DarvasLowerColour", DefaultDarvasLowerColour)
        CVOLStyle = cSettings.sGet("CvolStyle", 0)
        CVOLMAStyle = cSettings.sGet("CvolmaStyle", 0)
        CVOLThickness = cSettings.sGet("CvolThickness", 1)
        CVOLMAThickness = cSettings.sGet("CvolmaThickness", 1)

        CCIColour = cSettings.sGet("CCIColour", DefaultCCIColour)
        CCI2Colour = cSettings.sGet("CCI2Colour", DefaultCCI2Colour)
        CCIStyle = cSettings.sGet("CCIStyle", 0)
        CCI2Style = cSettings.sGet("CCI2Style", 0)
        CCIThickness = cSettings.sGet("CCIThickness", 1)
        CCI2Thickness = cSettings.sGet("CCI2Thickness", 1)

        GannUpColour = cSettings.sGet("GannUpColour", DefaultGannUpColour)
        GannDownColour = cSettings.sGet("GannDownColour", DefaultGannDownColour)

        LSQRColour = cSettings.sGet("LSQRColour", DefaultLSQRColour)
        LSQRStyle = cSettings.sGet("LSQRStyle", 0)
        LSQRThickness = cSettings.sGet("LSQRThickness", 1)

        BullColour = cSettings.sGet("BullColour", DefaultBullColour)
        BearColour = cSettings.sGet("BearColour", DefaultBearColour)

        ' Leaves before the handler label so that a run without errors does not reach the logging
        ' code.
        Exit Sub

Err_:
        ' Records the error description together with the current method's reflection info through
        ' cLog.AddAction.
        cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
        ' Continues with the statement after the one that failed, so one unreadable key skips only
        ' that field. The handler stays enabled for any later error in the method.
        Resume Next

    End Sub

End Module
