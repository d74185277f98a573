Option Strict On
Option Explicit On

Imports LibLorbeto
Imports LibLorbetoControls
Imports System.Drawing.Drawing2D

''' <summary>
''' Display settings for one chart plus its indicator overlays. Enumerating this object enumerates
''' the overlays. DataAsXML and CreateFromXML must stay in step: each tag written must be read back
''' under the same name.
''' </summary>
Public Class clsChartSettings
    Implements IEnumerable


    ''' <summary>
    ''' Holds one chart's display flags, moving-average offsets, point-and-figure reversal count and
    ''' height share, and saves and restores them as tagged text. DataAsXML writes each field on its
    ''' own line, indented by two tabs, inside a Chart element, then appends the overlay
    ''' collection's own text. CreateFromXML must begin with clear, then reads each tag back with
    ''' the shared cXML helpers and hands the whole Overlays block to the overlay collection. The
    ''' overlay collection is created with this object and no member here replaces it, so the
    ''' indexer, Overlays, ClearAllOverlays, clear and enumeration all work on the same instance.
    ''' </summary>
    Private cOverlays As New clsOverlays
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so DataAsXML can enclose it before any ID has
    ''' been assigned.
    ''' </summary>
    Private mvarID As String = ""
    ''' <summary>
    ''' Because this field is never serialised, a settings object filled by CreateFromXML keeps
    ''' whatever UDIID it held before loading.
    ''' </summary>
    Private mvarUDIID As String = ""
    Private mvarChartType As eChartTypes
    Private mvarLogScale As Boolean
    ''' <summary>
    ''' Zero until it is set or loaded; no range is enforced here or in CreateFromXML.
    ''' </summary>
    Private mvarPercentageHeight As Single
    Private mvarThickPriceBars As Boolean
    Private mvarBlackPriceBars As Boolean
    Private mvarBWCandles As Boolean
    Private mvarOffsetEMA As Boolean
    Private mvarOffsetSMA As Boolean
    ''' <summary>
    ''' Both offsets default to zero and are saved whether or not the matching Offset flag is on, so
    ''' a switched-off offset still round-trips its amount.
    ''' </summary>
    Private mvarEMAOffsetAmt As Integer = 0
    Private mvarSMAOffsetAmt As Integer = 0
    Private mvarShowTrendlines As Boolean
    Private mvarCandleCenterLine As Boolean
    Private mvarShowTargetBuyLine As Boolean
    Private mvarShowTargetSellLine As Boolean
    Private mvarShowPaidLine As Boolean
    Private mvarShowBreakevenLine As Boolean
    Private mvarShowStopLossLine As Boolean
    Private mvarHideAllLines As Boolean
    Private mvarShowShortProfit As Boolean
    ''' <summary>
    ''' Defaults to zero, and CreateFromXML stores whatever integer it extracts without checking it.
    ''' </summary>
    Private mvarPFReversalBoxes As Integer

    ''' <summary>
    ''' CreateFromXML reads the CTM tag back when it parses as a date; otherwise a loaded chart
    ''' holds the time this object was constructed.
    ''' </summary>
    Public CreateTime As Date = Now

    Public Property ShowTargetBuyLine() As Boolean
        Get
            Return mvarShowTargetBuyLine
        End Get
        Set(ByVal value As Boolean)
            mvarShowTargetBuyLine = value
        End Set
    End Property

    Public Property ShowTargetSellLine() As Boolean
        Get
            Return mvarShowTargetSellLine
        End Get
        Set(ByVal value As Boolean)
            mvarShowTargetSellLine = value
        End Set
    End Property

    Public Property ShowPaidLine() As Boolean
        Get
            Return mvarShowPaidLine
        End Get
        Set(ByVal value As Boolean)
            mvarShowPaidLine = value
        End Set
    End Property

    Public Property ShowBreakevenLine() As Boolean
        Get
            Return mvarShowBreakevenLine
        End Get
        Set(ByVal value As Boolean)
            mvarShowBreakevenLine = value
        End Set
    End Property

    Public Property ShowStopLossLine() As Boolean
        Get
            Return mvarShowStopLossLine
        End Get
        Set(ByVal value As Boolean)
            mvarShowStopLossLine = value
        End Set
    End Property

    ''' <summary>
    ''' Kept separately from the five Show...Line flags; setting it here leaves those flags
    ''' unchanged, so turning it off again restores their earlier state.
    ''' </summary>
    Public Property HideAllLines() As Boolean
        Get
            Return mvarHideAllLines
        End Get
        Set(ByVal value As Boolean)
            mvarHideAllLines = value
        End Set
    End Property

    Public Property ShowShortProfit() As Boolean
        Get
            Return mvarShowShortProfit
        End Get
        Set(ByVal value As Boolean)
            mvarShowShortProfit = value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return mvarID
        End Get
        Set(ByVal value As String)
            mvarID = value
        End Set
    End Property

    Public Property UDIID() As String
        Get
            Return mvarUDIID
        End Get
        Set(ByVal value As String)
            mvarUDIID = value
        End Set
    End Property

    ''' <summary>
    ''' CType to an enum does not check that the value is a defined member, so an integer loaded
    ''' from saved text is stored even if no eChartTypes member has that value.
    ''' </summary>
    Public Property ChartType() As eChartTypes
        Get
            Return mvarChartType
        End Get
        Set(ByVal value As eChartTypes)
            mvarChartType = value
        End Set
    End Property


    Public Property ThickPriceBars() As Boolean
        Get
            Return mvarThickPriceBars
        End Get
        Set(ByVal value As Boolean)
            mvarThickPriceBars = value
        End Set
    End Property

    Public Property CandleCenterLine() As Boolean
        Get
            Return mvarCandleCenterLine
        End Get
        Set(ByVal value As Boolean)
            mvarCandleCenterLine = value
        End Set
    End Property


    Public Property BlackPriceBars() As Boolean
        Get
            Return mvarBlackPriceBars
        End Get
        Set(ByVal value As Boolean)
            mvarBlackPriceBars = value
        End Set
    End Property

    Public Property BWCandles() As Boolean
        Get
            Return mvarBWCandles
        End Get
        Set(ByVal value As Boolean)
            mvarBWCandles = value
        End Set
    End Property

    Public Property OffsetEMA() As Boolean
        Get
            Return mvarOffsetEMA
        End Get
        Set(ByVal value As Boolean)
            mvarOffsetEMA = value
        End Set
    End Property

    Public Property OffsetSMA() As Boolean
        Get
            Return mvarOffsetSMA
        End Get
        Set(ByVal value As Boolean)
            mvarOffsetSMA = value
        End Set
    End Property

    Public Property EMAOffsetAmt() As Integer
        Get
            Return mvarEMAOffsetAmt
        End Get
        Set(ByVal value As Integer)
            mvarEMAOffsetAmt = value
        End Set
    End Property

    Public Property PFReversalBoxes() As Integer
        Get
            Return mvarPFReversalBoxes
        End Get
        Set(ByVal value As Integer)
            mvarPFReversalBoxes = value
        End Set
    End Property


    Public Property SMAOffsetAmt() As Integer
        Get
            Return mvarSMAOffsetAmt
        End Get
        Set(ByVal value As Integer)
            mvarSMAOffsetAmt = value
        End Set
    End Property

    Public Property ShowTrendlines() As Boolean
        Get
            Return mvarShowTrendlines
        End Get
        Set(ByVal value As Boolean)
            mvarShowTrendlines = value
        End Set
    End Property

    Public Property LogScale() As Boolean
        Get
            Return mvarLogScale
        End Get
        Set(ByVal value As Boolean)
            mvarLogScale = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as Single; saving widens it for EncloseFloat and loading narrows it back, so a value
    ''' set here survives a save and reload.
    ''' </summary>
    Public Property PercentageHeight() As Single
        Get
            Return mvarPercentageHeight
        End Get
        Set(ByVal value As Single)
            mvarPercentageHeight = value
        End Set
    End Property


    ''' <summary>
    ''' The default indexer passes straight through to the overlay collection.
    ''' </summary>
    Default ReadOnly Property Overlay(ByVal Index As Integer) As clsOverlaySettings
        Get
            Return Me.cOverlays.Overlay(Index)
        End Get
    End Property

    Public ReadOnly Property Overlays() As clsOverlays
        Get
            Return Me.cOverlays
        End Get
    End Property

    ''' <summary>
    ''' Passes the caller's flag straight through, unlike clear, which always asks for a total wipe.
    ''' </summary>
    Public Sub ClearAllOverlays(ByVal TotalWipe As Boolean)
        Me.cOverlays.ClearAllOverlays(TotalWipe)
    End Sub

    ''' <summary>
    ''' Only the overlays, chart type and log scale are reset here. Other fields keep their values
    ''' until CreateFromXML overwrites them.
    ''' </summary>
    Public Sub clear()
        Me.cOverlays.ClearAllOverlays(True)
        ' Sets the eChartTypes member whose value is 0.
        Me.mvarChartType = CType(0, eChartTypes)
        Me.mvarLogScale = False

    End Sub

    ''' <summary>
    ''' Reads every written field. UDIID is neither written nor read. Returns True
    ''' whenever it finishes, and extraction errors are not caught here. clsCharts.CreateFromXML
    ''' catches and logs them.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim Result = False
        ' Wiping overlays first stops overlays from an earlier load from adding to the new ones.
        clear()
        Dim s As String
        ' The text between the ID tags becomes the ID as it stands, with no trimming or other
        ' change here.
        mvarID = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBetweenTags(XMLData, "<ID>", "</ID>")
        Dim ctm As Date = LibLorbetoWin.Globals.modGlobals.cXML.ExtractDate(XMLData, "<CTM>", "</CTM>")
        ' A CTM that yields Date.MinValue is treated like a missing one. Because clear does not
        ' reset CreateTime, an object loaded a second time then keeps the time from the earlier
        ' load, not its construction time.
        If ctm > Date.MinValue Then CreateTime = ctm

        ' Chart type is stored as its integer value. Renumbering eChartTypes members changes what
        ' saved files mean.
        mvarChartType = CType(LibLorbetoWin.Globals.modGlobals.cXML.ExtractInt(XMLData, "<ChartType>", "</ChartType>"), eChartTypes)
        ' clear has already set LogScale to False, and this line then overwrites that value.
        mvarLogScale = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<LogScale>", "</LogScale>")
        mvarThickPriceBars = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ThickPriceBars>", "</ThickPriceBars>")
        mvarBlackPriceBars = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<BlackPriceBars>", "</BlackPriceBars>")
        mvarBWCandles = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<BWCandles>", "</BWCandles>")
        mvarOffsetEMA = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<OffsetEMA>", "</OffsetEMA>")
        mvarOffsetSMA = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<OffsetSMA>", "</OffsetSMA>")
        mvarShowTrendlines = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ShowTrendlines>", "</ShowTrendlines>")
        mvarCandleCenterLine = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<CandleCenterLine>", "</CandleCenterLine>")
        mvarShowTargetBuyLine = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ShowTargetBuyLine>", "</ShowTargetBuyLine>")
        ' This property is stored under the ShowSellAtLine tag, both here and in DataAsXML.
        ' Renaming either side stops saved values from loading.
        mvarShowTargetSellLine = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ShowSellAtLine>", "</ShowSellAtLine>")
        mvarShowPaidLine = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ShowPaidLine>", "</ShowPaidLine>")
        mvarShowBreakevenLine = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ShowBreakevenLine>", "</ShowBreakevenLine>")
        mvarShowStopLossLine = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ShowStopLossLine>", "</ShowStopLossLine>")
        mvarHideAllLines = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<HideAllLines>", "</HideAllLines>")
        mvarShowShortProfit = LibLorbetoWin.Globals.modGlobals.cXML.ExtractBool(XMLData, "<ShowShortProfit>", "</ShowShortProfit>")

        ' Offsets are read back as plain integers with no range check, so negative or very large
        ' amounts load exactly as they were saved.
        mvarEMAOffsetAmt = LibLorbetoWin.Globals.modGlobals.cXML.ExtractInt(XMLData, "<EMAOffsetAmt>", "</EMAOffsetAmt>")
        mvarSMAOffsetAmt = LibLorbetoWin.Globals.modGlobals.cXML.ExtractInt(XMLData, "<SMAOffsetAmt>", "</SMAOffsetAmt>")
        mvarPFReversalBoxes = LibLorbetoWin.Globals.modGlobals.cXML.ExtractInt(XMLData, "<PFReversalBoxes>", "</PFReversalBoxes>")
        ' The value is narrowed to Single to match the field.
        mvarPercentageHeight = CSng(LibLorbetoWin.Globals.modGlobals.cXML.ExtractFloat(XMLData, "<PercentageHeight>", "</PercentageHeight>"))
        ' The Overlays tags are kept in the extracted text and passed whole to the overlay
        ' collection.
        s = LibLorbetoWin.Globals.modGlobals.cXML.ExtractWithTags(XMLData, "<Overlays>", "</Overlays>")
        ' The collection was wiped with a total wipe by clear at the start of this method, so only
        ' overlays from this block remain afterwards.
        Me.cOverlays.CreateFromXML(s)
        Result = True


        Return Result
    End Function

    ''' <summary>
    ''' Builds the saved form of this chart. The opening and closing Chart lines are indented by one
    ''' tab and each field line by two. Every Enclose call here has a matching Extract call in
    ''' CreateFromXML under the same tag name.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim s As String
        With New System.Text.StringBuilder
            ' clsCharts.CreateFromXML only loads entries containing this tag, matched without
            ' regard to case. Renaming it makes saved charts load as defaults.
            .AppendLine(vbTab & "<Chart>")
            ' The raw ID string is handed to Enclose; no other change to it is made here.
            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.Enclose(mvarID, "<ID>", "</ID>")
            .AppendLine(s)

            ' Written with seconds so that reloading through ExtractDate can restore CreateTime to
            ' the second.
            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseDateWithSeconds(CreateTime, "<CTM>", "</CTM>")
            .AppendLine(s)

            ' The enum is written as its underlying integer, the form that the ChartType read in
            ' CreateFromXML casts back.
            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseInt(CInt(mvarChartType), "<ChartType>", "</ChartType>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarLogScale, "<LogScale>", "</LogScale>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarThickPriceBars, "<ThickPriceBars>", "</ThickPriceBars>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarBlackPriceBars, "<BlackPriceBars>", "</BlackPriceBars>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarBWCandles, "<BWCandles>", "</BWCandles>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarOffsetEMA, "<OffsetEMA>", "</OffsetEMA>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarOffsetSMA, "<OffsetSMA>", "</OffsetSMA>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarShowTrendlines, "<ShowTrendlines>", "</ShowTrendlines>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarCandleCenterLine, "<CandleCenterLine>", "</CandleCenterLine>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarShowTargetBuyLine, "<ShowTargetBuyLine>", "</ShowTargetBuyLine>")
            .AppendLine(s)

            ' Must match the ShowSellAtLine tag read in CreateFromXML.
            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarShowTargetSellLine, "<ShowSellAtLine>", "</ShowSellAtLine>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarShowPaidLine, "<ShowPaidLine>", "</ShowPaidLine>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarShowBreakevenLine, "<ShowBreakevenLine>", "</ShowBreakevenLine>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarShowStopLossLine, "<ShowStopLossLine>", "</ShowStopLossLine>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarHideAllLines, "<HideAllLines>", "</HideAllLines>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseBool(mvarShowShortProfit, "<ShowShortProfit>", "</ShowShortProfit>")
            .AppendLine(s)


            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseInt(mvarEMAOffsetAmt, "<EMAOffsetAmt>", "</EMAOffsetAmt>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseInt(mvarSMAOffsetAmt, "<SMAOffsetAmt>", "</SMAOffsetAmt>")
            .AppendLine(s)

            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseInt(mvarPFReversalBoxes, "<PFReversalBoxes>", "</PFReversalBoxes>")
            .AppendLine(s)

            ' Reads through the property rather than the field; the getter returns the field
            ' unchanged, so the saved value is the same.
            s = vbTab & vbTab & LibLorbetoWin.Globals.modGlobals.cXML.EncloseFloat(PercentageHeight, "<PercentageHeight>", "</PercentageHeight>")
            .AppendLine(s)

            ' Overlays go last, after all scalar fields, inside the Chart element.
            .AppendLine(cOverlays.DataAsXML)
            ' Append rather than AppendLine, so the result ends at the closing tag with no
            ' trailing line break. Any separator between saved charts has to come from the caller.
            .Append(vbTab & "</Chart>")
            ' The string is built fresh on each call, so changes made after one call show up in
            ' the next.
            Return .ToString
        End With
    End Function


    ''' <summary>
    ''' Each call asks the same overlay collection for its enumerator, so a For Each over these
    ''' settings walks the live overlays rather than a snapshot made here.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.cOverlays.GetEnumerator
    End Function
End Class
