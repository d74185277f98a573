' Loads and exposes the chart-drawing settings: colours, Fibonacci percentages and fan angles for
' drawn lines, plus the per-indicator colour list used by a colour picker. InitArrays fills the
' shared Fib and fan arrays from cSettings once per run, guarded by the private Initialised flag.
' InitialiseMMA seeds the default MMA colours, which FillColourCombo later reads for the
' registered-only MMA entries. FillColourCombo rebuilds a ComboBox and a Collection together,
' through AddColour, so the two stay in the same order. LineName turns an eLineModes value into
' display text.
Imports LibLorbetoWin.Globals

Public Module modLinesSubs
    ''' <summary>
    ''' Set True only after InitArrays reads every setting without an exception; once True, later
    ''' calls skip reloading.
    ''' </summary>
    Private Initialised As Boolean
    ''' <summary>
    ''' Indices 1 to 6 get red and 7 to 12 get black, so DefaultMMAColour(3) is red and
    ''' DefaultMMAColour(9) is black; index 0 is not set here.
    ''' </summary>
    Public Sub InitialiseMMA()
        Try
            Dim i As Integer
            For i = 1 To 6
                DefaultMMAColour(i) = LibLorbeto.cColours.modColours.RedInk
            Next
            For i = 7 To 12
                DefaultMMAColour(i) = LibLorbeto.cColours.modColours.BlackInk
            Next
        Catch ex As Exception
            ' An exception is logged and swallowed, so any entries already assigned keep their new
            ' colours.
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True without rereading anything once a load has succeeded, so settings changed later
    ''' in the run are not picked up here. If any step throws, the flag stays False and the next
    ''' call repeats the whole load, overwriting whatever was partly written.
    ''' </summary>
    Public Function InitArrays() As Boolean
        If Initialised Then Return True
        Try
            LoadColours()
        Dim Registered = FCVar.Registered

        ' The second argument of each cSettings.sGet call is the default passed in, for example 6
        ' Fib lines and 9 fan lines.
        TotalFibLines = cSettings.sGet("TotalFibLines", 6)
        TotalFanLines = cSettings.sGet("TotalFanLines", 9)

        ' Fib keys match the array index (FibPC0 goes to FibPercent(0)). The defaults for indices
        ' 0 to 5 are 0, 23.6, 38.2, 50, 61.8 and 100, which covers the default TotalFibLines of 6.
        ' Indices 6 to 9 also default to 100.
        FibPercent(0) = cSettings.sGet("FibPC0", 0)
        FibPercent(1) = cSettings.sGet("FibPC1", 23.6)
        FibPercent(2) = cSettings.sGet("FibPC2", 38.2)
        FibPercent(3) = cSettings.sGet("FibPC3", 50)
        FibPercent(4) = cSettings.sGet("FibPC4", 61.8)
        FibPercent(5) = cSettings.sGet("FibPC5", 100)
        FibPercent(6) = cSettings.sGet("FibPC6", 100)
        FibPercent(7) = cSettings.sGet("FibPC7", 100)
        FibPercent(8) = cSettings.sGet("FibPC8", 100)
        FibPercent(9) = cSettings.sGet("FibPC9", 100)

        ' Fan angles use a shifted index: key FanAngle0 fills FanAngle(1) and FanAngle8 fills
        ' FanAngle(9), so FanAngle(0) is never set here. The defaults fall from 82.5 down to 7.5
        ' across the nine entries.
        FanAngle(1) = cSettings.sGet("FanAngle0", 82.5)
        FanAngle(2) = cSettings.sGet("FanAngle1", 75)
        FanAngle(3) = cSettings.sGet("FanAngle2", 71.25)
        FanAngle(4) = cSettings.sGet("FanAngle3", 63.75)
        FanAngle(5) = cSettings.sGet("FanAngle4", 45)
        FanAngle(6) = cSettings.sGet("FanAngle5", 26.25)
        FanAngle(7) = cSettings.sGet("FanAngle6", 18.75)
        FanAngle(8) = cSettings.sGet("FanAngle7", 15)
        FanAngle(9) = cSettings.sGet("FanAngle8", 7.5)

        ' Builds keys such as "Fib3Colour" and "Fib3Dotted" for indices 0 to 9. Every Fib line
        ' defaults to dark red and dotted.
        For i As Integer = 0 To 9
            FibColour(i) = cSettings.sGet("Fib" & i & "Colour", LibLorbeto.cColours.modColours.DarkRedInk)
            FibDotted(i) = cSettings.sGet("Fib" & i & "Dotted", True)
        Next

        ' Fan colours use indices 0 to 8, matching the keys Fan0Colour to Fan8Colour. This differs
        ' from the 1 to 9 indexing used for FanAngle.
        For i As Integer = 0 To 8
            FanColour(i) = cSettings.sGet("Fan" & i & "Colour", LibLorbeto.cColours.modColours.DarkRedInk)
        Next

            Initialised = True
        Catch ex As Exception
            Initialised = False
        End Try
        ' Reports whether this call, or an earlier one, finished the full load.
        Return Initialised
    End Function

    ''' <summary>
    ''' Empties both containers, then adds entries in a fixed order, so combo index i matches
    ''' Colours item i+1 (Collection is 1-based) as long as every add succeeds. Entries that only
    ''' show when FCVar.Registered is True are skipped otherwise. Unregistered users therefore see a
    ''' shorter list with the same relative order.
    ''' </summary>
    Public Sub FillColourCombo(ByRef cmbColours As ComboBox, ByRef Colours As Collection)

        cmbColours.Items.Clear()
        Colours.Clear()
        ' Entries passing style 0, thickness 1 and True have HideLineChanges set, meaning only the
        ' colour is meant to be edited. Entries passing a style and thickness use the current
        ' module values.
        AddColour(cmbColours, Colours, "Foreground", DefaultForegroundColour, ForegroundColour, 0, 1, True)
        AddColour(cmbColours, Colours, "Background", DefaultBackgroundColour, BackgroundColour, 0, 1, True)
        AddColour(cmbColours, Colours, "Gridlines", DefaultGridLinesColour, GridLinesColour, 0, 1, True)
        AddColour(cmbColours, Colours, "Comments", DefaultCommentsColour, CommentsColour, 0, 1, True)

        AddColour(cmbColours, Colours, "LineChart", DefaultLineChartColour, LineChartColour, 0, 1, True)
        AddColour(cmbColours, Colours, "CandleUp", DefaultCandleUpColour, CandleUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "CandleDown", DefaultCandleDownColour, CandleDownColour, 0, 1, True)
        AddColour(cmbColours, Colours, "OHLCUp", DefaultOHLCUpColour, OHLCUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "OHLCDown", DefaultOHLCDownColour, OHLCDownColour, 0, 1, True)
        AddColour(cmbColours, Colours, "EMA1", DefaultEMA1Colour, EMA1Colour, EMA1Style, EMA1Thickness)
        AddColour(cmbColours, Colours, "EMA2", DefaultEMA2Colour, EMA2Colour, EMA2Style, EMA2Thickness)
        AddColour(cmbColours, Colours, "EMA3", DefaultEMA3Colour, EMA3Colour, EMA3Style, EMA3Thickness)
        AddColour(cmbColours, Colours, "SMA1", DefaultSMA1Colour, SMA1Colour, SMA1Style, SMA1Thickness)
        AddColour(cmbColours, Colours, "SMA2", DefaultSMA2Colour, SMA2Colour, SMA2Style, SMA2Thickness)
        AddColour(cmbColours, Colours, "SMA3", DefaultSMA3Colour, SMA3Colour, SMA3Style, SMA3Thickness)
        AddColour(cmbColours, Colours, "MOM1", DefaultMOM1Colour, MOM1Colour, 0, 1, True)
        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "MOM2", DefaultMOM2Colour, MOM2Colour, 0, 1, True)
            AddColour(cmbColours, Colours, "MOM3", DefaultMOM3Colour, MOM3Colour, 0, 1, True)
        End If

        AddColour(cmbColours, Colours, "MACDSignal", DefaultMACDSignalColour, MACDSignalColour, MACDSignalStyle, MACDSignalThickness)
        AddColour(cmbColours, Colours, "MACDLine", DefaultMACDLineColour, MACDLineColour, MACDLineStyle, MACDLineThickness)
        AddColour(cmbColours, Colours, "MACDHist", DefaultMACDHistColour, MACDHistColour, 0, 1, True)

        AddColour(cmbColours, Colours, "VolumeUp", DefaultVolumeUpColour, VolumeUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeDown", DefaultVolumeDownColour, VolumeDownColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeOverlay", DefaultVolumeOverlayColour, VolumeOverlayColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeMAOverlay", DefaultMAVolumeOverlayColour, VolumeMAOverlayColour, 0, 1, True)
        AddColour(cmbColours, Colours, "MAVol", DefaultMAVolColour, MAVolColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeOverlayUp", DefaultVolumeOverlayUpColour, VolumeOverlayUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeOverlayDown", DefaultVolumeOverlayDownColour, VolumeOverlayDownColour, 0, 1, True)

        AddColour(cmbColours, Colours, "HighMA", DefaultHighMAColour, HighMAColour, HighMAStyle, 1)
        AddColour(cmbColours, Colours, "LowMA", DefaultLowMAColour, LowMAColour, LowMAStyle, 1)

        AddColour(cmbColours, Colours, "ATR", DefaultATRColour, ATRColour, ATRStyle, 1)
        AddColour(cmbColours, Colours, "TR", DefaultTRColour, TRColour, TRStyle, 1)

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "PBAND", DefaultpBandColour, pBandColour, pBandStyle, 1)
            AddColour(cmbColours, Colours, "NBAND", DefaultnBandColour, nBandColour, nBandStyle, 1)
            AddColour(cmbColours, Colours, "CBAND", DefaultcBandColour, cBandColour, cBandStyle, 1)
        End If

        AddColour(cmbColours, Colours, "RSI", DefaultRSIColour, RSIColour, RSIStyle, 1)
        AddColour(cmbColours, Colours, "MARSI", DefaultMARSIColour, MARSIColour, MARSIStyle, 1)
        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "PercentD", DefaultPercentDColour, PercentDColour, PercentDStyle, 1)
            AddColour(cmbColours, Colours, "PercentK", DefaultPercentKColour, PercentKColour, PercentKStyle, 1)
        End If


        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "OBV", DefaultOBVColour, OBVColour, OBVStyle, 1)
            AddColour(cmbColours, Colours, "OBVMA", DefaultOBVMAColour, OBVMAColour, OBVMAStyle, 1)
            AddColour(cmbColours, Colours, "OBVTrigger", DefaultOBVTriggerColour, OBVTriggerColour, OBVTriggerStyle, 1)
        End If

        If FCVar.Registered Then
            ' Adds MMA1 to MMA12, pairing each with DefaultMMAColour(i), so InitialiseMMA must
            ' have run for these defaults to be filled.
            For i As Integer = 1 To 12
                AddColour(cmbColours, Colours, "MMA" & CStr(i), DefaultMMAColour(i), MMAColour(i), 0, 1, True)
            Next
        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "FI", DefaultFiColour, FiColour, 0, 1, True)
            AddColour(cmbColours, Colours, "FIMA1", DefaultFima1Colour, Fima1Colour, 0, 1, True)
            AddColour(cmbColours, Colours, "FIMA2", DefaultFima2Colour, Fima2Colour, 0, 1, True)
        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "ADx", DefaultADxColour, ADxColour, ADxStyle, 1)
            AddColour(cmbColours, Colours, "PDI", DefaultPDIColour, PDIColour, PDIStyle, 1)
            AddColour(cmbColours, Colours, "MDI", DefaultMDIColour, MDIColour, MDIStyle, 1)
        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "LSQR", DefaultLSQRColour, LSQRColour, LSQRStyle, 1)
        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "CVOL", DefaultCVOLColour, CVOLColour, CVOLStyle, 1)
            AddColour(cmbColours, Colours, "CVOLMA", DefaultCVOLMAColour, CVOLMAColour, CVOLMAStyle, 1)
            AddColour(cmbColours, Colours, "CCI", DefaultCCIColour, CCIColour, CCIStyle, 1)
            AddColour(cmbColours, Colours, "CCI2", DefaultCCI2Colour, CCI2Colour, CCI2Style, 1)
            AddColour(cmbColours, Colours, "GANNUP", DefaultGannUpColour, GannUpColour, 0, 1, True)
            AddColour(cmbColours, Colours, "GANNDOWN", DefaultGannDownColour, GannDownColour, 0, 1, True)

        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "BollUpper", DefaultBollUpperColour, BollUpperColour, BollUpperStyle, 1)
            AddColour(cmbColours, Colours, "BollLower", DefaultBollLowerColour, BollLowerColour, BollLowerStyle, 1)
            AddColour(cmbColours, Colours, "BollMid", DefaultBollMidColour, BollMidColour, BollMidStyle, 1)
        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "Darvas", DefaultDarvasColour, DarvasColour, 0, 1, True)
            AddColour(cmbColours, Colours, "DarvasUpper", DefaultDarvasUpperColour, DarvasUpperColour, 0, 1, True)
            AddColour(cmbColours, Colours, "DarvasLower", DefaultDarvasLowerColour, DarvasLowerColour, 0, 1, True)
        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "CompareTo", DefaultCompareToColour, CompareToColour, CompareToStyle, 1)
            ' Bull and Bear read their current colour straight from settings, falling back to the
            ' default colour, rather than from a module variable.
            AddColour(cmbColours, Colours, "Bull", DefaultBullColour, cSettings.sGet("BullColour", DefaultBullColour), 0, 1, True)
            AddColour(cmbColours, Colours, "Bear", DefaultBearColour, cSettings.sGet("BearColour", DefaultBearColour), 0, 1, True)
        End If

        If FCVar.Registered Then
            AddColour(cmbColours, Colours, "PFUp", DefaultPFUpColour, PFUpColour, 0, 1, True)
            AddColour(cmbColours, Colours, "PFDown", DefaultPFDownColour, PFDownColour, 0, 1, True)
        End If
        ' Selects the first entry, "Foreground", because it is added unconditionally first. This
        ' assumes at least one item was added.
        cmbColours.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds one clsLinesColour record keyed by IndName in the Collection and adds the same name
    ''' to the combo. IndName must be unique within a fill because it is the Collection key.
    ''' </summary>
    Private Sub AddColour(ByRef cmbColours As ComboBox, ByRef Colours As Collection, _
                ByVal IndName As String, ByVal DefaultColour As System.Drawing.Color, ByVal IndColour As System.Drawing.Color, _
                ByVal LineStyle As Integer, ByVal Thickness As Integer, Optional ByVal HideLineChanges As Boolean = False)
        ' Any error is logged, and Resume Next continues with the statement after the failing one.
        ' So if Colours.Add raises, for example on a duplicate key, the name is still added to the
        ' combo.
        On Error GoTo L0
        Dim c As New clsLinesColour
        c.Indicator = IndName
        c.Colour = IndColour
        c.DefaultColour = DefaultColour
        c.LineStyle = LineStyle
        ' A thickness of 0 is stored as 1; other values pass through unchanged.
        If Thickness = 0 Then Thickness = 1
        c.Thickness = Thickness
        c.HideLineChanges = HideLineChanges
        Colours.Add(c, IndName)

        cmbColours.Items.Add(IndName)
        Exit Sub
L0:
        cLog.AddAction(Err().Description, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Assigns the result through the function name. Any eLineModes value not listed, including
    ''' future members, yields "Unknown".
    ''' </summary>
    Public Function LineName(ByVal Style As eLineModes) As String
        Select Case Style
            Case eLineModes.eAPF : LineName = "Pitchfork"
            Case eLineModes.eArc : LineName = "Arc"
            Case eLineModes.eBox : LineName = "Box"
            Case eLineModes.eCircle : LineName = "Circle"
            Case eLineModes.eComment : LineName = "Comment"
            Case eLineModes.eEllipse : LineName = "Ellipse"
            Case eLineModes.eFan : LineName = "Fan"
            Case eLineModes.eHFib : LineName = "Horizontal Fib"
            Case eLineModes.eInfinite : LineName = "Infinite"
            Case eLineModes.eLSQR : LineName = "LSQR"
            Case eLineModes.eParallel : LineName = "Parallel"
            Case eLineModes.ePlain : LineName = "Trendline"
            Case eLineModes.eVFib : LineName = "Fibonacci Lines"
            Case eLineModes.ePeak : LineName = "Peak"
            Case eLineModes.eTrough : LineName = "Trough"
            Case Else : LineName = "Unknown"
        End Select
    End Function
End Module
