''' <summary>
''' Measures how far each price sits from its own simple moving average, storing price minus SMA in
''' mvarDT, which Value1 exposes for the Indicator interface. CalcDT3 and CalcDT7 are CalcDT with
''' the period fixed at 3 or 7. CalcDT returns False when the SMA call fails or an exception is
''' logged.
''' </summary>
Public Class clsCalcDT
    Implements Indicator
    Private cSMA As New clsCalcSMA
    Private mvarDT() As Double

    Public Function CalcDT3(ByVal PriceArray() As Double, _
                    ByVal FirstPrice As Integer, _
                    ByVal LastPrice As Integer) As Boolean

        Return CalcDT(PriceArray, 3, FirstPrice, LastPrice)

    End Function

    Public Function CalcDT7(ByVal PriceArray() As Double, _
                    ByVal FirstPrice As Integer, _
                    ByVal LastPrice As Integer) As Boolean

        Return CalcDT(PriceArray, 7, FirstPrice, LastPrice)

    End Function

    Public Function CalcDT(ByVal PriceArray() As Double, _
                        ByVal Period As Integer, _
                        ByVal FirstPrice As Integer, _
                        ByVal LastPrice As Integer) As Boolean

        Dim SMAArray() As Double
        Dim i As Integer

        Try

            FirstPrice = FirstPriceRequired(FirstPrice, Period)

            If cSMA.Calc(PriceArray, Period, FirstPrice, LastPrice) Then

                ' The array spans the whole price array, and slots outside FirstPrice..LastPrice
                ' stay 0. A failed SMA call skips this step, so mvarDT keeps its previous result.
                ReDim mvarDT(PriceArray.Length - 1)

                SMAArray = cSMA.SMA

                For i = FirstPrice To LastPrice
                    ' For example, a price of 10.5 against an SMA of 10 gives 0.5, and a price
                    ' below its average gives a negative value.
                    mvarDT(i) = PriceArray(i) - SMAArray(i)
                Next i

                CalcDT = True

            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

#Region ":: PROPERTIES"

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarDT
        End Get
    End Property
#End Region


End Class
