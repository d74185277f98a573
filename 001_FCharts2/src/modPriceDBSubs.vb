''' <summary>
''' Holds a public ClearCaches routine that can be called without creating an instance.
''' </summary>
Public Module modPriceDBSubs
    Public Sub ClearCaches()
    End Sub
End Module
