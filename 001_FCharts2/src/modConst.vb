''' <summary>
''' Holds a window-count limit and builds an XML declaration whose encoding name comes from the
''' system's default text encoding.
''' </summary>
Module modConst
  Public Const MaxSEWindowCount As Integer = 2

  Public ReadOnly Property XMLHeader() As String
    Get
      Dim strEnc As String
      Dim strXmlHdr As String

      strEnc = System.Text.Encoding.Default.BodyName
      strXmlHdr = "<?xml version=""1.0"" encoding=""" & strEnc & """?>"
      Return strXmlHdr
    End Get
  End Property

End Module
