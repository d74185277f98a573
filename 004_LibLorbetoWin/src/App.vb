Namespace App

    ''' <summary>
    ''' Version and build date of the running program (the entry assembly).
    ''' </summary>
    Public Module App

        Private Function ProgramAssembly() As Reflection.Assembly
            Dim A As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
            If A Is Nothing Then A = Reflection.Assembly.GetExecutingAssembly()
            Return A
        End Function

        Public Function Version() As String
            Return ProgramAssembly.GetName().Version.ToString
        End Function

        ''' <summary>
        ''' The date the program file was built.
        ''' </summary>
        Public ReadOnly Property CompileDate As String
            Get
                Return IO.File.GetLastWriteTime(ProgramAssembly.Location).ToString("dd-MMM-yyyy HH:mm")
            End Get
        End Property

    End Module

End Namespace
