''' <summary>
''' Exposes one shared clsLayouts instance that other code reaches through the cLayouts field.
''' </summary>
Public Module modGlobalsLayouts
    Public cLayouts As New clsLayouts
End Module
