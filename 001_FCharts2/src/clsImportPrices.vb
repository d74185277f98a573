Imports LibLorbeto
Imports LibLorbetoWin.Globals

''' <summary>
''' Imports ASCII/CSV price files through clsImporter for the import form, the downloaders, the
''' MetaStock converter, the intraday file feed and the command line, and reports through the
''' events their status bars handle.
''' </summary>
Public Class clsImportPrices
    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Started()
    Public Event Finished(ByVal Cancelled As Boolean)

    ''' <summary>
    ''' The price files a folder import takes: the ones the single-company import offers.
    ''' </summary>
    Private Const PriceFiles As String = "*.txt;*.all;*.csv;*.fc;*.csf"

    Private WithEvents Importer As New clsImporter

    ''' <summary>
    ''' A file without a ticker column takes its file name as the ticker.
    ''' </summary>
    Public Sub SingleImport(ByVal FileName As String)
        Dim Files As New clsCollection(Of String)
        Files.Add(FileName)
        BulkImportFiles(Files, False)
    End Sub

    Public Sub BulkImportFiles(ByVal Files As clsCollection(Of String), Optional ByVal DeleteAfterImport As Boolean = False)
        Dim FilenamesWithPaths As New Collection

        For Each Filename As String In Files
            FilenamesWithPaths.Add(Filename)
        Next

        RaiseEvent Started()
        Try
            Importer.ImportMultiple(FilenamesWithPaths)
            If DeleteAfterImport Then
                For Each Filename As String In FilenamesWithPaths
                    cFile.EraseFile(Filename)
                Next
            End If
            RaiseEvent Finished(False)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            RaiseEvent Finished(True)
        End Try
    End Sub

    Public Sub BulkImportFromPath(ByVal Path As String, ByVal DeleteAfterImport As Boolean)
        Dim Files As New clsCollection(Of String)
        Dim FilesWithPaths As New clsCollection(Of String)

        cFile.FillFiles(Path, PriceFiles, Files)
        For Each Filename As String In Files
            FilesWithPaths.Add(IO.Path.Combine(Path, Filename))
        Next

        BulkImportFiles(FilesWithPaths, DeleteAfterImport)
    End Sub

    Private Sub Importer_Progress(ByVal ProgressString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles Importer.Progress
        RaiseEvent Progress(ProgressString, CurrentCount, TotalCount)
    End Sub
End Class
