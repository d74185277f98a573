''' <summary>
''' Keeps the chart variables passed to its constructor and exposes a DrawChart entry point that
''' takes a picture box, borders, options and an array of values.
''' </summary>
Public Class clsDrawBarChart : Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function DrawChart(ByRef pbChart As PictureBox, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Values() As Double) As Boolean
    End Function

    Private Function Draw(ByRef B As Bitmap, ByRef chBorders As clsChartBorders, ByVal Values() As Double) As Boolean

    End Function


End Class
