' Computes Bollinger Bands over a series of closes and keeps the upper, middle and lower bands as
' arrays that run parallel to the input. CalcBoll walks the closes once, keeping the last
' BollPeriod values in a rotating buffer, and hands each full window to CalcBollinger.
' CalcBollinger gets the mean and standard deviation from the shared cStdDev helper. Each CalcBoll
' call replaces the band arrays, and Value1 returns the middle band.
Option Strict Off
Option Explicit On
Imports LibLorbetoWin.Globals

Public Class clsCalcBoll
    Implements Indicator

    Dim cStdDev As clsCalcStdDev

    Private mvarBollUpper() As Double
    Private mvarBollMiddle() As Double
    Private mvarBollLower() As Double


#Region "Public methods and Properties, Implementing base class"
    Public Sub New()
        MyBase.New()
        cStdDev = New clsCalcStdDev
    End Sub

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarBollMiddle
        End Get
    End Property
    Public ReadOnly Property BollMiddle() As Double()
        Get
            Return mvarBollMiddle
        End Get
    End Property
    Public ReadOnly Property Bollupper() As Double()
        Get
            Return mvarBollUpper
        End Get
    End Property

    Public ReadOnly Property BollLower() As Double()
        Get
            Return mvarBollLower
        End Get
    End Property

#End Region
#Region "Calculating Entry Exit methods"
    ''' <summary>
    ''' Returns False when not registered, when a window fails in CalcBollinger, or on an exception,
    ''' which is logged. FirstPrice and LastPrice are not used: every close from index 0 to the end
    ''' is processed.
    ''' </summary>
    Public Function CalcBoll(ByVal Closes() As Double, ByVal BollPeriod As Integer, ByVal BollStdDev As Single, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim BollingerUpper As Double
        Dim BollingerMiddle As Double
        Dim BollingerLower As Double
        Dim RetVal As Boolean = False
        If Registered = False Then RetVal = False : Exit Function
        Try

            Const Barindex As Integer = 0
            ' The bands are sized to the whole Closes array, so an empty array gives empty bands
            ' and a True result.
            Dim LastPriceIndex As Integer = Closes.Length - 1
            Dim Currentbar As Integer = Barindex
            'Make sure the array is the right size
            ReDim mvarBollUpper(LastPriceIndex)
            ReDim mvarBollLower(LastPriceIndex)
            ReDim mvarBollMiddle(LastPriceIndex)
            Dim X As Integer
            Dim CurrPosInArray As Integer
            ' Rotating window whose write slot wraps back to 0, overwriting the oldest close. The
            ' order of values in the window does not matter for a mean and a deviation. A period
            ' of zero or less throws here or at the first write, ending in the Catch.
            Dim BollArray(BollPeriod - 1) As Double
            'Initialise the BollArray counter
            CurrPosInArray = 0
            For X = Currentbar To LastPriceIndex
                'Add the latest record
                BollArray(CurrPosInArray) = Closes(X)
                'Move to the next position
                CurrPosInArray = CurrPosInArray + 1
                'Ensure that Currposinarray never gets bigger than Period - 1 (because Period would cause an error)
                If CurrPosInArray >= BollPeriod Then
                    CurrPosInArray = 0
                End If

                ' With a period of 20, bars 0 to 19 stay 0 and bar 20 uses closes 1 to 20, because
                ' its write replaced close 0 in slot 0.
                If X >= BollPeriod Then
                    'Calculate Bollinger
                    If CalcBollinger(BollArray, BollPeriod, BollStdDev, BollingerUpper, BollingerMiddle, BollingerLower) Then
                        'Store the returned Bollinger values
                        mvarBollUpper(X) = BollingerUpper
                        mvarBollMiddle(X) = BollingerMiddle
                        mvarBollLower(X) = BollingerLower
                    Else
                        'Error in function
                        cLog.AddAction("Error calculating Bollinger Bands", System.Reflection.MethodBase.GetCurrentMethod)
                        ' RetVal stays False, and later bars keep the zeros from the ReDim.
                        Exit Try
                    End If
                Else
                    'We are still calculating the initial period so do not draw a band
                    'or plot points
                    mvarBollUpper(X) = 0
                    mvarBollMiddle(X) = 0
                    mvarBollLower(X) = 0
                End If
            Next X
            RetVal = True
            Erase BollArray
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return RetVal


    End Function
#End Region

#Region "Private functions"
    ''' <summary>
    ''' The results come back through the ByRef arguments. Any exception is swallowed and gives
    ''' False.
    ''' </summary>
    Private Function CalcBollinger(ByVal BollArray() As Double, ByVal Period As Integer, ByVal StdDevQty As Single, ByRef UpperBandValue As Double, ByRef MiddleBandValue As Double, ByRef LowerBandValue As Double) As Boolean
        'Returns false if the StdDev calculation fails
        'Initialise variables
        Dim M As Double = 0
        Dim StdDev As Double = 0
        Dim Divergence As Double = 0
        Dim RetVal As Boolean = False
        If Registered = False Then RetVal = False : Exit Function
        Try
            StdDev = cStdDev.CalcStdDev(BollArray, 0, Period - 1)
            ' The mean is read from the helper after CalcStdDev has run on this window, so these
            ' two calls must stay in this order.
            M = cStdDev.Average
            ' Example: a mean of 50, a deviation of 2 and a StdDevQty of 2 give a divergence of 4,
            ' so the bands are 54, 50 and 46.
            Divergence = StdDevQty * StdDev
            'Calculate Upper Band
            'UpperBand = MiddleBand + Divergence
            '*********************************************
            UpperBandValue = M + Divergence

            'Calculate Lower Band
            'LowerBand = MiddleBand - Divergence
            '*********************************************
            LowerBandValue = M - Divergence

            MiddleBandValue = M
            RetVal = True


        Catch
        End Try
        Return RetVal
    End Function
#End Region


End Class
