' Helpers for shutting the program down and for filling and selecting entries in combo boxes.
' EndProgram saves the company database (only after a successful startup), the database settings
' and the program settings, logs the exit, may run an external file, disposes the open forms and
' ends the process. ErrorExit shows and logs an error and then hands over to EndProgram, so its
' caller never resumes. The combo helpers add a normalized code, rebuild the rating list with
' counts taken from a filter, or select the item whose ID matches a ticker.
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Partial Module FCSubs
  Public OldTime As Single
  Public PreviousOp As String

  Public Sub EndProgram()
    ' Each failing step is logged and skipped by Resume Next, so one failed save does not stop the
    ' rest of the shutdown.
    On Error GoTo errorhandler

    cDelay.DoEvents()

    If STARTUPOK Then
      If Not CoDB Is Nothing Then
        ' The company database is written only when startup succeeded and the object exists; the
        ' reference is released in either case.
        CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)
      End If
    End If
    CoDB = Nothing

    If cSettings.SettingsCount > 0 Then cSettings.SaveSettings(FCVar.DB_SETTINGS_FILEWITHPATH)

    ' With no arguments this closes every file opened through the Visual Basic FileOpen functions.
    Microsoft.VisualBasic.FileClose()
    'Save previous db settings file
    cProgramSettings.sSet("PrevDBFile", DB_SETTINGS_FILEWITHPATH)
    ' This runs after PrevDBFile is set so that the entry is included in the save; nothing is
    ' written when no settings are held.
    If cProgramSettings.SettingsCount > 0 Then cProgramSettings.SaveSettings(SETTINGS_FILE_WITH_PATH)

    cLog.WriteActionsToLog(vbCrLf)
    cLog.AddAction("Normal exit")
    ' An empty RunOnExit means no external file is started.
    If RunOnExit <> "" Then
      cFile.RunFile(RunOnExit)
    End If

    ' Under Mono, forms left undisposed at End crash its finalizers at shutdown (exit code 255).
    For Each f As Form In My.Application.OpenForms.Cast(Of Form).ToArray : f.Dispose() : Next
    End
    Exit Sub
errorhandler:
    ' The error is logged with this method's name, and the next statement runs so the shutdown
    ' still reaches End.
    cLog.AddAction(Err.Description, System.Reflection.MethodInfo.GetCurrentMethod())
    Resume Next
  End Sub

  Public Sub ErrorExit(ByVal oErr As ErrObject, ByVal AdditionalInfo As String, ByVal Method As Reflection.MethodBase)
    cShowError.ShowErrObj(oErr, AdditionalInfo, Method)

    'Exit program
    cLog.AddAction(oErr.Description, Method)
    ' EndProgram finishes with End, so control never comes back here or to the caller.
    EndProgram()
  End Sub

  Function FirstWatch2(ByVal cCompany As clsCompany) As Integer
    ' Returns 0 when the company has no watches or when the lookup throws; otherwise it returns
    ' the watch stored at index 1.
    FirstWatch2 = 0
    Try
      If cCompany.WatchCount() > 0 Then
        FirstWatch2 = cCompany.WatchID(1)
      End If
    Catch ex As Exception
      cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
    End Try
  End Function

  ''' <summary>
  ''' Builds "1" followed by IDCODELEN zeros and scales Rnd by it; e.g. IDCODELEN 4 gives 10000 *
  ''' Rnd, rounded by CInt to 0..10000. Results fit in an Integer only for lengths up to 9.
  ''' </summary>
  Public Function RandomIDCode(ByVal IDCODELEN As Integer) As Integer
    Dim sRnd As String
    Dim dRnd As Double

    ' Reseeds from the system timer on every call.
    Randomize()
    sRnd = New String(CChar("0"), IDCODELEN)
    sRnd = CStr(1) & sRnd
    dRnd = CDbl(Rnd() * Val(sRnd))
    RandomIDCode = CInt(dRnd)
  End Function

  Public Sub AddCode(ByVal cmbCode As ComboBox, ByVal NewCode As String)
    On Error GoTo errorhandler
    Dim nCount As Integer
    Dim FoundCode As Boolean

    ' Codes are compared and stored trimmed and upper-cased, so " abc" and "ABC" count as the same
    ' code.
    NewCode = Trim(UCase(NewCode))
    ' An equal item stops the search without adding anything. Otherwise the code is added once,
    ' either when a larger item is met or after the loop, and then it becomes the combo text.
    For nCount = 0 To cmbCode.Items.Count - 1
      If cmbCode.Items(nCount) = NewCode Then
        FoundCode = True
        Exit For
      ElseIf cmbCode.Items(nCount) > NewCode Then
        FoundCode = True
        cmbCode.Items.Add(NewCode)
        Exit For
      End If
    Next
    If Not FoundCode Then
      cmbCode.Items.Add(NewCode)
    End If
    cmbCode.Text = NewCode
    Exit Sub
errorhandler:
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
    Resume Next
  End Sub

  ''' <summary>
  ''' Index 0 is All (rating 0) and index 1 is Lack Data (rating 1). The full list then holds four
  ''' size groups read from ratings 2–5, 6–9, 10–13 and 14–17; e.g. the second Mid entry reads
  ''' rating 7 with RatingTitle(1). The simplified list holds only ratings 2–5.
  ''' </summary>
  Public Sub FillRatings(ByRef cmbRating As ComboBox, ByRef WL As clsFilter)
    cmbRating.SuspendLayout()
    Try
      ' The selection is read before Clear, which resets it, so it can be restored after the
      ' rebuild.
      Dim isel As Integer = cmbRating.SelectedIndex
      cmbRating.Items.Clear()
      Dim nStocks As Integer = WL.StocksInRating(0)
      cmbRating.Items.Add("All (" & nStocks & ")")
      nStocks = WL.StocksInRating(1)
      cmbRating.Items.Add("Lack Data (" & nStocks & ")")
      If Not SimplifiedRatings Then
        Dim nCount As Integer
        For nCount = 1 To 4
          nStocks = WL.StocksInRating(1 + nCount)
          cmbRating.Items.Add(RatingTitle(nCount - 1) & " - Big (" & nStocks & ")")
        Next
        For nCount = 1 To 4
          nStocks = WL.StocksInRating(5 + nCount)
          cmbRating.Items.Add(RatingTitle(nCount - 1) & " - Mid (" & nStocks & ")")
        Next
        For nCount = 1 To 4
          nStocks = WL.StocksInRating(9 + nCount)
          cmbRating.Items.Add(RatingTitle(nCount - 1) & " - Sml (" & nStocks & ")")
        Next
        For nCount = 1 To 4
          nStocks = WL.StocksInRating(13 + nCount)
          cmbRating.Items.Add(RatingTitle(nCount - 1) & " - Tny (" & nStocks & ")")
        Next
        ' The full list always has 18 items, so any earlier index is still in range.
        If isel <> -1 Then
          cmbRating.SelectedIndex = isel
        Else
          cmbRating.SelectedIndex = 0
        End If
      Else
        Dim nCount As Integer
        For nCount = 1 To 4
          nStocks = WL.StocksInRating(1 + nCount)
          cmbRating.Items.Add(RatingTitle(nCount - 1) & " (" & nStocks & ")")
        Next
        If isel <> -1 Then
          ' The simplified list has only 6 items, so an index kept from an earlier full list can
          ' fall outside it; in that case All is selected.
          If isel >= cmbRating.Items.Count Then
            cmbRating.SelectedIndex = 0
          Else
            cmbRating.SelectedIndex = isel
          End If
        Else
          cmbRating.SelectedIndex = 0
        End If
      End If
    Catch ex As Exception
      cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
    End Try
    cmbRating.ResumeLayout()
  End Sub

  ''' <summary>
  ''' The position is counted next to the For Each so that the first item whose ID equals the ticker
  ''' is selected; with no match the selection stays as it was. Every item must be a clsComboItem.
  ''' </summary>
  Public Sub FindTickerInTitleCombo(ByVal Ticker As String, ByRef cmbTitles As ComboBox)
    Dim nCount As Integer
    Dim cci As clsComboItem

    cmbTitles.SuspendLayout()
    For Each cci In cmbTitles.Items
      If cci.ID = Ticker Then
        cmbTitles.SelectedIndex = nCount
        Exit For
      End If
      nCount += 1
    Next
    cmbTitles.ResumeLayout()
    ' Setting the selection to zero length removes the highlight from the text.
    cmbTitles.SelectionStart = 0
    cmbTitles.SelectionLength = 0
  End Sub

End Module
