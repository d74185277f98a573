Imports LibLorbetoWin.Globals

''' <summary>
''' For each index, fits a straight line to the preceding Period prices and stores its end value,
''' slope, correlation, standard error and percentage residual.
''' </summary>
Public Class clsCalcLSQR
    Implements Indicator

    '------------------------------------------------------------------------------------------
    '| Class     :  clsCalcLSQR
    '| Purpose   :  Calculates the "Least Squares Regression function".
    '|              This is the trendline describing the linear least squares fit to
    '|              the data for a specified period.
    '------------------------------------------------------------------------------------------
    Private mvarLSQR() As Double
    Private mvarLSQR_Slope() As Double
    Private mvarLSQR_Correl() As Double
    Private mvarLSQR_StdDev() As Double
    Private mvarLSQR_Residual() As Double
    '------------------------------------------------------------------------------------------
    Public Function Calc(ByVal PriceArray() As Double, _
                         ByVal Period As Integer, _
                         ByVal FirstPrice As Integer, _
                         ByVal LastPrice As Integer) As Boolean

        Dim I As Integer
        Dim Slope, Linear_Corr, Residual, StdDev, Intercept As Double
        Dim Price_Count As Integer
        Dim period_count As Integer

        Try
            FirstPrice = modIndicatorSubs.FirstPriceRequired(FirstPrice, New Integer() {Period})

            'Calculates the "Least Squares Regression function".
            'This is the trendline describing the linear least squares fit
            'to the data for a specified period.
            '- N = the data range
            '- PriceArray = the array containing the prices
            '- Period = the number of periods in the fit

            'The form of the least squares moving average is:
            'y(t) = A + B*t,  t = 1,2,...N

            'B = (NSUM(IY) - SUM(I)SUM(Y))/DEN
            'A = (1/N)(SUM(Y) - B*SUM(I))
            'where:
            '      B = slope of the Least Squares function (linear regression coefficient)
            '      A = intercept of the Least Squares function (linear regression constant)
            '      I = time period (t=1,2,...,N)
            '      Y = Price
            '      DEN = N*SUM(I**2) - (SUM(I))**2

            'All summations are for T = 1 to N
            'The standard error of estimate Syx of the linear fit is given by
            'Syx = SQRT(1/(N-2)*SUM(Y-(A + B*T))**2)
            'The standard error of estimate is a measure of the dispersion of the Y values
            'about the linear least squares function.

            'The correlation coefficient is a measure of the reliability of the
            'least-squares linear regression as a predictor of Y.

            'corr = (NSUM(IY) - SUM(I)SUM(Y))/SQRT(DEN*(N*SUM(Y**2)-SUM(Y)**2))

            Price_Count = PriceArray.Length
            period_count = 0
            ReDim mvarLSQR(Price_Count - 1)
            ReDim mvarLSQR_Slope(Price_Count - 1)
            ReDim mvarLSQR_Correl(Price_Count - 1)
            ReDim mvarLSQR_StdDev(Price_Count - 1)
            ReDim mvarLSQR_Residual(Price_Count - 1)
            For I = FirstPrice To LastPrice

                period_count = period_count + 1

                'Only start calculating the LSQR from
                'the first-complete period of prices
                If period_count > Period Then
                        mvarLSQR(I) = cLeastSquares(PriceArray, _
                                                    Period, _
                                                    I, _
                                                    Slope, _
                                                    Linear_Corr, _
                                                    Residual, _
                                                    StdDev, _
                                                    Intercept)
                        mvarLSQR_Slope(I) = Slope
                        mvarLSQR_Correl(I) = Linear_Corr
                        mvarLSQR_Residual(I) = Residual
                        mvarLSQR_StdDev(I) = StdDev
                Else
                    mvarLSQR(I) = 0
                End If
            Next
            Calc = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
    '------------------------------------------------------------------------------------------
    Public Function cLeastSquares( _
                            ByVal PriceArray() As Double, _
                            ByVal Period As Integer, _
                            ByVal Priceindex As Integer, _
                            ByRef Slope As Double, _
                            ByRef Linear_Corr As Double, _
                            ByRef Residual As Double, _
                            ByRef StdDev As Double, _
                            ByRef Intercept As Double) As Double

        Dim J As Integer, T As Integer, StartPrice As Integer
        Dim Price As Double
        Dim Divisor As Double, Numerator As Double, Pred_Value As Double
        Dim sum_x As Double, sum_d As Double, sum_xd As Double, sum_x2 As Double, sum_d2 As Double


        ' After the loop T equals Period and serves as N. If Period is 0 the loop does not run and
        ' T stays 0.
        T = Period
        StartPrice = Priceindex - Period
        sum_x = 0.0
        sum_d = 0.0
        sum_xd = 0.0
        sum_x2 = 0.0
        sum_d2 = 0.0

        For J = 0 To Period - 1
            T = J + 1
            ' The window is the Period prices before Priceindex, from Priceindex - Period to
            ' Priceindex - 1. The price at Priceindex itself is not included.
            Price = PriceArray(StartPrice + J)
            sum_x = sum_x + T
            sum_d = sum_d + Price
            sum_xd = sum_xd + T * Price
            sum_x2 = sum_x2 + T * T
            sum_d2 = sum_d2 + Price * Price
        Next J

        ' Divisor holds the slope numerator N*SUM(IY) - SUM(I)SUM(Y), and Numerator holds DEN. For
        ' Period 5, SUM(I) is 15, SUM(I**2) is 55 and DEN is 5*55 - 225 = 50.
        Divisor = T * sum_xd - sum_x * sum_d
        Numerator = T * sum_x2 - sum_x * sum_x

        ' A period of 1 gives a DEN of 0, and the slope is then forced to 0.
        If (Numerator > 0.01) Then
            Slope = Divisor / Numerator
        Else
            Slope = 0
        End If

        If (T <> 0) Then
            Intercept = sum_d / T - Slope * (sum_x / T)
        Else
            Intercept = 0
        End If

        ' This is zero when every price in the window is equal, and the correlation is then
        ' reported as 0.
        Numerator = Math.Sqrt(T * sum_x2 - sum_x * sum_x) * Math.Sqrt(Math.Max(0.0, T * sum_d2 - sum_d * sum_d))

        If (Numerator <> 0) Then
            Linear_Corr = Divisor / Numerator
        Else
            Linear_Corr = 0
        End If

        'Standard Error of Estimate
        If (T <> 2) Then
            ' The sum of squared errors is taken as SUM(Y**2) - A*SUM(Y) - B*SUM(IY), so the
            ' window is not read a second time.
            StdDev = Math.Sqrt(Math.Max(0.0, (sum_d2 - Intercept * sum_d - Slope * sum_xd) / (T - 2)))
        Else
            StdDev = 0
        End If

        ' This is the fitted value at t = N, the last point of the window. The residual is the
        ' percentage gap between the last window price and that value, so a price of 102 against a
        ' fit of 100 gives 2.
        Pred_Value = T * Slope + Intercept
        If (Pred_Value <> 0) Then
            Residual = 100 * (Price - Pred_Value) / Pred_Value
        Else
            Residual = 0
        End If

        cLeastSquares = Pred_Value

    End Function

#Region "Properties"

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarLSQR
        End Get
    End Property

    Public ReadOnly Property LSQR() As Double()
        Get
            Return mvarLSQR
        End Get
    End Property

    Public ReadOnly Property LSQR_slope() As Double()
        Get
            Return mvarLSQR_Slope
        End Get
    End Property

    Public ReadOnly Property LSQR_Correl() As Double()
        Get
            Return mvarLSQR_Correl
        End Get
    End Property

    Public ReadOnly Property LSQR_Residual() As Double()
        Get
            Return mvarLSQR_Residual
        End Get
    End Property

    Public ReadOnly Property LSQR_StdDev() As Double()
        Get
            Return mvarLSQR_StdDev
        End Get
    End Property

#End Region

End Class
