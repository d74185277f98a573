' Holds one user-drawn chart line. It stores up to five coordinate pairs in chart space (date,
' value) and in drawing space (pixels), plus its style, label text, colour and an optional set of
' sub-lines, each with its own percentage and colour. Changing any chart coordinate sets NeedConv,
' telling the caller that the drawing coordinates must be recomputed. HighestPair records the
' highest pair index in use. CreateFromXML and DataAsXML read and write the same tag names through
' cXML, so a line written by one is rebuilt by the other.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports LibLorbetoWin.Globals

Public Class clsLine

    ''' <summary>
    ''' MaxPairs sizes both coordinate arrays. Valid indexes are 0 to 4, and the XML tags run from
    ''' cX1 to cX5.
    ''' </summary>
    Private Const MaxPairs = 5

    Private mvarMode As eLineModes
    Private mvarDashStyle As DashStyle
    Private mvarLabelText As String = ""
    Private mvarDesc As String = ""
    Private mvarTickercode As String = ""
    Private mvarValue As Double
    Private mvarColour As Color
    Private mvarChartType As eChartTypes

    Private mvarNumberLines As Integer
    Private mvarPercentages() As Single
    Private mvarColours() As Color

    Private Class clsChartCoord
        Public cX As Date
        Public cY As Double

    End Class

    Private Class clsDrawingCoord
        Public dX As Single
        Public dY As Single

    End Class

    ''' <summary>
    ''' The constructor fills both arrays with objects, so the index properties can read and write
    ''' members without a Nothing check.
    ''' </summary>
    Private mvarC(MaxPairs - 1) As clsChartCoord
    Private mvarD(MaxPairs - 1) As clsDrawingCoord

    Private mvarNeedConv As Boolean     'use to flag the need to convert c to d
    ''' <summary>
    ''' This value only grows through the setters (Math.Max), but CreateFromXML assigns it directly.
    ''' Clear resets neither it nor the coordinate pairs.
    ''' </summary>
    Private mvarHighestPair As Integer = 0

    Private mvarDeleted As Boolean

    Public ReadOnly Property HighestPair() As Integer
        Get
            Return mvarHighestPair
        End Get
    End Property

    Public Property NeedConv() As Boolean
        Get
            Return mvarNeedConv
        End Get
        Set(ByVal Value As Boolean)
            mvarNeedConv = Value
        End Set
    End Property

    ''' <summary>
    ''' This default property lets line(i) read or set a drawing X. Setting drawing coordinates does
    ''' not change NeedConv.
    ''' </summary>
    Default Public Property DX(ByVal Index As Integer) As Single
        Get
            Return mvarD(Index).dX
        End Get
        Set(ByVal Value As Single)
            mvarD(Index).dX = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
        End Set
    End Property

    Public Property DY(ByVal Index As Integer) As Single
        Get
            Return mvarD(Index).dY
        End Get
        Set(ByVal Value As Single)
            mvarD(Index).dY = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
        End Set
    End Property

    Public Property Deleted() As Boolean
        Get
            Return mvarDeleted
        End Get
        Set(ByVal Value As Boolean)
            mvarDeleted = Value
        End Set
    End Property

    Public Sub New()

        Dim I As Integer
        For I = 0 To MaxPairs - 1
            mvarC(I) = New clsChartCoord
            mvarD(I) = New clsDrawingCoord
        Next
        mvarNeedConv = True

    End Sub

    Public Property Mode() As eLineModes
        Get
            Return mvarMode
        End Get
        Set(ByVal Value As eLineModes)
            mvarMode = Value
        End Set
    End Property

    Public Property DashStyle() As DashStyle
        Get
            Return mvarDashStyle
        End Get
        Set(ByVal Value As DashStyle)
            mvarDashStyle = Value
        End Set
    End Property

    Public Property LabelText() As String
        Get
            Return mvarLabelText
        End Get
        Set(ByVal Value As String)
            mvarLabelText = Value
        End Set
    End Property

    Public Property Desc() As String
        Get
            Return mvarDesc
        End Get
        Set(ByVal Value As String)
            mvarDesc = Value
        End Set
    End Property

    Public Property Tickercode() As String
        Get
            Return mvarTickercode
        End Get
        Set(ByVal Value As String)
            mvarTickercode = Value
        End Set
    End Property

    Public Property Value() As Double
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As Double)
            mvarValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Count reallocates the colour and percentage arrays and discards their old values, so
    ''' it must be set before Colours or Percent. A Count of 0 leaves both arrays empty.
    ''' </summary>
    Public Property Count() As Integer
        Get
            Return mvarNumberLines
        End Get
        Set(ByVal Value As Integer)
            mvarNumberLines = Value
            ReDim mvarColours(mvarNumberLines - 1)
            ReDim mvarPercentages(mvarNumberLines - 1)
        End Set
    End Property

    Public Property Colours(ByVal Index As Integer) As Color
        Get
            Return mvarColours(Index)
        End Get
        Set(ByVal Value As Color)
            mvarColours(Index) = Value
        End Set
    End Property

    Public Property Percent(ByVal Index As Integer) As Single
        Get
            Return mvarPercentages(Index)
        End Get
        Set(ByVal Value As Single)
            mvarPercentages(Index) = Value
        End Set
    End Property

    Public Property Colour() As Color
        Get
            Return mvarColour
        End Get
        Set(ByVal Value As Color)
            mvarColour = Value
        End Set
    End Property

    ''' <summary>
    ''' Any change to a chart coordinate marks the drawing coordinates as stale.
    ''' </summary>
    Public Property cX(ByVal Index As Integer) As Date
        Get
            Return mvarC(Index).cX
        End Get
        Set(ByVal Value As Date)
            mvarC(Index).cX = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
            mvarNeedConv = True
        End Set
    End Property

    Public Property cY(ByVal Index As Integer) As Double
        Get
            Return mvarC(Index).cY
        End Get
        Set(ByVal Value As Double)
            mvarC(Index).cY = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
            mvarNeedConv = True

        End Set
    End Property

    ''' <summary>
    ''' The Single pixel values are converted to Integer for the Point, so they are rounded to whole
    ''' pixels.
    ''' </summary>
    Public ReadOnly Property dP(ByVal Index As Integer) As Point
        Get
            Return New Point( _
                mvarD(Index).dX, _
                mvarD(Index).dY)
        End Get
    End Property

    Public Property ChartType() As eChartTypes
        Get
            Return mvarChartType
        End Get
        Set(ByVal Value As eChartTypes)
            mvarChartType = Value
        End Set
    End Property

    Public Function CreateFromXML(ByVal XMLData As String) As Boolean

        Try
            ' Clear runs first, so the sub-line arrays and the chart type start from defaults
            ' before the text is read.
            Me.Clear()

            ' Text that uses Style tags is renamed so that its value is read as Mode.
            XMLData = Replace(XMLData, "<Style>", "<Mode>")
            XMLData = Replace(XMLData, "</Style>", "</Mode>")

            Me.mvarMode = cXML.ExtractInt(XMLData, "<Mode>", "</Mode>")
            Me.mvarDashStyle = cXML.ExtractInt(XMLData, "<DashStyle>", "</DashStyle>")

            Me.mvarLabelText = cXML.ExtractString(XMLData, "<LabelText>", "</LabelText>")
            Me.mvarDesc = cXML.ExtractString(XMLData, "<Desc>", "</Desc>")
            Me.mvarTickercode = cXML.ExtractString(XMLData, "<Tickercode>", "</Tickercode>")
            Me.mvarValue = cXML.ExtractFloat(XMLData, "<Value>", "</Value>")
            Me.mvarColour = cXML.ExtractColour(XMLData, "<Colour>", "</Colour>")

            ' A colour read with zero alpha is made fully opaque while keeping its RGB values.
            If mvarColour.A = 0 Then
                Me.mvarColour = Color.FromArgb(255, Me.mvarColour)
            End If

            Dim I As Integer
            For I = 0 To MaxPairs - 1
                ' Only pairs whose cX tag is present are read, and HighestPair becomes the last
                ' one found. If cX1 and cX3 are present, HighestPair is 2 and pair index 1 keeps
                ' its previous values.
                If XMLData.Contains("<cX" & (I + 1) & ">") Then
                    Me.mvarC(I).cX = cXML.ExtractDate(XMLData, "<cX" & (I + 1) & ">", "</cX" & (I + 1) & ">")
                    Me.mvarC(I).cY = cXML.ExtractFloat(XMLData, "<cY" & (I + 1) & ">", "</cY" & (I + 1) & ">")
                    mvarHighestPair = I
                End If
            Next
            Me.mvarChartType = cXML.ExtractInt(XMLData, "<ChartType>", "</ChartType>")

            ' The Count setter allocates the arrays that this loop fills. Sub-line tags are
            ' numbered from 0, while coordinate tags are numbered from 1.
            Me.Count = cXML.ExtractInt(XMLData, "<NumberLines>", "</NumberLines>")
            If Me.Count > 0 Then
                For I = 0 To mvarNumberLines - 1
                    mvarPercentages(I) = cXML.ExtractFloat(XMLData, "<Percent" & I & ">", "</Percent" & I & ">")
                    mvarColours(I) = cXML.ExtractColour(XMLData, "<Colour" & I & ">", "</Colour" & I & ">")

                Next

            End If

            Return True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            ' Any exception is logged and False is returned; fields read before the failure keep
            ' their new values.
            Return False
        End Try

    End Function

    Public Function DataAsXML() As String

        Dim sb As New Text.StringBuilder

        ' The block is indented three tabs and each field four, so it can be nested inside an
        ' enclosing document.
        sb.AppendLine(vbTab & vbTab & vbTab & "<Line>")

        Dim line As String
        Dim I As Integer

        line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseInt(Me.mvarMode, "<Mode>", "</Mode>")
        sb.AppendLine(line)

        line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseInt(Me.mvarDashStyle, "<DashStyle>", "</DashStyle>")
        sb.AppendLine(line)

        ' NumberLines and the sub-line tags are written only when there are sub-lines, and
        ' LabelText and Desc only when they are non-empty.
        If mvarNumberLines > 0 Then

            line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseInt(mvarNumberLines, "<NumberLines>", "</NumberLines>")
            sb.AppendLine(line)

            For I = 0 To mvarNumberLines - 1
                line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseFloat(mvarPercentages(I), "<Percent" & I & ">", "</Percent" & I & ">")
                sb.AppendLine(line)

                line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseColour(mvarColours(I), "<Colour" & I & ">", "</Colour" & I & ">")
                sb.AppendLine(line)
            Next

        End If

        If mvarLabelText <> "" Then
            line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseString(mvarLabelText, "<LabelText>", "</LabelText>")
            sb.AppendLine(line)
        End If

        If mvarDesc <> "" Then
            line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseString(mvarDesc, "<Desc>", "</Desc>")
            sb.AppendLine(line)
        End If

        line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseString(mvarTickercode, "<Tickercode>", "</Tickercode>")
        sb.AppendLine(line)

        line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseFloat(mvarValue, "<Value>", "</Value>")
        sb.AppendLine(line)

        line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseColour(mvarColour, "<Colour>", "</Colour>")
        sb.AppendLine(line)

        For I = 0 To mvarHighestPair

            ' For a Double, comparing with Nothing compares with zero, so a pair whose cY is 0 is
            ' not written. On reading back it keeps whatever values it already had.
            If mvarC(I).cY <> Nothing Then
                line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseDate(mvarC(I).cX, "<cX" & (I + 1) & ">", "</cX" & (I + 1) & ">")
                sb.AppendLine(line)
                line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseFloat(mvarC(I).cY, "<cY" & (I + 1) & ">", "</cY" & (I + 1) & ">")
                sb.AppendLine(line)
            End If

        Next

        line = vbTab & vbTab & vbTab & vbTab & cXML.EncloseInt(Me.mvarChartType, "<ChartType>", "</ChartType>")
        sb.AppendLine(line)

        ' The closing tag is appended without a line break, so the caller controls what follows.
        sb.Append(vbTab & vbTab & vbTab & "</Line>")

        DataAsXML = sb.ToString

    End Function

    ''' <summary>
    ''' Clear resets only the sub-line set and the chart type. Coordinates, mode, style, texts,
    ''' value and colour are left as they are.
    ''' </summary>
    Public Sub Clear()

        Me.mvarNumberLines = 0
        Me.mvarPercentages = Nothing
        Me.mvarColours = Nothing
        Me.mvarChartType = eChartTypes.OHLCType

    End Sub

End Class
