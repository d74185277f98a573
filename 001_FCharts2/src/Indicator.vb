''' <summary>
''' Indicator contract exposing its computed series as a read-only Double array.
''' </summary>
Public Interface Indicator
  ReadOnly Property Value1() As Double()
End Interface
