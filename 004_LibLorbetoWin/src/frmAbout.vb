''' <summary>
''' Names the running program, its version and build date.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & Application.ProductName
        lblProduct.Text = Application.ProductName
        lblVersion.Text = "Version " & App.Version & vbCrLf & "Built " & App.CompileDate
    End Sub

    ''' <summary>
    ''' Hides the donation button.
    ''' </summary>
    Public Sub HideDonate()
        cmdDonate.Visible = False
    End Sub

    Private Sub cmdDonate_Click(sender As Object, e As EventArgs) Handles cmdDonate.Click
        cWWW.VisitLorbetoCom("Donate.html")
    End Sub

End Class
