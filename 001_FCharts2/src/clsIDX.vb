''' <summary>
''' Holds an ID, a title and a count. ToString gives only the title, while TitleWithCount appends
''' the count, as in "Mining (12)".
''' </summary>
Public Class clsIDX
  Public ID As Integer
  Public Title As String = ""
  Public Count As Integer
  Public ReadOnly Property TitleWithCount As String
    Get
      Return Me.Title & " (" & Me.Count & ")"
    End Get
  End Property
  Public Overrides Function ToString() As String
    Return Me.Title
  End Function
End Class
