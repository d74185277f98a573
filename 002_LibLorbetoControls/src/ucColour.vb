''' <summary>
''' Colour picker hosted by frmLinesColours: red, green, blue and alpha bars with a sample. Moving
''' a bar raises ChangedColour; the Default button shows the default colour and raises
''' SetToDefaults.
''' </summary>
Public Class ucColour

    Public Event ChangedColour(ByVal NewColour As System.Drawing.Color)
    Public Event SetToDefaults()

    Private mvarDefaultColour As Color
    Private mvarColour As Color
    ' Set while the bars are moved in code, so only the user's moves raise ChangedColour.
    Private Updating As Boolean

    Public Sub SetForeground(DefaultColour As Color, CurrentColour As Color)
        mvarDefaultColour = DefaultColour
        ShowColour(CurrentColour)
    End Sub

    Private Sub ShowColour(ByVal NewColour As Color)
        Updating = True
        mvarColour = NewColour
        hsbRed.Value = NewColour.R
        hsbGreen.Value = NewColour.G
        hsbBlue.Value = NewColour.B
        hsbAlpha.Value = NewColour.A
        Updating = False
        picSample.Invalidate()
    End Sub

    Private Sub Bar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles hsbRed.ValueChanged, hsbGreen.ValueChanged, hsbBlue.ValueChanged, hsbAlpha.ValueChanged
        If Updating Then Exit Sub
        mvarColour = Color.FromArgb(hsbAlpha.Value, hsbRed.Value, hsbGreen.Value, hsbBlue.Value)
        picSample.Invalidate()
        RaiseEvent ChangedColour(mvarColour)
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDefault.Click
        ShowColour(mvarDefaultColour)
        RaiseEvent SetToDefaults()
    End Sub

    Private Sub picSample_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picSample.Paint
        Using b As New SolidBrush(mvarColour)
            e.Graphics.FillRectangle(b, picSample.ClientRectangle)
        End Using
    End Sub

End Class
