''' <summary>
''' MODE_NONE is 0, so an unset variable of this type reads as idle.
''' </summary>
Public Enum eModes
  MODE_NONE = 0 'Not doing anything
  MODE_NEWSEGMENT = 1 'Drawing a new segment (2 clicks)
  MODE_DRAGSEGMENT = 2 'Dragging a segment (1 click)
  MODE_DRAGENDPOINT = 3 'Dragging a segment point (1 click)
  MODE_LSQR = 4 'Drawing linref line
  MODE_PITCHFORK = 5 'Drawing Andrews pitchfork
  MODE_DRAWZOOM = 6 'User clicked on zoom and is selecting an area
End Enum
