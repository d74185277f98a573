Public Class frmMainNew
    ''' <summary>
    ''' Designer controls are Nothing until InitializeComponent runs, so add setup after it.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
