' Keeps user-defined indicators in a VB Collection keyed by their string ID, and saves or loads
' them as a single XML file. AddUDI assigns a free ID when one is blank and replaces any entry
' with the same key. Because Load goes through AddUDI for every block it reads, duplicate IDs in a
' file leave only the last one. The default indexer never fails on an unknown ID; it returns a
' new, unstored indicator carrying that ID.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals
Imports System.Text

Public Class clsUDIs
    Implements System.Collections.IEnumerable
    ''' <summary>
    ''' Collection keys compare without regard to case, so IDs that differ only in case replace each
    ''' other.
    ''' </summary>
    Private colUDIs As New Collection
    Public Function Count() As Integer
        Count = colUDIs.Count
    End Function
    Public Function Contains(ByVal ID As String) As Boolean
        If ID Is Nothing Then
            Contains = False
        Else
            Contains = colUDIs.Contains(ID)
        End If
    End Function
    Public Sub Delete(ByVal ID As String)
        If colUDIs.Contains(ID) Then
            colUDIs.Remove(ID)
        End If
    End Sub
    Public Sub AddUDI(ByRef UDI As clsUDI)
        If UDI.ID = "" Then
            UDI.ID = NextFreeID()
        End If
        Dim Key As String = UDI.ID
        If colUDIs.Contains(Key) = True Then
            colUDIs.Remove(Key)
        End If
        colUDIs.Add(UDI, Key)
    End Sub
    ''' <summary>
    ''' A returned new object is not added to the collection; callers must pass it to AddUDI to keep
    ''' it.
    ''' </summary>
    Default Public ReadOnly Property UDI(ByVal ID As String) As clsUDI
        Get
            If colUDIs.Contains(ID) = True Then
                UDI = colUDIs.Item(ID)
            Else
                UDI = New clsUDI
                UDI.ID = ID
            End If
        End Get
    End Property
    Public Function Save(ByVal FilenameWithPath As String) As Boolean
        Dim OK As Boolean = False
        Dim StrOut As StringBuilder
        Try
            StrOut = New StringBuilder
            StrOut.AppendLine(XMLHeader)
            StrOut.AppendLine("<UDIS>")
            For Each UDI As clsUDI In colUDIs
                StrOut.AppendLine(UDI.DataAsXML)
            Next
            StrOut.AppendLine("</UDIS>")
            cFile.WriteTextFile(FilenameWithPath, StrOut.ToString, False)
            OK = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Return OK
    End Function
    Public Function Load(ByVal FilenameWithPath As String) As Boolean
        Dim OK As Boolean = False
        Try
            ' The collection is emptied before the file is read, so an exception during the load
            ' leaves it empty and returns False.
            colUDIs.Clear()
            Dim MultiUDI As String = ""
            Dim X(1) As String
            cFile.LoadTextFile(FilenameWithPath, MultiUDI, False)
            cXML.ExtractXMLArray(MultiUDI, "<UDIS>", "</UDIS>", "</UDI>", X)
            For i As Integer = 0 To X.Length - 1
                ' Pieces without the opening tag, compared case-insensitively, are skipped.
                If InStr(1, X(i), "<UDI>", CompareMethod.Text) > 0 Then
                    Dim UDI As New clsUDI
                    UDI.CreateFromXML(X(i))
                    AddUDI(UDI)
                End If
            Next
            Erase X
            OK = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Return OK
    End Function
    ''' <summary>
    ''' Counts up from Count + 1 until the key is unused. For example, with two entries keyed UDI1
    ''' and UDI3, "UDI3" is taken, so "UDI4" is returned.
    ''' </summary>
    Private Function NextFreeID() As String
        Dim NextCount As Integer = colUDIs.Count
        Dim Tmp As String
        Do
            NextCount = NextCount + 1
            Tmp = "UDI" & NextCount
        Loop Until colUDIs.Contains(Tmp) = False
        Return Tmp
    End Function
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return colUDIs.GetEnumerator
    End Function
End Class
