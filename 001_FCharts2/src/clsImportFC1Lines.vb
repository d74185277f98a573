' Reads saved chart drawings for one company from text files in a lines folder and adds them to
' the company's line list. LoadLines calls ClearLines and then chooses the files. The ticker's own
' file and its CMT_ file go to the OHLC chart. Any file named with the ticker, an underscore and a
' chart type number goes to that chart. LoadLinesOrComments parses each chosen file record by
' record, joining two consecutive records into one APF line before adding it.
Option Strict On
Option Explicit On
Imports LibLorbeto
Imports LibLorbeto.SJFile
Imports LibLorbetoWin.Globals

Public Class clsImportFC1Lines


    Public Sub LoadLines(ByVal LinesPath As String, ByRef cCompany As clsCompany)

        Dim Filename As String

        'Load the Lines from file for the current cCompany
        cCompany.ClearLines()

        ' The cleaned ticker is the base of every name searched for: if it cleans to ABC, the
        ' files are ABC.txt, CMT_ABC.txt and ABC_<number>.txt in LinesPath.
        Dim LineFilename As String = FCSubs.CleanStockCode(cCompany.Ticker)
        Filename = IO.Path.Combine(LinesPath, LineFilename & ".txt")
        Dim cmtFilename As String = IO.Path.Combine(LinesPath, "CMT_" & LineFilename & ".txt")

        'Now load any lines for this share
        Try
            ' Both this file and the CMT_ file are loaded for the OHLC chart; LoadLinesOrComments
            ' decides from the CMT_ prefix whether records are read as comments.
            If cFile.FileExists(Filename) Then
                LoadLinesOrComments(cCompany, Filename, eChartTypes.OHLCType)
            End If
        Catch ex As Exception
            ' The file name is logged before the exception so the log shows which file failed;
            ' parse errors are caught and logged inside LoadLinesOrComments, so this handler
            ' mostly sees failures of the existence check.
            cLog.AddAction(Filename)
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        'Now load any comments for this share
        Try
            If cFile.FileExists(cmtFilename) Then
                LoadLinesOrComments(cCompany, cmtFilename, eChartTypes.OHLCType)
            End If
        Catch ex As Exception
            cLog.AddAction(cmtFilename)
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        'Now load for other chart types
        Try
            Dim Files As New clsCollection(Of String)
            Dim ChartTypeFile As String
            Dim eChartType As eChartTypes
            Dim dotPos As Integer
            cFile.FillFiles(LinesPath, "*.txt", Files)
            ' Walks backwards because Remove shifts the later items of this 1-based collection.
            ' Only names starting with the ticker (or CMT_ and the ticker) followed by an underscore
            ' are kept, compared without regard to case, so CMT_ABC.txt and XABC_2.txt are dropped
            ' and ABC_2.txt is kept.
            For i = Files.Count To 1 Step -1
                Filename = Files(i)
                ' A name kept with a lowercase cmt_ prefix passes these tests, but
                ' LoadLinesOrComments checks for CMT_ case-sensitively and reads such a file as
                ' lines.
                If Filename.ToLower.Contains(LineFilename.ToLower) = False Then
                    Files.Remove(i)
                ElseIf cFile.FileOnly(Filename).ToLower.StartsWith(LineFilename.ToLower & "_") = False AndAlso
                       cFile.FileOnly(Filename).ToLower.StartsWith("cmt_" & LineFilename.ToLower & "_") = False Then
                    Files.Remove(i)
                End If
            Next
            For i = Files.Count To 1 Step -1
                Filename = Files(i)
                ChartTypeFile = cFile.FileOnly(Filename)
                ChartTypeFile = cFile.FileWithoutExt(ChartTypeFile)
                ' The chart type is the text after the last underscore of the name without
                ' extension: ABC_3.txt and CMT_ABC_3.txt both give 3, which CType turns into the
                ' eChartTypes member with that value.
                dotPos = InStrRev(ChartTypeFile, "_")
                If dotPos > 0 Then
                    ' A suffix that is not a number makes this conversion throw outside the
                    ' per-file Try, so the outer handler logs it and the files not yet visited by
                    ' this loop are not loaded.
                    eChartType = CType(Mid(ChartTypeFile, dotPos + 1), eChartTypes)
                    'Load the lines from file for the current company
                    Filename = IO.Path.Combine(LinesPath, Filename)
                    ' Each file gets its own handler so one failing file is logged by name and the
                    ' loop carries on.
                    Try
                        LoadLinesOrComments(cCompany, Filename, eChartType)
                    Catch ex As Exception
                        cLog.AddAction(Filename)
                        cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                    End Try
                End If
            Next i
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Each record is comma separated: two OLE Automation date numbers, a start and an end price,
    ''' then either type and ARGB colour (lines) or colour and text (comments). Records must be
    ''' separated by CR LF, and records with fewer than 6 fields are skipped.
    ''' </summary>
    Private Sub LoadLinesOrComments(ByRef cCompany As clsCompany, ByVal LinesFile As String, ByVal ChartType As eChartTypes)

        Dim LineData As String
        Dim Lines() As String, Fields() As String
        Dim DateOfTrade1 As Date, DateOfTrade2 As Date, CStartPrice As Double, CEndPrice As Double, LineType As String
        Dim LineColour As Color
        Dim ThisLine As clsLine = New clsLine
        Dim Result As New Collection
        Dim Cmts As Boolean

        Try

            LineData = ""
            ' The prefix test is case-sensitive, so only an upper-case CMT_ name switches to
            ' comment parsing.
            If cFile.FileOnly(LinesFile).StartsWith("CMT_") Then Cmts = True
            cFile.LoadTextFile(LinesFile, LineData, False)
            ThisLine.ChartType = ChartType 'determines which chart this comment is displayed on
            Lines = Split(LineData, vbCrLf)
            Dim bApf As Boolean = False
            For Each Line In Lines

                If Cmts = True Then
                    ' Comments are split into at most 6 fields so commas inside the comment text
                    ' stay in Fields(5); lines are split fully and any fields past the sixth are
                    ' ignored.
                    Fields = Split(Line, ",", 6)
                Else
                    Fields = Split(Line, ",")
                End If

                ' Short records, such as the empty string after a final CR LF, are skipped without
                ' touching bApf, so an APF start still pairs with the next full record.
                If Fields.Length >= 6 Then
                    ' A fresh clsLine is made for each record except the second half of an APF,
                    ' which keeps filling the object begun by the previous record.
                    If bApf = False Then
                        ThisLine = New clsLine
                        ThisLine.Tickercode = cCompany.Ticker
                        ThisLine.ChartType = ChartType
                    End If
                    ' Dates are read with the invariant culture, so the decimal point is always
                    ' '.', and a fraction of .5 means midday; text that does not parse throws and
                    ' ends this file, keeping lines already added.
                    DateOfTrade1 = Date.FromOADate(Double.Parse(Fields(0), Globalization.CultureInfo.InvariantCulture))
                    DateOfTrade2 = Date.FromOADate(Double.Parse(Fields(1), Globalization.CultureInfo.InvariantCulture))
                    ' Val reads only the leading number and gives 0 for unreadable text, so a bad
                    ' price does not stop loading.
                    CStartPrice = Val(Fields(2))
                    CEndPrice = Val(Fields(3))
                    If Cmts = True Then
                        ThisLine.Mode = eLineModes.eComment
                        ThisLine.Desc = Fields(5)
                        ' The colour is a signed ARGB integer; opaque blue, for example, is stored
                        ' as -16776961.
                        LineColour = Color.FromArgb(CType((Fields(4)), Integer))
                        LineType = "COMMENT"
                    Else
                        LineType = Fields(4).ToUpper
                        LineColour = Color.FromArgb(CType((Fields(5)), Integer))
                    End If
                    ' An ARGB of 0 is fully transparent black, so it is swapped for opaque Black
                    ' to keep the drawing visible.
                    If LineColour.ToArgb = 0 Then LineColour = Color.Black
                    ' Colour is set on every record, so an APF line ends up with the colour of its
                    ' second record.
                    ThisLine.Colour = LineColour

                    If bApf = False Then
                        ThisLine.cX(0) = DateOfTrade1
                        ThisLine.cX(1) = DateOfTrade2
                        ThisLine.cY(0) = CStartPrice
                        ThisLine.cY(1) = CEndPrice
                    End If

                    ' TRUE maps to eVFib and FALSE to ePlain; APF and any other unknown type fall
                    ' to ePlain here, and APF is corrected below.
                    Select Case LineType
                        Case "TRUE" : ThisLine.Mode = eLineModes.eVFib
                        Case "HFIB" : ThisLine.Mode = eLineModes.eHFib
                        Case "BOX" : ThisLine.Mode = eLineModes.eBox
                        Case "FAN" : ThisLine.Mode = eLineModes.eFan
                        Case "PARALLEL" : ThisLine.Mode = eLineModes.eParallel
                        Case "ARC" : ThisLine.Mode = eLineModes.eArc
                        Case "CIRCLE" : ThisLine.Mode = eLineModes.eCircle
                        Case "ELLIPSE" : ThisLine.Mode = eLineModes.eEllipse
                        Case "FALSE" : ThisLine.Mode = eLineModes.ePlain
                        Case "COMMENT" : ThisLine.Mode = eLineModes.eComment
                        Case Else
                            ThisLine.Mode = eLineModes.ePlain
                    End Select

                    ' An APF first record supplies points 0 and 1 and is held back; the next full
                    ' record, whatever its type, supplies points 2 and 3 and then the line is
                    ' added, so a file ending after an APF start adds nothing for it.
                    If bApf = False Then
                        If LineType = "APF" Then
                            ' apf line starts - first coordinates set above
                            bApf = True
                            ThisLine.Mode = eLineModes.eAPF
                        Else
                            ' regular type 1 line or comment
                            cCompany.AddLine(ThisLine)
                        End If
                    Else
                        ThisLine.cX(2) = DateOfTrade1
                        ThisLine.cX(3) = DateOfTrade2
                        ThisLine.cY(2) = CStartPrice
                        ThisLine.cY(3) = CEndPrice
                        ' Mode is set again because the Select above has just set it from the
                        ' second record's type.
                        ThisLine.Mode = eLineModes.eAPF
                        bApf = False
                        cCompany.AddLine(ThisLine)
                    End If
                End If
            Next Line
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub


End Class
