Imports LibLorbetoWin.Globals

''' <summary>
''' Reads company data files into the companies. The first row names the columns: clsCompany
''' fields, with or without angle brackets (as clsExportOther.NewExportFundamentals writes them),
''' or the downloader's "Ticker,PE,Dividend,EPS,ExDivDate".
''' </summary>
Public Class clsImportFundamentals
    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Started()
    Public Event Finished(ByVal Cancelled As Boolean)

    ''' <summary>
    ''' Asks for the file, starting in the folder of the last fundamentals export or import.
    ''' </summary>
    Public Sub ImportCompanyData(ByVal DivideDividends As Boolean)
        Dim sPath As String
        Dim s As String

        sPath = cSettings.sGet("IMPORTFUND", FCVar.DATAPATH)
        If Not cFile.FolderExists(sPath) Then sPath = FCVar.DATAPATH
        s = cFileSel.AskForFilename("Choose a company data file to import", sPath, "*.FND;*.CSV")
        If s = "" Then Exit Sub

        cSettings.sSet("IMPORTFUND", cFile.PathOnly(s))
        NewImportFD(s, DivideDividends)
    End Sub

    ''' <summary>
    ''' Dividends divides the Dividend and Dividend2 columns by 100 (cents to dollars). Unknown
    ''' tickers are added unless DoNotAddNewCompanies is set.
    ''' </summary>
    Public Sub NewImportFD(ByVal FileName As String, ByVal Dividends As Boolean)
        Dim Data As String = ""
        Dim Lines() As String
        Dim Fields() As String
        Dim Values() As String
        Dim TickerCol As Integer = -1
        Dim Ticker As String
        Dim Co As clsCompany
        Dim i As Integer
        Dim j As Integer
        Dim DoNotAddNewCompanies As Boolean = cSettings.sGet("DoNotAddNewCompanies", False)

        RaiseEvent Started()

        cFile.LoadTextFile(FileName, Data, False)
        Data = Replace(Data, vbCr, vbLf)
        Data = Replace(Data, vbLf & vbLf, vbLf)
        Data = Replace(Data, vbTab, ",")
        Lines = Split(Data, vbLf)

        Fields = Split(Lines(0), ",")
        For j = 0 To UBound(Fields)
            Fields(j) = Trim(Replace(Replace(Fields(j), "<", ""), ">", ""))
            Select Case UCase(Fields(j))
                Case "TICKER" : TickerCol = j
                Case "EPS" : Fields(j) = "Earnings"
            End Select
        Next

        If TickerCol < 0 Then
            cLog.AddAction("No ticker column in the first row of " & FileName, System.Reflection.MethodBase.GetCurrentMethod)
            RaiseEvent Finished(True)
            Exit Sub
        End If

        For i = 1 To UBound(Lines)
            Values = Split(Lines(i), ",")
            If UBound(Values) >= TickerCol Then
                Ticker = UCase(Trim(Values(TickerCol)))
                If Ticker <> "" And Not cCo.TickerExists(Ticker) And Not DoNotAddNewCompanies Then
                    cCo.AddTicker(Ticker)
                End If
                Co = cCo.CompanyOrNothing(Ticker)
                If Co IsNot Nothing Then
                    For j = 0 To Math.Min(UBound(Values), UBound(Fields))
                        If j <> TickerCol Then SetField(Co, Fields(j), Trim(Values(j)), Dividends)
                    Next
                    cCo.Dirty = True
                End If
                RaiseEvent Progress("Importing company data", i, UBound(Lines))
            End If
        Next

        RaiseEvent Progress("Company data imported", 1, 1)
        RaiseEvent Finished(False)
    End Sub

    ''' <summary>
    ''' Sets the clsCompany field of that name. A blank or "N/A" value, a value that does not fit
    ''' the field, or a column that is no field (such as the export's ImportFile) leaves it alone.
    ''' </summary>
    Private Sub SetField(ByVal Co As clsCompany, ByVal Field As String, ByVal Value As String, ByVal DivideDividends As Boolean)
        Dim d As Double

        If Value = "" Or UCase(Value) = "N/A" Then Exit Sub

        Try
            Select Case TypeName(CallByName(Co, Field, CallType.Get))
                Case "Date"
                    ' Dates come as the export writes them, or as yyyyMMdd.
                    If IsDate(Value) Then
                        CallByName(Co, Field, CallType.Let, CDate(Value))
                    ElseIf Len(Value) = 8 And IsNumeric(Value) Then
                        CallByName(Co, Field, CallType.Let, DateSerial(CInt(Left(Value, 4)), CInt(Mid(Value, 5, 2)), CInt(Right(Value, 2))))
                    End If
                Case "Double"
                    d = CDbl(Value)
                    If DivideDividends And LCase(Field) Like "dividend*" Then d = d / 100
                    CallByName(Co, Field, CallType.Let, d)
                Case Else
                    CallByName(Co, Field, CallType.Let, Value)
            End Select
        Catch ex As Exception
        End Try
    End Sub

End Class
