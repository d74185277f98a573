' Exports one company's transactions to a CSV file in the data folder, and imports transactions
' from a CSV file the user picks. Export writes nine comma-separated fields per transaction in a
' fixed order, and import reads the same column positions, so both methods must keep that layout.
' Each imported row is added to the company named in its first field. Errors in either method are
' logged and shown to the user, and the operation ends.
Imports System.IO
Imports System.Reflection
Imports FCharts2.FCVar
Imports LibLorbeto.ProgLog
Imports LibLorbeto.SJDate
Imports LibLorbeto.SJFile
Imports LibLorbeto.SJFileSelectors
Imports LibLorbeto.SJText
Imports LibLorbetoWin.SJScreen
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsTranImportExport


    Public Sub ExportTransactions(ByVal Ticker As String)
        Dim OutputFileName As String
        Dim i As Integer
        Dim SW As StreamWriter
        Dim cCo As clsCompany
        Dim cTran As clsTran

        On Error GoTo tErr

        cCo = FCVar.cCo.CompanyByCode(Ticker)

        ' The file name comes from the ticker, so ticker ABC gives EXP_ABC.CSV under DATAPATH.
        OutputFileName = Path.Combine(DATAPATH, "EXP_" & Ticker & ".CSV")
        SW = cFile.CreateOutputAsciiFile(OutputFileName)
        If Not SW Is Nothing Then
            ' Transactions are indexed from 1 to TranCount.
            For i = 1 To cCo.TranCount
                cTran = cCo(i)
                ' Each trailing column number is one more than the Parts index that
                ' ImportTransactions reads, so column 01 is Parts(0).
                SW.Write(Ticker & ",")        '01
                SW.Write(cDateSubs.ShortFormatDate(cTran.TranDate) & ",")   '02
                SW.Write(cTran.Qty & ",")             '03
                SW.Write(cTran.EA & ",")         '04
                SW.Write(cTran.Duty & ",")       '05
                SW.Write(cTran.BrokerCode & ",")  '06
                SW.Write(cTran.TranType & ",")  '07
                SW.Write(cTran.Brokerage & ",") '08
                ' The description is written last, with no trailing comma.
                SW.WriteLine(cText.AddQuotes(cTran.desc))
            Next
            SW.Close()
            MsgBox("Transactions saved to " & OutputFileName)
        Else
            MsgBox("Unable to create output file")
        End If

        Exit Sub
' Any error is logged and reported to the user, the output file is closed and the export stops.
tErr:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod())
        MsgBox("Export failed: " & Err.Description)
        If Not SW Is Nothing Then SW.Close()
        Exit Sub
    End Sub

    Public Sub ImportTransactions()
        On Error GoTo tErr

        Dim InputFile As String
        InputFile = cFileSel.AskForFilename("Select a transactions file to import", DATAPATH, "*.csv")
        ' An empty name means no file was chosen, so nothing is imported.
        If InputFile = "" Then Exit Sub

        Dim Input() As String = cFile.TextFileIntoArray(InputFile, False)

        Dim i As Integer
        Dim Ticker As String
        Dim cCo As clsCompany
        Dim Parts() As String
        Dim cTran As clsTran

        For i = 0 To Input.Length - 1
            ' The limit of 9 keeps any commas in the description inside Parts(8), so
            ' "ABC,d,q,e,du,b,t,br,x, y" gives "x, y".
            Parts = Split(Input(i), ",", 9)
            ' Blank or short lines are skipped without any message.
            If Parts.Length >= 9 Then
                Ticker = Parts(0)
                If Ticker <> "" Then
                    cCo = FCVar.cCo.CompanyByCode(Ticker)

                    cTran = New clsTran
                    cTran.TranDate = Parts(1)
                    cTran.Brokerage = Parts(7)
                    cTran.Duty = Parts(4)
                    cTran.Ea = Parts(3)
                    cTran.BrokerCode = Parts(5).Trim
                    cTran.TranType = Parts(6)
                    cTran.Qty = Parts(2)
                    Parts(8) = Parts(8).Trim
                    ' Quotes are removed only when they are at both ends, so a lone quote
                    ' character is kept.
                    If Parts(8).Length >= 2 AndAlso Parts(8).StartsWith("""") AndAlso Parts(8).EndsWith("""") Then Parts(8) = Parts(8).Substring(1, Parts(8).Length - 2)
                    cTran.desc = Parts(8)
                    cTran.PortfolioCode = 1
                    ' If a later line fails, the transactions already added stay in place.
                    cCo.AddTrans(cTran, False)
                End If
            End If
        Next

        Exit Sub
tErr:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod())
        MsgBox("Import stopped: " & Err.Description)
        Exit Sub

    End Sub


End Class
