Namespace My

    ''' <summary>
    ''' Most dialogs here end ShowDialog with Me.Hide(). Under Mono, the windows that ShowDialog
    ''' disabled are enabled again only when the dialog closes, not when it is hidden as on .NET,
    ''' so the main window would stay disabled. Once no modal dialog is showing, they are enabled
    ''' again; while dialogs are showing but all disabled, the last one is, as the hidden dialog
    ''' on top of it disabled it.
    ''' </summary>
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.Idle, AddressOf EnableFormsAfterHiddenDialog
        End Sub

        Private Sub EnableFormsAfterHiddenDialog(sender As Object, e As EventArgs)
            Dim Forms As List(Of Form) = System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList
            Dim Modals As List(Of Form) = Forms.Where(Function(f) f.Modal AndAlso f.Visible).ToList
            If Modals.Any(Function(f) f.Enabled) Then Exit Sub
            If Modals.Count > 0 Then Forms = {Modals.Last}.ToList
            For Each f As Form In Forms
                If Not f.Enabled Then f.Enabled = True
            Next
        End Sub

    End Class
End Namespace
