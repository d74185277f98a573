''' <summary>
''' Computes momentum, which is each price minus the price Period bars earlier. CalcMom allocates
''' the result array and runs the private Calc over the whole series, then returns that array. The
''' same array is also exposed through the Mom, Value1 and indexed Mom properties.
''' </summary>
Public Class clsCalcMom
    Implements Indicator

    '-------------------------------------------------
    '| Class     :  clsCalcMom.vb
    '| Purpose   :  Class responsible for calculating
    '|              Mom data
    '-------------------------------------------------
    Private mvarPeriod As Integer
    Private mvarTicker As String

    Private mvarMom() As Double
    '-------------------------------------------------
    Public Function CalcMom(ByVal PriceArray() As Double, _
                            ByVal Period As Integer, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Double()

        ReDim mvarMom(PriceArray.Length - 1)
        ' The range arguments are not passed on: Calc always runs from index 0 to the last
        ' element.
        If Calc(PriceArray, Period, 0, PriceArray.Length - 1) Then
            Return mvarMom
        Else
            Return Nothing
        End If

    End Function
    '-------------------------------------------------
    Private Function Calc(ByVal PriceArray() As Double, _
                          ByVal Period As Integer, _
                          ByVal FirstPrice As Integer, _
                          ByVal LastPrice As Integer) As Boolean

        Dim I As Integer
        Dim J As Integer

        ' Calc has no exception handler, so an index error here propagates to the caller of
        ' CalcMom.
        FirstPrice = modIndicatorSubs.FirstPriceRequired(FirstPrice, New Integer() {Period})

        For I = FirstPrice To LastPrice
            ' J counts the steps from the start index, so the first Period bars get zero, because
            ' there is no price Period bars back. With Period 10, a price of 105 and a price of
            ' 100 ten bars earlier give 5.
            If J >= Period Then
                mvarMom(I) = PriceArray(I) - PriceArray(I - Period)
            Else
                mvarMom(I) = 0
            End If
            J = J + 1
        Next
        Calc = True

    End Function

    ''' <summary>
    ''' Count is only valid after CalcMom has allocated the array.
    ''' </summary>
    Public ReadOnly Property Count() As Integer

        Get

            Return mvarMom.Length

        End Get

    End Property

    Public ReadOnly Property Mom() As Double()
        Get
            Return mvarMom
        End Get
    End Property

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarMom
        End Get
    End Property

    Public ReadOnly Property Mom(ByVal Index As Integer) As Double
        Get
            Return mvarMom(Index)
        End Get
    End Property

End Class
