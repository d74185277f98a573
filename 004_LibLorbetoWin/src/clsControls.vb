''' <summary>
''' Enables or disables every control of a form while it works, leaving its status strip alone
''' so that progress stays readable.
''' </summary>
Public Class clsControls

    Public Sub EnableControls(F As Control)
        SetEnabled(F, True)
    End Sub

    Public Sub DisableControls(F As Control)
        SetEnabled(F, False)
    End Sub

    Private Sub SetEnabled(F As Control, Enabled As Boolean)
        For Each C As Control In F.Controls
            If Not TypeOf C Is StatusStrip Then C.Enabled = Enabled
        Next
    End Sub

End Class
