' Writes the in-memory company collection FCVar.cCo out to text files: fundamentals rows to a
' named file, and sector, title and ticker lists to fixed files under DATAPATH. Each export
' follows the same steps: busy cursor, open a writer, loop over the companies raising Progress,
' close, then raise a final message. The two fundamentals exports re-raise errors to the caller.
' The other three show errors themselves and return.
Imports LibLorbeto
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoControls.modVar

Public Class clsExportOther

    ''' <summary>
    ''' Inside the loop Status is blank and the counts track the current company. When finished or
    ''' when the file cannot be opened, a message is sent with counts of 1 and 1.
    ''' </summary>
    Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

    ''' <summary>
    ''' Writes one comma-separated row per non-deleted company, with no header line, to a Unicode
    ''' file. The column order is set by the write sequence below, ending with DebtEquity.
    ''' </summary>
    Public Sub ExportFundamentals(ByVal Filename As String)
    ' EXPORTS TICKER, ROE, EPSGrowth, NTA, ExDivDate, EPS, PE, Dividend, Yield, LastNTA
    On Error GoTo PROC_ERR

    Dim sw As IO.StreamWriter
    Dim cCo As clsCompany
    Dim i As Integer, lCount As Integer
        
    BusyMouse()
    sw = cFile.CreateOutputUnicodeFile(Filename)         ' 2.0.4.3 use unicode
    If sw Is Nothing Then
        RaiseEvent Progress("Unable to create output file", 1, 1)
    Else
        ' lCount includes deleted companies but i does not, so the running count can stop short of
        ' lCount; the closing 1,1 event marks completion.
        lCount = FCVar.cCo.Count
        '20080218
        For Each cCo In FCVar.cCo
            If cCo.Deleted = False Then
            i = i + 1
            RaiseEvent Progress("", i, lCount)
            sw.Write(cCo.Ticker & ",")
            ' The title is quoted and its commas become spaces, so it always stays one field.
            sw.Write("""" & Replace(cText.TrimcTrim(cCo.Title), ",", " ") & """,")
            ' NO LONGER CARING ABOUT INVALID TICKERS (BY NOT PUTTING IN 0
            sw.Write(Format(cCo.ROE, "") & ",")
            sw.Write(Format(cCo.EPSGrowth, "") & ",")
            sw.Write(Format(cCo.NTA, "") & ",")
            '20080218
            If cCo.ExDivDate = Date.FromOADate(0) Then sw.Write("0,") : GoTo ISEMPTY '20080218
            sw.Write(Format(cCo.ExDivDate, "yyyyMMdd") & ",") '20080218
ISEMPTY:
            sw.Write(Format(cCo.Earnings, "") & ",")
            sw.Write(Format(cCo.PE, "") & ",")
            sw.Write(Format(cCo.Dividend, "") & ",")
            sw.Write(Format(cCo.Yield, "") & ",")
                sw.Write(Format(cCo.LastNTA, "") & ",")
                ' The last field uses WriteLine with no trailing comma, which ends the row.
                sw.WriteLine(Format(cCo.DebtEquity, ""))
            End If
        Next

        sw.Close()
        RaiseEvent Progress("Exported to " & cFile.FileExPath(Filename), 1, 1)

    End If

    NormalMouse()
    Exit Sub
' The writer is closed before the error is re-raised with this method's name as the source,
' leaving the caller to report it.
PROC_ERR:
        NormalMouse()
        cCo = Nothing
        If sw IsNot Nothing Then sw.Close()
        Err.Raise(Err.Number, Reflection.MethodInfo.GetCurrentMethod.Name, Err.Description)      ' the main code will handle the user error
    End Sub
    ''' <summary>
    ''' Writes a header of property names in angle brackets, then one row per company in FCVar.cCo.
    ''' Each value is read by name through CallByName, so the header and the data columns come from
    ''' the same list. This loop has no Deleted check.
    ''' </summary>
    Public Sub NewExportFundamentals(ByVal Filename As String)

    ' EXPORTS TICKER, ROE, EPSGrowth, NTA, ExDivDate, EPS, PE, Dividend, Yield, LastNTA

    On Error GoTo PROC_ERR

    Dim sw As IO.StreamWriter
    Dim col As Collection
    Dim cCo As clsCompany
    Dim i As Integer, lCount As Integer
    Dim j As Integer
        
    BusyMouse()

    sw = cFile.CreateOutputAsciiFile(Filename)
    If sw Is Nothing Then
        RaiseEvent Progress("Unable to create output file", 1, 1)
    Else
        lCount = FCVar.cCo.Count

        ' Each entry must be the name of a readable clsCompany property, because the same string
        ' is passed to CallByName.
        col = New Collection
        ' THIS IS THE HEADER LINE
        col.Add("TICKER")
        col.Add("DebtEquity")
        col.Add("Dividend")
        col.Add("Dividend2")
        col.Add("Earnings")
        col.Add("EPSGrowth")
        col.Add("ExDivDate")
        col.Add("ExDivDate2")
        col.Add("Held")
        col.Add("ImportFile")
        col.Add("IssuedShares")
        col.Add("LastImported")
        col.Add("LastNTA")
        col.Add("NTA")
        col.Add("OptionsExercise")
        col.Add("OptionsExpiry")
        col.Add("OptionsIssued")
        col.Add("OptionsType")
        col.Add("PE")
        col.Add("ROE")
        col.Add("Sector")
        col.Add("SizerPositionSize")
        col.Add("Title")
        col.Add("Yield")
        col.Add("CGVI")
        '20080309 REMOVED RELPRICE
        '20080413 REMOVED RELPRICECCY

        For j = 1 To col.Count - 1
            sw.Write("<" & col(j) & ">,")
        Next
        sw.WriteLine("<" & col(col.Count) & ">")

        For Each cCo In FCVar.cCo
            i = i + 1
            RaiseEvent Progress("", i, lCount)
            For j = 1 To col.Count - 1
                ' Data fields are separated by a comma and a space, while the header uses a bare
                ' comma.
                sw.Write(CallByName(cCo, col(j), CallType.Get) & ", ")
            Next
            ' When the For loop ends, j equals col.Count, so this reads the last column.
            sw.WriteLine(CallByName(cCo, col(j), CallType.Get))
        Next

        sw.Close()
        RaiseEvent Progress("Exported to " & cFile.FileExPath(Filename), 1, 1)

    End If

    NormalMouse()
    Exit Sub
' Error 449 raised while writing a row writes "0," in place of that value ("0" and the line break for
' the last column), and Resume Next carries on after the failing write, so the row keeps one field per
' header column.
PROC_ERR:
    ' ADDED 20070130
    If Err.Number = 449 Then
        If j = col.Count Then sw.WriteLine("0") Else sw.Write("0,")
        Resume Next
    End If
    ' Any error other than 449 closes the file and passes the error on to the caller.
    If sw IsNot Nothing Then sw.Close()
    NormalMouse()
    cCo = Nothing
        Err.Raise(Err.Number, Reflection.MethodInfo.GetCurrentMethod.Name, Err.Description)      ' the main code will handle the user error
    End Sub
    ''' <summary>
    ''' Writes MySectors.txt under DATAPATH, one "sector,stock code" line per non-deleted company.
    ''' Errors are shown to the user here rather than raised.
    ''' </summary>
    Public Sub ExportSectors()
    ' CREATE A SECTOR FILE BASED ON TICKERS
    On Error GoTo PROC_ERR

    Dim sw As IO.StreamWriter
    Dim cCo As New clsCompany
    Dim i As Integer, lCount As Integer            ' 2.0.4.3

    BusyMouse()

    sw = cFile.CreateOutputAsciiFile(IO.Path.Combine(DATAPATH, "MySectors.txt"))
    If sw Is Nothing Then
        RaiseEvent Progress("Unable to create output file", 1, 1)
    Else
        lCount = FCVar.cCo.Count
        For Each cCo In FCVar.cCo
            If cCo.Deleted = False Then
            i = i + 1
            RaiseEvent Progress("", i, lCount)
            ' Trim treats blank and whitespace-only sectors as empty, and a lone "-" counts as
            ' empty too; the untrimmed sector is what gets written.
            If Trim(cCo.Sector) <> "" And Trim(cCo.Sector) <> "-" Then
                sw.Write(cCo.Sector & ",")         ' no speechmarks
                sw.WriteLine(cCo.StockCode)
            End If
            End If
        Next
        sw.Close()
        RaiseEvent Progress("Sectors exported to 'MySectors.txt'", 1, 1)
    End If
    NormalMouse()
    Exit Sub
' After the error is shown, the export stops.
PROC_ERR:
    If sw IsNot Nothing Then sw.Close()
    cShowError.ShowErrObj(Err(), System.Reflection.MethodInfo.GetCurrentMethod(), "index.htm")
    NormalMouse()
    Exit Sub
End Sub
    ''' <summary>
    ''' Writes AllTitles.sym under DATAPATH as "title,ticker,bourse" per non-deleted company. The
    ''' bourse passed in is the same on every line.
    ''' </summary>
    Public Sub ExportTitles(ByVal CurrentBourse As String)

    ' CREATE ALLTITLES.SYM FILE
    On Error GoTo PROC_ERR

    Dim cCo As New clsCompany
    Dim sw As IO.StreamWriter
    Dim j As Integer, lCount As Integer
        
    BusyMouse()

    sw = cFile.CreateOutputAsciiFile(IO.Path.Combine(DATAPATH, "AllTitles.sym"))
    If sw Is Nothing Then
        RaiseEvent Progress("Unable to create output file", 1, 1)
    Else
        lCount = FCVar.cCo.Count
        For Each cCo In FCVar.cCo
            If cCo.Deleted = False Then       ' 20080218
            j = j + 1
            RaiseEvent Progress("", j, lCount)
            ' The title is not quoted, so its commas are replaced with spaces to keep exactly
            ' three fields per line.
            sw.Write(Replace(cText.TrimcTrim(cCo.Title), ",", " ") & ",")     ' NEED TO USE COMMA HERE FOR IMPORTS
            sw.Write(cCo.Ticker & ",")
            sw.WriteLine(CurrentBourse)
            End If
        Next
        sw.Close()
        cCo = Nothing
        RaiseEvent Progress("Titles exported to 'AllTitles.sym'", 1, 1)
    End If
    NormalMouse()
    Exit Sub
PROC_ERR:
    If sw IsNot Nothing Then sw.Close()
    cShowError.ShowErrObj(Err(), System.Reflection.MethodInfo.GetCurrentMethod(), "index.htm")
    NormalMouse()
    Exit Sub
End Sub
    ''' <summary>
    ''' Writes Allcodes.csv under DATAPATH with one StockCode per line for each non-deleted company.
    ''' </summary>
    Public Sub ExportTickers()

    ' tickers list for speed

    On Error GoTo PROC_ERR

    Dim cCo As New clsCompany                      ' 20080218
    Dim sw As IO.StreamWriter, i As Integer, lCount As Integer         ' 2.0.4.3
        
    BusyMouse()

    sw = cFile.CreateOutputAsciiFile(IO.Path.Combine(DATAPATH, "Allcodes.csv"))
    If sw Is Nothing Then
        RaiseEvent Progress("Unable to create output file", 1, 1)
    Else
        lCount = FCVar.cCo.Count
        For Each cCo In FCVar.cCo
            If cCo.Deleted = False Then    ' we don't delete any more, but just in case they are already, so don't include them.
            i = i + 1
            RaiseEvent Progress("", i, lCount)
            sw.WriteLine(cCo.StockCode)
        End If
        Next
        sw.Close()
        RaiseEvent Progress("Tickers exported to 'AllCodes.csv'", 1, 1)
    End If
    NormalMouse()
    Exit Sub
PROC_ERR:
    If sw IsNot Nothing Then sw.Close()
    cShowError.ShowErrObj(Err(), System.Reflection.MethodInfo.GetCurrentMethod(), "index.htm")
    NormalMouse()
    Exit Sub
    End Sub
End Class
