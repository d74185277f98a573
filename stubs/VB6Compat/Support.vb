' Stand-in for the two helpers of Microsoft.VisualBasic.Compatibility.VB6.Support that FCharts2
' calls (the real library is only a compile-time reference assembly; Mono lacks it).

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ' 1440 twips make an inch; the screen gives the pixels per inch.
        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return Y * g.DpiY / 1440
            End Using
        End Function

        Public Function GetItemString(ByVal List As ListBox, ByVal Index As Integer) As String
            Return List.GetItemText(List.Items(Index))
        End Function

        Public Function GetItemString(ByVal List As ComboBox, ByVal Index As Integer) As String
            Return List.GetItemText(List.Items(Index))
        End Function

    End Module

End Namespace
