' STAND-IN: the registration check. Its algorithm is not in the source tree, so this stand-in
' always refuses: PassedReg is False, IsTrial is False and TrialExpires is empty. The program
' therefore runs as the unregistered SE edition. Nothing here may report a registration.

''' <summary>
''' Checks a registration name and serial against the program's short code.
''' </summary>
Public Class clsReg

    Public ReadOnly Property IsTrial As Boolean
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property TrialExpires As String
        Get
            Return ""
        End Get
    End Property

    Public Function PassedReg(RegShortCode As String, RegName As String, RegSerial As String) As Boolean
        Return False
    End Function

End Class
