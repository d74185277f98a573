' Keeps one clsChartSettings per chart slot, FCSubs.MaxCharts in all, and moves the whole set to
' and from XML. Init fills every slot with a fresh settings object on construction and on Clear.
' CreateFromXML clears the slots, splits the Charts block into per-chart fragments and loads each
' fragment into the slot of the same index. DataAsXML writes every slot back inside a Charts
' element.
Option Strict On
Option Explicit On

Public Class clsCharts

    Private cChartSettings(FCSubs.MaxCharts - 1) As clsChartSettings
    Private cHtml As LibLorbeto.XMLClasses.clsXml = New LibLorbeto.XMLClasses.clsXml


    ''' <summary>
    ''' Valid indexes run from 0 to MaxCharts-1; any other index throws from the array.
    ''' </summary>
    Default Public Property chSet(ByVal Index As Integer) As clsChartSettings
        Get
            Return Me.cChartSettings(Index)
        End Get
        Set(ByVal Value As clsChartSettings)
            Me.cChartSettings(Index) = Value
        End Set
    End Property


    Public Sub Clear()
        Init()
    End Sub

    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim Result = False
        Try
            Clear()
            Dim ArrChartData(1) As String, i As Integer
            cHtml.ExtractXMLArray(XMLData, "<Charts>", "</Charts>", "</Chart>", ArrChartData)
            Dim cChartsetting As clsChartSettings, finalCount As Integer

            ' Fragments beyond MaxCharts are ignored.
            If ArrChartData.Length >= FCSubs.MaxCharts Then
                finalCount = FCSubs.MaxCharts
            Else
                finalCount = ArrChartData.Length
            End If


            For i = 0 To finalCount - 1
                ' A fragment without a case-insensitive CHART tag leaves its slot holding the
                ' default object from Clear.
                If InStr(1, ArrChartData(i), "<CHART>", CompareMethod.Text) > 0 Then
                    cChartsetting = New clsChartSettings
                    cChartsetting.CreateFromXML(ArrChartData(i))
                    cChartSettings(i) = cChartsetting

                End If

            Next

            Erase ArrChartData

            Result = True
        Catch ex As Exception
            ' On failure the error is logged and False is returned, while slots loaded before the
            ' failure keep their data.
            LibLorbetoWin.Globals.modGlobals.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
        Return Result
    End Function

    Public Function DataAsXML() As String
        With New System.Text.StringBuilder
            .AppendLine(vbTab & "<Charts>")
            ' Writes all slots, including ones still at their defaults.
            For Each o In cChartSettings
                .AppendLine(o.DataAsXML)
            Next
            .Append(vbTab & "</Charts>")
            Return .ToString
        End With
    End Function

    Public Sub New()
        Init()
    End Sub


    Private Sub Init()
        For i As Integer = 0 To FCSubs.MaxCharts - 1
            cChartSettings(i) = New clsChartSettings
        Next
    End Sub

End Class
