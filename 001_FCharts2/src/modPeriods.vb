' Exposes core indicator periods as read-only properties. Each Get calls cSettings.sGet every time
' it is read, so a changed setting takes effect on the next read with no caching. The number after
' each key is the default passed to sGet, for example 13 and 21 for the two MACD periods.
Imports LibLorbetoWin.Globals

Public Module modPeriods
    Public ReadOnly Property MACD1Period() As Integer
        Get
            Return cSettings.sGet("MACD1PERIOD", 13)
        End Get
    End Property
    Public ReadOnly Property MACD2Period() As Integer
        Get
            Return cSettings.sGet("MACD2PERIOD", 21)
        End Get
    End Property
    Public ReadOnly Property MACDSignalPeriod() As Integer
        Get
            Return cSettings.sGet("MACDSignalPeriod", 8)
        End Get
    End Property
    ''' <summary>
    ''' Despite the name, this holds a multiplier read under the same scheme, defaulting to 1.
    ''' </summary>
    Public ReadOnly Property MACDHistExagg() As Integer
        Get
            Return cSettings.sGet("MACDHistExagg", 1)
        End Get
    End Property
    Public ReadOnly Property MOM1Period() As Integer
        Get
            Return cSettings.sGet("MOM1PERIOD", 10)
        End Get
    End Property
    Public ReadOnly Property RSIPeriod() As Integer
        Get
            Return cSettings.sGet("RSIPERIOD", 9)
        End Get
    End Property
    Public ReadOnly Property MARSIPeriod() As Integer
        Get
            Return cSettings.sGet("MARSIPERIOD", 14)
        End Get
    End Property
    ''' <summary>
    ''' This is a Boolean flag rather than a period, read the same way and defaulting to True.
    ''' </summary>
    Public ReadOnly Property UseCalculatedRSI() As Boolean
        Get
            Return cSettings.sGet("UseCalculatedRSI", True)
        End Get
    End Property
End Module
