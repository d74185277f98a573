' STAND-IN: the maker's decoding and encoding of the registration file are not in the tree.
' These stand-ins decode and encode nothing: every call returns an empty string, so no
' registration is ever read and the program stays unregistered.

''' <summary>Stand-in for the registration-file decoder; returns "".</summary>
Public Class clsDecrypt
    Public Function DecryptWithUnwrap(bUnicode As Boolean, Registration As String) As String
        Return ""
    End Function

    Public Function DecryptWithUnwrapW(Registration As String) As String
        Return ""
    End Function
End Class

''' <summary>Stand-in for the registration-file encoder; returns "".</summary>
Public Class clsEncrypt
    Public Function CryptStringWithXOR(bUnicode As Boolean, Registration As String, Key As String) As String
        Return ""
    End Function
End Class
