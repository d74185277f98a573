' Stand-in for Visual Basic's GetObject(, "Excel.Application"), which attaches to a running Excel
' through COM and fails under Mono. Compiled into FCharts2's root namespace, so the collector's
' unchanged GetObject calls reach it first; it hands back the one running Excel stand-in
' (stubs/Excel/Excel.vb) and raises error 429, as GetObject does, when none is running. Any other
' call goes on to Visual Basic's own GetObject.

Module modGetObject

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName Is Nothing AndAlso String.Equals([Class], "Excel.Application", StringComparison.OrdinalIgnoreCase) Then
            Dim XL As Excel.Application = Excel.Application.Running()
            If XL Is Nothing Then Err.Raise(429, , "ActiveX component can't create object")
            Return XL
        End If
        Return Interaction.GetObject(PathName, [Class])
    End Function

End Module
