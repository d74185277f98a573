' Shared grid colours and a cell alignment enum, held as public module fields so that code across
' the namespace reads, and can reassign at run time, one common set of values.
Namespace CustomControls
Public Module modGridGlobals

    Enum CellAlignment
        None
        Left
        Right
        Center
    End Enum

    Public clr_GridBG As System.Drawing.Color = System.Drawing.Color.Black
    Public clr_GridFG As System.Drawing.Color = System.Drawing.Color.White
    Public clr_DefaultHeaderFG As System.Drawing.Color = System.Drawing.Color.LightSlateGray
    Public clr_DefaultHeaderBG As System.Drawing.Color = System.Drawing.Color.FromArgb(30, 30, 30)
    Public clr_GridHightlightBG As System.Drawing.Color = System.Drawing.Color.FromArgb(64, 64, 64)

End Module
End Namespace
