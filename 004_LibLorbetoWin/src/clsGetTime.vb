''' <summary>
''' Asks the user for a time of day.
''' </summary>
Public Class clsGetTime

    ''' <summary>
    ''' Returns the chosen time (on day 0), or 00:00 when the user cancels.
    ''' </summary>
    Public Function GetTime(DefaultTime As Date, ShowSeconds As Boolean, Prompt As String) As Date
        Using F As New frmGetDate
            F.Setup(Prompt, False, True, ShowSeconds)
            F.dtpFrom.Value = Now.Date.Add(DefaultTime.TimeOfDay)
            If F.ShowDialog() = DialogResult.OK Then Return Date.MinValue.Add(F.dtpFrom.Value.TimeOfDay)
        End Using
        Return Date.MinValue
    End Function

End Class
