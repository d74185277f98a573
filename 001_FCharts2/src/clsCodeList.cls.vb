' Loads ticker codes from a text file into a private list, then uses that list either to erase
' each listed company with its prices or to cull every company that is not listed. LoadList must
' run first, because DeleteAllInList and KeepAllInList only read the list it fills. KeepAllInList
' does its culling through the rating scheme in FCVar.cCo and does not remove companies itself.
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals.modGlobals

Friend Class clsCodeList
    Private cList As New clsTickers
    ''' <summary>
    ''' The file holds one ticker per line. Each line is trimmed, and blank lines and lines starting
    ''' with "#" are skipped. If the file is missing, the list stays empty. On any error the list is
    ''' cleared, so later calls never act on a partly read list.
    ''' </summary>
    Public Sub LoadList(ByVal Filename As String)
        On Error GoTo ErrorHandler
        Dim lngFile As Integer
        Dim strTicker As String

        lngFile = FreeFile()

        cList.Clear()
        If Not cFile.FileExists(Filename) Then Exit Sub

        FileOpen(lngFile, Filename, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

        While Not EOF(lngFile)
            strTicker = LineInput(lngFile)
            strTicker = Trim(strTicker)
            If Len(strTicker) > 0 Then
                If Left(strTicker, 1) <> "#" Then
                    Call cList.AddToList(strTicker)
                End If
            End If
        End While

        FileClose(lngFile)

        Exit Sub
ErrorHandler:
        If lngFile <> 0 Then FileClose(lngFile)
        cList.Clear()
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' The loop is inside the Try, so the first code that throws stops the loop. Codes after it are
    ''' not erased, and only the error description is logged.
    ''' </summary>
    Public Sub DeleteAllInList()
        Try
            For Each Code As String In cList
                Call EraseCompanyAndPrices(Code)
            Next
        Catch ex As Exception
            cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' With an empty list nothing happens, so an empty or missing code file can never cull the
    ''' whole database. Errors are logged, and Resume Next carries on with the following statement.
    ''' </summary>
    Public Sub KeepAllInList()
        On Error GoTo ErrorHandler
        Dim cCo As clsCompany
        Dim cPC As clsPriceCleanup = New clsPriceCleanup

        If cList.TickerCount > 0 Then
            For Each cCo In FCVar.cCo
                ' Listed companies with ratings below 500 are lifted by 500 for the cull and
                ' lowered again afterwards, so they survive with their original rating.
                If cCo.Rating < 500 AndAlso cList.IndexOfTicker(cCo.Ticker) <> -1 Then
                    ' Worked example: a listed company rated 200 goes to 700, survives the cull,
                    ' and is lowered back to 200 in the loop below.
                    cCo.Rating = cCo.Rating + 500
                End If
            Next
            ' This only flags companies as Deleted, so they stay in FCVar.cCo and the loop below
            ' still visits them.
            FCVar.cCo.DeleteCompaniesWithSub500Rating()
            Call cPC.WipeOrphanPrices()
            For Each cCo In FCVar.cCo
                If cCo.Rating >= 500 Then
                    cCo.Rating = cCo.Rating - 500
                Else
                    cLog.AddAction("Keepallinlist: What's " & cCo.Title & " still doing in the database?")
                End If
            Next
        End If
        Exit Sub
ErrorHandler:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
End Class
