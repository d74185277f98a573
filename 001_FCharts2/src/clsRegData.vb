''' <summary>
''' Holds registration details as public fields, with every string starting empty rather than
''' Nothing.
''' </summary>
Public Class clsRegData

    Public Valid As Boolean
    Public Addr1 As String = ""
    Public Addr2 As String = ""
    Public Addr3 As String = ""
    Public Phone As String = ""
    Public Email As String = ""
    Public Expires As Date
    Public RNumber As String = ""
    Public Features As String = ""
    Public Username As String = ""

End Class
