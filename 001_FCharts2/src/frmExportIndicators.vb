' Exports chosen indicator values to CSV for every non-deleted company that has prices, optionally
' limited to one watchlist, either for one date or for each day of a date range. cmdExport_Click
' checks the inputs, turns the combo index into a watchlist ID, asks for a file and splits the
' variable text with MakeVars. It then calls ExportIndicators once per day. ExportIndicators
' builds one parser per variable and evaluates each against a company's daily prices. The Busy
' flag stops a second export from starting and stops ExitForm while one runs.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports LibLorbetoWin.Globals.modGlobals
Imports LibLorbetoWin.cSubs

Friend Class frmExportIndicators
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True only while cmdExport_Click is running an export; ExitForm and cmdExport_Click both
    ''' return at once when it is set.
    ''' </summary>
    Private Busy As Boolean

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ExitForm()
    End Sub

    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
        On Error GoTo PROC_ERR
        Dim datSingleDate As Date
        Dim datFirstDate As Date
        Dim datLastDate As Date
        Dim lngFrom As Integer
        Dim lngTo As Integer
        Dim lngDay As Integer
        Dim blnSingleDate As Boolean
        Dim strFilename As String
        Dim strDayFile As String
        Dim strVars() As String
        Dim lngCount As Integer
        Dim lngWatchID As Integer

        'Check we are not already busy.
        If Busy = True Then Exit Sub

        'Ensure we have some variables to export.
        If Trim(Me.txtVariables.Text) = "" Then
            MsgBox("Please put one or more variables into the text box. E.g. EMA1 EMA2 UDI1 FIMA")
            Exit Sub
        End If

        'Get the date depending on the mode.
        If optBetween.Checked = True Then
            blnSingleDate = False
            If IsDate(lblFirstDate.Text) = False Or IsDate(lblLastDate.Text) = False Then
                MsgBox("Please specify start and end dates")
                Exit Sub
            End If
            If CDate(lblFirstDate.Text) > CDate(lblLastDate.Text) Then
                MsgBox("Start date must be less than or equal to end date")
                Exit Sub
            End If
            datFirstDate = CDate(lblFirstDate.Text)
            datLastDate = CDate(lblLastDate.Text)
        Else
            blnSingleDate = True
            If IsDate(lblExportOnDate.Text) = False Then
                MsgBox("Please specify date to export")
                Exit Sub
            End If
            datSingleDate = CDate(lblExportOnDate.Text)
        End If
        ' The box holds titles only: index 0 is "All" (ID 0) and index N is the Nth list in cWLs,
        ' as the form's Load fills it.
        Dim N As Integer = 0
        Dim item As clsWatchListItem
        For Each item In cWLs
            N = N + 1
            ' N counts from 1, so index 0 ("All") never matches and lngWatchID stays 0, which
            ' ExportIndicators treats as every company; index 2 picks the second item of cWLs.
            If N = cmbWatchlist.SelectedIndex Then lngWatchID = item.ID
        Next

        'Get file name.
        strFilename = cFileSel.GetOutputFilename("Export File", OUTPUT_PATH, "csv", "*.csv", False)
        If strFilename = "" Then Exit Sub

        'Translate the list of names into an array of variables.
        ReDim strVars(1)
        ' MakeVars replaces both strVars and lngCount, so the ReDim above only gives the array a
        ' starting shape.
        MakeVars(txtVariables.Text, strVars, lngCount)

        'Run the export.
        BusyMouse()
        Busy = True

        If blnSingleDate = True Then
            'Single date.
            ExportIndicators(strVars, lngCount, strFilename, CDate(lblExportOnDate.Text), lngWatchID)
        Else
            'Run through the range.
            lngFrom = CInt(datFirstDate.ToOADate())
            lngTo = CInt(datLastDate.ToOADate())
            Dim datThisDate As Date
            For lngDay = lngFrom To lngTo
                datThisDate = Date.FromOADate(lngDay)
                'If not in single file mode, add the date to the filename.
                strDayFile = strFilename
                If chkSingleFile.Checked = False Then
                    ' Each day gets its own file named "<name> yyyy-MM-dd.<ext>" beside the chosen
                    ' one.
                    strDayFile = cFile.FileWithoutExt(strFilename) & " " & Format(datThisDate, "yyyy-MM-dd") & "." & cFile.ExtOnly(strFilename)
                End If
                ' In single-file mode the first day overwrites the file with a header, and every
                ' later day is appended without one.
                ExportIndicators(strVars, lngCount, strDayFile, datThisDate, lngWatchID, chkSingleFile.Checked And lngDay > lngFrom)
            Next
        End If
        Busy = False
        NormalMouse()
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmExportIndicators_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' Restores the list saved by ExitForm, or falls back to "EMA1 EMA2 LSQR" when nothing is
        ' stored.
        txtVariables.Text = cSettings.sGet("IndicatorExport", "EMA1 EMA2 LSQR")
        Me.lblExportOnDate.Text = Now.Date

        Dim N As Integer = 0
        Dim item As clsWatchListItem
        cmbWatchlist.Items.Clear()
        ' The order here (All, then cWLs in enumeration order) is what cmdExport_Click's counting
        ' loop relies on to map the index back to an ID.
        cmbWatchlist.Items.Add("All")
        For Each item In cWLs
            N = N + 1
            cmbWatchlist.Items.Add(N & ") " & item.Title)
        Next
        cmbWatchlist.SelectedIndex = 0

        Exit Sub
PROC_ERR:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmExportIndicators_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is read and written back unchanged, so the close always proceeds; only a user
        ' close saves the variable list through ExitForm.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ExitForm()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub Date_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExportOnDate.Click, lblLastDate.Click, lblFirstDate.Click
        Dim a_label As Label
        Dim a_date As Date
        a_label = CType(eventSender, System.Windows.Forms.Label)
        ' Label text that is not a date, such as an empty label, starts the picker at today.
        Try
            a_date = a_label.Text
        Catch ex As Exception
            a_date = Now.Date
        End Try
        a_date = cGetDate.GetDate("Enter date", a_date)
        ' A returned date whose OLE Automation value truncates to zero leaves the label as it was.
        If CLng(a_date.ToOADate()) <> 0 Then
            a_label.Text = a_date.Date
        End If
    End Sub

    Private Sub ExitForm()
        ' While an export runs, nothing is saved and the form stays visible.
        If Busy = True Then Exit Sub
        cSettings.sSet("IndicatorExport", txtVariables.Text)
        ' The form is hidden rather than closed, so its controls keep their values.
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    ''' <summary>
    ''' Line breaks and both quote marks become spaces, and runs of spaces collapse to one before
    ''' splitting. For example, EMA1, a line break, then 'EMA2' becomes "EMA1 EMA2", giving Vars
    ''' {EMA1, EMA2} and Count 2. Commas the user types also act as separators.
    ''' </summary>
    Private Sub MakeVars(ByVal list As String, ByRef Vars() As String, ByRef Count As Integer)
        list = Replace(list, vbCrLf, " ")
        list = Replace(list, vbCr, " ")
        list = Replace(list, vbLf, " ")
        list = Replace(list, ControlChars.Quote, " ")
        list = Replace(list, "'", " ")
        Do While InStr(list, "  ") > 0
            list = Replace(list, "  ", " ")
        Loop
        list = Trim(list)
        list = Replace(list, " ", ",")
        ' With no separator the whole trimmed text is the single variable.
        If InStr(list, ",") = 0 Then
            ReDim Vars(0)
            Vars(0) = list
            Count = 1
        Else
            Vars = Split(list, ",")
            Count = UBound(Vars) + 1
        End If
    End Sub

    ''' <summary>
    ''' The text built here is a header row "Ticker,Date,VAR1,...", then one row per exported
    ''' company. Each value cell comes from that variable's parser evaluated at the row's date
    ''' index.
    ''' </summary>
    Private Sub ExportIndicators(ByRef Vars() As String, ByVal Count As Integer, ByVal Filename As String, ByVal Pricedate As Date, ByVal SpecificWatchID As Integer, Optional ByVal Append As Boolean = False)
        Dim N As Integer = 0
        On Error GoTo PROC_ERR
        Dim pdColl As New clsPriceData
        Dim co As clsCompany
        Dim Ticker As String
        Dim line As New System.Text.StringBuilder()
        Dim dateindex As Integer
        Dim i As Integer
        Dim myresult As Object
        ' One parser per variable, indexed like Vars, so column i of every row comes from list(i).
        Dim list(Count - 1) As clsParser
        Dim selected As Boolean
        Dim Total As Integer

        tssProgress.Visible = True

        line.Append("Ticker,Date,")
        For i = 0 To Count - 2
            line.Append(UCase(Vars(i)) & ",")
        Next
        line.AppendLine(UCase(Vars(Count - 1)))
        ' A later day of a one-file export adds its rows after the earlier days', under their header.
        If Append Then line.Clear()

        For i = 0 To Count - 1
            list(i) = New clsParser("Indicators")
            ' Only the parser gets the translated formula; the caller's names stay as given.
            list(i).SetFormula(Translate(Vars(i)))
        Next i

        Total = cCo.Count
        For Each co In cCo
            N = N + 1
            selected = False
            'Check if company in the selected watchlist (if not all!)
            If SpecificWatchID = 0 Then
                selected = True
            ElseIf co.InWatchByID(SpecificWatchID) = True Then
                selected = True
            End If
            'Don't export any deleted companies.
            If co.Deleted = True Then selected = False
            'Export this company
            If selected = True Then
                Progress(Pricedate.Date & "  " & co.Title.Trim, N, Total)
                Ticker = Trim(co.Ticker)
                pdColl.LoadPrices(Ticker, eFrequency.pDAY, eSpan.AllData)
                ' A company with no loaded daily prices writes no row at all.
                If pdColl.Numberloaded > 0 Then
                    line.Append(Ticker & ",")
                    ' The Date column shows the trade date actually found, which can be earlier
                    ' than Pricedate.
                    dateindex = pdColl.SeekDateOrFirstLower(Pricedate)
                    line.Append(pdColl.DateOfTrade(dateindex).Date & ",")
                    For i = 0 To Count - 1
                        myresult = list(i).Evaluate(pdColl, dateindex)
                        If i < Count - 1 Then
                            ' Values are passed through MyRound; only the last value ends the row.
                            line.Append(MyRound(CDbl(myresult)) & ",")
                        Else
                            line.AppendLine(MyRound(CDbl(myresult)))
                        End If
                    Next
                End If
            End If
        Next

        ' Append False overwrites the file, and True adds this day's rows after the rows already
        ' there.
        If cFile.WriteTextFile(Filename, line.ToString, False, Append) = True Then
            Progress("Output file written", 0, 0)
        Else
            Progress("Unable to create output file", 0, 0)
            ' The failure message stays on screen for two seconds before the progress bar is
            ' hidden.
            cDelay.Delay(2)
        End If
        tssProgress.Visible = False
        cDelay.DoEvents()

        Exit Sub
PROC_ERR:
        ' VB error 438 (object does not support the property or method) is not logged. Either way
        ' myresult becomes "-1" and Resume Next carries on, so a failed Evaluate writes -1 in that
        ' cell.
        If Err.Number = "438" Then
            myresult = "-1"
            Resume Next
        End If
        myresult = "-1"
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        ' Bar values that the control rejects are ignored, so calls such as (0, 0) still update
        ' the status text.
        Try
            tssProgress.Minimum = 0
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount
        Catch ex As Exception
        End Try
        tssStatus.Text = StatusString
        ' Lets the form repaint during the long company loop.
        cDelay.RegularDoEvents()
    End Sub
End Class
