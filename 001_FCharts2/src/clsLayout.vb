Imports FCharts2.FCSubs
Imports System.Text
Imports LibLorbetoWin.Globals.modGlobals

''' <summary>
''' One saved screen layout: chart settings, panel visibility flags and the last ticker, rating and
''' watch viewed. It is read by CreateFromXML and written by DataAsXML, whose tag names must match.
''' </summary>
Public Class clsLayout
    ''' <summary>
    ''' Created once with the layout and never replaced. Clear and CreateFromXML empty and refill
    ''' this same instance, so any caller holding a chart setting from ChartSettings keeps using
    ''' whatever it held before a reload.
    ''' </summary>
    Private mvarChartSettings As New clsCharts
    ''' <summary>
    ''' ID and Name start as empty strings rather than Nothing. A layout that was never loaded still
    ''' writes empty ID and Name elements instead of failing in DataAsXML.
    ''' </summary>
    Private mvarID As String = ""
    Private mvarName As String = ""
    ''' <summary>
    ''' Four slots, indexed 0 to 3. The XML tags number them 1 to 4.
    ''' </summary>
    Private mvarMainFormulaID(3) As String
    ''' <summary>
    ''' Only CreateFromXML limits this to the range 1 to MaxCharts(). The ChartCount setter stores
    ''' any integer, and DataAsXML writes it unchanged, so an out-of-range value set in code is
    ''' corrected only after a save and reload.
    ''' </summary>
    Private mvarChartCount As Integer
    Private mvarLastTickerViewed As String = ""
    Private mvarLastRatingViewed As Integer
    Private mvarLastWatchIDViewed As Integer
    Private mvarFormulae12Visible As Boolean
    Private mvarStatusVisible As Boolean
    Private mvarInfoBarsVisible As Boolean
    Private mvarSequential12 As Boolean
    Private mvarFormulae34Visible As Boolean
    Private mvarDatePickerVisible As Boolean
    Private mvarSequential34 As Boolean
    Private mvarFixedPriceScaleVisible As Boolean
    ''' <summary>
    ''' An empty string means no second code is set. It also decides whether DataAsXML writes a
    ''' SecondStockCode element at all, and CreateFromXML reads that element last.
    ''' </summary>
    Private mvarSecondStockCode As String = ""
    ''' <summary>
    ''' Span and Freq travel through the XML as the numeric values of their enums, via EncloseInt
    ''' and ExtractInt.
    ''' </summary>
    Private mvarSpan As eSpan
    Private mvarFreq As eFrequency

    Public Property ID As String
        Get
            ID = mvarID
        End Get
        Set(value As String)
            mvarID = value
        End Set
    End Property

    Public Property Name As String
        Get
            Name = mvarName
        End Get
        Set(value As String)
            mvarName = value
        End Set
    End Property

    Public Property SecondStockCode As String
        Get
            SecondStockCode = mvarSecondStockCode
        End Get
        Set(value As String)
            mvarSecondStockCode = value
        End Set
    End Property

    ''' <summary>
    ''' The index is passed straight to clsCharts.
    ''' </summary>
    Default Public ReadOnly Property ChartSettings(Index As Integer) As clsChartSettings
        Get
            ' Because this is the Default property, callers can write layout(i) to reach a chart's
            ' settings. The range and base of i are whatever clsCharts accepts.
            ChartSettings = mvarChartSettings(Index)
        End Get
    End Property

    ''' <summary>
    ''' Index is zero-based, 0 to 3. Any other index throws.
    ''' </summary>
    Public Property MainFormulaID(ByVal Index As Integer) As String
        Get
            ' Slot n-1 is saved and loaded under the tag MainFormulaID n. For example,
            ' MainFormulaID(2) round-trips through the MainFormulaID3 element.
            MainFormulaID = mvarMainFormulaID(Index)
        End Get
        Set(Value As String)
            mvarMainFormulaID(Index) = Value
        End Set
    End Property

    Public Property ChartCount As Integer
        Get
            ChartCount = mvarChartCount
        End Get
        Set(value As Integer)
            mvarChartCount = value
        End Set
    End Property

    Public Property LastTickerViewed As String
        Get
            LastTickerViewed = mvarLastTickerViewed
        End Get
        Set(value As String)
            mvarLastTickerViewed = value
        End Set
    End Property

    Public Property LastRatingViewed As Integer
        Get
            LastRatingViewed = mvarLastRatingViewed
        End Get
        Set(value As Integer)
            mvarLastRatingViewed = value
        End Set
    End Property

    Public Property LastWatchIDViewed As Integer
        Get
            LastWatchIDViewed = mvarLastWatchIDViewed
        End Get
        Set(Value As Integer)
            mvarLastWatchIDViewed = Value
        End Set
    End Property

    Public Property Formulae12Visible As Boolean
        Get
            Formulae12Visible = mvarFormulae12Visible
        End Get
        Set(value As Boolean)
            mvarFormulae12Visible = value
        End Set
    End Property

    Public Property StatusVisible As Boolean
        Get
            StatusVisible = mvarStatusVisible
        End Get
        Set(Value As Boolean)
            mvarStatusVisible = Value
        End Set
    End Property

    Public Property FixedPriceScaleVisible As Boolean
        Get
            FixedPriceScaleVisible = mvarFixedPriceScaleVisible
        End Get
        Set(Value As Boolean)
            mvarFixedPriceScaleVisible = Value
        End Set
    End Property

    Public Property InfoBarsVisible As Boolean
        Get
            InfoBarsVisible = mvarInfoBarsVisible
        End Get
        Set(Value As Boolean)
            mvarInfoBarsVisible = Value
        End Set
    End Property

    Public Property Sequential12 As Boolean
        Get
            Sequential12 = mvarSequential12
        End Get
        Set(value As Boolean)
            mvarSequential12 = value
        End Set
    End Property

    Public Property Formulae34Visible As Boolean
        Get
            Formulae34Visible = mvarFormulae34Visible
        End Get
        Set(value As Boolean)
            mvarFormulae34Visible = value
        End Set
    End Property

    Public Property DatePickerVisible As Boolean
        Get
            DatePickerVisible = mvarDatePickerVisible
        End Get
        Set(value As Boolean)
            mvarDatePickerVisible = value
        End Set
    End Property

    Public Property Sequential34 As Boolean
        Get
            Sequential34 = mvarSequential34
        End Get
        Set(value As Boolean)
            mvarSequential34 = value
        End Set
    End Property

    Public Property Span As eSpan
        Get
            Span = mvarSpan
        End Get
        Set(value As eSpan)
            mvarSpan = value
        End Set
    End Property

    Public Property Freq As eFrequency
        Get
            Freq = mvarFreq
        End Get
        Set(value As eFrequency)
            mvarFreq = value
        End Set
    End Property

    ''' <summary>
    ''' Clears only the chart settings. Other fields keep their values until CreateFromXML
    ''' overwrites them.
    ''' </summary>
    Public Sub Clear()
        ' CreateFromXML calls this first. Anything else that needs a full reset must set the
        ' scalar properties itself.
        mvarChartSettings.Clear()
    End Sub

    ''' <summary>
    ''' Chart settings are cleared before reading, so charts from a previous layout never mix with
    ''' the new ones.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        CreateFromXML = False
        Dim lngLoop As Integer

        ' Without this step, the charts parsed below could land on top of whatever the previous
        ' layout left in mvarChartSettings.
        Clear()

        ' Each value is found by its own start and end tags. The order of the reads here does not
        ' need to follow the order DataAsXML writes them in; for example, ID is read first but
        ' written near the end.
        mvarID = cXML.ExtractBetweenTags(XMLData, "<ID>", "</ID>")
        'main formula id
        For lngLoop = 1 To 4
            ' Tag n fills slot n-1. For example, <MainFormulaID1> goes to slot 0.
            mvarMainFormulaID(lngLoop - 1) = cXML.ExtractBetweenTags(XMLData, "<MainFormulaID" & CStr(lngLoop) & ">", "</MainFormulaID" & CStr(lngLoop) & ">")
        Next
        mvarChartCount = cXML.ExtractInt(XMLData, "<ChartCount>", "</ChartCount>")
        ' ChartCount is clamped to 1..MaxCharts(), so a missing or zero count becomes 1.
        If mvarChartCount < 1 Then mvarChartCount = 1
        ' A stored count above MaxCharts() is lowered to MaxCharts(), so a layout saved with more
        ' charts than are now allowed still loads.
        If mvarChartCount > MaxCharts() Then mvarChartCount = MaxCharts()
        Dim strCharts As String
        ' The whole Charts section goes to clsCharts, which parses each chart's settings. This
        ' class never reads individual chart values from the XML itself.
        strCharts = cXML.ExtractWithTags(XMLData, "<Charts>", "</Charts>")
        mvarChartSettings.CreateFromXML(strCharts)
        ' Name and LastTickerViewed are read with ExtractString to match the EncloseString calls
        ' that write them. ID and SecondStockCode use ExtractBetweenTags, to match Enclose.
        mvarName = cXML.ExtractString(XMLData, "<Name>", "</Name>")
        mvarLastTickerViewed = cXML.ExtractString(XMLData, "<LastTickerViewed>", "</LastTickerViewed>")
        mvarLastRatingViewed = cXML.ExtractInt(XMLData, "<LastRatingViewed>", "</LastRatingViewed>")
        ' Span and Freq are stored as plain integers. Renumbering eSpan or eFrequency would change
        ' what saved layouts load as.
        mvarSpan = cXML.ExtractInt(XMLData, "<Span>", "</Span>")
        mvarFreq = cXML.ExtractInt(XMLData, "<Freq>", "</Freq>")
        mvarLastWatchIDViewed = cXML.ExtractInt(XMLData, "<LastWatchIDViewed>", "</LastWatchIDViewed>")
        ' Each visibility flag is read with ExtractBool to match the EncloseBool that wrote it.
        ' Renaming a tag on one side only would leave that flag at whatever ExtractBool returns
        ' when its tags are absent.
        mvarFormulae12Visible = cXML.ExtractBool(XMLData, "<Formulae12Visible>", "</Formulae12Visible>")
        mvarStatusVisible = cXML.ExtractBool(XMLData, "<StatusVisible>", "</StatusVisible>")
        mvarInfoBarsVisible = cXML.ExtractBool(XMLData, "<InfoBarsVisible>", "</InfoBarsVisible>")
        mvarSequential12 = cXML.ExtractBool(XMLData, "<Sequential12>", "</Sequential12>")
        mvarFixedPriceScaleVisible = cXML.ExtractBool(XMLData, "<FixedPriceScaleVisible>", "</FixedPriceScaleVisible>")
        mvarFormulae34Visible = cXML.ExtractBool(XMLData, "<Formulae34Visible>", "</Formulae34Visible>")
        mvarDatePickerVisible = cXML.ExtractBool(XMLData, "<DatePickerVisible>", "</DatePickerVisible>")
        mvarSequential34 = cXML.ExtractBool(XMLData, "<Sequential34>", "</Sequential34>")
        ' DataAsXML omits this element when the code is empty.
        mvarSecondStockCode = cXML.ExtractBetweenTags(XMLData, "<SecondStockCode>", "</SecondStockCode>")
    End Function

    ''' <summary>
    ''' Writes one tab-indented element per line inside &lt;Layout&gt;. The chart settings come
    ''' last, after all the single values.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim strData As String
        Dim sb As New StringBuilder
        Dim i As Integer

        ' The Layout wrapper is not used when reading. CreateFromXML searches the whole string for
        ' each inner element, so a caller may embed this text inside a larger document.
        sb.AppendLine("<Layout>")
        'main formula id
        For i = 1 To 4
            ' The loop maps i = 1..4 onto slots 0..3. For example, i = 1 writes
            ' mvarMainFormulaID(0) as MainFormulaID1, the same mapping CreateFromXML uses on the
            ' way back.
            strData = vbTab & cXML.EncloseString(mvarMainFormulaID(i - 1), "<MainFormulaID" & CStr(i) & ">", "</MainFormulaID" & CStr(i) & ">")
            sb.AppendLine(strData)
        Next

        ' The count is written exactly as stored. A stored 0 is written as 0 and becomes 1 on the
        ' next load.
        strData = vbTab & cXML.EncloseInt(mvarChartCount, "<ChartCount>", "</ChartCount>")
        sb.AppendLine(strData)

        strData = vbTab & cXML.EncloseString(mvarName, "<Name>", "</Name>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseString(mvarLastTickerViewed, "<LastTickerViewed>", "</LastTickerViewed>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseInt(mvarLastRatingViewed, "<LastRatingViewed>", "</LastRatingViewed>")
        sb.AppendLine(strData)
        ' Enums are written as their integer values, matching how CreateFromXML reads them.
        strData = vbTab & cXML.EncloseInt(mvarSpan, "<Span>", "</Span>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseInt(mvarFreq, "<Freq>", "</Freq>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseInt(mvarLastWatchIDViewed, "<LastWatchIDViewed>", "</LastWatchIDViewed>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarFormulae12Visible, "<Formulae12Visible>", "</Formulae12Visible>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarStatusVisible, "<StatusVisible>", "</StatusVisible>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarInfoBarsVisible, "<InfoBarsVisible>", "</InfoBarsVisible>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarSequential12, "<Sequential12>", "</Sequential12>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarFormulae34Visible, "<Formulae34Visible>", "</Formulae34Visible>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarDatePickerVisible, "<DatePickerVisible>", "</DatePickerVisible>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarFixedPriceScaleVisible, "<FixedPriceScaleVisible>", "</FixedPriceScaleVisible>")
        sb.AppendLine(strData)
        strData = vbTab & cXML.EncloseBool(mvarSequential34, "<Sequential34>", "</Sequential34>")
        sb.AppendLine(strData)
        ' ID uses Enclose, not EncloseString, and is read back with ExtractBetweenTags. When
        ' changing either writer, change its matching reader too.
        strData = vbTab & cXML.Enclose(mvarID, "<ID>", "</ID>")
        sb.AppendLine(strData)

        ' Only written when a second code is set.
        If mvarSecondStockCode <> "" Then
            strData = vbTab & cXML.Enclose(mvarSecondStockCode, "<SecondStockCode>", "</SecondStockCode>")
            sb.AppendLine(strData)
        End If

        ' CreateFromXML extracts the Charts section by its tags. The text clsCharts returns here
        ' must contain those tags for a save and load round trip to restore the charts. This text
        ' is appended without the tab indent the single values get.
        strData = mvarChartSettings.DataAsXML()
        sb.AppendLine(strData)

        ' Append rather than AppendLine, so the returned string ends with the closing tag and has
        ' no trailing line break.
        sb.Append("</Layout>")
        DataAsXML = sb.ToString
    End Function

End Class
