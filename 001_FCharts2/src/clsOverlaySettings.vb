' Holds one chart overlay's type and UDI ID, and converts them to and from an <Overlay> XML
' fragment through the tag helpers of clsXml.
Imports LibLorbeto.XMLClasses
Imports System.Text

Public Class clsOverlaySettings

#Region "Variables"
    Private cHtml As New clsXml
#End Region

#Region "Public Variables"

    Public OverlayType As eOverlays
    Public ID As String = ""

#End Region

#Region "Private Methods"

    Public Sub Clear()
        ID = ""
        OverlayType = 0
    End Sub
#End Region

#Region "XML"

    Public Function CreateFromXML(XMLData As String) As Boolean
        Dim Result As Boolean = False
        Dim Temp As String

        ' Both fields are reset before parsing, so values from an earlier load do not carry over
        ' when the same instance is reused.
        Clear()

        OverlayType = CType(cHtml.ExtractInt(XMLData, "<Type>", "</Type>"), eOverlays)
        ID = cHtml.ExtractBetweenTags(XMLData, "<UDI_ID>", "</UDI_ID>")

        Result = True

        CreateFromXML = Result
    End Function

    Public Function DataAsXML() As String
        Dim Results As New StringBuilder
        Dim Temp As String

        ' The two- and three-tab indents nest this fragment inside the <Overlays> block that
        ' clsOverlays.DataAsXML writes around it.
        Results.AppendLine(vbTab & vbTab & "<Overlay>")
        Temp = vbTab & vbTab & vbTab & cHtml.EncloseInt(OverlayType, "<Type>", "</Type>")
        Results.AppendLine(Temp)
        Temp = vbTab & vbTab & vbTab & cHtml.EncloseString(ID, "<UDI_ID>", "</UDI_ID>")
        Results.AppendLine(Temp)
        Results.Append(vbTab & vbTab & "</Overlay>")
        DataAsXML = Results.ToString


    End Function
#End Region


End Class
