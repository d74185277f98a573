''' <summary>
''' Holds one project-wide clsNews reference shared by all modules.
''' </summary>
Public Module modGlobalsNews
  Public cNews As clsNews
End Module
