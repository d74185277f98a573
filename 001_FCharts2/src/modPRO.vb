''' <summary>
''' Two project-wide Boolean switches that any module can read or set.
''' </summary>
Public Module modPRO
  Public DisableTester As Boolean
  Public EducVer As Boolean
End Module
