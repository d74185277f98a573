Imports System.IO

''' <summary>The user's and the system's standard folders.</summary>
Public Class clsSpecialFolders
    Public ReadOnly Property MyDocsFolder As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End Get
    End Property

    Public ReadOnly Property ProgramFilesFolder As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        End Get
    End Property

    ''' <summary>The program's local application-data folder, without the version level.</summary>
    Public ReadOnly Property LocalAppFolderNoVersion As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), Application.CompanyName, Application.ProductName)
        End Get
    End Property
End Class
