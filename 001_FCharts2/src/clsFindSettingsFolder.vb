Option Strict Off
Option Explicit On

Imports System.IO

''' <summary>
''' Finds the folder that holds the program's settings and registration files.
''' </summary>
Public Class clsFindSettingsFolder

    Private Const SettingsFolderName As String = "FCharts2"

    ''' <summary>
    ''' The first of the user's application-data folder, the all-users one and the program's own
    ''' folder that holds a file matching FileName (wildcards allowed, e.g. "Details*.zip"). When
    ''' none does, the user's folder is returned, and made when CreateFolder is set.
    ''' </summary>
    Public Function FindSettingsFolder(ByVal FileName As String, ByVal CreateFolder As Boolean) As String
        Dim UserFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), SettingsFolderName)
        Dim Folders() As String = {UserFolder,
                                   Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), SettingsFolderName),
                                   AppDomain.CurrentDomain.BaseDirectory}

        For Each Folder As String In Folders
            If Directory.Exists(Folder) AndAlso Directory.GetFiles(Folder, FileName).Length > 0 Then
                Return Folder
            End If
        Next

        If CreateFolder Then Directory.CreateDirectory(UserFolder)
        Return UserFolder
    End Function

End Class
