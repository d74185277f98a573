' Represents one grid row: an ordered, zero-based collection of clsCell plus row colors, key, tag,
' selection and delete flags, bounds and a default alignment. Text exposes the first cell, so
' single-column rows can be read and written as plain strings. The AddCell overloads either build
' a cell or take one in, then append it. The collection-taking constructors replace the cells with
' a given collection's contents in order. Index is written by clsGridRows to match the row's
' position there.
Option Explicit On
Option Strict On

Imports System
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Drawing.Text
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports LibLorbeto
Imports LibLorbeto.LibConversion
Imports System.Drawing.Imaging

Namespace CustomControls


#Region "clsRow"
'=================================================================
Public Class clsRow

    Public Cells As clsCollectionZB(Of clsCell) = New clsCollectionZB(Of clsCell)
    Public FG As Color = Color.Empty
    Public BG As Color = Color.Empty
    ''' <summary>
    ''' Stays -1 until clsGridRows.Add assigns the row its position.
    ''' </summary>
    Public Index As Integer = -1
    ''' <summary>
    ''' clsGridRows uses this as the row's key when Add gets no explicit key, and Remove(R) looks
    ''' the row up by it.
    ''' </summary>
    Public Key As String = ""
    Public Tag As String = ""
    Public Selected As Boolean
    Public DeleteMe As Boolean = False
    Public Bounds As Rectangle
    Public DefaultAlignment As modGridGlobals.CellAlignment = modGridGlobals.CellAlignment.None
    Public ReadOnly Property Count() As Integer
        Get
            Return Cells.Count()
        End Get
    End Property
    ''' <summary>
    ''' Returns the same collection object as Cells, so a change made through either one shows in
    ''' both.
    ''' </summary>
    Public ReadOnly Property Subitems() As clsCollectionZB(Of clsCell)
        Get
            Return Cells
        End Get
    End Property
    '-----------------------------------------------------------------
    Public Sub New()
        MyBase.New()

    End Sub
    '-----------------------------------------------------------------
    Public Sub New(RowFG As Color, RowBG As Color)
        MyBase.New()
        FG = RowFG
        BG = RowBG
    End Sub
    '-----------------------------------------------------------------
    Public Sub New(Cell As clsCell)
        MyBase.New()
        Cells.Add(Cell, Nothing, Nothing, Nothing)
    End Sub
    '-----------------------------------------------------------------
    Public Sub New(Cell As clsCell, strKey As String)
        MyBase.New()
        Key = strKey
        Cells.Add(Cell, Nothing, Nothing, Nothing)
    End Sub
    '-----------------------------------------------------------------
    Public Sub New(RowFG As Color, RowBG As Color, RowCells As LibLorbeto.clsCollection(Of clsCell))
        MyBase.New()
        FG = RowFG
        BG = RowBG
        ' CopyCells clears Cells first, then appends the source cells in their order.
        CopyCells(RowCells)
    End Sub
    '-----------------------------------------------------------------
    Public Sub New(RowKey As String, RowFG As Color, RowBG As Color, RowCells As LibLorbeto.clsCollection(Of clsCell))
        MyBase.New()
        FG = RowFG
        BG = RowBG
        Key = RowKey
        CopyCells(RowCells)
    End Sub
    '-----------------------------------------------------------------
    Public Property Text() As String 'for references when it's simple. 
        'Honor the hope that just referring to the row returns the text in the first column
        'This is mostly to preserve backward compatibility
        Get
            ' An empty row reads as "" instead of throwing.
            If Cells.Count() = 0 Then
                Return ""
            Else
                Return Cells(0).Text
            End If
        End Get
        Set(Value As String)
            ' Writing Text to an empty row creates its first cell. For example, Text = "A" gives
            ' Count 1 and Cells(0).Text "A". That cell has alignment None, not DefaultAlignment.
            If Cells.Count() = 0 Then
                Cells.Add(New clsCell(Value))
            Else
                Cells(0).Text = Value
            End If
        End Set
    End Property
    '-----------------------------------------------------------------
    Function Name() As String

        Return Key
    End Function
    '-----------------------------------------------------------------
    Function AddCell(strContent As String) As clsCell
        ' This path applies the row's DefaultAlignment. AddCell(C) below does not; it uses None.
        Return AddCell(strContent, DefaultAlignment)
    End Function
    '-----------------------------------------------------------------
    Function AddCell(strContent As String, Alignment As modGridGlobals.CellAlignment) As clsCell
        Dim C As New clsCell
        C.Text = strContent
        C.Alignment = Alignment
        Cells.Add(C, Nothing, Nothing, Nothing)
        Return C
    End Function
    '-----------------------------------------------------------------
    Function AddCell(strContent As String, Alignment As modGridGlobals.CellAlignment, Width As Integer) As clsCell
        Dim C As New clsCell
        C.Text = strContent
        C.Alignment = Alignment
        ' Replaces the cell's default width of 45.
        C.FixedWidth = Width
        Cells.Add(C, Nothing, Nothing, Nothing)
        Return C
    End Function
    '-----------------------------------------------------------------
    Function AddCell(strContent As String, Alignment As modGridGlobals.CellAlignment, FG As Color, BG As Color) As clsCell
        Dim C As New clsCell
        C.Text = strContent
        C.Alignment = Alignment
        ' These parameters shadow the row's own FG and BG, so only the cell's colors are set here.
        C.FG = FG
        C.BG = BG
        Cells.Add(C, Nothing, Nothing, Nothing)
        Return C
    End Function
    '-----------------------------------------------------------------
    Sub AddCell(C As clsCell)
        AddCell(C, modGridGlobals.CellAlignment.None)
    End Sub
    '-----------------------------------------------------------------
    Sub AddCell(C As clsCell, Alignment As modGridGlobals.CellAlignment)
        Cells.Add(C, Nothing, Nothing, Nothing)
        ' The alignment is written after the add and overwrites whatever the cell already had.
        ' AddCell(C) therefore resets it to None.
        C.Alignment = Alignment
    End Sub
    '-----------------------------------------------------------------
    Private Sub CopyCells(colCells As LibLorbeto.clsCollection(Of clsCell))
        Cells.Clear()
        Dim cCell As clsCell
        ' A Nothing source collection makes this loop throw, after Cells has already been cleared.
        For Each cCell In colCells
            Cells.Add(cCell, Nothing, Nothing, Nothing)
        Next
    End Sub
    '-----------------------------------------------------------------
End Class

#End Region
End Namespace
