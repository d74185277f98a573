' Imports user formulas from an FCharts 1.x FCharts.ini file into the formula database. The
' Boolean overload chooses the INI file, and the String overload reads formula slots 1 to 100 and
' adds each filled slot as a clsFormula.
Imports System.IO
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsImportFC1Formulae

  Public Function ImportFormulae(OnlyAskIfPrevBlank As Boolean) As Boolean

    Dim InitDir As String
    Dim PrevFolder As String
    Dim Filename As String
    Dim DoGetFilename As Boolean

    InitDir = System.IO.Path.Combine(cSpecialFolders.MyDocsFolder, "FCharts")
    PrevFolder = cProgramSettings.sGet("FCharts1DataFolder", InitDir)
    Filename = ""

    ' The dialog is skipped only when the remembered folder exists; FCharts.ini inside it is then
    ' assumed.
    If OnlyAskIfPrevBlank Then
      If PrevFolder = "" Then
        DoGetFilename = True
      Else
        If cFile.FolderExists(PrevFolder) = False Then
          DoGetFilename = True
        Else
          Filename = Path.Combine(PrevFolder, "FCharts.ini")
        End If
      End If
    Else
      DoGetFilename = True
    End If

    If DoGetFilename Then
      Filename = cFileSel.GetFileWithFilter(PrevFolder, "FCharts.ini", "Select your FCharts1 'FCharts.ini' file",
                                            "*.ini", "FCharts 1.x INI file|FCharts.ini")
    End If

    If cFile.FileOnly(Filename).ToLower = "fcharts.ini" Then
      cProgramSettings.sSet("FCharts1DataFolder", cFile.PathOnly(Filename))
    End If

    ' The import runs whatever file was returned, even when its name is not FCharts.ini.
    ImportFormulae = ImportFormulae(Filename)

  End Function

  Public Function ImportFormulae(FChartsINIFile As String) As Boolean

    ImportFormulae = False

    Try

      Dim cFCIni As New clsSettings
      Dim s As String
      Dim i As Integer
      Dim f As clsFormula

      cFCIni.LoadSettings(FChartsINIFile)

      ' Slots with blank FormulaText are skipped; slot 7 becomes ID "FC1_7", so importing again
      ' gives the same IDs.
      For i = 1 To 100
        s = cFCIni.sGet("FormulaText" & i, "")
        If s <> "" Then
          f = New clsFormula
          f.ID = "FC1_" & i
          f.Text = s
          f.Desc = cFCIni.sGet("FormulaDesc" & i, "")
          f.Name = cFCIni.sGet("FormulaName" & i, "")
          FormulaDB.AddFormula(f)
        End If
      Next

      ' Reached only if loading and every slot complete without an exception.
      ImportFormulae = True

    Catch ex As Exception
      cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
    End Try

  End Function

End Class
