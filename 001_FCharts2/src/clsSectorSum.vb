''' <summary>
''' Holds a sector code, its title and a decimal total value.
''' </summary>
Friend Class clsSectorSum

    Public SectorCode As String
    Public TotalValue As Decimal
    Public Title As String

End Class
