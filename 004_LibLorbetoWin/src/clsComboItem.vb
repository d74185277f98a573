''' <summary>
''' An entry of a combo box: an ID kept behind the Title it shows.
''' </summary>
Public Class clsComboItem

    Public Property ID As String
    Public Property Title As String

    Public Sub New(ID As String, Title As String)
        Me.ID = ID
        Me.Title = Title
    End Sub

    Public Overrides Function ToString() As String
        Return Title
    End Function

End Class
