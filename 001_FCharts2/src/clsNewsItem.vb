' Holds one news note, with its date, ticker, details and collection key, and converts it to and
' from the XML fragment used in the news file.
Imports System.Text
Imports LibLorbetoWin.Globals

Public Class clsNewsItem

    Private mvarNewsDate As Date
    Private mvarNewsTicker As String
    Private mvarNewsDetails As String
    Private mvarKey As String

    ''' <summary>
    ''' clsNewsDB sets this when the note is stored, replacing any key read back from XML.
    ''' </summary>
    Public Property Key() As String
        Get
            Key = mvarKey
        End Get
        Set(Value As String)
            mvarKey = Value
        End Set
    End Property

    Public Property NewsDetails() As String
        Get
            NewsDetails = mvarNewsDetails
        End Get
        Set(Value As String)
            mvarNewsDetails = Value
        End Set
    End Property

    Public Property NewsTicker() As String
        Get
            NewsTicker = mvarNewsTicker
        End Get
        Set(Value As String)
            mvarNewsTicker = Value
        End Set
    End Property

    Public Property NewsDate() As Date
        Get
            NewsDate = mvarNewsDate
        End Get
        Set(Value As Date)
            mvarNewsDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns False without logging if an extraction throws, and fields read before the failure
    ''' keep their new values.
    ''' </summary>
    Public Function CreateFromXML(XMLData As String) As Boolean
        Dim OK As Boolean

        Try
            mvarNewsDate = cXML.ExtractDate(XMLData, "<NewsDate>", "</NewsDate>")
            mvarNewsTicker = cXML.Extract(XMLData, "<NewsTicker>", "</NewsTicker>")
            mvarNewsDetails = cXML.Extract(XMLData, "<NewsDetails>", "</NewsDetails>")
            mvarKey = cXML.Extract(XMLData, "<Key>", "</Key>")
            OK = True
        Catch ex As Exception
            OK = False
        End Try
        Return OK
    End Function

    ''' <summary>
    ''' Writes a tab-indented NewsItem element with one child per field. The closing tag has no line
    ''' break; the caller adds one.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim RV As String
        Dim NewsData As New StringBuilder

        NewsData.AppendLine(vbTab & "<NewsItem>")
        RV = vbTab & vbTab & cXML.EncloseDate(mvarNewsDate, "<NewsDate>", "</NewsDate>")
        NewsData.AppendLine(RV)
        RV = vbTab & vbTab & cXML.Enclose(mvarNewsTicker, "<NewsTicker>", "</NewsTicker>")
        NewsData.AppendLine(RV)
        RV = vbTab & vbTab & cXML.Enclose(mvarNewsDetails, "<NewsDetails>", "</NewsDetails>")
        NewsData.AppendLine(RV)
        RV = vbTab & vbTab & cXML.Enclose(mvarKey, "<Key>", "</Key>")
        NewsData.AppendLine(RV)
        NewsData.Append(vbTab & "</NewsItem>")
        RV = NewsData.ToString
        Return RV
    End Function

End Class
