''' <summary>
''' In eOverlays, the members below 100 are the axes, grid, volume, gain and indicator overlays.
''' </summary>
Module modLayoutConst
  'Prevents remove of overlays below this level
  Public Const ProtectOverlaysBelow As Integer = 100
End Module
