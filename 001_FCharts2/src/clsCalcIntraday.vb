' Aggregates a range of fine-grained price inputs into coarser intraday bars of a chosen number of
' minutes. Calc walks the inputs once, building up high, low, volume and close for the bar in
' progress. For each input it asks NewBar whether enough time has passed since that bar's first
' input. Each finished bar is stored in a collection, and the collection is then copied into the
' parallel Open, High, Low, Close, Volume and Dates arrays. Value1 exposes the closes.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals

Public Class clsCalcIntraday
    Implements Indicator

    Private mvarOpen() As Double
    Private mvarHigh() As Double
    Private mvarLow() As Double
    Private mvarClose() As Double
    Private mvarVolume() As Double
    Private mvarDate() As Date

#Region "Public methods and Properties, Implementing base class"

    Public Sub New()
        MyBase.New()
        ' Before the first Calc only the Open array exists, with two zero elements; the other
        ' arrays are Nothing.
        ReDim mvarOpen(1)
    End Sub

    ''' <summary>
    ''' An exception is logged and returns False; on success every output array is rebuilt with one
    ''' element per bar.
    ''' </summary>
    Public Function Calc(ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double, ByVal Volumes() As Double, ByVal Dates() As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer, ByVal Freq As eFrequency) As Boolean

        Dim RetVal As Boolean = False

        Dim Price As Integer
        Dim DateOfTrade As Date
        Dim High, Low, Open, Close As Double
        Dim Volume As Long
        Dim LastDate As Date
        Dim firstPriceOfBar As Integer
        Dim N As Integer
        Dim cPrice As clsPrice

        Try
            FirstPrice = FirstPriceRequired(FirstPrice, {1})
            cPrice = New clsPrice
            Dim colIntrday As New Collection 'Array with a collection to add new records
            firstPriceOfBar = FirstPrice
            For Price = FirstPrice To LastPrice
                DateOfTrade = Dates(Price)
                If Price > FirstPrice Then
                    ' The gap is measured from the start of the bar. With 5-minute bars and one
                    ' input every minute, each bar takes five inputs.
                    If NewBar(DateOfTrade, Dates(firstPriceOfBar), Freq) Then
                        cPrice.Open = Opens(firstPriceOfBar)
                        cPrice.High = High
                        cPrice.Low = Low
                        cPrice.Close = Close
                        ' A bar is dated by its last input, not its first.
                        cPrice.DateOfTrade = LastDate
                        cPrice.Volume = Volume
                        cPrice.OpenInt = 0
                        colIntrday.Add(cPrice)
                        cPrice = New clsPrice
                        ' Low goes back to 0 as an unset marker and High to 0 so the next maximum
                        ' starts fresh, which relies on prices above zero.
                        Low = 0
                        High = 0
                        Volume = 0
                        firstPriceOfBar = Price
                    End If
                End If
                ' A real low of 0 is treated as unset and is replaced by the next input's low.
                If Low = 0 Then Low = Lows(Price)
                Low = cMath.SetToMin(Low, Lows(Price))
                High = cMath.SetToMax(High, Highs(Price))
                ' Volume is a Long, so each added Double volume is rounded to a whole number.
                Volume = Volume + Volumes(Price)
                Close = Closes(Price)
                LastDate = DateOfTrade
            Next
            ' The bar still open when the loop ends is added last. With no inputs, all arrays
            ' end up empty.
            If LastPrice >= FirstPrice Then
                cPrice.Open = Opens(firstPriceOfBar)
                cPrice.High = High
                cPrice.Low = Low
                cPrice.Close = Close
                cPrice.DateOfTrade = LastDate
                cPrice.Volume = Volume
                colIntrday.Add(cPrice)
            End If
            N = colIntrday.Count
            'Stuff the collection into the array
            ReDim mvarOpen(N - 1)
            ' The collection keeps the order in which bars were added, so index 0 is the earliest
            ' bar.
            ReDim mvarHigh(N - 1)
            ReDim mvarLow(N - 1)
            ReDim mvarClose(N - 1)
            ReDim mvarVolume(N - 1)
            ReDim mvarDate(N - 1)
            Dim count As Integer = 0
            For Each cPrice In colIntrday
                mvarOpen(count) = cPrice.Open
                mvarHigh(count) = cPrice.High
                mvarLow(count) = cPrice.Low
                mvarClose(count) = cPrice.Close
                mvarVolume(count) = cPrice.Volume
                mvarDate(count) = cPrice.DateOfTrade
                count += 1
            Next cPrice

            RetVal = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Calc = RetVal


    End Function
#End Region
#Region "Locally declared functions"
    ''' <summary>
    ''' Returns True when FirstDate is at least MinsPerBar minutes after SecondDate. The caller
    ''' passes the current input first and the bar's first input second. An unlisted frequency
    ''' counts as one minute, and an earlier FirstDate never starts a bar.
    ''' </summary>
    Private Function NewBar(ByVal FirstDate As Date, ByVal SecondDate As Date, ByVal Freq As eFrequency) As Boolean
        'This is usefull for intraday charts
        Dim MinsPerBar As Integer = 1
        Dim RetVal As Boolean = False
        Select Case Freq
            Case eFrequency.pONEMIN
                MinsPerBar = 1
            Case eFrequency.pTWOMIN
                MinsPerBar = 2
            Case eFrequency.pTHREEMIN
                MinsPerBar = 3
            Case eFrequency.pFIVEMIN
                MinsPerBar = 5
            Case eFrequency.pTENMIN
                MinsPerBar = 10
            Case eFrequency.pFIFTEENMIN
                MinsPerBar = 15
            Case eFrequency.pTHIRTYMIN
                MinsPerBar = 30
            Case eFrequency.pONEHOUR
                MinsPerBar = 60
            Case eFrequency.pTWOHOUR
                MinsPerBar = 120
            Case eFrequency.pTWELVEHOUR
                MinsPerBar = 720
        End Select
        If FirstDate.Subtract(SecondDate).TotalMinutes >= MinsPerBar Then RetVal = True

        Return RetVal

    End Function
#End Region

    Public ReadOnly Property [Open]() As Double()
        Get
            Return mvarOpen
        End Get
    End Property
    Public ReadOnly Property High() As Double()
        Get
            Return mvarHigh
        End Get
    End Property
    Public ReadOnly Property Low() As Double()
        Get
            Return mvarLow
        End Get
    End Property
    Public ReadOnly Property Close() As Double()
        Get
            Return mvarClose
        End Get
    End Property
    Public ReadOnly Property Volume() As Double()
        Get
            Return mvarVolume
        End Get
    End Property
    Public ReadOnly Property Dates() As Date()
        Get
            Return mvarDate
        End Get
    End Property
    ''' <summary>
    ''' The closes of the aggregated bars serve as the indicator's main series.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarClose
        End Get
    End Property

End Class
