''' <summary>
''' Base for the RSI calculators: subclasses override CalcRSI to fill the RSI and smoothed arrays,
''' which the properties return directly, and use the wrap-around helpers to step through their ring
''' buffers.
''' </summary>
Public MustInherit Class clsCalcRSICommon
    Implements Indicator

    ''' <summary>
    ''' Subclasses fill these arrays; Value1, RSI and MARSI return the arrays themselves.
    ''' </summary>
    Friend mvarRSI() As Double
    Friend mvarMARSI() As Double
    Friend cEMA As New clsCalcEMA


    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarRSI
        End Get
    End Property
    Public ReadOnly Property RSI() As Double()
        Get
            Return mvarRSI
        End Get
    End Property

    Public ReadOnly Property MARSI() As Double()
        Get
            Return mvarMARSI
        End Get
    End Property

    ''' <summary>
    ''' This base version does nothing and returns False, so only a subclass produces results.
    ''' </summary>
    Public Overridable Function CalcRSI(ByVal DataArray() As Double, ByVal RSIPeriod As Integer, ByVal MARSIPeriod As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean

    End Function

    ''' <summary>
    ''' Steps forward one slot, wrapping the last index to 0; for example, size 15 and index 14 give
    ''' 0.
    ''' </summary>
    Friend Function NextIndex(ByVal ArraySize As Integer, ByVal CurrentIndex As Integer) As Integer
        If CurrentIndex = (ArraySize - 1) Then
            Return 0
        Else
            Return CurrentIndex + 1
        End If
    End Function

    ''' <summary>
    ''' Steps back one slot, wrapping 0 to ArraySize - 1.
    ''' </summary>
    Friend Function PrevIndex(ByVal ArraySize As Integer, ByVal CurrentIndex As Integer) As Integer
        If CurrentIndex = 0 Then
            Return ArraySize - 1
        Else
            Return CurrentIndex - 1
        End If
    End Function
End Class
