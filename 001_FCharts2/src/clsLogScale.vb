''' <summary>
''' Maps prices to a logarithmic plotting scale. The array overload applies the scalar overload to
''' each index in the given range, and Value1 exposes the result. Positive values become LOGSPACER
''' plus their base-10 log, while zero and negative values are only offset by LOGSPACER.
''' </summary>
Public Class clsLogScale
    Implements Indicator

    '-------------------------------------------------
    '| Class     :  clsLogScale
    '| Purpose   :  Class responsible for calculating
    '|              Log Scale data
    '-------------------------------------------------
    Private mvarLogScale() As Double
    '-------------------------------------------------
    Public Function CalcLog(ByVal PriceData() As Double, _
                            ByVal LOGSPACER As Integer, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Boolean

        Dim I As Integer
        Dim ValueToConvert As Double

        ' Indexes outside FirstPrice to LastPrice stay zero.
        ReDim mvarLogScale(PriceData.Length - 1)
        For I = FirstPrice To LastPrice
            ValueToConvert = PriceData(I)
            mvarLogScale(I) = CalcLog(ValueToConvert, LOGSPACER, True)
        Next
        CalcLog = True

    End Function
    '-------------------------------------------------
    Public Function CalcLog(ByVal ValueToConvert As Double, _
                            ByVal LOGSPACER As Integer, _
                            ByVal LogScale As Boolean) As Double

        If LogScale Then
            'Log Scaling Code
            If ValueToConvert = 0 Then
                ' With LOGSPACER 10, a value of 100 maps to 12, a value of 0 maps to 10, and a
                ' value of -3 maps to 7, because negative values are offset linearly rather than
                ' logged.
                CalcLog = LOGSPACER
            ElseIf ValueToConvert < 0 Then
                CalcLog = LOGSPACER + ValueToConvert
            Else
                CalcLog = LOGSPACER + Math.Log10(ValueToConvert)
            End If
            'End Log Scaling Code
        Else
            ' With scaling off, the value is returned unchanged, so callers can use one call for
            ' both axis modes.
            CalcLog = ValueToConvert
            'No log scaling - leave unaltered
        End If

    End Function

#Region "Properties"
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarLogScale
        End Get
    End Property

#End Region

End Class
