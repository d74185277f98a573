' Holds the registered-edition indicator periods. Each is a read-only property that calls
' cSettings.sGet on every access, with the literal second argument as the default. Nothing is
' cached, so callers reading a period inside a loop query settings on each iteration. Key strings
' are spelled as written and do not always match the property name, so a maintainer searching
' stored settings must use the key, not the property.
Imports LibLorbetoWin.Globals

Public Module modPeriodsPro
    Public ReadOnly Property ATRPeriod() As Integer
        Get
            Return cSettings.sGet("ATRPeriod", 14)
        End Get
    End Property
    Public ReadOnly Property CandleShadowMAPeriod() As Integer
        Get
            Return cSettings.sGet("CandleShadowMAPERIOD", 13)
        End Get
    End Property
    ''' <summary>
    ''' CHOAD uses two periods, a short one (default 3) and a long one (default 10), each read
    ''' separately.
    ''' </summary>
    Public ReadOnly Property CHOAD1Period() As Integer
        Get
            Return cSettings.sGet("CHOAD1PERIOD", 3)
        End Get
    End Property
    Public ReadOnly Property CHOAD2Period() As Integer
        Get
            Return cSettings.sGet("CHOAD2PERIOD", 10)
        End Get
    End Property
    Public ReadOnly Property CMFOPeriod() As Integer
        Get
            Return cSettings.sGet("CMFOPERIOD", 15)
        End Get
    End Property
    Public ReadOnly Property CMFO2Period() As Integer
        Get
            Return cSettings.sGet("CMFO2PERIOD", 21)
        End Get
    End Property
    Public ReadOnly Property DIPeriod() As Integer
        Get
            Return cSettings.sGet("DIPERIOD", 14)
        End Get
    End Property
    Public ReadOnly Property ADXPeriod() As Integer
        Get
            Return cSettings.sGet("ADXPERIOD", 14)
        End Get
    End Property
    Public ReadOnly Property FIMA1Period() As Integer
        Get
            Return cSettings.sGet("FIMA1PERIOD", 2)
        End Get
    End Property
    Public ReadOnly Property FIMA2Period() As Integer
        Get
            Return cSettings.sGet("FIMA2PERIOD", 13)
        End Get
    End Property
    Public ReadOnly Property MFIPeriod() As Integer
        Get
            Return cSettings.sGet("MFIPERIOD", 24)
        End Get
    End Property
    Public ReadOnly Property MOM2Period() As Integer
        Get
            Return cSettings.sGet("MOM2PERIOD", 15)
        End Get
    End Property
    Public ReadOnly Property MOM3Period() As Integer
        Get
            Return cSettings.sGet("MOM3PERIOD", 21)
        End Get
    End Property
    Public ReadOnly Property OBVMAPeriod() As Integer
        Get
            Return cSettings.sGet("OBVMAPERIOD", 15)
        End Get
    End Property
    Public ReadOnly Property OBVTriggerPeriod() As Integer
        Get
            Return cSettings.sGet("OBVTriggerPERIOD", 5)
        End Get
    End Property
    Public ReadOnly Property PCRPeriod() As Integer
        Get
            Return cSettings.sGet("PCRPERIOD", 10)
        End Get
    End Property
    Public ReadOnly Property STOPeriod() As Integer
        Get
            Return cSettings.sGet("STOPERIOD", 20)
        End Get
    End Property
    ''' <summary>
    ''' Stored under the key "STOSmoothing", not a PercentD name, with a default of 3.
    ''' </summary>
    Public ReadOnly Property PercentDSmoothing() As Integer
        Get
            Return cSettings.sGet("STOSmoothing", 3)
        End Get
    End Property
    ''' <summary>
    ''' Stored under the key "STOSlowSmoothing"; its default of 3 equals the fast smoothing default.
    ''' </summary>
    Public ReadOnly Property PercentDSlowSmoothing() As Integer
        Get
            Return cSettings.sGet("STOSlowSmoothing", 3)
        End Get
    End Property

    ''' <summary>
    ''' The volume RSI pair uses the same defaults as the price RSI pair in modPeriods, 9 and 14,
    ''' under separate keys.
    ''' </summary>
    Public ReadOnly Property RSIVolPeriod() As Integer
        Get
            Return cSettings.sGet("RSIVolPERIOD", 9)
        End Get
    End Property
    Public ReadOnly Property MARSIVolPeriod() As Integer
        Get
            Return cSettings.sGet("MARSIVolPERIOD", 14)
        End Get
    End Property
    ''' <summary>
    ''' Uses the key "ELDERPERIOD", which is shorter than the property name.
    ''' </summary>
    Public ReadOnly Property ElderRayPeriod() As Integer
        Get
            Return cSettings.sGet("ELDERPERIOD", 21)
        End Get
    End Property
    Public ReadOnly Property CCI1Period() As Integer
        Get
            Return cSettings.sGet("CCI1PERIOD", 14)
        End Get
    End Property
    Public ReadOnly Property CCI2Period() As Integer
        Get
            Return cSettings.sGet("CCI2PERIOD", 20)
        End Get
    End Property
    ''' <summary>
    ''' Both CCI smoothing periods default to 9 but are stored under separate keys, so they can
    ''' diverge.
    ''' </summary>
    Public ReadOnly Property CCISMA1Period() As Integer
        Get
            Return cSettings.sGet("CCISMA1PERIOD", 9)
        End Get
    End Property
    Public ReadOnly Property CCISMA2Period() As Integer
        Get
            Return cSettings.sGet("CCISMA2PERIOD", 9)
        End Get
    End Property
End Module
