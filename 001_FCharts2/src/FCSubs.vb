Option Strict Off
Option Explicit On

''' <summary>
''' Shared helpers of the chart windows, reports and importers: key state, number and ticker
''' formatting, the frequency and span combos, edition limits and Pro menu marks. The other part
''' of this module is in modFCSubs.vb.
''' </summary>
Partial Public Module FCSubs

    ''' <summary>
    ''' Set by SetPrecision: 1 to 6 decimal places, 0 for auto, -1 for no rounding.
    ''' </summary>
    Private mvarPrecision As Integer = 0

    ''' <summary>
    ''' The currency sign put before amounts in reports.
    ''' </summary>
    Public CurrencySymbol As String = "$"

    ''' <summary>
    ''' The Pro mark; items are compared with this one instance when the marks are cleared.
    ''' </summary>
    Private ProImage As Image

    Public Function AltKeyHeld() As Boolean
        Return (Control.ModifierKeys And Keys.Alt) = Keys.Alt
    End Function

    Public Function CtrlKeyHeld() As Boolean
        Return (Control.ModifierKeys And Keys.Control) = Keys.Control
    End Function

    Public Function ShiftKeyHeld() As Boolean
        Return (Control.ModifierKeys And Keys.Shift) = Keys.Shift
    End Function

    Public Sub SetPrecision(ByVal Precision As Integer)
        mvarPrecision = Precision
    End Sub

    ''' <summary>
    ''' A price or indicator value as text at the display precision. Auto gives 2 places from 100
    ''' up, 3 from 1 up and 4 below 1, e.g. 1234.5 gives "1234.50", 2.5 gives "2.500" and 0.0125
    ''' gives "0.0125". No thousands separator is used, so the text reads back with Val.
    ''' </summary>
    Public Function MyRound(ByVal Value As Object) As String
        Dim V As Double = CDbl(Value)
        Dim Places As Integer = mvarPrecision

        If Places < 0 Then Return CStr(V)
        If Places = 0 Then
            If Math.Abs(V) >= 100 Then
                Places = 2
            ElseIf Math.Abs(V) >= 1 Then
                Places = 3
            Else
                Places = 4
            End If
        End If
        Return Format(V, PlacesFormat(Places))
    End Function

    ''' <summary>
    ''' An amount of money as text. Places is a number of decimal places (2 when left out) or a
    ''' format string such as "0.000".
    ''' </summary>
    Public Function MoneyFormat(ByVal Value As Object, Optional ByVal Places As Object = 2) As String
        If TypeOf Places Is String Then Return Format(CDbl(Value), CStr(Places))
        Return Format(CDbl(Value), PlacesFormat(CInt(Places)))
    End Function

    Private Function PlacesFormat(ByVal Places As Integer) As String
        If Places <= 0 Then Return "0"
        Return "0." & New String("0"c, Places)
    End Function

    ''' <summary>
    ''' The ticker as used in file names: trimmed, upper case, and with the characters a file name
    ''' cannot hold replaced by "_". Example: " bhp/n " gives "BHP_N".
    ''' </summary>
    Public Function CleanStockCode(ByVal Ticker As String) As String
        Dim Code As String = UCase(Trim(Ticker))
        For Each c As Char In "\/:*?""<>|"
            Code = Code.Replace(c, "_"c)
        Next
        Return Code
    End Function

    ''' <summary>
    ''' A date field of an import file as yyyyMMdd. Eight digits are taken as already in that form;
    ''' anything else is read as a date of the current culture. Text that is no date gives "".
    ''' </summary>
    Public Function ConvertDate(ByVal DateText As String) As String
        DateText = Trim(DateText)
        If DateText.Length = 8 AndAlso IsNumeric(DateText) Then Return DateText
        If IsDate(DateText) Then Return Format(CDate(DateText), "yyyyMMdd")
        Return ""
    End Function

    ''' <summary>
    ''' The layout every unregistered window uses, and the one that cannot be deleted.
    ''' </summary>
    Public Function DefaultLayoutName() As String
        If Registered Then Return "Default"
        Return "DefaultSE"
    End Function

    ''' <summary>
    ''' Chart panes allowed in one window: 7 for Pro, MaxSEWindowCount (2) for SE.
    ''' </summary>
    Public Function MaxCharts() As Integer
        If Registered Then Return 7
        Return MaxSEWindowCount
    End Function

    ''' <summary>
    ''' The highest user defined indicator number that formulas (UDIn, LASTUDIn) and the UDI export
    ''' reach.
    ''' </summary>
    Public Function MAX_UDI() As Integer
        Return 20
    End Function

    ''' <summary>
    ''' The chart types that plot prices on the date axis; they share trendlines, price details and
    ''' price overlays.
    ''' </summary>
    Public Function IsPriceChart(ByVal ChartType As eChartTypes) As Boolean
        Select Case ChartType
            Case eChartTypes.OHLCType, eChartTypes.OHLCTypeOld, eChartTypes.LineType, eChartTypes.SimpleLineType,
                 eChartTypes.HLCType, eChartTypes.HeikinAshiType, eChartTypes.CandleType, eChartTypes.HollowCandleType
                Return True
        End Select
        Return False
    End Function

    Public Function IntradayFrequency(ByVal Frequency As eFrequency) As Boolean
        Return Frequency > eFrequency.MaxEod
    End Function

#Region "Frequency and span combos"
    ' Combo index i holds FreqNames(i) (pSWITCH, then pDAY = 1 to pYEAR = 4) or
    ' IntradayFreqNames(i) (pSWITCH, then pONEMIN = 10 to pRAWDATA = 20), and SpanNames(i)
    ' (OneMonth = 1 to AllData = 16) or IntraDaySpanNames(i) (OneDay = 20 to AllIntraday = 30).
    Private Const IntradayFreqOffset As Integer = eFrequency.pONEMIN - 1
    Private Const EODSpanOffset As Integer = eSpan.OneMonth
    Private Const IntradaySpanOffset As Integer = eSpan.OneDay

    Public Sub FillFrequency(ByVal Combo As ComboBox, ByVal Intraday As Boolean)
        Combo.Items.Clear()
        If Intraday Then
            Combo.Items.AddRange(FCVar.IntradayFreqNames)
        Else
            Combo.Items.AddRange(FCVar.FreqNames)
        End If
    End Sub

    Public Sub FillSpanCombo(ByVal Combo As ComboBox, ByVal Intraday As Boolean)
        Combo.Items.Clear()
        If Intraday Then
            Combo.Items.AddRange(FCVar.IntraDaySpanNames)
        Else
            Combo.Items.AddRange(FCVar.SpanNames)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 gives pSWITCH, the request to change between the EOD and intraday lists. With
    ''' nothing selected the first bar size of the list is given.
    ''' </summary>
    Public Function GetFrequency(ByVal Intraday As Boolean, ByVal Combo As ComboBox) As eFrequency
        Dim Idx As Integer = Combo.SelectedIndex
        If Idx < 0 Then Idx = 1
        If Idx = 0 Then Return eFrequency.pSWITCH
        If Intraday Then Return Idx + IntradayFreqOffset
        Return Idx
    End Function

    ''' <summary>
    ''' With nothing selected the first span of the list is given.
    ''' </summary>
    Public Function GetSpan(ByVal Intraday As Boolean, ByVal Combo As ComboBox) As eSpan
        Dim Idx As Integer = Math.Max(Combo.SelectedIndex, 0)
        If Intraday Then Return Idx + IntradaySpanOffset
        Return Idx + EODSpanOffset
    End Function

    ''' <summary>
    ''' A frequency that the filled list does not hold leaves the selection as it was.
    ''' </summary>
    Public Sub SelectFrequencyInCombo(ByVal Combo As ComboBox, ByVal Frequency As eFrequency)
        Dim Idx As Integer = Frequency
        If IntradayFrequency(Frequency) Then Idx = Frequency - IntradayFreqOffset
        If Idx >= 0 And Idx < Combo.Items.Count Then Combo.SelectedIndex = Idx
    End Sub

    Public Sub SelectSpanInCombo(ByVal Combo As ComboBox, ByVal Intraday As Boolean, ByVal Span As eSpan)
        Dim Idx As Integer
        If Intraday Then
            Idx = Span - IntradaySpanOffset
        Else
            Idx = Span - EODSpanOffset
        End If
        If Idx >= 0 And Idx < Combo.Items.Count Then Combo.SelectedIndex = Idx
    End Sub
#End Region

    ''' <summary>
    ''' Puts the Pro image on every disabled menu item, at every level, and takes it off items that
    ''' are enabled again. Separators and other items without a menu are left alone.
    ''' </summary>
    Public Sub MarkProMenuItems(ByVal Items As ToolStripItemCollection)
        If ProImage Is Nothing Then ProImage = My.Resources.Resources.Pro
        For Each Item As ToolStripItem In Items
            If TypeOf Item Is ToolStripMenuItem Then
                If Not Item.Enabled Then
                    Item.Image = ProImage
                ElseIf Item.Image Is ProImage Then
                    Item.Image = Nothing
                End If
                MarkProMenuItems(DirectCast(Item, ToolStripMenuItem).DropDownItems)
            End If
        Next
    End Sub

End Module
