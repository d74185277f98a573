''' <summary>A text-to-text lookup.</summary>
Public Class clsDictionary
    Inherits Dictionary(Of String, String)
End Class
