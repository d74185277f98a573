''' <summary>
''' Shows a Title label, a text box and one button; Load does nothing yet.
''' </summary>
Public Class frmEditSector
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmEditSector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
