''' <summary>
''' Gives a form (and so every control that inherits its font) the given font.
''' </summary>
Public Class clsFormFont

    Public Sub SetFormFont(F As Form, NewFont As Font)
        If NewFont IsNot Nothing Then F.Font = NewFont
    End Sub

End Class
