Imports System.Text
Imports LibLorbetoWin.Globals

Public Class clsCXML
    Public Function ReadDatabase(ByRef cC As clsCompanies, CompanyFilename As String) As Boolean
        Try
            cC.Clear()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

        ' The collection has already been cleared above, so a missing file leaves it empty and
        ' returns False.
        If cFile.FileExists(CompanyFilename) = False Then
            cLog.AddAction("Company database " & CompanyFilename & " not found.")
            Return False
        End If
        ' The result starts as True, and later per-company failures are only logged, so a readable
        ' file always returns True even if no company loads.
        ReadDatabase = True

        ' A one-element array means the loop still has a valid (empty) element if extraction
        ' throws; that element fails the tag test below and is skipped.
        Dim CompanyArr() As String = New String(0) {}
        Dim strFile As String = ""

        Try
            If cFile.ReadTextAuto(CompanyFilename, strFile, True) = False Then
                ReadDatabase = False
                cLog.AddAction("Unable to load project file " & CompanyFilename)
                Exit Function
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
            Return False
        End Try

        Try
            cXML.ExtractXMLArray(strFile, "<COMPANIES>", "</COMPANIES>", "</COMPANY>", CompanyArr)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

        Dim i As Integer
        For i = 0 To CompanyArr.Length - 1
            Try
                ' Pieces without an opening COMPANY tag are ignored, and CompareMethod.Text makes
                ' the tag match case-insensitive.
                If InStr(1, CompanyArr(i), "<COMPANY>", CompareMethod.Text) > 0 Then
                    Dim strComp As New clsCompany
                    ' Only records whose CreateFromXML returns True are added, and an exception in
                    ' one record is logged without stopping the rest.
                    If strComp.CreateFromXML(CompanyArr(i)) Then
                        cC.Add(strComp)
                    End If
                End If
            Catch ex As Exception
                cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
            End Try
        Next
        CompanyArr = Nothing

    End Function

    Public Function WriteDatabase(ByRef cC As clsCompanies, CompanyFilename As String) As Boolean
        Dim AllDatabases As New StringBuilder

        AllDatabases.AppendLine(XMLHeader)
        AllDatabases.AppendLine("<FCHARTS2>")
        AllDatabases.AppendLine("<COMPANIES>")
        For Each C As clsCompany In cC
            ' Companies flagged Deleted are left out, so a deletion only becomes permanent when
            ' the file is written.
            If C.Deleted = False Then
                Try
                    AllDatabases.AppendLine(C.DataAsXML)
                Catch ex As Exception
                    cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
                End Try
            End If
        Next
        AllDatabases.AppendLine("</COMPANIES>")
        AllDatabases.AppendLine("</FCHARTS2>")

        Try
            ' If the writer throws, the function keeps its default result of False.
            WriteDatabase = cFile.WriteTextFile(CompanyFilename, AllDatabases.ToString, True)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function
End Class
