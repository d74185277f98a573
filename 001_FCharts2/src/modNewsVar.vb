''' <summary>
''' Holds one clsNewsDB instance shared across the whole assembly.
''' </summary>
Friend Module modNewsVar
    Friend cNewsDB As New clsNewsDB
End Module
