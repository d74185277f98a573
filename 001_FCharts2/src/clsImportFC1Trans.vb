' Reads FCharts 1 transaction files, which hold fixed 280-byte binary records, into clsTran
' objects and replaces each matching company's transactions with them. ImportFC1Trans asks for a
' folder and calls LoadTransactions for every .dat file in it. LoadTransactions clears and refills
' the shared colTran and sets the ticker from the file name, so the caller must use Ticker and the
' transactions before the next load overwrites them. Those transactions are added to the company
' found by that ticker, and its holdings are recalculated.
Imports System.Runtime.InteropServices
Imports LibLorbetoWin.Globals

Public Class clsImportFC1Trans
    Implements IEnumerable

    ''' <summary>
    ''' Holds only the transactions from the latest LoadTransactions call, because each call clears
    ''' it first.
    ''' </summary>
    Private colTran As New Collection
    Private mvarTicker As String = ""

    ''' <summary>
    ''' Raised once per file with the file name, its 1-based position and the number of files found.
    ''' </summary>
    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Started()
    Public Event Finished(ByVal Cancelled As Boolean)

    ''' <summary>
    ''' Index runs from 1 to TranCount because the underlying Collection is 1-based.
    ''' </summary>
    Default Public ReadOnly Property Tran(ByVal Index As Integer) As clsTran
        Get
            Tran = colTran.Item(Index)
        End Get
    End Property

    Public ReadOnly Property TranCount() As Integer
        Get
            TranCount = colTran.Count
        End Get
    End Property

    Public ReadOnly Property Ticker() As String
        Get
            Ticker = mvarTicker
        End Get
    End Property

    ''' <summary>
    ''' Returns False without raising any event when no folder is chosen. If any step throws, it
    ''' logs the error, raises Finished(True), returns False and leaves companies already processed
    ''' updated.
    ''' </summary>
    Public Function ImportFC1Trans() As Boolean
        Dim FCPath As String
        Dim iCmp As FCharts2.clsCompany
        Dim i As Integer
        Dim Companies As LibLorbeto.clsCollection(Of String) = New LibLorbeto.clsCollection(Of String)
        Dim Count As Integer
        Dim Name As String

        FCPath = cFileSel.GetPath(IO.Path.Combine(IO.Path.Combine(cSpecialFolders.MyDocsFolder, "FCharts1"), "Transactions"), True)
        If FCPath <> "" Then
            RaiseEvent Started()
            Try
                cFile.FillFiles(FCPath, "*.dat", Companies) 'Use wildcard to get crashed files from FCharts
                'Update the company file
                For Each Name In Companies
                    Count += 1
                    RaiseEvent Progress(cFile.FileOnly(Name), Count, Companies.Count)
                    Name = IO.Path.Combine(FCPath, Name)
                    LoadTransactions(Name)
                    iCmp = FCVar.cCo.CompanyByCode(Ticker)
                    ' Removing the existing transactions first means importing the same file again
                    ' replaces them rather than duplicating them.
                    iCmp.DeleteAllTran()
                    'Add back in the transactions
                    For i = 1 To TranCount()
                        iCmp.AddTrans(Tran(i), True)
                    Next i
                    iCmp.RecalcHoldings()
                Next
                RaiseEvent Finished(False)
                ImportFC1Trans = True
            Catch ex As Exception
                cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod())
                RaiseEvent Finished(True)
            End Try
        End If
    End Function

    ''' <summary>
    ''' Builds the name that LoadTransactions reverses to get the ticker: ticker ABC gives
    ''' TRAN_ABC.DAT.
    ''' </summary>
    Private Function BuildTranFilename(ByVal TransPath As String, Ticker As String) As String
        BuildTranFilename = IO.Path.Combine(TransPath, "TRAN_" & Ticker & ".DAT")
    End Function

    Public Sub LoadTransactionsWithTicker(ByVal TransPath As String, ByVal Ticker As String)
        Dim TranPath As String

        TranPath = BuildTranFilename(TransPath, Ticker)
        LoadTransactions(TranPath)

    End Sub

    Public Function LoadTransactions(ByVal Filename As String) As Boolean
        ' A failing statement is logged and execution resumes at the next one, so a failed read
        ' leaves that variable holding the previous record's value and the loop continues.
        On Error GoTo PROC_ERR

        Dim i As Integer
        Dim NoOfTrans As Integer
        Dim t As clsTran
        Dim tranType As Short
        Dim ea As Double
        Dim qty As Integer
        Dim brokerage As Double
        Dim brokerCode As Short
        Dim duty As Double
        Dim desc(39) As Byte
        Dim date1 As Date
        Dim portCode(1) As Byte
        ' The field sizes add up to one record: 2+8+4+8+2+8+40+8+2+4+194 = 280, and this trailing
        ' 194-byte block is read but not stored.
        Dim ConstScanString(193) As Byte
        Dim qtyStillHeld As Integer

        colTran.Clear()
        If Not cFile.FileExists(Filename) Then
            Exit Function
        End If
        mvarTicker = cFile.FileOnly(Filename)
        mvarTicker = cFile.FileWithoutExt(mvarTicker)
        ' Removes every TRAN_ regardless of case, leaving the ticker used for the company lookup.
        mvarTicker = Replace(mvarTicker, "TRAN_", "", 1, -1, CompareMethod.Text)
        Dim iFile As Integer = FreeFile()
        FileOpen(iFile, Filename, OpenMode.Binary, OpenAccess.Read)
        ' Only whole records are counted. For example, 700 bytes (2.5) gives 2 records,
        ' and 720 bytes (2.57) gives 2.
        NoOfTrans = CInt(LOF(iFile) \ 280)
        For i = 1 To NoOfTrans
            t = New clsTran()
            ' Seek positions are 1-based, so record 3 starts at byte 2*280+1 = 561.
            Seek(iFile, (i - 1) * 280 + 1)
            FileGet(iFile, tranType)
            FileGet(iFile, ea)
            FileGet(iFile, qty)
            FileGet(iFile, brokerage)
            FileGet(iFile, brokerCode)
            FileGet(iFile, duty)
            FileGet(iFile, desc)
            FileGet(iFile, date1)
            FileGet(iFile, portCode)
            FileGet(iFile, qtyStillHeld)
            FileGet(iFile, ConstScanString)

            t.TranType = tranType
            t.BrokerCode = brokerCode
            t.Brokerage = brokerage
            ' The record has no capital-return or dividend fields, so these are set to zero.
            t.CapitalReturnValue = 0
            t.Desc = cHtml.ByteArrayToString(desc)
            t.DividendPerShare = 0
            t.Duty = Math.Round(duty, 3)
            t.Ea = ea
            t.PortfolioCode = cHtml.ByteArrayToString(portCode)
            t.Qty = qty
            t.QtyStillHeld = qtyStillHeld
            ' Caps the held quantity at the transaction quantity, so 150 held of 100 becomes 100.
            If t.QtyStillHeld > t.Qty Then
                t.QtyStillHeld = t.Qty
            End If
            t.TranDate = date1

            colTran.Add(t)

        Next i

        FileClose(iFile)
        Exit Function

PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colTran.GetEnumerator
    End Function
End Class
