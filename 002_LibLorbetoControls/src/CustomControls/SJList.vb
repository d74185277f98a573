' Implements an owner-drawn list control that keeps its rows in a clsGridRows collection and
' paints them itself onto the PicDisplay picture box. DrawGrid is the full redraw path: an
' optional sort, then MeasureColumns to fill ColWidths and GridWidthRequired, then DrawHeader into
' the header bitmap HB, then RedrawBody. RedrawBody draws the visible rows into the body bitmap B
' and lets PaintGrid copy both bitmaps onto PicDisplay's background at the horizontal scroll
' offset. The vertical scrollbar value decides TopRowIndex, and PaintGrid records CanvasXLoc and
' BitmapY, which the hit tests RowIndexAt, ColIndexAt and MouseOnSplitter read back, so those
' tests match the screen only after a paint. The mouse handlers share the DoingWhat state:
' MouseDown picks a gesture, MouseMove carries it out (splitter drag, rubber-band selection, drag
' and drop) and MouseUp finishes it.
Imports LibLorbeto.cStrings
Imports LibLorbeto.cFiles
Imports LibLorbeto.cGDI
Imports LibLorbeto.cColours
Imports LibLorbeto.cCollections


Imports LibLorbeto.Globals.modGlobals
Imports System.Drawing.Bitmap

Imports Microsoft.VisualBasic.ApplicationServices
Imports LibLorbetoControls.CustomControls.modGridGlobals
Imports LibLorbetoControls.CustomControls.clsTextGrid


Namespace CustomControls
''' <summary>
''' Enumerating the control enumerates its rows directly, since both GetEnumerator implementations
''' hand back GridRows' own enumerator.
''' </summary>
Public Class SJList
    Implements IEnumerable(Of clsRow)

    ''' <summary>
    ''' Draws and clears the rubber-band rectangle over PicDisplay; every RedrawBody clears it
    ''' first, so MouseMove redraws the body and then draws the rectangle again on top.
    ''' </summary>
    Private cDragHL As New clsDragHL


    ''' <summary>
    ''' Gesture state carried from PicDisplay_MouseDown through MouseMove to MouseUp; MouseDown
    ''' resets it to None and then sets the case that matches where and how the button was pressed.
    ''' </summary>
    Private Enum MouseTask
        None
        StartedDrag
        InDrag
        DragSelect
        Splittermove
        HighlightRect
        Multiselect
    End Enum

    ''' <summary>
    ''' Besides MouseDown, MouseMove resets this to None whenever the left button is not held, so a
    ''' gesture cannot outlive the button press.
    ''' </summary>
    Private DoingWhat As MouseTask
    ''' <summary>
    ''' Built in ListControl_Load with a single Autosize item and shown by PicDisplay_MouseClick on
    ''' a right click over the header.
    ''' </summary>
    Private ctxHeader As ContextMenuStrip
    'Events
    Public Event SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Sum of every column width plus WidthPadding, raised to at least PicDisplay's client width;
    ''' MeasureColumns sets it, and it becomes the width of both the header and body bitmaps.
    ''' </summary>
    Private GridWidthRequired As Integer
    Public Event DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Public Event DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Public Event DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Public Event DragLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    ''' <summary>
    ''' Backing field for Focused, which switches HighlightBG and HighlightFG between the stored
    ''' highlight colours and colours derived from the body background.
    ''' </summary>
    Dim mvarFocused As Boolean = False
    Public Event MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event MouseDoubleclick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Event GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ItemDrag(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Extra width MeasureColumns adds for a cell with an icon; setting Font resets it to the new
    ''' font height minus 2.
    ''' </summary>
    Private Property ListIconWidth As Integer = 14

    'Properties

    Public Property IconResource As System.Resources.ResourceManager
        Get
            ' The manager is stored in modLocal rather than on this instance; the setter writes to
            ' the same place.
            IconResource = modLocal.IconResource
        End Get
        Set(value As System.Resources.ResourceManager)
            modLocal.IconResource = value
        End Set
    End Property
    ''' <summary>
    ''' Drag events arrive through PicDisplay's handlers, so the setter has to set the flag on
    ''' PicDisplay as well as on the control.
    ''' </summary>
    Public Overrides Property AllowDrop() As Boolean
        Get
            AllowDrop = MyBase.AllowDrop
        End Get
        Set(ByVal value As Boolean)
            PicDisplay.AllowDrop = value
            MyBase.AllowDrop = value
        End Set
    End Property

    ''' <summary>
    ''' Set by the control's GotFocus and LostFocus handlers, each of which redraws the body so the
    ''' highlight colours change straight away.
    ''' </summary>
    Private Property Focused As Boolean
        Get
            Focused = mvarFocused
        End Get
        Set(value As Boolean)
            mvarFocused = value
        End Set
    End Property
    ''' <summary>
    ''' A grid inside an MDI child can ask the parent to resize, to fit Height/Width
    ''' </summary>
    Public Event FrameFit(ByVal Height As Integer, ByVal Width As Integer)

    ''' <summary>
    ''' The forms created by this library can't move while inside a task bar. Only as an MDI child
    ''' So when the user clicks on a row, the form will check and fire this event
    ''' </summary>
    Public Event StartFormMove()

    ''' <summary>
    ''' Nesting count for SuppressUpdate and ResumeUpdate; while it is above zero UpdateScrollbarMax
    ''' does nothing and a horizontal scroll does not repaint.
    ''' </summary>
    Private SuppressCount As Integer = 0
    ''' <summary>
    ''' Highlight colours used only while the control has focus; without focus HighlightBG and
    ''' HighlightFG are derived from the body background.
    ''' </summary>
    Private mvarHLBG As Color = SystemColors.Highlight
    Private mvarHLFG As Color = SystemColors.HighlightText

    ''' <summary>
    ''' Row position of the focus frame, with -1 for none. The setter does no range check, so
    ''' FocusedRow returns Nothing for any out-of-range value.
    ''' </summary>
    Public Property Focusedindex As Integer
        Get
            Return mvarFocusedIndex
        End Get
        Set(value As Integer)
            mvarFocusedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the same object as Header, so changes to column cells here change the header row.
    ''' </summary>
    Public ReadOnly Property Columns As clsRow
        Get
            Return Header
        End Get
    End Property

    ''' <summary>
    ''' Horizontal offset, zero or negative, at which PaintGrid last placed the body bitmap;
    ''' ColIndexAt, MouseOnSplitter and GetSplitterLoc start counting column edges from it.
    ''' </summary>
    Private Property CanvasXLoc As Integer
        Get
            Return mvarCanvasXLoc
        End Get
        Set(value As Integer)
            mvarCanvasXLoc = value
        End Set
    End Property

    Private mvarFocusColor As Color = SystemColors.GrayText


    ''' <summary>
    ''' When set, a left press raises StartFormMove if rows are not selectable, or if the press is
    ''' on the header while user sorting is off.
    ''' </summary>
    Public AllowMoving As Boolean = False
    ''' <summary>
    ''' Point of the last MouseDown; MouseMove starts a drag or a rubber band only after the pointer
    ''' is more than 3 pixels away from it on either axis.
    ''' </summary>
    Private DragFromPoint As Point = Point.Empty
    ''' <summary>
    ''' Vertical position on PicDisplay where PaintGrid last drew the body bitmap; RowIndexAt uses
    ''' it to turn a mouse Y into a row number.
    ''' </summary>
    Private BitmapY As Integer = 0
    Private mvarFocusedIndex As Integer = -1
    Private DragDropIndex As Integer = -1
    Private DragDropPrevX As Integer = 0
    Private DragDropPrevY As Integer = 0
    Private mvarCanvasXLoc As Integer = 0
    Public FullRowSelect As Boolean = True
    ''' <summary>
    ''' Index of the column whose right edge is being dragged, or -1 when the press did not land on
    ''' a splitter.
    ''' </summary>
    Private CurrentSplitter As Integer = -1
    ''' <summary>
    ''' True: MeasureColumns widens a column whenever wider text is found. False: columns take the
    ''' FixedWidth of the header cells, or of the row cells when there is no header.
    ''' </summary>
    Public AutoColumnWidths As Boolean = True
    ''' <summary>
    ''' Anchor row for Shift-click ranges, set on every mouse-up without Shift and reset to -1 by a
    ''' press below the last row.
    ''' </summary>
    Private TempFirstSelected As Integer = -1
    Public AllowMultiSelect As Boolean = False
    Public AllowSelectableRows As Boolean = True
    ''' <summary>
    ''' Row drawn at the top of the body bitmap, derived from ScrollV.Value by CalcTopRowIndex and
    ''' possibly pulled back by DrawBodyInternal.
    ''' </summary>
    Private TopRowIndex As Integer = 0
    ''' <summary>
    ''' Number of whole rows that fit below the header, recomputed by CalcVisibleRows on every body
    ''' draw.
    ''' </summary>
    Private VisibleRows As Integer = 0

    ''' <summary>
    ''' The vertical bar is what decides the top row, so any change to its value, whether from the
    ''' user, the wheel or EnsureVisible, recomputes TopRowIndex and redraws the body.
    ''' </summary>
    Private Sub ScrollBar1_ValueChanged(sender As Object, e As EventArgs) Handles ScrollV.ValueChanged

        CalcTopRowIndex(ScrollV.Value)
        RedrawBody()
    End Sub

    ''' <summary>
    ''' HB holds the header and B holds the rows. Both start as 50 by 50 placeholders until
    ''' ResizeHeader and ResizeBody size them, and MeasureColumns also uses B as its measuring
    ''' surface.
    ''' </summary>
    Private HB As New Bitmap(50, 50)
    Private B As New Bitmap(50, 50)
    ''' <summary>
    ''' Pixels added to every column, half on each side of the text; after changing it, RecalcHeader
    ''' must run for the widths to change.
    ''' </summary>
    Private WidthPadding As Integer = 12
    ''' <summary>
    ''' Set by either SetHeader overload; while false the header height counts as zero everywhere.
    ''' </summary>
    Private UseHeaderRow As Boolean = False
    Private mvarHeaderRow As New clsRow

    Private Transparent As Boolean

    Private GridRows As New clsGridRows

    ''' <summary>
    ''' One entry per column, index-matched to header and row cells; only Width is used. In auto
    ''' mode entries only grow, until Autosize_Click clears the list.
    ''' </summary>
    Private ColWidths As New List(Of SizeF)

    ''' <summary>
    ''' Only the name and size of a font are kept, here and in the Font setter, so style such as
    ''' bold is not carried over.
    ''' </summary>
    Private mvarFont As New Font(MyBase.Font.Name, MyBase.Font.Size)

    Private HeaderFGBrush As New SolidBrush(clr_DefaultHeaderFG)
    Private mvarHeaderBGBrush As New SolidBrush(clr_DefaultHeaderBG)

    Private GridFGBrush As New SolidBrush(clr_GridFG)
    Private mvarGridBGBrush As New SolidBrush(clr_GridBG)

    Private mvarBodyFG As Color = SystemColors.WindowText
    Private mvarBodyBG As Color = SystemColors.Window
    Private mvarHeaderBG As Color = SystemColors.Control
    Private mvarHeaderFG As Color = SystemColors.ControlText

    Private BorderLess As Boolean = False

    ''' <summary>
    ''' Sort column and direction used by Sort; KeepSorted stays false until SetupSort runs, and
    ''' until then Sort does nothing.
    ''' </summary>
    Private CurrentSort As SortOrder = SortOrder.None
    Private CurrentSortCol As Integer = 0
    Private KeepSorted As Boolean = False

    Public AllowUserSorting As Boolean = False
    ''' <summary>
    ''' Holds the focused index between StoreFocused and RestoreFocused.
    ''' </summary>
    Private FocusedIndexBackup As Integer
    Private TopRowIndexBackup As Integer

    ''' <summary>
    ''' Calls nest: each SuppressUpdate needs its own ResumeUpdate before scrollbar updates come
    ''' back, and the count is passed on to GridRows as well.
    ''' </summary>
    Public Sub SuppressUpdate()
        SuppressCount += 1
        GridRows.SuppressUpdate()
    End Sub

    Public Sub ResumeUpdate()
        SuppressCount -= 1
        GridRows.ResumeUpdate()

    End Sub

    ''' <summary>
    ''' Drops any nesting at once; RedrawBody calls this first, so every body redraw begins with
    ''' updates enabled.
    ''' </summary>
    Private Sub ClearSuppressCount()
        SuppressCount = 0
        GridRows.ClearSuppressCount()

    End Sub

    ''' <summary>
    ''' True while any SuppressUpdate call is still outstanding.
    ''' </summary>
    Private Function Suppressed() As Boolean
        If SuppressCount = 0 Then Return False Else Return True
    End Function


    ''' <summary>
    ''' Without focus the selection colour is the body background passed through DimOrBrighten with
    ''' 30, so selected rows look muted when another control is active.
    ''' </summary>
    Public Property HighlightBG As Color
        Get
            If Focused() Then Return mvarHLBG Else Return DimOrBrighten(mvarBodyBG, 30)
        End Get
        Set(value As Color)
            mvarHLBG = value
        End Set
    End Property

    Public Property HighlightFG As Color
        Get
            ' Without focus the text colour is whatever MakeContrast gives for the unfocused
            ' background, so it stays readable on it.
            If Focused() Then Return mvarHLFG Else Return MakeContrast(HighlightBG)
        End Get
        Set(value As Color)
            mvarHLFG = value

        End Set
    End Property

    Public Property FocusFrameColor As Color
        Get
            Return mvarFocusColor
        End Get
        Set(value As Color)
            mvarFocusColor = value
        End Set
    End Property


    ''' <summary>
    ''' Same value as the FocusedRow property, offered as a method.
    ''' </summary>
    Public Function FocusedItem() As clsRow
        Return FocusedRow
    End Function

    ''' <summary>
    ''' Nothing when TopRowIndex is outside the current rows, for example when the list is empty.
    ''' </summary>
    Public Function TopItem() As clsRow
        If TopRowIndex >= 0 And TopRowIndex < GridRows.Count Then
            Return GridRows(TopRowIndex)
        Else
            Return Nothing
        End If
    End Function

    Public ReadOnly Property FocusedRow() As clsRow

        Get
            If Focusedindex >= 0 And Focusedindex < GridRows.Count Then
                Return GridRows(Focusedindex)
            Else
                Return Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' Every row is exactly one font line high; DrawRow and RowIndexAt use Font.Height directly for
    ''' the same spacing.
    ''' </summary>
    Private Function RowHeight() As Integer
        Return Font.Height
    End Function

    ''' <summary>
    ''' Builds a new collection on each call by scanning all rows; rows are added without keys, so
    ''' lookups in the result go by position only.
    ''' </summary>
    Public Function SelectedRows() As clsGridRows
        Dim R As clsGridRows = New clsGridRows
        For Each Row As clsRow In GridRows

            If Row.Selected Then
                R.Add(Row, "", Nothing, Nothing)
            End If
        Next
        Return R
    End Function

    Public Function SelectedItems() As clsGridRows
        Return SelectedRows()
    End Function

    ''' <summary>
    ''' Each use of SelectedRows inside here rebuilds the selection. With nothing selected the array
    ''' bound is -1, giving an empty array; any exception returns Nothing instead.
    ''' </summary>
    Public Function SelectedKeys() As String()
        Try
            Dim K(SelectedRows.Count - 1) As String

            If SelectedRows.Count < 1 Then
                Return K
            End If

            For I As Integer = 0 To SelectedRows.Count - 1

                K(I) = SelectedRows(I).Key
            Next
            Return K
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same as SelectedKeys but reads Tag, and an exception here reaches the caller instead of
    ''' producing Nothing.
    ''' </summary>
    Public Function SelectedTags() As String()

        Dim K(SelectedRows.Count - 1) As String
        If SelectedRows.Count < 1 Then
            Return K
        End If
        For I As Integer = 0 To SelectedRows.Count - 1
            K(I) = SelectedRows(I).Tag
        Next
        Return K
    End Function

    Private Property HeaderFG() As Color
        Get
            Return mvarHeaderFG
        End Get
        Set(ByVal value As Color)
            mvarHeaderFG = value
        End Set
    End Property

    Private Property BodyFG() As Color
        Get
            Return mvarBodyFG
        End Get
        Set(ByVal value As Color)
            mvarBodyFG = value
        End Set
    End Property
    ''' <summary>
    ''' When transparent, the getter hands out a new magenta brush on every read instead of the
    ''' stored brush.
    ''' </summary>
    Private Property HeaderBGBrush() As SolidBrush

        Get
            If Transparent Then
                HeaderBGBrush = New SolidBrush(Color.Magenta)
            Else
                HeaderBGBrush = mvarHeaderBGBrush
            End If

        End Get
        Set(ByVal value As SolidBrush)
            mvarHeaderBGBrush = value
        End Set
    End Property
    ''' <summary>
    ''' Changing font measures columns, maybe redraws
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Font() As Font
        Get
            ' Returns the copy made by the setter, not the font object that was passed in.
            Return mvarFont
        End Get
        Set(ByVal value As Font)
            ' Only the font is replaced here; column widths change on the next MeasureColumns,
            ' which DrawGrid runs.
            mvarFont = New Font(value.Name, value.Size)
            ListIconWidth = value.Height - 2
        End Set
    End Property

    ''' <summary>
    ''' Same transparent rule as HeaderBGBrush: a new magenta brush on each read while transparent.
    ''' </summary>
    Private Property GridBGBrush() As SolidBrush
        Get
            If Transparent Then
                GridBGBrush = New SolidBrush(Color.Magenta)
            Else
                GridBGBrush = mvarGridBGBrush
            End If

        End Get
        Set(ByVal value As SolidBrush)
            mvarGridBGBrush = value
        End Set

    End Property
    ''' <summary>
    ''' Reads as magenta while transparent, whatever was stored; DrawHeader and ClearBGandHG clear
    ''' the header bitmap with this value.
    ''' </summary>
    Private Property HeaderBG() As Color
        Get
            If Transparent Then
                HeaderBG = Color.Magenta
            Else
                HeaderBG = mvarHeaderBG
            End If

        End Get
        Set(ByVal value As Color)
            mvarHeaderBG = value
        End Set
    End Property
    ''' <summary>
    ''' Reads as magenta while transparent; DrawBodyInternal clears the body bitmap with it, and Add
    ''' gives it to rows that still carry the default grid colour.
    ''' </summary>
    Private Property BodyBG() As Color
        Get
            If Transparent Then
                BodyBG = Color.Magenta
            Else
                BodyBG = mvarBodyBG
            End If
        End Get
        Set(ByVal value As Color)
            mvarBodyBG = value

        End Set
    End Property
    ''' <summary>
    ''' Setting the back colour also derives the header background and the scrollbar tint from it,
    ''' so the whole control changes together.
    ''' </summary>
    Public Overrides Property BackColor() As Color
        Get
            BackColor = mvarBodyBG
        End Get
        Set(ByVal value As Color)
            mvarBodyBG = value
            CreateBGBrushes()
            UpdateScrollbarBG()
        End Set
    End Property
    ''' <summary>
    ''' Setting the fore colour also derives the header text colour through CreateFGBrushes.
    ''' </summary>
    Public Overrides Property ForeColor() As Color
        Get
            ForeColor = mvarBodyFG
        End Get
        Set(ByVal value As Color)
            mvarBodyFG = value
            CreateFGBrushes()
        End Set
    End Property

    Public ReadOnly Property Header() As clsRow
        Get
            Return mvarHeaderRow
        End Get
    End Property
    ''' <summary>
    ''' The number of columns
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ColCount() As Integer
        Get
            ' Counts header cells only, so it is zero until a header is set, even when rows have
            ' several cells.
            Return Header.Cells.Count
        End Get
    End Property

    ''' <summary>
    ''' Read or set the width in pixels for a given column
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public Property ColWidth(ByVal Index As Integer) As Integer
        Get
            ' Index must be within ColWidths. A width set here stays in auto mode only while it is
            ' larger than the measured text; with fixed widths, MeasureColumns replaces it with
            ' FixedWidth.
            Return CInt(ColWidths(Index).Width)
        End Get
        Set(ByVal value As Integer)

            ' SizeF is a structure, so it is copied out, changed and written back; changing Width
            ' on the list item directly would not store anything.
            Dim CS As SizeF = ColWidths(Index)
            CS.Width = value
            ColWidths(Index) = CS
        End Set
    End Property


    Public Function Count() As Integer
        Return GridRows.Count
    End Function
    ''' <summary>
    ''' When you change the padding, you must recall RecalcHeader to measure columns again
    ''' </summary>
    ''' <param name="NewPadding"></param>
    ''' <remarks></remarks>
    Public Sub ChangeWidthPadding(ByVal NewPadding As Integer)
        ' Stores the value only; nothing is measured or redrawn until RecalcHeader or DrawGrid
        ' runs.
        WidthPadding = NewPadding
    End Sub
    ''' <summary>
    ''' BackColor is set while Transparent is still false, so the brushes and scrollbar tint are
    ''' built from magenta before the flag switches the getters to magenta.
    ''' </summary>
    Public Sub MakeTransparent()
        BackColor = Color.Magenta
        Transparent = True
    End Sub
    Public Sub MakeOpaque(ByVal BGColor As Color)
        ' The flag goes first so that the brushes are rebuilt from BGColor, not from magenta.
        Transparent = False
        BackColor = BGColor

    End Sub

    ''' <summary>
    ''' Any lookup failure, such as a missing key, returns Nothing instead of throwing.
    ''' </summary>
    Public Function Items(ByVal Key As String) As clsRow

        Try

            Return GridRows.Item(Key)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function


    ''' <summary>
    ''' Repairs the row's stored Index to match its position. On failure a new empty row is returned
    ''' rather than Nothing, so an Is Nothing test cannot detect a bad index.
    ''' </summary>
    Public Function Items(ByVal Index As Integer) As clsRow

        Try
            Dim R As clsRow = GridRows.Item(Index)
            If R.Index <> Index Then
                R.Index = Index
            End If
            Return R
        Catch ex As Exception

            Return New clsRow
        End Try

    End Function

    Public Sub BeginUpdate()

    End Sub
    Public Sub EndUpdate()

    End Sub

    ''' <summary>
    ''' Returns the live collection, so changes made through it skip the scrollbar updates that Add
    ''' and DeleteRow perform.
    ''' </summary>
    Public Function Items() As clsGridRows
        Return GridRows
    End Function

    ''' <summary>
    ''' Besides hiding the scrollbar, BorderLess makes ResizeBody raise FrameFit so a parent can fit
    ''' itself to the grid.
    ''' </summary>
    Public Sub HideBorder()
        BorderLess = True
        ScrollV.Visible = False

    End Sub

    Public Sub ShowBorder()

        BorderLess = False
        ScrollV.Visible = True

    End Sub

    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each name becomes a header cell and adds a 50-wide placeholder to ColWidths; MeasureColumns
    ''' replaces it with real widths later.
    ''' </summary>
    Public Sub SetHeader(ByVal HeaderRow() As String)

        UseHeaderRow = True
        mvarHeaderRow.Cells.Clear()
        For Each S As String In HeaderRow
            Dim C As clsCell = New clsCell
            C.Text = S

            mvarHeaderRow.Cells.Add(C, Nothing, Nothing, Nothing)
            ColWidths.Add(New SizeF(50, 10))
        Next

    End Sub

    ''' <summary>
    ''' The given row object becomes the header itself; column widths are left alone until the next
    ''' measure.
    ''' </summary>
    Public Sub SetHeader(ByVal HeaderRow As clsRow)
        UseHeaderRow = True
        mvarHeaderRow = HeaderRow
    End Sub

    Public Sub RecalcHeader()
        MeasureColumns()
    End Sub

    ''' <summary>
    ''' Header cells are measured first, then every row cell. Example in auto mode, padding 12:
    ''' header text 40 wide and a row cell 70 wide with an icon (70 + 14 = 84) give column 0 a width
    ''' of 84. A second column of 30 makes the total 96 + 42 = 138, which becomes 300 if the display
    ''' is 300 wide.
    ''' </summary>
    Private Sub MeasureColumns()

        ' B serves only as a surface for MeasureString here; nothing is drawn on it.
        Dim G As Graphics = Graphics.FromImage(B)
        Dim S As SizeF

        Dim C As Integer = 0
        Dim TotalLength As Single

        ' In auto mode each header cell's FixedWidth is overwritten with its measured text width;
        ' in fixed mode the header's FixedWidth becomes the column width.
        If UseHeaderRow Then


            For Each Cell As clsCell In Header.Cells

                S = G.MeasureString(Cell.Text, Font)


                ' A column seen for the first time is appended, taking its measured width in auto
                ' mode or FixedWidth otherwise.
                If C >= ColWidths.Count Then
                    If AutoColumnWidths = False Then

                        S.Width = Cell.FixedWidth
                    End If
                    ColWidths.Add(S)
                Else

                    If AutoColumnWidths Then
                        Cell.FixedWidth = S.Width
                        If S.Width > ColWidths(C).Width Then
                            ColWidths.Item(C) = S
                        End If
                    Else
                        S.Width = Cell.FixedWidth
                        ColWidths.Item(C) = S
                    End If

                End If


                C += 1
            Next
        End If

        ' Row cells can only widen a column in auto mode. In fixed mode they set widths only when
        ' there is no header, and then the last row's FixedWidth wins.
        For Each Row As clsRow In GridRows

            C = 0
            For Each Cell As clsCell In Row.Cells

                If Not Cell Is Nothing Then
                    S = G.MeasureString(Cell.Text, Font)
                    ' The icon is drawn inside the cell, so its width counts as part of the text.
                    If Cell.HasIcon Then
                        S.Width = S.Width + ListIconWidth
                    End If

                    If C >= ColWidths.Count Then
                        If AutoColumnWidths = False Then
                            S.Width = Cell.FixedWidth
                        End If
                        ColWidths.Add(S)
                    Else

                        If AutoColumnWidths Then

                            If S.Width > ColWidths(C).Width Then

                                ColWidths.Item(C) = S
                            End If
                        ElseIf UseHeaderRow = False Then
                            S.Width = Cell.FixedWidth
                            ColWidths.Item(C) = S
                        End If


                    End If
                End If


                C += 1
            Next
        Next
        ' Each column adds WidthPadding on top of its width, matching the spacing DrawRow and
        ' DrawHeader use.
        For CW As Integer = 0 To ColWidths.Count - 1
            TotalLength += ColWidths(CW).Width + WidthPadding
        Next

        ' The grid is never narrower than the display, so the bitmaps always cover the whole
        ' visible area.
        If TotalLength < PicDisplay.ClientSize.Width Then


            TotalLength = PicDisplay.ClientSize.Width

        End If


        GridWidthRequired = TotalLength

        G.Dispose()

    End Sub

    ''' <summary>
    ''' Passes AfterRow.Index as the position argument of GridRows.Add, with the key used only when
    ''' the row has one. Any exception, including AfterRow being Nothing, returns False.
    ''' </summary>
    Public Function AddRowAfter(ByVal Row As clsRow, ByVal AfterRow As clsRow) As Boolean
        Try
            If Row.Key.Length > 0 Then
                If Not GridRows.Add(Row, Row.Key, Nothing, AfterRow.Index) Then Return False
            Else
                If Not GridRows.Add(Row, "", Nothing, AfterRow.Index) Then Return False
            End If

            UpdateScrollbarMax()
            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Adds a Text row
    ''' </summary>
    ''' <param name="Text">The text that will be shown in column 0</param>
    ''' <returns>New clsRow, or Nothing on error</returns>
    ''' <remarks></remarks>
    Public Function Add(ByVal Text As String) As clsRow
        ' Adds an unkeyed single-cell row; see Add(Key, Text).
        Return Add("", Text)
    End Function
    ''' <summary>
    ''' Adds a text Row to the Listview
    ''' </summary>
    ''' <param name="Key">A string value that identifies this item. The string can be used in VB code to set or get the Value.</param>
    ''' <param name="Text">The text that will be shown in column 0</param>
    ''' <returns>New clsRow, or Nothing on error</returns>
    ''' <remarks></remarks>
    Public Function Add(ByVal Key As String, ByVal Text As String) As clsRow
        ' Wraps the text in a single cell and passes it on with the key.
        Dim C As New clsCell(Text)
        Return Add(C, Key)
    End Function
    ''' <summary>
    ''' Adds a simple single-cell Row to the Listview
    ''' </summary>
    ''' <param name="Cell"></param>
    ''' <returns>New clsRow, or Nothing on error</returns>
    ''' <remarks></remarks>
    Public Function Add(ByVal Cell As clsCell) As clsRow
        ' An empty key means the row is added without a key.
        Return Add(Cell, "")
    End Function
    ''' <summary>
    ''' Adds a simple single-cell Row to the Listview
    ''' </summary>
    ''' <param name="Cell">A simple Cell</param>
    ''' <param name="Key">A string value that identifies this item. The string can be used in VB code to set or get the Value.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Add(ByVal Cell As clsCell, ByVal Key As String) As clsRow

        'Actually create the row
        Dim Row As New clsRow(Cell, Key)

        'Now let the AddRow function deal with it, which handles the alignment stuff
        If AddRow(Row) Then

            ' Returns the row object that was created, so the caller can fill more cells on it.
            Return Row
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Adds a row to the list with no alignment set.
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddRow(ByVal Row As clsRow) As Boolean
        ' CellAlignment.None makes cells fall back to the header's alignment, or to the row
        ' default, when DrawRow resolves them.
        Return Add(Row, CellAlignment.None)

    End Function
    ''' <summary>
    ''' Adds a row to the grid, to the given alignment
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Alignment"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Add(ByVal Row As clsRow, ByVal Alignment As CellAlignment) As Boolean

        Try
            ' DrawRow copies this onto any cell whose alignment is still 0 and there is no header
            ' column for it.
            Row.DefaultAlignment = Alignment

            ' Rows still carrying the default grid colour take the control's body colour, so they
            ' follow BackColor and transparency.
            If Row.BG = clr_GridBG Then
                Row.BG = BodyBG
            End If
            'IF the row has a Key, add it that way
            'So that A Items(Key) will return the correct one.
            If Row.Key.Length > 0 Then
                ' A keyed add returns False when GridRows.Add refuses the row; an unkeyed add's
                ' result is not checked.
                If Not GridRows.Add(Row, Row.Key, Nothing, Nothing) Then Return False
            Else
                GridRows.Add(Row, "", Nothing, Nothing)
            End If

            ' The row is taken to be the last one, so its Index is set to the final position.
            Row.Index = GridRows.Count() - 1


            ' Keeps the scroll range in step with the new count unless updates are suppressed.
            UpdateScrollbarMax()


            Return True
        Catch ex As Exception

            Return False
        End Try


    End Function
    ''' <summary>
    ''' Delete the Row object
    ''' </summary>
    ''' <param name="R">The actual row object</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteRow(ByVal R As clsRow) As Boolean

        ' Nothing is redrawn here; the focused index is also left as it was.
        Try
            ' The scroll range is updated only when the collection reports a removal.
            If GridRows.Remove(R) Then
                UpdateScrollbarMax()
                Return True
            Else

                Return False

            End If

        Catch
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Delete the Row which has the given Key
    ''' </summary>
    ''' <param name="Key">The string which identifies the row</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteRow(ByVal Key As String) As Boolean

        ' Resolves the key to the row object and reuses the object overload.
        If GridRows.ContainsKey(Key) Then
            Return DeleteRow(GridRows.ByKey(Key))
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Delete the Row which has the given index
    ''' </summary>
    ''' <param name="RowNum">The index</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteRow(ByVal RowNum As Integer) As Boolean

        ' Out-of-range numbers return False without touching the collection.
        If RowNum >= 0 And RowNum < GridRows.Count Then
            Return DeleteRow(GridRows(RowNum))
        End If
        Return False

    End Function
    ''' <summary>
    ''' Kept to avoid breaking something
    ''' </summary>
    ''' <param name="Key"></param>
    ''' <remarks></remarks>
    Public Sub DeleteRowByKey(ByVal Key As String)

        ' Goes through Contains and Remove by key rather than through the DeleteRow overloads.
        If GridRows.Contains(Key) Then
            GridRows.Remove(Key)
            UpdateScrollbarMax()
        End If

    End Sub

    ''' <summary>
    ''' Sets the vertical bar's maximum from the row count. Example: 100 rows, 20 visible and a
    ''' LargeChange of 10 give 100 - (20 - 10) + 1 = 91. Negative results become 0, and any
    ''' exception is ignored.
    ''' </summary>
    Private Sub UpdateScrollbarMax()
        If Suppressed() Then Exit Sub
        Try
            Dim NewMax As Integer
            NewMax = GridRows.Count - (VisibleRows - ScrollV.LargeChange) + 1

            If NewMax <= 0 Then NewMax = 0

            ScrollV.Maximum = NewMax
            ScrollV.Invalidate()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Column widths are kept, so a refill with shorter text keeps the wider columns; the
    ''' horizontal offset returns to the left edge.
    ''' </summary>
    Public Sub ClearRows(Optional ByVal WithRedraw As Boolean = False)

        GridRows.Clear()
        Focusedindex = -1
        CanvasXLoc = 0
        If WithRedraw Then
            DrawGrid()
        Else
            'Column measurements are not cleared here, just the rows

            UpdateScrollbarMax()
        End If

    End Sub

    ''' <summary>
    ''' The header bitmap is at least as wide as the display; if it cannot be created, for example
    ''' because the height is zero, a 50 by 50 placeholder takes its place.
    ''' </summary>
    Private Sub ResizeHeader()
        Try


            Dim RequiredHeight As Integer = GetRequiredHeaderHeight()
            Dim RequiredWidth As Integer = GridWidthRequired

            If RequiredWidth < PicDisplay.ClientSize.Width Then
                RequiredWidth = PicDisplay.ClientSize.Width
            End If

            HB = New Bitmap(RequiredWidth, RequiredHeight)
        Catch ex As Exception
            HB = New Bitmap(50, 50)
        End Try
    End Sub

    ''' <summary>
    ''' B gets the full grid width and the height below the header; the horizontal bar is shown only
    ''' when B is wider than the display. When borderless, FrameFit asks for at least one row of
    ''' height.
    ''' </summary>
    Private Sub ResizeBody()

        Try


            Dim RequiredHeight As Integer = GetRequiredBodyHeight()
            Dim RequiredWidth As Integer = GridWidthRequired


            VisibleRows = CalcVisibleRows()

            Try
                B = New Bitmap(RequiredWidth, RequiredHeight)
            Catch ex As Exception
                B = New Bitmap(50, 50)
            End Try


            If B.Width > PicDisplay.ClientSize.Width Then
                tlpBottom.Visible = True

                ScrollH.Visible = True
            Else
                tlpBottom.Visible = False

                ScrollH.Visible = False
            End If


            'FrameBorderLess as fitted to the body grid size
            If BorderLess Then
                If B.Height < RowHeight() Then
                    RaiseEvent FrameFit(HeaderHeight() + RowHeight(), B.Width)
                Else
                    RaiseEvent FrameFit(HeaderHeight() + B.Height, B.Width)
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Example: a client height of 300, a header of 17 and a font height of 15 give 283 \ 15 = 18
    ''' rows. A zero row height makes the division fail, and the result is then 1.
    ''' </summary>
    Private Function CalcVisibleRows() As Integer
        Dim UsableHeight As Integer = PicDisplay.ClientSize.Height

        If UseHeaderRow Then UsableHeight = UsableHeight - HeaderHeight

        Try
            CalcVisibleRows = UsableHeight \ RowHeight()
        Catch
            CalcVisibleRows = 1
        End Try
    End Function


    ''' <summary>
    ''' Steps run in order: resize B if needed, count visible rows, take the top row from the
    ''' scrollbar, update its range, then draw. An empty list leaves B cleared to the background.
    ''' </summary>
    Private Sub DrawBodyInternal()

        If BodyResizeRequired() Then
            'Resizes with Visible row number
            ResizeBody()
        End If


        VisibleRows = CalcVisibleRows()
        CalcTopRowIndex(ScrollV.Value)
        UpdateScrollbarMax()

        Try
            Dim G As Graphics

            G = Graphics.FromImage(B)
            G.Clear(BodyBG)

            If Count() = 0 Then
                G.Dispose()
                Exit Sub
            End If

            Dim NumRows As Integer

            NumRows = VisibleRows

            ' Example: 50 rows, 18 visible, scrollbar at 40. CalcTopRowIndex gives 50 - 18 + 1 =
            ' 33, and since 33 + 18 >= 50 it becomes 32, so the last row ends up at the bottom.
            If NumRows >= GridRows.Count Then

                NumRows = GridRows.Count

                TopRowIndex = 0

            ElseIf TopRowIndex + NumRows >= GridRows.Count Then


                TopRowIndex = GridRows.Count - NumRows


            End If

            For I As Integer = 0 To NumRows - 1
                Try
                    ' An exception in one row is dropped so the remaining rows still draw.
                    DrawRow(G, I, GridRows(I + TopRowIndex))
                Catch ex As Exception
                End Try
            Next

            G.Dispose()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try


    End Sub

    ''' <summary>
    ''' Only the size is compared; a parent font of the same size but a different name is not picked
    ''' up.
    ''' </summary>
    Private Sub GetFontIfNeeded()

        Try

            'If this control's parent exists
            If Not Parent Is Nothing Then
                If Not Parent.Font.Size = Font.Size Then
                    Font = Parent.Font
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns the Height of the Picturebox, after dealing with scrollbar - WHEN CHECKING
    ''' what size we need the bitmap to be.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetRequiredBodyHeight() As Integer

        ' The same height that CalcVisibleRows divides into rows, so B holds exactly the visible
        ' rows plus any partial row.
        GetRequiredBodyHeight = PicDisplay.ClientSize.Height

        If UseHeaderRow Then GetRequiredBodyHeight = GetRequiredBodyHeight - HeaderHeight()

    End Function

    ''' <summary>
    ''' Used for Ctrl-click: flips one row's selection, moves focus to it without selecting, raises
    ''' SelectedIndexChanged and redraws. Out-of-range indexes do nothing.
    ''' </summary>
    Private Sub ToggleRowAndFocus(ByVal RowIndex As Integer, ByVal WithDeselect As Boolean)

        If RowIndex >= 0 And RowIndex < GridRows.Count Then


            Try

                If WithDeselect Then
                    DeselectAll()
                End If
                GridRows(RowIndex).Selected = Not GridRows(RowIndex).Selected
                FocusRow(RowIndex, False)



                RaiseEvent SelectedIndexChanged(Me, New System.EventArgs)

                RedrawBody()
            Catch ex As Exception

            End Try


        End If

    End Sub

    ''' <summary>
    ''' Only the vertical position matters; the X overload ignores X as well.
    ''' </summary>
    Public Function GetItemAt(ByVal Y As Integer) As clsRow
        Return GetItemAt(0, Y)

    End Function

    ''' <summary>
    ''' X is not used; the row under Y is returned, or Nothing when Y is past the rows.
    ''' </summary>
    Public Function GetItemAt(ByVal X As Integer, ByVal Y As Integer) As clsRow

        Dim RIA As Integer = RowIndexAt(Y, False)

        RIA = RestrictToValid(RIA)
        If RIA >= 0 Then Return GridRows(RIA) Else Return Nothing

    End Function

    ''' <summary>
    ''' Given a screen-coordinate, returns the row-index, 
    ''' on screen or off, or -1 if in the header
    ''' </summary>
    ''' <param name="Y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RowIndexAt(ByVal Y As Integer, Optional ByVal ValidOnly As Boolean = False) As Integer

        ' Y is in PicDisplay coordinates and each division rounds to the nearest integer. Example:
        ' header 17, font 15, BitmapY 18, TopRowIndex 0. Y = 40 gives (40 - 17 - 7.5 - 2) / 15 =
        ' 0.9, rounded to 1, minus (18 - 17) / 15 rounded to 0, giving row 1. Subtracting half a
        ' row first is what makes rounding act like taking the row that contains Y.
        Dim ClickedAt As Integer = (Y - HeaderHeight() - (Font.Height / 2) - 2) / Font.Height
        Dim BitmapPicDisplayRowAtTop As Integer = (BitmapY - HeaderHeight()) / Font.Height
        Dim RowClickedOn As Integer = ClickedAt - BitmapPicDisplayRowAtTop + TopRowIndex
        If ValidOnly Then RowClickedOn = RestrictToValid(RowClickedOn)
        Return RowClickedOn

    End Function

    ''' <summary>
    ''' A version giving the index, only if valid
    ''' </summary>
    ''' <param name="Y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RowIndexAt_ValidOnly(ByVal Y As Integer) As Integer
        ' Returns -1 for any position that is not on an existing row.
        Return RowIndexAt(Y, True)
    End Function

    ''' <summary>
    ''' The row index at the given point, if valid. If not, return -1
    ''' </summary>
    ''' <param name="Location"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectRowAt(ByVal Location As Point) As Integer
        ' Marks the row under the point as selected without redrawing; -1 when no row is there.
        SelectRowAt = RowIndexAt(Location.Y, False)
        SelectRowAt = RestrictToValid(SelectRowAt)

        If SelectRowAt >= 0 Then
            GridRows(SelectRowAt).Selected = True
        End If
    End Function

    ''' <summary>
    ''' Flips the selection of the row under the point without redrawing; -1 when no row is there.
    ''' </summary>
    Private Function ToggleRowAt(ByVal Location As Point) As Integer
        ToggleRowAt = RowIndexAt(Location.Y, False)
        ToggleRowAt = RestrictToValid(ToggleRowAt)
        If ToggleRowAt >= 0 Then
            GridRows(ToggleRowAt).Selected = Not GridRows(ToggleRowAt).Selected
        End If
    End Function

    ''' <summary>
    ''' Composites B and HB onto PicDisplay's background image. The body goes first, below the
    ''' header, and the header goes over the top at the same horizontal offset.
    ''' </summary>
    Private Sub PaintGrid()

        Try

            CreateBackgroundIfNeeded()

            ' G.Clear paints the area right of and below the bitmaps in the body colour.
            Dim G As Graphics = Graphics.FromImage(PicDisplay.BackgroundImage)
            G.Clear(BodyBG)

            Dim Y As Integer = 0
            If UseHeaderRow Then
                Y = HeaderHeight() + 1
            End If

            ' Despite its name, X is the vertical position of the body, one pixel below the
            ' header.
            Dim X As Integer = Y
            Dim HorizOffset As Integer = 0

            ' This local GridWidthRequired is the overflow width, not the field. Example: B 800
            ' wide on a 500 display gives 300; a bar at half of RealMax gives 50, then 3 * 50 =
            ' 150, so the offset is -150. A value of 1 means the left edge.
            If B.Width > PicDisplay.ClientSize.Width Then
                Dim GridWidthRequired As Integer = B.Width - PicDisplay.ClientSize.Width
                If ScrollH.Value = 1 Then
                    HorizOffset = 0
                Else
                    ' The ratio becomes a whole percentage, so horizontal scrolling moves in steps
                    ' of 1 percent of the overflow.
                    Dim ScrollBarCtr As Integer = (ScrollH.Value / ScrollH.RealMax) * 100

                    Dim Movdist As Single = (GridWidthRequired / 100) * ScrollBarCtr

                    HorizOffset = -Movdist

                End If
            Else
                HorizOffset = 0
                ' When the body fits, the bar is put back to its start while suppressed, so its
                ' ValueChanged handler does not call PaintGrid again.
                SuppressUpdate()
                ScrollH.Value = 1
                ResumeUpdate()
            End If

            CanvasXLoc = HorizOffset

            ' BitmapY is recorded here so RowIndexAt matches what is on screen.
            G.DrawImage(B, CanvasXLoc, X)
            BitmapY = X


            If UseHeaderRow Then

                G.DrawImage(HB, HorizOffset, 0)

            End If

            G.Dispose()

            PicDisplay.Refresh()
            ScrollV.Refresh()
            ScrollH.Refresh()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Draws one row into B at line ListIndex, working cell by cell from the left. Each cell's text
    ''' starts half a padding into its column. Example with padding 12 and widths 80 and 40: column
    ''' 0 text at 6, column 1 text at 6 + 80 + 6 + 6 = 98.
    ''' </summary>
    Private Sub DrawRow(ByVal G As Graphics, ByVal ListIndex As Integer, ByVal Row As clsRow)

        Try
            Dim Text As String = ""


            ' IconImage is reused across the row's cells and redrawn only when a cell's IconName
            ' differs from the previous one.
            Dim Icons As New LibLorbeto.clsCollection(Of Bitmap)

            Dim IconImage As New Bitmap(RowHeight() - 2, RowHeight() - 1)
            Dim LoadedIconCode As String = ""

            ' Transparent mode uses single-bit text so glyph edges are not blended with the
            ' magenta background.
            If Transparent Then
                G.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            Else
                G.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            End If

            G.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            Dim X As Single = 0
            Dim Y As Single = Font.Height * ListIndex
            Dim Offset As Single
            Dim Col As Integer
            Col = 0

            Dim HLBGToUse As Color
            Dim HLFGToUse As Color
            HLBGToUse = Row.BG
            HLFGToUse = Row.FG

            ' Color = Nothing compares against the empty colour, so a row without its own colours
            ' takes the control's BackColor and ForeColor.
            If HLBGToUse = Nothing Then HLBGToUse = BackColor
            If HLFGToUse = Nothing Then HLFGToUse = ForeColor

            ' Selection overrides the row's own colours; in the unfocused case the highlight still
            ' comes from the body background.
            If Row.Selected Then

                HLBGToUse = HighlightBG
                HLFGToUse = HighlightFG

            Else
                If HLBGToUse = Nothing Then HLBGToUse = BodyBG
                If HLFGToUse = Nothing Then HLFGToUse = BodyFG

            End If

            Dim RowBGBrush As SolidBrush = New SolidBrush(HLBGToUse)
            Dim RowFGBrush As New SolidBrush(HLFGToUse)
            Dim CellBGBrush As SolidBrush


            CellBGBrush = New SolidBrush(HLBGToUse)
            ' Three fading strips at alpha 100, 170 and 230 of the background, used to fade out
            ' text cut off by a fixed width.
            Dim HighlightForegroundBrush25 As New SolidBrush(Color.FromArgb(100, HLBGToUse))
            Dim HighlightForegroundBrush50 As New SolidBrush(Color.FromArgb(170, HLBGToUse))
            Dim HighlightForegroundBrush75 As New SolidBrush(Color.FromArgb(230, HLBGToUse))

            Dim HG25 As Brush = HighlightForegroundBrush25
            Dim HG50 As Brush = HighlightForegroundBrush50
            Dim HG75 As Brush = HighlightForegroundBrush75

            Dim CellForegroundBrush As Brush = RowFGBrush

            Dim FocusBorderPen As Pen = New Pen(FocusFrameColor, 1)
            FocusBorderPen.DashStyle = Drawing2D.DashStyle.Dot

            ' Bounds are in body-bitmap coordinates, one row height per line; HighlightTargetRow
            ' draws them.
            Dim RowR As Rectangle = New Rectangle(0, Y, B.Width - 1, Font.Height - 1)
            G.FillRectangle(RowBGBrush, RowR)

            Row.Bounds = RowR


            Dim ColumnLength As Single = 0
            Dim RequiredLength As Single = 0
            Dim AlreadyDrawnWidth As Single = 0


            For Each Cell As clsCell In Row.Cells

                If Not Cell Is Nothing Then

                    AlreadyDrawnWidth = 0
                    ' An unset alignment is resolved from the matching header cell, or from the
                    ' row default, and written back into the cell, so later draws keep it.
                    If Cell.Alignment = 0 Then

                        If UseHeaderRow And Header.Cells.Count > Col Then
                            Cell.Alignment = Header.Cells(Col).Alignment
                        Else
                            Cell.Alignment = Row.DefaultAlignment
                        End If

                    End If
                    Text = Cell.Text
                    X += WidthPadding / 2

                    If Cell.HasIcon Then
                        If Cell.Icon Is Nothing = False Then
                            ' Cells sharing an IconName reuse the already scaled image instead of
                            ' drawing it again.
                            If Not Cell.IconName = LoadedIconCode Then

                                Dim ClipG As Graphics = Graphics.FromImage(IconImage)
                                ClipG.DrawImage(Cell.Icon, 0, 0, IconImage.Width - 1, IconImage.Height - 1)
                                ClipG.Dispose()
                                LoadedIconCode = Cell.IconName

                            End If
                            AlreadyDrawnWidth = IconImage.Width + 2
                        End If
                    End If


                    ' The icon width counts as part of the text, so alignment leaves room for the
                    ' icon.
                    RequiredLength = G.MeasureString(Text, Font).Width + AlreadyDrawnWidth

                    If Col < ColWidths.Count() Then
                        ColumnLength = ColWidths(Col).Width

                        ' Selected rows ignore a cell's own text colour, so the highlight text
                        ' colour is used across the row.
                        If Row.Selected Then
                            CellForegroundBrush = RowFGBrush
                        ElseIf Cell.FG = Nothing Then
                            CellForegroundBrush = RowFGBrush
                        Else
                            CellForegroundBrush = New SolidBrush(Cell.FG)
                        End If

                        ' A cell background fills its column (skipped when transparent) and the
                        ' fade strips take its colour; otherwise the row colour is refilled from
                        ' here to the right edge.
                        If Cell.BG <> Nothing Then
                            HG25 = New SolidBrush(Color.FromArgb(100, Cell.BG))
                            HG50 = New SolidBrush(Color.FromArgb(170, Cell.BG))
                            HG75 = New SolidBrush(Color.FromArgb(230, Cell.BG))

                            If Transparent = False Then

                                CellBGBrush = New SolidBrush(Cell.BG)
                                G.FillRectangle(CellBGBrush, X, Y, ColumnLength, Font.Height - 1)
                            End If
                        Else

                            G.FillRectangle(RowBGBrush, CSng(X - WidthPadding / 2), Y, CSng(B.Width - (X + WidthPadding / 2)), Font.Height - 1)

                            HG25 = HighlightForegroundBrush25
                            HG50 = HighlightForegroundBrush50
                            HG75 = HighlightForegroundBrush75
                        End If

                        ' Text as wide as the column or wider is drawn left-aligned, so it clips
                        ' on the right instead of starting left of the column.
                        If RequiredLength < ColumnLength Then

                            Offset = GetOffset(Col, RequiredLength, Cell.Alignment)

                        Else

                            Offset = 0

                        End If

                        If Cell.HasIcon Then

                            G.DrawImage(IconImage, (X + Offset) + 1, Y)
                        End If
                        G.DrawString(Text, Font, CellForegroundBrush, X + Offset + AlreadyDrawnWidth, Y)

                        ' The fade is drawn only for fixed widths; in auto mode columns are
                        ' already wide enough for their text.
                        If AutoColumnWidths = False Then
                            If RequiredLength > ColumnLength Then

                                G.FillRectangle(HG25, (X + ColumnLength + WidthPadding) - 9, Y, 3, Font.Height - 1)
                                G.FillRectangle(HG50, (X + ColumnLength + WidthPadding) - 6, Y, 3, Font.Height - 1)
                                G.FillRectangle(HG75, (X + ColumnLength + WidthPadding) - 3, Y, 3, Font.Height - 1)

                            End If
                        End If
                    End If

                    ' Moves past the column and its right half padding; a Nothing cell adds no
                    ' width.
                    X += ColumnLength + (WidthPadding / 2)

                End If
                Col += 1
            Next


            If Not Transparent Then

                'Fill from last column to right edge of the grid
                G.FillRectangle(RowBGBrush, CSng(X - (WidthPadding / 2)), Y, CSng(B.Width - (X + (WidthPadding / 2))), Font.Height - 1)
            End If
            If AllowSelectableRows Then
                ' ListIndex is relative to the top row, so TopRowIndex is added before comparing
                ' with the focused index.
                If ListIndex + TopRowIndex = Focusedindex Then

                    If FullRowSelect Then
                        G.DrawRectangle(FocusBorderPen, 0, Y, B.Width - 1, Font.Height - 1)
                    Else
                        Try
                            G.DrawRectangle(FocusBorderPen, 0, Y, ColWidths(Col).Width, Font.Height - 1)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' One font line plus 2 pixels with a header, otherwise 0.
    ''' </summary>
    Private Function GetRequiredHeaderHeight() As Integer
        GetRequiredHeaderHeight = 0
        If UseHeaderRow Then GetRequiredHeaderHeight += (Font.Height + 2)
    End Function

    ''' <summary>
    ''' Only marks the row as selected; no redraw and no event. Out-of-range indexes and
    ''' non-selectable lists are ignored.
    ''' </summary>
    Public Sub SelectRow(ByVal RowIndex As Integer)
        Try
            If AllowSelectableRows = False Then Exit Sub
            If RowIndex >= 0 And RowIndex < GridRows.Count Then

                GridRows(RowIndex).Selected = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The focused index is stored even when out of range; only the selection step checks the
    ''' index.
    ''' </summary>
    Public Sub FocusRow(ByVal RowIndex As Integer, Optional ByVal WithSelect As Boolean = True)

        Focusedindex = RowIndex

        If WithSelect Then

            RowIndex = RestrictToValid(RowIndex)

            If RowIndex >= 0 Then

                Try

                    GridRows(RowIndex).Selected = True

                Catch ex As Exception

                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' A key that cannot be found sets the focused index to -1.
    ''' </summary>
    Public Sub FocusRow(ByVal RowKey As String, Optional ByVal WithSelect As Boolean = True)
        Try
            Focusedindex = GridRows(RowKey).Index
            If WithSelect Then

                GridRows(RowKey).Selected = True

            End If
        Catch ex As Exception
            Focusedindex = -1
        End Try
    End Sub

    ''' <summary>
    ''' Uses the row's own Index, which the row itself must hold correctly.
    ''' </summary>
    Public Sub FocusRow(ByVal R As clsRow, Optional ByVal WithSelect As Boolean = True)

        Focusedindex = R.Index

        If WithSelect Then

            Try

                R.Selected = True

            Catch ex As Exception

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Full redraw: sorts first only when the rows are flagged as needing it, then measures, draws
    ''' the header and draws the body.
    ''' </summary>
    Public Sub DrawGrid()

        If GridRows.NeedsSort = True Then Sort()
        RedrawNoSort()

    End Sub
    ''' <summary>
    ''' Redraw without sorting, used while a splitter is dragged and when the drag ends.
    ''' </summary>
    Private Sub RedrawNoSort()

        MeasureColumns()
        If UseHeaderRow Then
            DrawHeader()
        End If

        RedrawBody()

    End Sub

    ''' <summary>
    ''' Compares HB with the header height and full grid width; any difference means a new bitmap.
    ''' </summary>
    Private Function HeaderResizeRequired() As Boolean
        If HB Is Nothing Then
            Return True
        ElseIf HB.Height <> GetRequiredHeaderHeight() Or HB.Width <> GridWidthRequired Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same check for the body bitmap against the body height and full grid width.
    ''' </summary>
    Private Function BodyResizeRequired() As Boolean
        If B Is Nothing Then
            Return True
        ElseIf B.Height <> GetRequiredBodyHeight() Or B.Width <> GridWidthRequired Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Needs a ColWidths entry for every header cell, which MeasureColumns adds. Each column gets a
    ''' gray and a light gray line at its right edge as a splitter.
    ''' </summary>
    Private Sub DrawHeader()
        GetFontIfNeeded()
        If HeaderResizeRequired() Then ResizeHeader()

        'NOTE if you change this, you need to change the ClearBGandHG
        Dim Text As String
        Try

            Dim G As Graphics = Graphics.FromImage(HB)
            Dim HeadPen As Pen = New Pen(Color.Gray, 1)
            Dim HeadPen2 As Pen = New Pen(Color.LightGray, 1)

            ' Single-bit text when transparent keeps glyph edges off the magenta key colour.
            If Transparent Then
                G.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit
            Else
                G.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            End If
            G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            G.Clear(HeaderBG)

            Dim X As Single = 0
            Dim Y As Single = 1

            Dim CellNum As Integer = 0
            Dim CellOffset As Integer


            For Each Cell As clsCell In Header.Cells

                If Cell.Alignment = 0 Then Cell.Alignment = Header.DefaultAlignment

                Text = Cell.Text
                ' Fills from this column to the bitmap's right edge, so leftover content from
                ' wider earlier layouts is covered.
                G.FillRectangle(HeaderBGBrush, X, Y, HB.Width - X, HeaderHeight)

                ' The offset is taken from the text width only, so alignment is within the column
                ' width without padding.
                CellOffset = GetOffset(CellNum, G.MeasureString(Text, Font).Width, Cell.Alignment)


                X += WidthPadding / 2
                G.DrawString(Text, Font, HeaderFGBrush, X + CellOffset, Y)

                ' Advances past the column and its right half padding, so the splitter lines land
                ' where MouseOnSplitter looks for them.
                X += (ColWidths(CellNum).Width + (WidthPadding / 2))
                G.DrawLine(HeadPen, X, Y, X, Y + Font.Height)
                G.DrawLine(HeadPen2, X + 1, Y, X + 1, Y + Font.Height)

                CellNum += 1
            Next

            ' Fills the remainder of the header to the right of the last column.
            G.FillRectangle(HeaderBGBrush, X, Y, HB.Width - X, HeaderHeight)

            G.Dispose()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Example with a column width of 80 and text 50 wide: left or none gives 0, right gives 30,
    ''' anything else centres at 15.
    ''' </summary>
    Private Function GetOffset(ByVal Col As Integer, ByVal TextWidth As Integer, ByVal Align As CellAlignment) As Integer

        If Align = CellAlignment.Left Or Align = CellAlignment.None Then

            Return 0

        ElseIf Align = CellAlignment.Right Then
            Return (ColWidths(Col).Width - TextWidth)

        Else

            Return (ColWidths(Col).Width - TextWidth) / 2

        End If
    End Function

    ''' <summary>
    ''' Clears the background of the header and of the (invisible) body grid with the transparent color, ready for a redraw.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearBGandHG()

        'NOTE if you change this you must change draw header
        Try
            ' Clears both bitmaps to the current header and body colours, which are magenta while
            ' transparent.
            Dim G As Graphics = Graphics.FromImage(HB)
            G.Clear(HeaderBG)
            G.Dispose()

            Dim BG As Graphics = Graphics.FromImage(B)
            BG.Clear(BodyBG)
            BG.Dispose()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Recreated only when missing or a different size from the client area; a zero-sized client
    ''' area makes the Bitmap fail, and a 50 by 50 image is used instead.
    ''' </summary>
    Private Sub CreateBackgroundIfNeeded()
        Try
            Dim CreateNew As Boolean = False
            If PicDisplay.BackgroundImage Is Nothing Then
                CreateNew = True
            ElseIf Not PicDisplay.BackgroundImage.Width = PicDisplay.ClientSize.Width Then
                CreateNew = True
            ElseIf Not PicDisplay.BackgroundImage.Height = PicDisplay.ClientSize.Height Then
                CreateNew = True
            End If

            If CreateNew Then PicDisplay.BackgroundImage = New Bitmap(PicDisplay.ClientSize.Width, PicDisplay.ClientSize.Height)
        Catch ex As Exception
            PicDisplay.BackgroundImage = New Bitmap(50, 50)
        End Try
    End Sub

    ''' <summary>
    ''' Only records the settings and flags the rows; the sort happens in the next Sort or DrawGrid
    ''' call.
    ''' </summary>
    Public Sub SetupSort(ByVal ColNum As Integer, ByVal Order As SortOrder)
        CurrentSortCol = ColNum
        CurrentSort = Order
        KeepSorted = True
        GridRows.NeedsSort = True

    End Sub

    ''' <summary>
    ''' Copies the rows into an array, sorts it with clsRowComparer, then refills GridRows in that
    ''' order.
    ''' </summary>
    Private Sub SortRowsOnColumn(ByVal ColNum As Integer, ByVal Order As SortOrder)

        Dim Tarr(GridRows.Count - 1) As clsRow
        For I As Integer = 0 To GridRows.Count - 1
            Tarr(I) = GridRows.Item(I)
        Next

        Dim c As New clsRowComparer
        c.SortOrder = Order
        c.SortCol = ColNum
        Try
            'Have to use try-catch, because we do not guarantee 
            'that every row will have the requested sortcolumn number

            Array.Sort(Tarr, c)
        Catch ex As Exception

        End Try


        ' Rows are added back without keys while updates are suppressed, then RenumberRows brings
        ' each row's Index back in step with its new position.
        GridRows.Clear()
        GridRows.SuppressUpdate()

        For Each E As clsRow In Tarr
            GridRows.Add(E, "", Nothing, Nothing)
        Next
        GridRows.ClearSuppressCount()
        GridRows.RenumberRows()

    End Sub

    ''' <summary>
    ''' Sorts only after SetupSort has run and only when the first row has at least CurrentSortCol
    ''' cells.
    ''' </summary>
    Public Sub Sort()

        If KeepSorted Then

            If GridRows.Count > 0 Then
                If GridRows.Item(0).Cells.Count >= CurrentSortCol Then

                    SortRowsOnColumn(CurrentSortCol, CurrentSort)

                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' Right edge of column C is CanvasXLoc plus the sum of width + padding up to C, with 3 pixels
    ''' of tolerance either side. Example: widths 80 and 40, padding 12, no offset: edges at 92 and
    ''' 144; X = 94 hovers column 1 but matches edge 0.
    ''' </summary>
    Private Function MouseOnSplitter(ByVal MouseLoc As Point) As Integer

        If MouseLoc.Y > HeaderHeight() Then Return -1

        MouseOnSplitter = -1
        Dim HoverColumn As Integer = ColIndexAt(MouseLoc.X)

        If HoverColumn >= 0 Then
            Dim X As Integer

            X = CanvasXLoc
            For C As Integer = 0 To HoverColumn

                X += ColWidths(C).Width + WidthPadding


                If MouseLoc.X >= X - 3 And MouseLoc.X <= X + 3 Then
                    MouseOnSplitter = C
                    Exit Function
                End If

            Next C
        End If

    End Function

    ''' <summary>
    ''' Right edge of the given column on PicDisplay, worked out the same way as in MouseOnSplitter.
    ''' </summary>
    Private Function GetSplitterLoc(ByVal SplitterNumber As Integer) As Integer

        Dim X As Integer

        X = CanvasXLoc

        For C As Integer = 0 To SplitterNumber

            X += ColWidths(C).Width + WidthPadding

        Next C
        Return X

    End Function


    ''' <summary>
    ''' Both enumerators come from GridRows, so For Each over the control visits the rows in list
    ''' order.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.Generic.IEnumerator(Of clsRow) Implements System.Collections.Generic.IEnumerable(Of clsRow).GetEnumerator
        Return GridRows.GetEnumerator()
    End Function


    Private Function IEnumerable_GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return GridRows.GetEnumerator()
    End Function


    ''' <summary>
    ''' With fewer rows than fit, the top is row 0. Otherwise it follows the scrollbar, clamped so
    ''' the view does not run past the end. Example: 50 rows, 18 visible, value 40 gives 33.
    ''' </summary>
    Private Sub CalcTopRowIndex(ByVal ScrollValue As Integer)

        If GridRows.Count < VisibleRows Then
            TopRowIndex = 0
        Else

            TopRowIndex = ScrollValue

            If TopRowIndex + VisibleRows >= GridRows.Count Then

                TopRowIndex = GridRows.Count - VisibleRows + 1

            End If

            If TopRowIndex < 0 Then
                TopRowIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Read from HB, so it reflects the last ResizeHeader; before that it is the placeholder's 50.
    ''' </summary>
    Private Function HeaderHeight() As Integer
        If UseHeaderRow Then Return HB.Height Else Return 0
    End Function

    ''' <summary>
    ''' A size change can change visible rows, bitmap sizes and scrollbar need, so a full redraw
    ''' follows.
    ''' </summary>
    Private Sub ListControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        CreateBackgroundIfNeeded()
        DrawGrid()

    End Sub

    ''' <summary>
    ''' Returns the first column whose right edge, including padding and scroll offset, is at or
    ''' past MouseX; -1 beyond the last column.
    ''' </summary>
    Private Function ColIndexAt(ByVal MouseX As Integer) As Integer

        Dim CellR As Integer = CanvasXLoc
        Dim CellIndex As Integer = 0

        For Each CW As SizeF In ColWidths

            CellR += CInt(CW.Width + WidthPadding)

            If MouseX <= CellR Then Return CellIndex

            CellIndex += 1
        Next

        Return -1

    End Function

    Public ReadOnly Property RowCount() As Integer
        Get
            Return GridRows.Count
        End Get
    End Property


    ''' <summary>
    ''' Reads GridRows directly, with no range check of its own.
    ''' </summary>
    Public ReadOnly Property Row(ByVal RowIndex As Integer) As clsRow
        Get

            Return GridRows.Item(RowIndex)
        End Get

    End Property

    ''' <summary>
    ''' Clearing the selection also clears the focused index; the redraw is optional.
    ''' </summary>
    Public Sub DeselectAll(Optional ByVal WithRedraw As Boolean = False)

        For Each R As clsRow In GridRows
            R.Selected = False
        Next
        Focusedindex = -1
        If WithRedraw Then RedrawBody()

    End Sub


    Private Sub ListControl_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles MyBase.Invalidated
    End Sub


    ''' <summary>
    ''' Keys pressed while the picture box has focus surface as this control's KeyDown event.
    ''' </summary>
    Private Sub PicDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PicDisplay.KeyDown
        RaiseEvent KeyDown(sender, e)
    End Sub
    ''' <summary>
    ''' Clamped at the last row only; the list scrolls if the new row is out of view.
    ''' </summary>
    Private Sub IncrementFocused(ByVal HowMuch As Integer)

        Focusedindex += HowMuch
        If Focusedindex >= GridRows.Count Then Focusedindex = GridRows.Count - 1
        EnsureFocusedVisible()
    End Sub


    ''' <summary>
    ''' RestrictToValid turns a move above row 0 into -1, so pressing Up on the first row leaves no
    ''' row focused.
    ''' </summary>
    Private Sub DecrementFocused(ByVal HowMuch As Integer)
        Focusedindex -= HowMuch
        Focusedindex = RestrictToValid(Focusedindex)
        EnsureFocusedVisible()
    End Sub


    Private Sub EnsureFocusedVisible()
        EnsureVisible(Focusedindex)
    End Sub

    ''' <summary>
    ''' A keyed row that is no longer in the list is ignored; an unkeyed row is trusted to hold its
    ''' own Index.
    ''' </summary>
    Public Sub EnsureVisible(ByVal R As clsRow)
        If R.Key <> "" AndAlso Not GridRows.ContainsKey(R.Key) Then Exit Sub
        Dim I As Integer = R.Index
        EnsureVisible(I)

    End Sub

    ''' <summary>
    ''' An unknown key gives -1, which the index overload ignores.
    ''' </summary>
    Public Sub EnsureVisible(ByVal Key As String)

        EnsureVisible(IndexFromKey(Key))

    End Sub

    ''' <summary>
    ''' Only moves ScrollV.Value; the bar's ValueChanged handler then redraws.
    ''' </summary>
    Public Sub EnsureVisible(ByVal RowIndex As Integer)

        If VisibleRows >= GridRows.Count Then
            ScrollV.Value = ScrollV.Minimum

        Else

            If Not RowIndex < 0 Then

                If Not RowIndex >= GridRows.Count Then

                    ' The last visible line is not counted, so a partly shown bottom row still
                    ' causes a scroll.
                    If Not (RowIndex >= TopRowIndex And RowIndex < (TopRowIndex + VisibleRows - 1)) Then
                        'Row is not currently visible


                        'Row is Above the top row
                        If RowIndex < TopRowIndex Then
                            ScrollV.Value = RowIndex

                        ElseIf RowIndex >= (TopRowIndex + VisibleRows - 1) Then

                            ' Row is after the last visible row

                            Dim Delta As Integer = RowIndex - TopRowIndex - VisibleRows
                            ' Example: top 10, 18 visible, row 30: Delta is 2, the new top is 13,
                            ' and rows 13 to 30 fill the view with row 30 last.
                            Dim NewTopIndex As Integer = TopRowIndex + Delta + 1

                            ' Keeps the new top at or below the last full page.
                            If NewTopIndex > GridRows.Count - VisibleRows Then
                                NewTopIndex = GridRows.Count - VisibleRows

                            End If

                            ScrollV.Value = NewTopIndex

                        End If

                    End If

                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' -1 when no row has the key.
    ''' </summary>
    Private Function IndexFromKey(ByVal Key As String) As Integer
        Dim E As clsRow
        IndexFromKey = -1

        If GridRows.ContainsKey(Key) Then
            E = GridRows.ByKey(Key)
            IndexFromKey = E.Index

        End If
    End Function

    ''' <summary>
    ''' The scrollbar sets the top row, so assigning its value is what moves the view.
    ''' </summary>
    Public Sub MakeTop(ByVal RowIndex As Integer)
        ' The body takes its top row from the scrollbar, so the bar is moved there.
        ScrollV.Value = RowIndex
        RedrawBody()

    End Sub

    ''' <summary>
    ''' Clears the rubber band, resets update suppression, draws rows into B and then copies
    ''' everything to the screen.
    ''' </summary>
    Public Sub RedrawBody()
        GetFontIfNeeded()
        cDragHL.ClearHighlight(Me)
        ClearSuppressCount()
        DrawBodyInternal()
        PaintGrid()

    End Sub

    ''' <summary>
    ''' Assigns only when different, so each mouse move does not set the cursor again.
    ''' </summary>
    Private Sub ResetMouseCursor()
        If Not Me.Cursor = Cursors.Default Then Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Decides the gesture from the button, whether rows can be selected, and whether the press is
    ''' on the header, on a row or below the rows.
    ''' </summary>
    Private Sub PicDisplay_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicDisplay.MouseDown

        DeselectIfNotDragging = False

        DragFromPoint = e.Location
        DoingWhat = MouseTask.None

        ' Right click selects the row under the pointer and moves focus there without the
        ' selecting form of FocusRow.
        If e.Button = System.Windows.Forms.MouseButtons.Right And AllowSelectableRows = True Then

            Dim Index As Integer = RowIndexAt(e.Y, False)
            Index = RestrictToValid(Index)

            If Index >= 0 Then

                'A single selection is replaced; multiple selections stand
                If SelectedRows.Count = 1 Then
                    DeselectAll()
                End If

                GridRows(Index).Selected = True
                FocusRow(Index, False)

                RedrawBody()
            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Left And AllowMoving = True And AllowSelectableRows = False Then
            RaiseEvent StartFormMove()

        ElseIf e.Button = Windows.Forms.MouseButtons.Left And e.Y < HeaderHeight() Then

            'In the header 

            'On a border?
            CurrentSplitter = MouseOnSplitter(e.Location)

            ' A press on a column edge starts a width drag, which MouseMove carries out.
            If CurrentSplitter >= 0 Then

                DoingWhat = MouseTask.Splittermove
                ' Auto widths would remeasure over the dragged width on every redraw, so they are
                ' turned off as the drag starts, with the widths shown now kept as the fixed ones.
                If AutoColumnWidths Then
                    For C As Integer = 0 To Header.Cells.Count - 1
                        Header.Cells(C).FixedWidth = CInt(ColWidths(C).Width)
                    Next
                    AutoColumnWidths = False
                End If

            Else

                Dim ColNum As Integer = ColIndexAt(e.X)

                ' Clicking the sorted column again flips the direction; a new column starts
                ' ascending. The rows are re-sorted and the body redrawn at once.
                If ColNum >= 0 And AllowUserSorting = True Then

                    If ColNum = CurrentSortCol Then

                        If CurrentSort = SortOrder.Ascending Then
                            CurrentSort = SortOrder.Descending
                        Else
                            CurrentSort = SortOrder.Ascending
                        End If

                    Else

                        CurrentSort = SortOrder.Ascending
                    End If

                    SetupSort(ColNum, CurrentSort)
                    Sort()
                    RedrawBody()

                ElseIf AllowMoving Then
                    RaiseEvent StartFormMove()
                End If
            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then

            'No row index at all? Try to deselect any visible rows

            Dim TrueRowIndex As Integer = RestrictToValid(RowIndexAt(e.Y, False))

            ' A press below the last row clears the selection and the range anchor and starts a
            ' rubber-band selection.
            If TrueRowIndex < 0 Then

                DeselectAll(True)
                TempFirstSelected = -1
                DoingWhat = MouseTask.HighlightRect

            Else

                If AllowSelectableRows Then

                    ' Shift with multi-select rebuilds the selection from the anchor to the
                    ' clicked row. Example: anchor 5, click 2 selects 5, 4, 3 and 2.
                    If My.Computer.Keyboard.ShiftKeyDown Then

                        If AllowMultiSelect = True And TempFirstSelected > -1 Then

                            DoingWhat = MouseTask.Multiselect

                            DeselectAll()

                            SelectRow(TempFirstSelected)


                            Dim Direction As Integer = 1

                            'Ensure selected row is still valid
                            If TrueRowIndex >= GridRows.Count Then
                                TrueRowIndex = GridRows.Count - 1
                            End If

                            If TrueRowIndex < TempFirstSelected Then Direction = -1 Else Direction = 1

                            For I As Integer = TempFirstSelected To TrueRowIndex Step Direction
                                Try
                                    GridRows(I).Selected = True
                                Catch ex As Exception

                                End Try

                            Next

                            RedrawBody()
                        End If
                    ElseIf My.Computer.Keyboard.CtrlKeyDown Then

                        If TrueRowIndex >= 0 Then

                            ToggleRowAndFocus(TrueRowIndex, False)

                        End If

                    Else
                        ' With rows already selected, the other rows are deselected only on
                        ' mouse-up, so a drag can carry the whole selection.
                        If SelectedRows.Count >= 1 Then

                            DeselectIfNotDragging = True
                            If TrueRowIndex >= 0 Then

                                FocusRow(TrueRowIndex)
                                RedrawBody()
                            End If


                        Else

                            If TrueRowIndex >= 0 Then

                                FocusRow(TrueRowIndex)
                                RedrawBody()
                            End If

                        End If
                    End If
                End If

                ' Any press on a row can become a drag once the pointer moves, whatever happened
                ' to the selection.
                If AllowDrop Then
                    DoingWhat = MouseTask.StartedDrag
                End If

            End If

        End If

    End Sub
    Private Sub PicDisplay_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicDisplay.MouseMove


        ' Without the left button no gesture continues.
        If Not e.Button = Windows.Forms.MouseButtons.Left Then
            DoingWhat = MouseTask.None
        End If

        Select Case DoingWhat
            Case MouseTask.None

                'If mouse is over the header, change the cursor if a splitter is underneath
                If e.Y <= HeaderHeight() Then

                    If MouseOnSplitter(e.Location) >= 0 Then
                        Me.Cursor = Cursors.SizeWE

                    End If
                End If

            Case MouseTask.HighlightRect

                ResetMouseCursor()

                ' Rows covered by the rectangle are reselected on every move, sampled one row
                ' height apart from its top.
                If Math.Abs(e.Location.X - DragFromPoint.X) > 3 Or Math.Abs(e.Location.Y - DragFromPoint.Y) > 3 Then


                    'Mouse has been held down in the body of the grid and moved.
                    '
                    'Make the selection rectangle

                    Dim SelSize As Size
                    ' Negative sizes are folded so the rectangle always starts at its top-left
                    ' corner.
                    SelSize.Height = e.Y - DragFromPoint.Y
                    SelSize.Width = e.X - DragFromPoint.X

                    Dim TopLeft As Point
                    TopLeft = DragFromPoint

                    If SelSize.Height < 0 Then
                        TopLeft.Y += SelSize.Height
                        SelSize.Height = 0 - SelSize.Height
                    End If


                    If SelSize.Width < 0 Then
                        TopLeft.X += SelSize.Width
                        SelSize.Width = 0 - SelSize.Width
                    End If


                    Dim SelectR As Rectangle = New Rectangle(TopLeft, SelSize)

                    '0 deselect all
                    DeselectAll()

                    '1. pick up top and reverse out
                    Dim LastIndex As Integer = -1

                    Dim ThisIndex As Integer = -1
                    ThisIndex = RowIndexAt(SelectR.Y, False)
                    SelectRow(ThisIndex)
                    LastIndex = ThisIndex

                    '2. repeat till bottom
                    Dim RH As Integer = RowHeight()
                    For L As Integer = 0 To SelectR.Height - 1 Step RH
                        ThisIndex = RowIndexAt(SelectR.Y + L, False)
                        If Not ThisIndex = LastIndex Then
                            SelectRow(ThisIndex)
                            LastIndex = ThisIndex
                        End If
                    Next

                    RedrawBody()
                    cDragHL.DrawHighlight(PicDisplay, SelectR)

                End If

            Case MouseTask.StartedDrag


                'if there are no related objects, quit...
                If SelectedRows.Count = 0 Then
                    DoingWhat = MouseTask.None
                    Exit Sub
                End If

                ' The drag starts only after moving more than 3 pixels, so a plain click is not
                ' taken for a drag.
                If Math.Abs(e.Location.X - DragFromPoint.X) > 3 Or Math.Abs(e.Location.Y - DragFromPoint.Y) > 3 Then

                    DoingWhat = MouseTask.InDrag

                    Dim DraggingData As DataObject = New DataObject()
                    DraggingData.SetData(Me)
                    RaiseEvent ItemDrag(Me, New EventArgs)

                    ' The data object carries this control itself, and DoDragDrop does not return
                    ' until the drop ends.
                    Me.DoDragDrop(DraggingData, DragDropEffects.Move)

                End If

            Case MouseTask.Splittermove

                Me.Cursor = Cursors.SizeWE
                Dim SplitBy As Integer

                ' Example: edge at 92, pointer at 100 gives SplitBy 8, so an 80-wide column
                ' becomes 88.
                SplitBy = (e.X - GetSplitterLoc(CurrentSplitter))
                Dim NewSize As Single
                NewSize = (ColWidths.Item(CurrentSplitter).Width + SplitBy)
                'This may be in the middle of a horizontal scroll gesture
                'So the new width may exceed the width of the pic - so force a
                'redraw if this happens
                If NewSize > 0 Then

                    ' Auto widths were switched off as the drag began, so the header's FixedWidth
                    ' is what MeasureColumns uses on the redraw.
                    Header.Cells(CurrentSplitter).FixedWidth = CInt(NewSize)

                End If
                RedrawNoSort()

        End Select

    End Sub
    Private Sub PicDisplay_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicDisplay.MouseUp

        Select Case DoingWhat
            Case MouseTask.Splittermove

                DoingWhat = MouseTask.None

                ' Keeps widths fixed after the drag and draws the final layout.
                If e.Button = System.Windows.Forms.MouseButtons.Left Then

                    AutoColumnWidths = False
                    RedrawNoSort()

                End If

            Case Else

                If AllowSelectableRows Then

                    If My.Computer.Keyboard.ShiftKeyDown = False Then

                        ' Without Shift each release moves the range anchor to the row under the
                        ' pointer.
                        TempFirstSelected = RowIndexAt(e.Y, False)
                        If TempFirstSelected >= 0 And TempFirstSelected < GridRows.Count Then
                            'Valid index
                            If DeselectIfNotDragging Then
                                ' The deferred single selection from MouseDown: only the released
                                ' row stays selected, and it takes the focus.
                                DeselectAll()

                                DeselectIfNotDragging = False
                                GridRows.Item(TempFirstSelected).Selected = True
                                Focusedindex = TempFirstSelected

                                RaiseEvent SelectedIndexChanged(Me, New System.EventArgs)
                            End If
                        Else
                            ' Releasing below the rows clears the whole selection.
                            DeselectAll()

                        End If
                        RedrawBody()
                    End If
                End If

        End Select


        If e.Button = Windows.Forms.MouseButtons.Left Then
            ResetMouseCursor()
        End If


    End Sub

    ''' <summary>
    ''' Handles vertical scrolling using the mousewheel
    ''' </summary>
    Private Sub PicDisplay_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicDisplay.MouseWheel
        ' Each wheel notch moves by one LargeChange in the wheel's direction; any exception from
        ' setting the value is ignored, and the body is redrawn either way.
        Try
            If e.Delta > 0 Then

                ScrollV.Value -= ScrollV.LargeChange

            Else

                ScrollV.Value += ScrollV.LargeChange

            End If

        Catch ex As Exception

        End Try

        RedrawBody()
    End Sub


    ''' <summary>
    ''' Accepts every effect and raises DragEnter only when drops are allowed.
    ''' </summary>
    Private Sub PicDisplay_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PicDisplay.DragEnter
        If AllowDrop Then
            e.Effect = DragDropEffects.All
            RaiseEvent DragEnter(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' A drop is passed on only when drops are allowed and the source offers at least one effect.
    ''' </summary>
    Private Sub PicDisplay_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PicDisplay.DragDrop

        If AllowDrop Then
            If e.AllowedEffect <> DragDropEffects.None Then
                HandleDragDrop(e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The drop event is raised with the control as sender, whereas DragEnter and DragOver pass on
    ''' PicDisplay's sender.
    ''' </summary>
    Private Sub HandleDragDrop(ByVal e As DragEventArgs)

        RaiseEvent DragDrop(Me, e)

    End Sub
    ''' <summary>
    ''' Raised for every drag-over, whether or not drops are allowed.
    ''' </summary>
    Private Sub PicDisplay_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PicDisplay.DragOver
        RaiseEvent DragOver(sender, e)

    End Sub

    ''' <summary>
    ''' The header text colour is the body text colour passed through DimOrBrighten with 40.
    ''' </summary>
    Private Sub CreateFGBrushes()
        GridFGBrush = New SolidBrush(BodyFG)

        HeaderFG = DimOrBrighten(BodyFG, 40)
        HeaderFGBrush = New SolidBrush(mvarHeaderFG)
    End Sub


    ''' <summary>
    ''' The header background is the body background passed through DimOrBrighten with 40; the brush
    ''' reads it through HeaderBG, so it is magenta while transparent.
    ''' </summary>
    Private Sub CreateBGBrushes()
        GridBGBrush = New SolidBrush(BodyBG)
        mvarHeaderBG = DimOrBrighten(BodyBG, 40)
        mvarHeaderBGBrush = New SolidBrush(HeaderBG)
    End Sub

    ''' <summary>
    ''' Both scrollbars take the same derived tint as the header background.
    ''' </summary>
    Private Sub UpdateScrollbarBG()
        ScrollV.SetBarBG(DimOrBrighten(BodyBG, 40))
        ScrollH.SetBarBG(DimOrBrighten(BodyBG, 40))
    End Sub


    ''' <summary>
    ''' ScrollH runs from 1 to 100, which is the percentage range PaintGrid expects; ScrollV starts
    ''' at 0 to match TopRowIndex.
    ''' </summary>
    Private Sub ListControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ScrollV.Minimum = 0
        ScrollH.Minimum = 1
        ScrollH.Maximum = 100
        ScrollH.LargeChange = 10
        ScrollH.SmallChange = 1
        tlpBottom.Height = 15
        ScrollV.Width = 15
        ScrollH.Height = 15

        tlpBottom.MaximumSize = New Size(0, 15)
        ScrollV.MaximumSize = New Size(15, 0)

        ctxHeader = New ContextMenuStrip
        Dim ctxs As New ToolStripMenuItem("Autosize")
        ctxHeader.Items.Add(ctxs)

        AddHandler ctxs.Click, AddressOf Autosize_Click
        AddHandler ctxs.MouseLeave, AddressOf Autosize_Mouseleave

    End Sub

    ''' <summary>
    ''' Hides the header menu once the pointer leaves the Autosize item.
    ''' </summary>
    Private Sub Autosize_Mouseleave(ByVal sender As Object, ByVal e As System.EventArgs)
        ctxHeader.Visible = False
    End Sub

    ''' <summary>
    ''' Clearing ColWidths is the only way auto widths can shrink, since measuring only ever widens
    ''' columns.
    ''' </summary>
    Private Sub Autosize_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            AutoColumnWidths = True
            ColWidths.Clear()
            RecalcHeader()
            DrawGrid()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the current pointer position rather than e.Location; focus moves to the row there, or
    ''' -1 below the rows, without a redraw, before the event is raised.
    ''' </summary>
    Private Sub PicDisplay_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicDisplay.MouseDoubleClick

        Dim Mloc As Point = PicDisplay.PointToClient(MousePosition)

        Dim Row As Integer
        If Mloc.Y > HeaderHeight() Then

            Row = RowIndexAt(Mloc.Y, False)
            Row = RestrictToValid(Row)
            Focusedindex = Row
        End If

        RaiseEvent MouseDoubleclick(Me, e)


    End Sub

    ''' <summary>
    ''' -1 for any value outside the rows, including every value when the list is empty.
    ''' </summary>
    Private Function RestrictToValid(ByVal Value As Integer) As Integer
        If GridRows.Count = 0 Then
            Return -1
        ElseIf Value >= 0 And Value < GridRows.Count Then
            Return Value
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' A horizontal scroll only needs a new composite at the new offset, so the bitmaps are not
    ''' redrawn.
    ''' </summary>
    Private Sub CustomScrollbarH1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrollH.ValueChanged

        If Not Suppressed() Then
            PaintGrid()
        End If


    End Sub

    ''' <summary>
    ''' The menu opens 10 pixels up and left of the cursor, so the pointer starts inside the menu
    ''' and Autosize_Mouseleave can hide it.
    ''' </summary>
    Private Sub PicDisplay_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicDisplay.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.Y <= HeaderHeight() Then
            ctxHeader.Show(System.Windows.Forms.Cursor.Position - New System.Drawing.Size(10, 10))
        End If


        RaiseEvent MouseClick(sender, e)

    End Sub

    Private Sub CustomScrollbarH1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrollH.Load

    End Sub

    ''' <summary>
    ''' A click on the picture box is reported as the GotFocus event.
    ''' </summary>
    Private Sub PicDisplay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDisplay.Click

        RaiseEvent GotFocus(sender, e)

    End Sub

    ''' <summary>
    ''' Clears the selection and the focus, then runs a full redraw.
    ''' </summary>
    Public Sub ClearSelected()
        DeselectAll()
        DrawGrid()

    End Sub


    ''' <summary>
    ''' Nothing is stored when no row is focused, so the previous backup stays.
    ''' </summary>
    Public Sub StoreFocused()
        Try

            If FocusedItem() Is Nothing Then
                Exit Sub
            End If

            FocusedIndexBackup = FocusedItem.Index
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refocuses and selects the stored row, then scrolls it into view.
    ''' </summary>
    Public Sub RestoreFocused()
        If FocusedIndexBackup < 0 Then Exit Sub
        FocusRow(FocusedIndexBackup, True)
        EnsureFocusedVisible()

    End Sub

    Private Sub SJList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub

    Private Sub HighlightTargetRow(ByVal Y As Integer)
        HighlightTargetRow(New Point(0, Y))
    End Sub

    ''' <summary>
    ''' The point is converted to control coordinates and only Y chooses the row; with no row there,
    ''' the highlight is cleared.
    ''' </summary>
    Private Sub HighlightTargetRow(ByVal Loc As Point)

        Dim R As clsRow
        Dim Ploc As Point = Me.PointToClient(New Point(Loc.X, Loc.Y))
        R = GetItemAt(Ploc.Y)

        If Not R Is Nothing Then
            cDragHL.DrawHighlight(PicDisplay, R.Bounds)

        Else
            cDragHL.ClearHighlight(Me)

        End If

    End Sub

    ''' <summary>
    ''' The highlight colours depend on focus, so the body is redrawn as it changes.
    ''' </summary>
    Private Sub SJList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Focused = True
        RedrawBody()


    End Sub

    ''' <summary>
    ''' Redrawn so selected rows take the unfocused colours.
    ''' </summary>
    Private Sub SJList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Focused = False
        RedrawBody()
    End Sub

    ''' <summary>
    ''' Focus loss on the picture box surfaces as this control's LostFocus event.
    ''' </summary>
    Private Sub PicDisplay_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDisplay.LostFocus
        RaiseEvent LostFocus(sender, e)
    End Sub

    Private Sub PicDisplay_Resize(sender As Object, e As EventArgs) Handles PicDisplay.Resize

    End Sub

    ''' <summary>
    ''' Set by a plain click when rows were already selected; mouse-up then reduces the selection to
    ''' the clicked row.
    ''' </summary>
    Private DeselectIfNotDragging As Boolean = False

    ''' <summary>
    ''' Down and Up move one row; Home and End jump to the first and last rows (End gives -1 on an
    ''' empty list). Each of these redraws the body.
    ''' </summary>
    Private Sub SJList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim redraw As Boolean

        If e.KeyCode = Keys.Down Then

            IncrementFocused(1)
            redraw = True

        ElseIf e.KeyCode = Keys.Up Then

            DecrementFocused(1)
            redraw = True

        ElseIf e.KeyCode = Keys.Home Then
            Focusedindex = 0
            EnsureFocusedVisible()
            redraw = True

        ElseIf e.KeyCode = Keys.End Then
            Focusedindex = GridRows.Count - 1
            EnsureFocusedVisible()
            redraw = True

        End If


        If redraw Then RedrawBody()

    End Sub

End Class
End Namespace
