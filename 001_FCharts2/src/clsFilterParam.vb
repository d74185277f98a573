''' <summary>
''' Groups a rating, a watch ID and a sector code that starts empty.
''' </summary>
Public Class clsFilterParam
	Public Rating As Integer
	Public WatchID As Integer
	Public SectorCode As String = ""
End Class
