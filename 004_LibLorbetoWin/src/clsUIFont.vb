''' <summary>
''' The font the system uses for its dialogs.
''' </summary>
Public Class clsUIFont

    Public ReadOnly Property UIFont As Font
        Get
            Return SystemFonts.MessageBoxFont
        End Get
    End Property

End Class
