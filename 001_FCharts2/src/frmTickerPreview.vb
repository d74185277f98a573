''' <summary>
''' Shows a list (List1) under a message (lblShow) and asks for OK or Cancel. Accepted is True only
''' after OK.
''' </summary>
Public Class frmTickerPreview

    Public Accepted As Boolean

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Accepted = True
        Me.Close()
    End Sub

End Class
