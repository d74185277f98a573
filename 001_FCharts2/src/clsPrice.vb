''' <summary>
''' Represents a single price record on a chart along with any extra variables that are calculated for that price
''' </summary>
Public Class clsPrice
    Public Open As Double
    Public High As Double
    Public Low As Double
    Public Close As Double
    Public Volume As Double
    Public VolDiv As Integer
    Public ForceReplaceEarlier As Boolean
    Public OpenInt As Double
    Private mvarDateOfTrade As Date
    Private mvarTimeOfTrade As Date
    Public Intraday As Boolean
    Public Deleted As Boolean
    Private mvarTicker As String = ""

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Copies the record through CreateFromRecord and ignores its result, so a failed copy leaves
    ''' only the fields set before the error.
    ''' </summary>
    Friend Sub New(ByVal tPrice As PriceRecord)
        CreateFromRecord(tPrice)
    End Sub

    Public ReadOnly Property Key() As String
        Get
            Key = mvarKey
        End Get
    End Property
    ''' <summary>
    ''' Empty until DateOfTrade is set, since Key and TimeOfTrade are only updated through that
    ''' setter.
    ''' </summary>
    Private mvarKey As String = ""
    Public Property DateOfTrade() As Date
        Get
            DateOfTrade = mvarDateOfTrade
        End Get
        Set(ByVal value As Date)
            mvarDateOfTrade = value
            ' Seconds are dropped from the key, so two prices within the same minute get equal
            ' keys.
            mvarKey = Format(mvarDateOfTrade, "yyyy-MM-dd HH:mm")
            ' TimeOfTrade keeps hours and minutes on the default date. A value at midnight gets
            ' the plain default date, the same as a date without a time.
            If mvarDateOfTrade.TimeOfDay.TotalMinutes > 0 Then
                Try
                    mvarTimeOfTrade = New Date().Add(New TimeSpan(mvarDateOfTrade.Hour, mvarDateOfTrade.Minute, 0))
                Catch ex As Exception
                    mvarTimeOfTrade = New Date
                End Try
            Else
                mvarTimeOfTrade = New Date
            End If
        End Set
    End Property
    Public Property Ticker() As String
        Get
            Ticker = mvarTicker
        End Get
        Set(ByVal value As String)
            mvarTicker = value
        End Set
    End Property
    Public ReadOnly Property TimeOfTrade() As Date
        Get
            TimeOfTrade = mvarTimeOfTrade
        End Get
    End Property

    Friend Function CreateFromRecord(ByVal tPrice As PriceRecord) As Boolean
        Try
            Me.Open = tPrice.Open
            Me.High = tPrice.High
            Me.Low = tPrice.Low
            Me.Close = tPrice.Close
            ' Going through the property rather than the field also rebuilds Key and TimeOfTrade.
            Me.DateOfTrade = tPrice.DateofTrade
            ' Any nonzero stored flag reads as True. Ticker is not part of the record and is left
            ' unchanged.
            Me.Deleted = CBool(tPrice.Deleted)
            Me.OpenInt = tPrice.OpenInt
            Me.Volume = tPrice.Volume
            Me.Intraday = CBool(tPrice.Intraday)
            Me.VolDiv = tPrice.VolDiv
            CreateFromRecord = True
        Catch ex As Exception
            CreateFromRecord = False
        End Try
    End Function
    Friend Function AsRecord() As PriceRecord
        Dim tPrice As New PriceRecord
        Try
            tPrice.Open = Me.Open
            tPrice.High = Me.High
            tPrice.Low = Me.Low
            tPrice.Close = Me.Close
            tPrice.DateofTrade = Me.DateOfTrade
            ' CInt(True) is -1 in Visual Basic, so a set flag is written back as -1, not 1.
            tPrice.Deleted = CInt(Me.Deleted)
            tPrice.OpenInt = Me.OpenInt
            tPrice.Volume = Me.Volume
            tPrice.Intraday = CInt(Me.Intraday)
            tPrice.VolDiv = Me.VolDiv
            Return tPrice
        Catch ex As Exception
            ' Any failure surfaces as this fixed-message exception.
            Throw New Exception("Error converting price class to record")
        End Try
    End Function
End Class
