Imports LibLorbetoWin.Globals

''' <summary>
''' Late-bound Excel automation: CreateWorkbook must run before InsertRow, and CloseExcel ends the
''' session.
''' </summary>
Friend Class clsExcelReport

    Private m_objExcel As Object
    Private m_objWorkbook As Object
    Private RowNumber As Integer
    Private m_fCreatedExcel As Boolean

    Public Sub CreateWorkbook(ByRef strName As String, ByRef fSave As Boolean)
        On Error GoTo ErrorHandler

        ' Any existing file is erased first so SaveAs writes to a free name.
        cFile.EraseFile(strName)
        Call StartExcel(True)
        ' Rows count from 1, Excel's first row.
        RowNumber = 1

        ' add a new workbook
        m_objWorkbook = m_objExcel.Workbooks.Add

        ' save workbook
        If fSave Then
            m_objWorkbook.SaveAs(Filename:=strName)
        End If

ExitProcedure:
        Exit Sub

ErrorHandler:
        Err.Raise(Err.Number)
        MsgBox("Error: " & Err.Number & ". " & Err.Description, MsgBoxStyle.OkOnly, "CreateWorkbook")
        Resume ExitProcedure
    End Sub

    Public Sub CloseExcel()
        On Error GoTo ErrorHandler

        ' Quit closes the whole instance, so it is only called when StartExcel created it; an
        ' instance that was already running is left open.
        If m_fCreatedExcel Then
            m_objExcel.Quit()
        End If
        m_fCreatedExcel = False
        m_objExcel = Nothing

ExitProcedure:
        Exit Sub

ErrorHandler:
        MsgBox("Error: " & Err.Number & ". " & Err.Description, MsgBoxStyle.OkOnly, "CloseExcel")
        Resume ExitProcedure
    End Sub

    Public Sub InsertRow(ByRef strRow As String)
        Dim varArray() As String
        Dim strColumn As String
        Dim i As Integer

        ' Fields are split on every comma, so a value must not itself contain a comma.
        varArray = Split(strRow, ",")
        strColumn = "A"

        For i = 0 To UBound(varArray)
            Call InsertValue(strColumn & RowNumber, varArray(i))
            ' Each field moves one column letter right of A, by character code.
            strColumn = Chr(Asc(strColumn) + 1)
        Next

        strColumn = "A"
        ' One call fills one row, then moves to the next.
        RowNumber += 1
    End Sub

    Private Sub InsertValue(ByRef strRange As String, ByRef varValue As Object)
        On Error GoTo ErrorHandler

        ' insert the value to the spreadsheet at the specified row & column.
        ' check for dates
        If InStr(Format(varValue, ""), "/") > 0 Then
            m_objWorkbook.ActiveSheet.Range(strRange).Value = DateValue(varValue)
        Else
            ' must be just a normal string value
            m_objWorkbook.ActiveSheet.Range(strRange).Value = varValue
        End If

ExitProcedure:
        Exit Sub

ErrorHandler:
        Err.Raise(Err.Number)
        MsgBox("Error: " & Err.Number & ". " & Err.Description, MsgBoxStyle.OkOnly, "InsertValue")
        Resume ExitProcedure
    End Sub

    Private Sub StartExcel(ByRef fVisible As Boolean)
        Dim fNoEntryLoop As Boolean

        On Error GoTo ErrorHandler

        ' try to get running instance
        m_objExcel = GetObject(, "Excel.Application")

        ' if it doesn't exist, create it
        If fNoEntryLoop Then
            m_objExcel = CreateObject("Excel.Application")
            m_fCreatedExcel = True
        End If

        m_objExcel.Visible = fVisible

ExitProcedure:
        Exit Sub

ErrorHandler:
        ' Resume Next returns to the line after GetObject, so the check below sees the flag and
        ' creates Excel.
        If Err.Number = 429 Then
            fNoEntryLoop = True
            Resume Next
        End If

        MsgBox("Error: " & Err.Number & ". " & Err.Description, MsgBoxStyle.OkOnly, "StartExcel")
        Resume ExitProcedure
    End Sub
End Class
