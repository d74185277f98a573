Imports System.Reflection

''' <summary>
''' Tells the user about an error and writes it to the log.
''' </summary>
Public Class clsShowError

    ''' <summary>
    ''' Shows a VB error. Called as (Err, Method, HelpTopic) or as (Err, AdditionalInfo, Method).
    ''' </summary>
    Public Sub ShowErrObj(ErrObj As ErrObject, MethodOrInfo As Object, HelpOrMethod As Object)
        Dim Method As MethodBase = TryCast(MethodOrInfo, MethodBase)
        Dim Info As String = ""
        If Method Is Nothing Then
            Method = TryCast(HelpOrMethod, MethodBase)
            If MethodOrInfo IsNot Nothing Then Info = MethodOrInfo.ToString
        Else
            If HelpOrMethod IsNot Nothing Then Info = "Help topic: " & HelpOrMethod.ToString
        End If
        Show("Error " & ErrObj.Number & ": " & ErrObj.Description, Info, Method)
    End Sub

    Public Sub ShowErr(ex As Exception, Method As MethodBase, HelpTopic As String)
        Show(ex.Message, If(HelpTopic <> "", "Help topic: " & HelpTopic, ""), Method)
    End Sub

    Private Sub Show(Message As String, Info As String, Method As MethodBase)
        Dim Where As String = ""
        If Method IsNot Nothing Then Where = "In " & If(Method.DeclaringType Is Nothing, "", Method.DeclaringType.Name & ".") & Method.Name
        cLog.AddError(Message & " " & Where & " " & Info, Method)
        MsgBox(Message & vbCrLf & vbCrLf & Where & If(Info <> "", vbCrLf & Info, ""), MsgBoxStyle.Exclamation, "Error")
    End Sub

End Class
