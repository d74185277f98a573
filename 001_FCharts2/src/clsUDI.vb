' Holds the display settings of one user-defined indicator on top of the formula data kept by
' clsFormulaBase, and round-trips them through tag-based XML text. DataAsXML writes the base block
' first and then one tab-indented element per setting inside a UDI element. CreateFromXML clears
' the object, lets the base read its part, and then extracts each setting from the same string by
' its tag pair. Both methods rely on the same tag names, so renaming a tag means changing it in
' both places. Either method logs errors instead of throwing them.
Option Strict Off
Option Explicit On

Imports System.Text
Imports LibLorbeto.XMLClasses
Imports LibLorbetoWin.Globals.modGlobals

Public Class clsUDI
    Inherits clsFormulaBase
    ''' <summary>
    ''' Helper for enclosing and extracting values between tag pairs; colours go through cHtml
    ''' instead.
    ''' </summary>
    Private cXml As New clsXml
    ''' <summary>
    ''' These must match the literal "&lt;UDI&gt;" and "&lt;/UDI&gt;" that clsUDIs.Load uses to
    ''' split the file and recognise each block.
    ''' </summary>
    Const OpenUDITag As String = "<UDI>"
    Const CloseUDITag As String = "</UDI>"
    ''' <summary>
    ''' The offset amount is stored, saved and loaded independently of the flag, so it keeps its
    ''' value even while the flag is off.
    ''' </summary>
    Private mvarOffsetUDI As Boolean
    Private mvarUDIOffsetAmt As Integer
    Private mvarLineThickness As Integer
    Private mvarLineStyle As Integer
    Private mvarIsOverlay As Boolean
    Private mvarDrawHist As Boolean
    Private mvarDrawZCHist As Boolean
    Private mvarDrawLine As Boolean
    Private mvarDrawPercentage As Boolean
    Private mvarColourPosNeg As Boolean
    ''' <summary>
    ''' These are stored and saved values only; nothing in this class computes them.
    ''' </summary>
    Private mvarPreCalcLowest As Double
    Private mvarPreCalcHighest As Double
    Private mvarSuppressZeroValues As Boolean
    Private mvarFixToScale As Boolean
    Private mvarMatchZeroPoint As Boolean
    ''' <summary>
    ''' Colours, like LineThickness, LineStyle and MatchZeroPoint, are not touched by Clear. Only
    ''' CreateFromXML or the setters change them.
    ''' </summary>
    Private mvarUpColour As Color
    Private mvarDownColour As Color
    Private mvarLineColour As Color
    Private mvarBarColour As Color
    ''' <summary>
    ''' The properties below are plain pass-throughs to their fields, with no range or value checks.
    ''' </summary>
    Public Property OffsetUDI() As Boolean
        Get
            OffsetUDI = mvarOffsetUDI
        End Get
        Set(ByVal Value As Boolean)
            mvarOffsetUDI = Value
        End Set
    End Property
    Public Property UDIOffsetAmt() As Integer
        Get
            UDIOffsetAmt = mvarUDIOffsetAmt
        End Get
        Set(ByVal Value As Integer)
            mvarUDIOffsetAmt = Value
        End Set
    End Property
    Public Property IsOverlay() As Boolean
        Get
            IsOverlay = mvarIsOverlay
        End Get
        Set(ByVal Value As Boolean)
            mvarIsOverlay = Value
        End Set
    End Property
    Public Property DrawHist() As Boolean
        Get
            DrawHist = mvarDrawHist
        End Get
        Set(ByVal Value As Boolean)
            mvarDrawHist = Value
        End Set
    End Property
    Public Property DrawZCHist() As Boolean
        Get
            DrawZCHist = mvarDrawZCHist
        End Get
        Set(ByVal Value As Boolean)
            mvarDrawZCHist = Value
        End Set
    End Property
    Public Property DrawLine() As Boolean
        Get
            DrawLine = mvarDrawLine
        End Get
        Set(ByVal Value As Boolean)
            mvarDrawLine = Value
        End Set
    End Property
    Public Property DrawPercentage() As Boolean
        Get
            DrawPercentage = mvarDrawPercentage
        End Get
        Set(ByVal Value As Boolean)
            mvarDrawPercentage = Value
        End Set
    End Property
    Public Property ColourPosNeg() As Boolean
        Get
            ColourPosNeg = mvarColourPosNeg
        End Get
        Set(ByVal Value As Boolean)
            mvarColourPosNeg = Value
        End Set
    End Property
    Public Property PreCalcLowest() As Double
        Get
            PreCalcLowest = mvarPreCalcLowest
        End Get
        Set(ByVal Value As Double)
            mvarPreCalcLowest = Value
        End Set
    End Property
    Public Property PreCalcHighest() As Double
        Get
            PreCalcHighest = mvarPreCalcHighest
        End Get
        Set(ByVal Value As Double)
            mvarPreCalcHighest = Value
        End Set
    End Property
    Public Property SuppressZeroValues() As Boolean
        Get
            SuppressZeroValues = mvarSuppressZeroValues
        End Get
        Set(ByVal Value As Boolean)
            mvarSuppressZeroValues = Value
        End Set
    End Property
    Public Property FixToScale() As Boolean
        Get
            FixToScale = mvarFixToScale
        End Get
        Set(ByVal Value As Boolean)
            mvarFixToScale = Value
        End Set
    End Property
    Public Property MatchZeroPoint() As Boolean
        Get
            MatchZeroPoint = mvarMatchZeroPoint
        End Get
        Set(ByVal Value As Boolean)
            mvarMatchZeroPoint = Value
        End Set
    End Property
    Public Property UpColour() As Color
        Get
            UpColour = mvarUpColour
        End Get
        Set(ByVal Value As Color)
            mvarUpColour = Value
        End Set
    End Property
    Public Property DownColour() As Color
        Get
            DownColour = mvarDownColour
        End Get
        Set(ByVal Value As Color)
            mvarDownColour = Value
        End Set
    End Property
    Public Property LineColour() As Color
        Get
            LineColour = mvarLineColour
        End Get
        Set(ByVal Value As Color)
            mvarLineColour = Value
        End Set
    End Property
    Public Property LineThickness() As Integer
        Get
            LineThickness = mvarLineThickness
        End Get
        Set(ByVal Value As Integer)
            mvarLineThickness = Value
        End Set
    End Property
    Public Property LineStyle() As Integer
        Get
            LineStyle = mvarLineStyle
        End Get
        Set(ByVal Value As Integer)
            mvarLineStyle = Value
        End Set
    End Property
    Public Property BarColour() As Color
        Get
            BarColour = mvarBarColour
        End Get
        Set(ByVal Value As Color)
            mvarBarColour = Value
        End Set
    End Property
    ''' <summary>
    ''' Resets the base data and most of the flags and numbers to False or zero. Colours, line
    ''' thickness, line style and MatchZeroPoint keep their current values.
    ''' </summary>
    Public Sub Clear()
        BaseClear()
        mvarOffsetUDI = False
        mvarUDIOffsetAmt = 0
        mvarIsOverlay = False
        mvarDrawHist = False
        mvarDrawZCHist = False
        mvarDrawLine = False
        mvarDrawPercentage = False
        mvarColourPosNeg = False
        mvarPreCalcLowest = 0
        mvarPreCalcHighest = 0
        mvarSuppressZeroValues = False
        mvarFixToScale = False
    End Sub
    ''' <summary>
    ''' Returns an empty string if anything throws, because XMLOut is assigned only after the whole
    ''' block has been built.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim XMLOut As String = ""
        Try
            Dim s As String
            Dim StrOut As StringBuilder = New StringBuilder
            ' Despite its name, OneTab holds two tabs, which indents each setting one level deeper
            ' than the UDI tag.
            Dim OneTab As String = vbTab & vbTab
            StrOut.AppendLine(vbTab & OpenUDITag)
            ' The base output is appended without a line break, so any separation from the next
            ' element depends on what the base returns.
            StrOut.Append(BaseDataAsXML())
            s = OneTab & cXml.EncloseBool(mvarOffsetUDI, "<OffsetUDI>", "</OffsetUDI>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseInt(mvarUDIOffsetAmt, "<UDIOffsetAmt>", "</UDIOffsetAmt>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseBool(mvarIsOverlay, "<IsOverlay>", "</IsOverlay>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseBool(mvarDrawHist, "<DrawHist>", "</DrawHist>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseBool(mvarDrawZCHist, "<DrawZCHist>", "</DrawZCHist>")
            StrOut.AppendLine(s)
            ' DrawLine is written only when true. On load, the absent tag is read through
            ' ExtractBool, so a saved False relies on how ExtractBool handles a missing tag.
            If mvarDrawLine = True Then
                s = OneTab & cXml.EncloseBool(mvarDrawLine, "<DrawLine>", "</DrawLine>")
                StrOut.AppendLine(s)
            End If
            s = OneTab & cXml.EncloseBool(mvarDrawPercentage, "<DrawPercentage>", "</DrawPercentage>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseBool(mvarColourPosNeg, "<ColourPosNeg>", "</ColourPosNeg>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseFloat(mvarPreCalcLowest, "<PreCalcLowest>", "</PreCalcLowest>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseFloat(mvarPreCalcHighest, "<PreCalcHighest>", "</PreCalcHighest>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseBool(mvarSuppressZeroValues, "<SuppressZeroValues>", "</SuppressZeroValues>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseBool(mvarFixToScale, "<FixToScale>", "</FixToScale>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseBool(mvarMatchZeroPoint, "<MatchZeroPoint>", "</MatchZeroPoint>")
            StrOut.AppendLine(s)
            ' Colours are written with cHtml's encoder so that cHtml.ExtractColour in
            ' CreateFromXML can read them back.
            s = OneTab & cHtml.EncloseColour(mvarUpColour, "<UpColour>", "</UpColour>")
            StrOut.AppendLine(s)
            s = OneTab & cHtml.EncloseColour(mvarDownColour, "<DownColour>", "</DownColour>")
            StrOut.AppendLine(s)
            s = OneTab & cHtml.EncloseColour(mvarLineColour, "<LineColour>", "</LineColour>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseInt(mvarLineThickness, "<LineThickness>", "</LineThickness>")
            StrOut.AppendLine(s)
            s = OneTab & cXml.EncloseInt(mvarLineStyle, "<LineStyle>", "</LineStyle>")
            StrOut.AppendLine(s)
            s = OneTab & cHtml.EncloseColour(mvarBarColour, "<BarColour>", "</BarColour>")
            StrOut.AppendLine(s)
            ' The closing tag is added without a trailing newline; clsUDIs.Save supplies the line
            ' break with AppendLine.
            StrOut.Append(vbTab & CloseUDITag)
            XMLOut = StrOut.ToString
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        DataAsXML = XMLOut
    End Function
    ''' <summary>
    ''' Each tag is searched for in the whole string passed in, so callers hand over one UDI block
    ''' at a time. Returns True only if every extraction ran without an exception.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim OK As Boolean = False
        Try
            ' Clearing first means fields that Clear resets cannot carry values from a previous
            ' indicator into this one.
            Clear()
            BaseCreateFromXML(XMLData)
            mvarOffsetUDI = cXml.ExtractBool(XMLData, "<OffsetUDI>", "</OffsetUDI>")
            mvarUDIOffsetAmt = cXml.ExtractInt(XMLData, "<UDIOffsetAmt>", "</UDIOffsetAmt>")
            mvarIsOverlay = cXml.ExtractBool(XMLData, "<IsOverlay>", "</IsOverlay>")
            mvarDrawHist = cXml.ExtractBool(XMLData, "<DrawHist>", "</DrawHist>")
            mvarDrawZCHist = cXml.ExtractBool(XMLData, "<DrawZCHist>", "</DrawZCHist>")
            mvarDrawLine = cXml.ExtractBool(XMLData, "<DrawLine>", "</DrawLine>")
            mvarDrawPercentage = cXml.ExtractBool(XMLData, "<DrawPercentage>", "</DrawPercentage>")
            mvarColourPosNeg = cXml.ExtractBool(XMLData, "<ColourPosNeg>", "</ColourPosNeg>")
            mvarPreCalcLowest = cXml.ExtractFloat(XMLData, "<PreCalcLowest>", "</PreCalcLowest>")
            mvarPreCalcHighest = cXml.ExtractFloat(XMLData, "<PreCalcHighest>", "</PreCalcHighest>")
            mvarSuppressZeroValues = cXml.ExtractBool(XMLData, "<SuppressZeroValues>", "</SuppressZeroValues>")
            mvarFixToScale = cXml.ExtractBool(XMLData, "<FixToScale>", "</FixToScale>")
            mvarMatchZeroPoint = cXml.ExtractBool(XMLData, "<MatchZeroPoint>", "</MatchZeroPoint>")
            mvarUpColour = cHtml.ExtractColour(XMLData, "<UpColour>", "</UpColour>")
            mvarDownColour = cHtml.ExtractColour(XMLData, "<DownColour>", "</DownColour>")
            mvarLineColour = cHtml.ExtractColour(XMLData, "<LineColour>", "</LineColour>")
            mvarLineThickness = cXml.ExtractInt(XMLData, "<LineThickness>", "</LineThickness>")
            mvarLineStyle = cXml.ExtractInt(XMLData, "<LineStyle>", "</LineStyle>")
            mvarBarColour = cHtml.ExtractColour(XMLData, "<BarColour>", "</BarColour>")
            OK = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Return OK
    End Function

End Class
