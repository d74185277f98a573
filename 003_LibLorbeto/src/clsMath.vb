Imports System.Globalization

''' <summary>Small number helpers.</summary>
Public Class clsMath
    ''' <summary>A money amount typed by the user ("$1,234.50"); 0 when it is not a number.</summary>
    Public Function fCur(Optional TextValue As Object = Nothing) As Decimal
        Dim d As Decimal
        If TextValue Is Nothing Then Return 0
        If Decimal.TryParse(CStr(TextValue).Trim, NumberStyles.Currency, CultureInfo.CurrentCulture, d) Then Return d
        Return CDec(Val(CStr(TextValue).Replace(",", "").Replace("$", "")))
    End Function

    ''' <summary>The change from OldValue to NewValue as a fraction of OldValue (0.05 for 5%); 0 when OldValue is 0.</summary>
    Public Function Percentage(NewValue As Double, OldValue As Double) As Double
        If OldValue = 0 Then Return 0
        Return (NewValue - OldValue) / OldValue
    End Function

    Public Function SetToMax(ParamArray Values() As Double) As Double
        Return Values.Max
    End Function

    Public Function SetToMin(ParamArray Values() As Double) As Double
        Return Values.Min
    End Function

    ''' <summary>The smallest value other than zero; 0 when all are zero.</summary>
    Public Function SetToMinExclZero(ParamArray Values() As Double) As Double
        Dim NonZero = Values.Where(Function(v) v <> 0)
        If Not NonZero.Any Then Return 0
        Return NonZero.Min
    End Function
End Class
