' Imports company titles either from a fixed-width NAMELIST.TXT file or from comma-separated
' "Title, Ticker, Market" lines, after saving the file's folder as SYMBOLPATH. The comma format
' adds unknown tickers unless DoNotAddNewCompanies is set, while the name-list format only renames
' existing tickers. Progress is raised for each line and once more at the end. After that,
' ClearExcluded and KeepRequiredOnly run. Errors are logged and execution resumes at the next
' statement.
Imports LibLorbeto
Imports LibLorbeto.SJFile
Imports [lib] = LibLorbeto.SJText
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals
Public Class clsImportCompanyTitles

  Public Event Started()
  Public Event Progress(Status As String, CurrentCount As Integer, TotalCount As Integer)
  Public Event Finished(Cancelled As Boolean)

  Private Filter As New clsFilterData

#Region "Private Functions"


  Public Sub ImportCompanyTitles(Filename As String)

    On Error GoTo L0

    Dim Path As String = cFile.PathOnly(Filename)
    cSettings.sSet("SYMBOLPATH", Path)

    Dim Ticker As String
    Dim Title As String
    Dim Line As String = ""
    Dim Co As clsCompany
    Dim Entry As String = ""
    Dim Parts() As String
    Dim Lines() As String
    Dim IsNameList As Boolean
    Dim Market As String
    Dim DoNotAddNewCompanies As Boolean = cSettings.sGet("DoNotAddNewCompanies", False)

    ' The name match ignores case, so any path containing namelist.txt uses the fixed-width
    ' layout.
    If InStr(1, Filename, "NAMELIST.TXT", CompareMethod.Text) > 0 Then
      IsNameList = True
    Else
      IsNameList = False
    End If

    If cFile.FileExists(Filename) Then

      cFile.LoadTextFile(Filename, Entry, False)
      Entry = Filter.FilterData(Entry)
      ' Trailing CRs are trimmed before the split so the list does not end in an empty line.
      Lines = Split(Entry.TrimEnd(Chr(13)), vbCr)
      Dim j As Integer = Lines.Length
      Dim i As Integer
      For i = 0 To Lines.Length - 1
        If IsNameList Then
          ' The ticker comes from characters 5 to 14 (Mid counts from 1), and the title from
          ' character 16 onward. The title is trimmed and cut to 40 characters.
          Ticker = Trim(Mid(Lines(i), 5, 10))
          If Trim$(Ticker) <> "" Then
            If cCo.TickerExists(Ticker) Then ' then update company title
              Title = Mid(Lines(i), 16)
              ' Update Company Stuff
              If Title <> cCo.CompanyTitle(Ticker) Then
                Co = cCo.CompanyOrNothing(Ticker)
                Co.Title = Left(Trim$(Title), 40)
                RaiseEvent Progress(Co.Title, i + 1, j)
              End If
            End If
          End If
        ElseIf Trim$(Replace(Lines(i), vbLf, "")) <> "" Then
          Parts = Split(Lines(i), ",")
          ' Any non-blank line without exactly three fields aborts the import. Earlier lines stay applied,
          ' and ClearExcluded and KeepRequiredOnly are skipped.
          If UBound(Parts) <> 2 Then
            cSubs.NormalMouse()
            MsgBox("The file format is incorrect." & vbCrLf & "Please make sure your titles file consists of " & vbCrLf & "'Title, StockCode, Market Code' on sequential " & vbCrLf & "(Market code isn't used, but must be present for compatibility.)")
            Exit Sub
          End If
          Title = Trim(Parts(0))
          ' Uppercasing the ticker keeps lookups consistent, whatever case the file uses.
          Ticker = UCase(Trim(Parts(1)))
          Market = UCase(Trim(Parts(2)))
          If Trim$(Ticker) <> "" Then
            If cCo.TickerExists(Ticker) = False Then
              If DoNotAddNewCompanies = False Then
                cCo.AddTicker(Ticker)
              End If
            End If
            If cCo.TickerExists(Ticker) = True Then
              If Title <> cCo.CompanyTitle(Ticker) Then
                Co = cCo.CompanyOrNothing(Ticker)
                If Not Co Is Nothing Then
                  Co.Title = Title
                End If
              End If
            End If
          End If
        End If
        ' j is the line count, so CurrentCount runs from 1 to j.
        RaiseEvent Progress("Importing Company Titles", i + 1, j)
      Next i
    End If

    RaiseEvent Progress("Company Titles Imported", 1, 1)

    Co = Nothing
    ClearExcluded()
    KeepRequiredOnly()
    Exit Sub

L0:
    cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
    Resume Next

  End Sub
#End Region

End Class
