Namespace Compat
    ''' <summary>VB string functions under names a Form's own members would otherwise hide.</summary>
    Public Module CompatStd
        Public Function Left(s As String, n As Integer) As String
            Return Strings.Left(s, n)
        End Function
    End Module
End Namespace
