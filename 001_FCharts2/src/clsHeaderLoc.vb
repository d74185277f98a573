Friend Class clsHeaderLoc
  ''' <summary>
  ''' Each column starts at -1, meaning not located. Check it before indexing a row.
  ''' </summary>
  Public TickerCol As Integer = -1
  Public OpenCol As Integer = -1
  Public HighCol As Integer = -1
  Public LowCol As Integer = -1
  Public CloseCol As Integer = -1
  Public OICol As Integer = -1
  Public VolumeCol As Integer = -1
  Public DateCol As Integer = -1
  Public TimeCol As Integer = -1
  ''' <summary>
  ''' The ticker given to every row of a file that has no ticker column (its file name).
  ''' </summary>
  Public Ticker As String = ""
End Class
