' Reads a comma-separated company list and updates the company store line by line. An unknown
' ticker is added unless the DoNotAddNewCompanies setting is on. A known ticker then gets its
' sector from the market's ticker and its title from the cleaned company name. Lines with three or
' five fields are parsed. Errors jump to L0, which logs them and resumes, so the function still
' returns True.
Imports LibLorbeto.SJFile
Imports LibLorbeto.SJText
Imports LibLorbeto.SJGraphics
Imports LibLorbetoWin.Globals
Public Class clsImportASXCompanyFile

  Public Event Started()
  Public Event Progress(Status As String, CurrentCount As Integer, TotalCount As Integer)
  Public Event Finished(Cancelled As Boolean)

  Private Filter As New clsFilterData


  Public Function ImportASXListedCompanies(Filename As String) As Boolean
    Dim Path As String = cFile.PathOnly(Filename)
    cSettings.sSet("SYMBOLPATH", Path)

    Dim Data As String = ""

    On Error GoTo L0

    Dim Entries() As String
    Dim Parts() As String
    Dim CompanyName As String
    Dim Code As String
    Dim Market As String
    Dim Market2 As String
    Dim Co As clsCompany
    Dim DoNotAddNewCompanies As Boolean = cSettings.sGet("DoNotAddNewCompanies", False)

    cFile.ReadTextFile(Filename, Data, False)
    ' Turning LF into CR and then collapsing CR pairs makes each CRLF line end in a single CR
    ' before the split.
    Data = Replace(Data, vbLf, vbCr)
    Data = Replace(Data, vbCr & vbCr, vbCr)

    Entries = Split(Data, vbCr) 'entries will delimited be line breaks
    Dim i As Integer
    For i = 0 To UBound(Entries)
      Parts = Split(Entries(i), ",") 'Sections will be delimited by a comma
      ' The three-field layout is name, code and market. The header row blanks the code so that it
      ' is skipped.
      If UBound(Parts) = 2 Then
        CompanyName = cText.RemoveQuotes(Parts(0))
        Code = cText.RemoveQuotes(Parts(1))
        Market = cText.RemoveQuotes(Parts(2))
        If LCase$(CompanyName) = "company name" Then Code = ""

      ElseIf UBound(Parts) = 4 Then ' it is a long format file
        ' The five-field layout keeps name, code and market in fields 1 to 3.
        CompanyName = cText.RemoveQuotes(Parts(1)) : CompanyName = Replace(CompanyName, ",", " ")
        Code = Replace(Parts(2), ",", "")
        Market = cText.RemoveQuotes(Parts(3)) ' get current market name
      End If

        If Trim$(Code) <> "" Then
          If cCo.TickerExists(Code) = False Then
            If DoNotAddNewCompanies = False Then
              cCo.AddTicker(Code)
            End If
          End If

          ' Update Company Stuff
          If cCo.TickerExists(Code) = True Then
            Co = cCo.CompanyOrNothing(Code)

            ' If no company has the market as its title, error 91 is raised. The handler then sets
            ' Market2 to blank and resumes at the next line, which leaves the sector unchanged.
            Market2 = cCo.CompanyByTitleOrBlank(Market).Ticker
            If Market2 <> "" AndAlso Co.Sector <> Market2 Then
              Co.Sector = Market2
            End If

            ' now remove extra spaces in company name
            CompanyName = Replace(CompanyName, "&amp;", "&")
            ' Each pass halves runs of spaces. For example, three spaces become two and then one.
            Do While InStr(CompanyName, "  ") <> 0
              CompanyName = Replace(CompanyName, "  ", " ")
            Loop
            If CompanyName <> cCo.CompanyTitle(Code) Then
              Co = cCo.CompanyOrNothing(Code)
              Co.Title = CompanyName
            End If
          End If
        End If
    Next i
    ImportASXListedCompanies = True
    Exit Function
L0:
    If Err.Number = 91 Then
      Market2 = ""
      Resume Next
    Else
      cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
      Resume Next
    End If

  End Function
End Class
