''' <summary>
''' Holds one Collection, colScanWatch, shared across the assembly.
''' </summary>
Friend Module modScannerVar
    Public colScanWatch As New Collection
End Module
