Option Strict On
Public Class clsDrawNews
    Inherits clsCommon
    ''' <summary>
    ''' Set once by the constructor; none of the shown methods read it.
    ''' </summary>
    Private cVar As clsChartVariables
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub
    ''' <summary>
    ''' Returns False without drawing anything.
    ''' </summary>
    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Pricedata As clsPriceData, ByVal Ticker As String) As Boolean
        ' Draw never calls DrawNews, so nothing alters Result before the return.
        Dim Result As Boolean = False

        Return Result

    End Function

    ''' <summary>
    ''' Runs no statements, so G and chBorders are left as passed.
    ''' </summary>
    Private Sub DrawNews(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal RecordNum As Integer)

    End Sub


End Class
