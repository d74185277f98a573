Imports System.Globalization

''' <summary>Date helpers that follow the user's regional settings.</summary>
Public Class clsDateSubs
    ''' <summary>True where the regional settings group thousands with a comma.</summary>
    Public ReadOnly Property CommaThousandSeparator As Boolean
        Get
            Return CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator = ","
        End Get
    End Property

    ''' <summary>True where month names are not the English ones, so English names in data need translating.</summary>
    Public ReadOnly Property TranslateMonthNames As Boolean
        Get
            Return CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(1) <> "January"
        End Get
    End Property

    Public Function DateSeparator() As String
        Return CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator
    End Function

    ''' <summary>The date in the regional short form, which DateValue reads back.</summary>
    Public Function ShortFormatDate(NewDate As Date) As String
        Return NewDate.ToString("d", CultureInfo.CurrentCulture)
    End Function

    Public Function RemoveSeconds(MktDate As Date) As Date
        Return New Date(MktDate.Year, MktDate.Month, MktDate.Day, MktDate.Hour, MktDate.Minute, 0)
    End Function
End Class
