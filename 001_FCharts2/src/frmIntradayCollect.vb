' Reads intraday price rows from a worksheet of a workbook open in a running Excel instance
' through late-bound COM calls on m_objExcel. Each row becomes a clsTrade that is queued in
' MKTColl and then handed on through ImportStoredTrades. ExamineExcel attaches m_objExcel to
' Excel, FillXLFilesCombo lists the open workbooks, and ReadXL calls ExamineExcel again when
' XLBookIndex returns -1.
Imports LibLorbetoWin.Globals
Imports System.Reflection
Imports System.DateTime

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns are given as letters in the text boxes and joined with a row number into addresses
    ''' such as "B12". Rows are read until the ticker cell is blank.
    ''' </summary>
    Private Sub ReadXL()
        On Error GoTo L0

        Dim strTicker As String
        Dim dtDate As Date
        Dim objTime As Object
        Dim dblClosePrice As Double
        Dim dblHighPrice As Double
        Dim dblLowPrice As Double
        Dim dblOpenPrice As Double
        Dim dblVolume As Double
        Dim objTrade As clsTrade
        Dim bDone As Boolean
        Dim iCount As Integer
        Dim lBook As Integer
        Dim lIndex As Integer
        Dim lSheet As Integer
        Dim lSheetRow As Integer

        ' A result of -1 leads to re-attaching to Excel and ending this pass with no rows read.
        lBook = XLBookIndex()
        If lBook = -1 Then
            ExamineExcel()
            Exit Sub
        End If

        lSheet = 0

        'look for the worksheet
        For lIndex = 1 To m_objExcel.Application.Workbooks(lBook).worksheets.Count
            ' Worksheets are 1-based, so 0 is left to mean that no sheet matched the chosen name.
            If m_objExcel.Application.Workbooks(lBook).worksheets(lIndex).Name = cmbXLSheets.Text Then
                lSheet = lIndex
                Exit For
            End If
        Next

        If lSheet = 0 Then
            tssStatus.Text = "Sheet '" & cmbXLSheets.Text & "' not found in Excel file."
            cDelay.DoEvents()
            Exit Sub
        End If

        lSheetRow = Val(txtXLFirstDataRow.Text)

        ' The sheet is recalculated first so that formula cells give current values.
        m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).calculate()

        bDone = False
        Do While Not bDone
            strTicker = m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLTickerCol.Text & CStr(lSheetRow)).Value
            If strTicker = "" Then
                bDone = True
            Else
                ' DateValue keeps only the day part; the time is added back below, from its own
                ' column or from the same cell.
                dtDate = DateValue(m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLDateCol.Text & CStr(lSheetRow)).Value)
                If txtXLTimeCol.Text <> "" Then
                    objTime = m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLTimeCol.Text & CStr(lSheetRow)).Value
                    ' Seconds are dropped, so a time cell of 09:35:42 adds TimeSerial(9, 35, 0),
                    ' and the row is stored at 09:35.
                    dtDate = FromOADate(dtDate.ToOADate + TimeSerial(DateAndTime.Hour(objTime), DateAndTime.Minute(objTime), 0).ToOADate)
                Else
                    ' With no time column set, the date cell must also carry the time of day.
                    objTime = m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLDateCol.Text & CStr(lSheetRow)).Value
                    dtDate = FromOADate(dtDate.ToOADate + TimeSerial(DateAndTime.Hour(objTime), DateAndTime.Minute(objTime), 0).ToOADate)
                End If
                dblClosePrice = m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLCloseCol.Text & CStr(lSheetRow)).Value
                ' Volume, low, high and open are optional; a blank column letter stores 0. Val
                ' turns text that is not numeric into 0.
                If txtXLVolumeCol.Text <> "" Then
                    dblVolume = Val(m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLVolumeCol.Text & CStr(lSheetRow)).Value)
                Else
                    dblVolume = 0
                End If
                If txtXLLowCol.Text <> "" Then
                    dblLowPrice = Val(m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLLowCol.Text & CStr(lSheetRow)).Value)
                Else
                    dblLowPrice = 0
                End If
                If txtXLHighCol.Text <> "" Then
                    dblHighPrice = Val(m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLHighCol.Text & CStr(lSheetRow)).Value)
                Else
                    dblHighPrice = 0
                End If
                If txtXLOpenCol.Text <> "" Then
                    dblOpenPrice = Val(m_objExcel.Application.Workbooks(lBook).worksheets(lSheet).Range(txtXLOpenCol.Text & CStr(lSheetRow)).Value)
                Else
                    dblOpenPrice = 0
                End If

                ' Rows whose date is the OLE zero value or whose close is 0 are skipped but still
                ' advance the row.
                If dtDate <> FromOADate(0) And dblClosePrice <> 0 Then
                    objTrade = New clsTrade
                    objTrade.dDate = dtDate
                    objTrade.Ticker = strTicker
                    objTrade.Volume = dblVolume
                    objTrade.Price = dblClosePrice
                    objTrade.OpenPrice = dblOpenPrice
                    objTrade.HighPrice = dblHighPrice
                    objTrade.LowPrice = dblLowPrice
                    MKTColl.Add(objTrade)
                    TotalMKTPending += 1
                End If
            End If
            lSheetRow = lSheetRow + 1
        Loop

        ' Repeats until MKTColl is empty, adding up the counts that ImportStoredTrades returns.
        ' The loop can only end once that call takes items out of the collection.
        Do While MKTColl.Count > 0
            iCount = iCount + ImportStoredTrades()
        Loop

        tssStatus.Text = CStr(iCount) & " prices added"
        cDelay.DoEvents()

        Exit Sub
' Any COM or conversion error ends the read here, shows the error number and text in the status
' bar, and logs it.
L0:
        tssStatus.Text = CStr(Err.Number) & ": " & Err.Description
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod())
        cDelay.DoEvents()
    End Sub

    Private Sub ExamineExcel()
        On Error GoTo L0

        ' Attaches to an Excel instance that is already running; this call does not start Excel.
        m_objExcel = GetObject(, "Excel.Application")

        If m_objExcel Is Nothing Then
            StopCollect()
            tssStatus.Text = "Excel is not running"
            cmbXLSheets.Items.Clear()
            cmbXLFiles.Items.Clear()
        Else
            tssStatus.Text = "Choose the workbook and data source worksheet from the lists."
        End If

        cDelay.DoEvents()
        Exit Sub
L0:
        ' Errors carry on at the next statement, so a failed GetObject still reaches the Nothing
        ' test.
        Resume Next
    End Sub

    Private Sub FillXLFilesCombo()

        On Error GoTo L0

        Dim s As String

        cmbXLFiles.Items.Clear()

        If Not m_objExcel Is Nothing Then
            ' Excel's Workbooks collection is 1-based.
            For i As Integer = 1 To m_objExcel.Application.Workbooks.Count
                s = m_objExcel.Application.Workbooks(i).Name
                cmbXLFiles.Items.Add(s)
            Next

            If cmbXLFiles.Items.Count > 0 Then
                ' Choosing the first workbook is only done when at least one is open.
                cmbXLFiles.SelectedIndex = 0
            End If
        End If
        Exit Sub
L0:
        cLog.AddAction(Err.Description, MethodBase.GetCurrentMethod())
        Resume Next
    End Sub
End Class
