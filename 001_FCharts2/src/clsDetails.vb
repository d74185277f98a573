Imports System.Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals

Public Class clsDetails
    Private cFile As LibLorbeto.SJFile.clsFile

    Private mvarUsername As String 'local copy
    Public ReadOnly Property Username() As String
        Get
            Username = mvarUsername
        End Get
    End Property

    Private mvarAddr1 As String 'local copy
    Public ReadOnly Property Addr1() As String
        Get
            Addr1 = mvarAddr1
        End Get
    End Property

    Private mvarAddr2 As String = "" 'local copy
    Public ReadOnly Property Addr2() As String
        Get
            Addr2 = mvarAddr2
        End Get
    End Property

    Private mvarAddr3 As String = "" 'local copy
    Public ReadOnly Property Addr3() As String
        Get
            Addr3 = mvarAddr3
        End Get
    End Property

    Private mvarPhone As String = "" 'local copy
    Public ReadOnly Property Phone() As String
        Get
            Phone = mvarPhone
        End Get
    End Property

    Private mvarEmail As String = "" 'local copy
    Public ReadOnly Property Email() As String
        Get
            Email = mvarEmail
        End Get
    End Property

    Private mvarCompany As String = "" 'local copy
    Public ReadOnly Property Company() As String
        Get
            Company = mvarCompany
        End Get
    End Property

    Private mvarCountry As String = "" 'local copy
    Public ReadOnly Property Country() As String
        Get
            Country = mvarCountry
        End Get
    End Property

    Private mvarExpires As Date 'local copy
    Public ReadOnly Property Expires() As Date
        Get
            Expires = mvarExpires
        End Get
    End Property

    Private mvarFlags As Integer = 0 'local copy
    Public ReadOnly Property Flags() As Integer
        Get
            Flags = mvarFlags
        End Get
    End Property

    ''' <summary>
    ''' Looks first for a settings folder holding Details.ini, then falls back to one matching
    ''' Details*.zip. A failed read is raised as an exception, so a clsDetails instance only exists
    ''' when registration loaded.
    ''' </summary>
    Public Sub New()
        Try
            cFile = New LibLorbeto.SJFile.clsFile
            Dim cFindSettings As New clsFindSettingsFolder
            Dim REGOFolder As String

            'we need to find zip in Data Directory called Details -??????.zip
            REGOFolder = cFindSettings.FindSettingsFolder("Details.ini", False)

            If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(REGOFolder, "Details.ini")) = False Then
                REGOFolder = cFindSettings.FindSettingsFolder("Details*.zip", False)
            End If

            If ReadRego(REGOFolder) = False Then
                Throw New Exception("Unable to load registration details")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when at least eight well-formed lines were read. Any exception is logged
    ''' and yields False.
    ''' </summary>
    Private Function ReadRego(ByVal Datapath As String) As Boolean
        Dim bRet As Boolean = False

        Dim UnicodeEncoding, AsciiEncoding As String
        Dim bUnicode As Boolean
        Dim bZip As Boolean
        Try
            ' The flag is True when the default encoding is single-byte. It chooses which file
            ' name is tried first and, later, which decoder handles the text.
            bUnicode = Encoding.Default.IsSingleByte
            If bUnicode Then
                AsciiEncoding = "Details.ini"
                UnicodeEncoding = "DetailsW.ini"
            Else
                AsciiEncoding = "DetailsW.ini"
                UnicodeEncoding = "Details.ini"
            End If

            'We support .ini or .zip here
            Dim RegoFileName As String = System.IO.Path.Combine(Datapath, AsciiEncoding)

            ' With no plain .ini present, the folder's zip files whose names start with "Details
            ' -" are collected, and the one at index 1 of that collection is used.
            If My.Computer.FileSystem.FileExists(RegoFileName) = False Then
                Dim Files As New LibLorbeto.clsCollection(Of String)
                Dim ZipFiles As New LibLorbeto.clsCollection(Of String)
                cFile.FillFiles(Datapath, "*.zip", Files)
                For Each s As String In Files
                    If s.StartsWith("Details -") Then
                        ZipFiles.Add(s)
                    End If
                Next
                If ZipFiles.Count >= 1 Then
                    'Should only be 1
                    bZip = True
                    RegoFileName = Path.Combine(Datapath, ZipFiles.Item(1))
                End If
            End If

            If My.Computer.FileSystem.FileExists(RegoFileName) Then
                Dim strRegistration As String
                If bZip Then
                    Dim zip As New LibLorbeto.clsUnzipToString
                    strRegistration = zip.UnzipToString(RegoFileName, AsciiEncoding)
                    ' An empty result means that entry name was not found. The other name is
                    ' tried, and the flag is flipped so decoding matches the entry actually read.
                    If strRegistration = "" Then
                        bUnicode = Not bUnicode
                        strRegistration = zip.UnzipToString(RegoFileName, UnicodeEncoding)
                    End If
                Else
                    strRegistration = My.Computer.FileSystem.ReadAllText(RegoFileName, Encoding.Default)
                End If

                ' The text is decoded, XOR-processed with a fixed key, then unwrapped, in that
                ' order. Each line is decoded again further down.
                strRegistration = Decode(bUnicode, strRegistration)
                strRegistration = cEncrypt.CryptStringWithXOR(bUnicode, strRegistration, "InvalidUserNameError")
                strRegistration = cDecrypt.DecryptWithUnwrap(bUnicode, strRegistration)
                ' Split with no delimiter breaks on spaces. If that yields one piece or fewer,
                ' non-breaking spaces are tried instead.
                Dim s() As String = Split(strRegistration)
                If s.Length <= 1 Then
                    s = Split(strRegistration, Chr(160)) 'Some versions use a non breaking space
                End If
                Dim strVal As String
                Dim vLine() As String
                Dim lLine As Integer
                Dim lLines As Integer = 0
                For Each line In s
                    If line.Trim <> "" Then
                        line = Decode(bUnicode, line)
                        vLine = Split(line, vbTab)
                        ' Each record must be "number TAB value". Other shapes are logged and not
                        ' counted, and a non-numeric number throws into the outer handler.
                        If vLine.Length = 2 Then
                            lLine = vLine(0)
                            strVal = vLine(1)
                            lLines = lLines + 1
                            ' Numbers above 10 have no case but still count toward the eight-line
                            ' minimum, as do repeated numbers.
                            Select Case lLine
                                Case 1
                                    mvarUsername = strVal
                                    RegName = strVal
                                Case 2
                                    mvarAddr1 = strVal
                                Case 3
                                    mvarAddr2 = strVal
                                Case 4
                                    ' Field 4 fills Addr2 only when field 3 left it blank, which
                                    ' depends on field 3 appearing earlier in the file.
                                    If mvarAddr2.Trim = "" Then
                                        mvarAddr2 = strVal
                                    Else
                                        mvarAddr3 = strVal
                                    End If
                                Case 5
                                    mvarPhone = strVal
                                Case 6
                                    mvarEmail = strVal
                                Case 7
                                    mvarFlags = strVal
                                Case 8
                                    ' The value is rounded to a whole number and read as an OLE
                                    ' Automation day count.
                                    mvarExpires = Date.FromOADate(CLng(strVal))
                                Case 9
                                    mvarCompany = strVal
                                Case 10
                                    mvarCountry = strVal
                                Case 0
                                    ' Thrown inside the Try, so it ends parsing and ReadRego
                                    ' returns False.
                                    Throw New Exception("Error in registration file")
                            End Select
                        Else
                            cLog.AddAction("Error in registration file UBAL (" & UBound(vLine) & ") : LN (" & lLine & ")")
                        End If
                    End If
                Next

                ' Eight counted lines are enough even if some fields never appeared, and those
                ' fields keep their initial values.
                If lLines >= 8 Then
                    bRet = True
                End If
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
        ReadRego = bRet
    End Function

    ''' <summary>
    ''' The parameter selects the byte-per-char decoder when True and the wide decoder when False.
    ''' </summary>
    Private Function Decode(ByVal Ascii As Boolean, ByVal strEncoded As String) As String
        If Ascii Then
            Decode = Decode(strEncoded)
        Else
            Decode = DecodeW(strEncoded)
        End If
    End Function

    Private Function Decode(ByVal strEncoded As String) As String
        ' Text starting with "@" is returned unchanged, which lets already-plain lines pass
        ' through the second decoding step.
        If strEncoded.StartsWith("@") Then
            Return strEncoded
        End If

        Dim w As String = strEncoded
        Try
            Dim b() As Byte = System.Convert.FromBase64String(w)
            Dim s As New StringBuilder

            Dim i As Integer

            ' Each Base64 byte becomes one character through Chr, so the default code page decides
            ' characters above 127. Invalid Base64 is logged and returns an empty string.
            For i = 0 To b.Length - 1
                s.Append(Chr(b(i)))
            Next

            Decode = s.ToString

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
            Decode = ""
        End Try

    End Function

    Private Function DecodeW(ByVal strEncoded As String) As String
        If strEncoded.StartsWith("@") Then
            Return strEncoded
        End If

        Dim w As String = strEncoded
        Try
            Dim b() As Byte = System.Convert.FromBase64String(w)
            Dim s As New StringBuilder

            Dim i As Integer

            For i = 0 To b.Length - 1
                ' Zero bytes are dropped, so the UTF-16 bytes 41 00 42 00 come out as "AB"; only
                ' characters below 256 survive intact.
                If b(i) <> 0 Then s.Append(ChrW(b(i)))
            Next

            DecodeW = s.ToString

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
            DecodeW = ""
        End Try

    End Function
End Class
