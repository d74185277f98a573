Namespace My

    ''' <summary>
    ''' Most of the program's dialogs are shown with ShowDialog and close with Me.Hide. Under Mono,
    ''' ShowDialog then returns but leaves the windows it disabled for the dialog disabled, so the
    ''' program stops taking input. Once no modal dialog is showing, they are enabled again.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.Idle, AddressOf EnableFormsAfterDialog
        End Sub

        Private Sub EnableFormsAfterDialog(ByVal sender As Object, ByVal e As System.EventArgs)
            For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                If f.Modal AndAlso f.Visible Then Exit Sub
            Next
            For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                If Not f.Enabled Then f.Enabled = True
            Next
        End Sub

    End Class

End Namespace
