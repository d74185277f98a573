' Imports FCharts 1 user-defined indicator formulas from its FCharts.ini into the indicator
' database. The Boolean overload finds the ini file and remembers its folder. It skips the prompt
' only when asked to prompt only if the previous setting is blank and the remembered folder still
' exists. It then passes the path to the String overload, which does the reading.
Imports System.Runtime.InteropServices
Imports LibLorbeto
Imports LibLorbetoWin.Globals

Public Class clsImportFC1UDI

    Public Function ImportUDI(ByVal OnlyAskIfPrevBlank As Boolean) As Boolean
        Dim FC1Folder As String
        Dim OldPath As String
        Dim DoGet As Boolean
        Dim FCIniPath As String

        FC1Folder = IO.Path.Combine(cSpecialFolders.MyDocsFolder, "FCharts")
        OldPath = cProgramSettings.sget("FCharts1DataFolder", FC1Folder)
        ' The stored setting may point at the Prices subfolder, so removing \Prices (in any letter
        ' case) gives the folder that holds FCharts.ini.
        OldPath = Replace(OldPath, "\Prices", "", 1, -1, CompareMethod.Text)
        FCIniPath = ""
        If OnlyAskIfPrevBlank = True Then
            If OldPath = "" Then
                DoGet = True
            Else
                If cFile.FolderExists(OldPath) = False Then
                    DoGet = True
                Else
                    FCIniPath = IO.Path.Combine(OldPath, "FCharts.ini")
                End If
            End If
        Else
            DoGet = True
        End If

        If DoGet = True Then
            FCIniPath = cFileSel.GetFileWithFilter(OldPath, "FCharts.ini", "Select your FCharts1 'FCharts.ini' file", "*.ini", _
                                                "FCharts 1.x INI file|FCharts.ini")
        End If
        ' The folder is remembered only when the chosen file is actually named FCharts.ini, in any
        ' letter case.
        If cFile.FileOnly(FCIniPath).ToLower = "fcharts.ini" Then
            cProgramSettings.sSet("FCharts1DataFolder", cFile.PathOnly(FCIniPath))   'We should remember where the FC1 prices are to save time in the future
        End If
        ImportUDI = Me.ImportUDI(FCIniPath)
    End Function

    Public Function ImportUDI(ByVal FChartsINIFile As String) As Boolean
        'We only need to import the formulas from FCharts 1 which are stored in the FCharts.ini file

        Dim oSet As clsSettings
        Dim s As String
        Dim i As Integer
        Dim col As Drawing.Color
        Dim ic As Integer
        Dim Ok As Boolean = False

        Try
            oSet = New clsSettings()
            oSet.LoadSettings(FChartsINIFile)
            ' Slots 1 to 100 are checked and an empty formula skips the slot. The colour key
            ' defaults to -1, which gives Color.Empty; any other value is read as an ARGB integer.
            For i = 1 To 100
                s = oSet.sget("UV" & i & "Formula", "")
                If s <> "" Then
                    col = Drawing.Color.Empty
                    ic = oSet.sget("UDI" & i & "Colour", -1)
                    If ic <> -1 Then
                        col = Drawing.Color.FromArgb(ic)
                    End If

                    Dim oUDI As clsUDI = New clsUDI()
                    oUDI.ID = "UDI" & i
                    oUDI.Name = "UDI" & i
                    oUDI.LineColour = col
                    oUDI.Text = s
                    UDIDB.AddUDI(oUDI)
                End If
            Next
            Ok = True
        Catch ex As Exception
            ' An exception ends the loop and returns False, while indicators already added stay in
            ' the database.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        ImportUDI = Ok
    End Function

End Class
