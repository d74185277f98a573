''' <summary>
''' A price database rooted at FCVar.EOD_PRICE_PATH, and RefreshDataPath copies that path into
''' PriceDBPath again.
''' </summary>
Public Class clsEODDB
    Inherits clsPriceDB

    Public Sub New()
        MyBase.New(FCVar.EOD_PRICE_PATH, False)

    End Sub

    Public Sub RefreshDataPath()
        Me.PriceDBPath = FCVar.EOD_PRICE_PATH
    End Sub


End Class
