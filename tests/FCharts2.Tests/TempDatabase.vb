Imports System.IO

''' <summary>
''' A new database in a temp folder for each test, set up as the program sets one up.
''' </summary>
Public MustInherit Class TempDatabase
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "FC" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        SetDatabasePaths(Path.Combine(Folder, "Test.FCharts2"))
        cCo = New clsCompanies
    End Sub

    ''' <summary>
    ''' One price a day (or a minute apart from 10:00 today for intraday), the last one today.
    ''' </summary>
    Protected Shared Function WritePrices(DB As clsPriceDB, Ticker As String, ParamArray Closes() As Double) As Date
        cCo.AddNewCompany(Ticker, Ticker & " Ltd")
        For i As Integer = 0 To Closes.Length - 1
            Dim P As New clsPrice
            P.Ticker = Ticker
            P.Intraday = TypeOf DB Is clsIntradayDB
            P.DateOfTrade = If(P.Intraday, Today.AddHours(10).AddMinutes(i), Today.AddDays(i - Closes.Length + 1))
            P.Open = Closes(i) : P.High = Closes(i) : P.Low = Closes(i) : P.Close = Closes(i)
            P.Volume = 1000
            DB.AddPriceToRam(P, True)
        Next
        DB.SavePriceFile(Ticker)
        Return Today.AddDays(1 - Closes.Length)
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

End Class
