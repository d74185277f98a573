''' <summary>
''' Asks the user for a date or a range of dates.
''' </summary>
Public Class clsGetDate

    ''' <summary>
    ''' Returns the chosen date, or Date.FromOADate(0) when the user cancels.
    ''' </summary>
    Public Function GetDate(Prompt As String, DefaultDate As Date) As Date
        Using F As New frmGetDate
            F.Setup(Prompt, False, False)
            F.dtpFrom.Value = Clamp(DefaultDate, F.dtpFrom)
            If F.ShowDialog() = DialogResult.OK Then Return F.dtpFrom.Value.Date
        End Using
        Return Date.FromOADate(0)
    End Function

    ''' <summary>
    ''' Asks for a start and end date; False when the user cancels. The range starts as the last year.
    ''' </summary>
    Public Function GetRange(ByRef StartDate As Date, ByRef EndDate As Date) As Boolean
        Using F As New frmGetDate
            F.Setup("Enter the range of dates", True, False)
            F.dtpFrom.Value = Now.Date.AddYears(-1)
            F.dtpTo.Value = Now.Date
            If F.ShowDialog() <> DialogResult.OK Then Return False
            StartDate = F.dtpFrom.Value.Date
            EndDate = F.dtpTo.Value.Date
        End Using
        Return True
    End Function

    Private Function Clamp(D As Date, P As DateTimePicker) As Date
        If D < P.MinDate Then Return P.MinDate
        If D > P.MaxDate Then Return P.MaxDate
        Return D
    End Function

End Class
