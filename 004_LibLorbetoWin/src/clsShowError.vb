Imports System.Reflection

''' <summary>
''' Tells the user about an error and writes it to the log.
''' </summary>
Public Class clsShowError

    ''' <summary>
    ''' Shows a VB error. Called as (Err, Method, HelpTopic) or as (Err, AdditionalInfo, Method).
    ''' A help page name (*.htm) is not shown; any other text in its place is.
    ''' </summary>
    Public Sub ShowErrObj(ErrObj As ErrObject, MethodOrInfo As Object, HelpOrMethod As Object)
        Dim Method As MethodBase = TryCast(MethodOrInfo, MethodBase)
        Dim Info As String = ""
        If Method Is Nothing Then
            Method = TryCast(HelpOrMethod, MethodBase)
            If MethodOrInfo IsNot Nothing Then Info = MethodOrInfo.ToString
        Else
            Info = HelpText(HelpOrMethod)
        End If
        Show("Error " & ErrObj.Number & ": " & ErrObj.Description, Info, Method)
    End Sub

    Public Sub ShowErr(ex As Exception, Method As MethodBase, HelpTopic As String)
        Show(ex.Message, HelpText(HelpTopic), Method)
    End Sub

    Private Function HelpText(HelpTopic As Object) As String
        If HelpTopic Is Nothing OrElse HelpTopic.ToString.ToLower Like "*.htm*" Then Return ""
        Return HelpTopic.ToString
    End Function

    Private Sub Show(Message As String, Info As String, Method As MethodBase)
        Dim Where As String = ""
        If Method IsNot Nothing Then Where = "In " & If(Method.DeclaringType Is Nothing, "", Method.DeclaringType.Name & ".") & Method.Name
        cLog.AddError(Message & " " & Where & " " & Info, Method)
        MsgBox(Message & vbCrLf & vbCrLf & Where & If(Info <> "", vbCrLf & Info, ""), MsgBoxStyle.Exclamation, "Error")
    End Sub

End Class
