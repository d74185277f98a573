' Holds one grid cell's text, colors, alignment, fixed width, tag and icon name, and looks its
' icon bitmap up by that name through IconResource when the cell is painted. The constructors only
' fill different combinations of these public fields. Any field left unset keeps its default:
' empty text and tag, Color.Empty colors, CellAlignment.None and a width of 45.
Option Explicit On
Option Strict On

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CustomControls


#Region "clsCell"

Public Class clsCell

    Public Text As String = ""
    Public FG As Color = Color.Empty
    Public BG As Color = Color.Empty
    Public Alignment As modGridGlobals.CellAlignment = modGridGlobals.CellAlignment.None
    ''' <summary>
    ''' Stays 45 unless a caller sets it, as the width overload of clsRow.AddCell does.
    ''' </summary>
    Public FixedWidth As Integer = 45
    Public Tag As String = ""
    Private mvarIconName As String = ""

    Public Property IconName() As String
        Get
            Return mvarIconName
        End Get
        Set(Value As String)
            mvarIconName = Value
        End Set
    End Property

    ''' <summary>
    ''' A cell counts as having an icon only when IconName is non-empty. The name is not checked
    ''' against the resource, so True does not promise that Icon will return a bitmap.
    ''' </summary>
    Public Function HasIcon() As Boolean
        If mvarIconName.Length > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    '-----------------------------------------------------------------
    Public ReadOnly Property Icon() As Bitmap
        'Should be called when the cell is painting.
        'Can only be called after the icon resource has been set
        Get
            ' With no resource source the getter yields Nothing, so the painting code must accept
            ' a Nothing icon.
            If IconResource Is Nothing Then
                Return Nothing
            Else
                ' This is set on every read so that the name lookup ignores case.
                IconResource.IgnoreCase = True
                Try
                    ' DirectCast throws if the stored object is not a Bitmap, and the Catch passes
                    ' that exception on to the caller.
                    Return DirectCast(IconResource.GetObject(mvarIconName), Bitmap)
                Catch ex As Exception
                    Throw ex
                End Try
            End If


        End Get
    End Property

    Public Sub New()
    End Sub

    Public Sub New(CellText As String)
        Text = CellText
    End Sub

    '-----------------------------------------------------------------
    Public Sub New(strCellText As String, strIconName As String)
        Text = strCellText
        IconName = strIconName
    End Sub

    '-----------------------------------------------------------------
    Public Sub New(CellText As String, CellAlignment As modGridGlobals.CellAlignment)
        Text = CellText
        Alignment = CellAlignment
    End Sub

    '-----------------------------------------------------------------
    Public Sub New(CellText As String, CellFG As Color, CellBG As Color)
        Text = CellText
        FG = CellFG
        BG = CellBG
    End Sub

    '-----------------------------------------------------------------
    Public Sub New(CellText As String, CellFG As Color, CellBG As Color, CellAlignment As modGridGlobals.CellAlignment)
        Text = CellText

        ' Colors and alignment are independent fields, so the order of these assignments has no
        ' effect.
        Alignment = CellAlignment
        FG = CellFG
        BG = CellBG
    End Sub

End Class

#End Region


End Namespace
