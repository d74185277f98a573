''' <summary>
''' The prompt behind clsGetDate and clsGetTime: one date or time, or a range of two dates.
''' </summary>
Public Class frmGetDate

    ''' <summary>
    ''' Shows one picker, or two when Range is set. Times are shown when TimeOnly is set.
    ''' </summary>
    Public Sub Setup(Prompt As String, Range As Boolean, TimeOnly As Boolean, Optional ShowSeconds As Boolean = False)
        lblPrompt.Text = Prompt
        lblTo.Visible = Range
        dtpTo.Visible = Range
        If TimeOnly Then
            dtpFrom.Format = DateTimePickerFormat.Custom
            dtpFrom.CustomFormat = If(ShowSeconds, "HH:mm:ss", "HH:mm")
            dtpFrom.ShowUpDown = True
        End If
    End Sub

End Class
