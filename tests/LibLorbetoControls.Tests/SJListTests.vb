<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SJListTests

    ' A list shown on a form, as the grid measures its rows from the window.
    Private Shared Function ShowList(f As Form, Width As Integer, Height As Integer) As SJList
        Dim l As New SJList With {.Size = New Size(Width, Height)}
        f.Controls.Add(l)
        f.Show()
        ' Pending messages are handled here so that the list is created and sized on screen before
        ' rows are added.
        Application.DoEvents()
        Return l
    End Function

    Private Shared Sub AddRows(l As SJList, ParamArray Rows As String())
        For Each S As String In Rows
            ' Each string is split on "|": the first piece becomes both the first cell and the
            ' row's key, and the rest become further cells, so "BHP|45.10" is the row BHP with
            ' cells "BHP" and "45.10".
            Dim R As New clsRow(New clsCell(S.Split("|"c)(0)), S.Split("|"c)(0))
            For Each Cell As String In S.Split("|"c).Skip(1)
                R.AddCell(Cell)
            Next
            l.AddRow(R)
        Next
    End Sub

    Private Shared Function Keys(l As SJList) As String()
        ' Items() is read in display order, so the keys show the current sort.
        Return (From R As clsRow In l.Items() Select R.Key).ToArray
    End Function

    Private Shared Function VScroll(l As SJList) As SJScrollbarV
        ' The vertical bar is found by name among the list's child controls.
        Return CType(l.Controls.Find("VScroll", True)(0), SJScrollbarV)
    End Function

    <Fact>
    Public Sub ListAddsFindsSortsByAColumnAndDeletesRows()
        Using f As New Form
            Dim l As SJList = ShowList(f, 300, 200)
            l.SetHeader({"Code", "Price"})
            AddRows(l, "BHP|45.10", "CBA|112.35", "ANZ|27.80")

            ' Looking up by key returns the row and Cells(1) its second column; an unknown key
            ' gives Nothing.
            Assert.Equal("112.35", l.Items("CBA").Cells(1).Text)
            Assert.Null(l.Items("XYZ"))

            ' Numbers sort by value, so 112.35 comes last.
            l.SetupSort(1, SortOrder.Ascending)
            l.DrawGrid()
            Assert.Equal({"ANZ", "BHP", "CBA"}, Keys(l))
            ' Column 0 is text, so descending order gives CBA, BHP, ANZ.
            l.SetupSort(0, SortOrder.Descending)
            l.DrawGrid()
            Assert.Equal({"CBA", "BHP", "ANZ"}, Keys(l))

            ' The first delete removes the row; the second finds no such key and returns False.
            Assert.True(l.DeleteRow("BHP"))
            Assert.False(l.DeleteRow("BHP"))
            Assert.Equal({"CBA", "ANZ"}, Keys(l))
            ' Indexes count from 0 and are renumbered after a delete, so ANZ moves from 2 to 1.
            Assert.Equal(1, l.Items("ANZ").Index)
        End Using
    End Sub

    <Fact>
    Public Sub ScrollbarsFollowTheList()
        Using f As New Form
            ' At 120 px wide the long second column needs a horizontal bar, and 50 rows overflow
            ' 200 px, so both bars are in use.
            Dim l As SJList = ShowList(f, 120, 200)
            AddRows(l, Enumerable.Range(0, 50).Select(Function(i) "R" & i.ToString("00") & "|a long second column").ToArray)
            l.DrawGrid()
            Dim V As SJScrollbarV = VScroll(l)
            Assert.True(V.Maximum > 30)
            Assert.True(l.Controls.Find("HScroll", True)(0).Visible)

            ' Bringing row 45 into view moves the bar, and the bar moves the rows.
            l.EnsureVisible(45)
            Assert.True(V.Value > 0)
            ' The bar's value is the index of the top row shown.
            Assert.Equal(V.Value, l.TopItem.Index)

            l.ClearRows()
            ' Clearing the rows also resets the bar's maximum to 0.
            Assert.Equal(0, V.Maximum)

            ' A row added without a key is brought into view as well.
            Dim l2 As SJList = ShowList(f, 120, 200)
            Dim Last As clsRow = Nothing
            For i As Integer = 0 To 49
                Last = l2.Add("row " & i)
            Next
            ' The row object is passed here, not an index, so a row with no key can still be
            ' found.
            l2.EnsureVisible(Last)
            Assert.True(VScroll(l2).Value > 0)
            Assert.Equal(VScroll(l2).Value, l2.TopItem.Index)
        End Using
    End Sub

    <Fact>
    Public Sub ListPosRestoresTheFocusedAndTopRows()
        Using f As New Form
            Dim l As SJList = ShowList(f, 200, 200)
            Dim Rows As String() = Enumerable.Range(0, 50).Select(Function(i) "R" & i.ToString("00")).ToArray
            AddRows(l, Rows)
            l.DrawGrid()
            ' The list is scrolled so that R00 is no longer the top row, and then R35 is given the
            ' focus.
            l.EnsureVisible(40)
            l.FocusRow(35)
            Dim TopKey As String = l.TopItem.Key
            Assert.NotEqual("R00", TopKey)

            ' The position is saved by key: after the reverse refill, R35 sits at index 14, so a
            ' saved index would point at the wrong row.
            Dim Pos As New clsListPos(l)
            ' The list is filled again in another order, as after a refresh.
            l.ClearRows()
            AddRows(l, Rows.Reverse.ToArray)
            ' Focus is moved to index 0 (R49), so Restore has to move it back.
            l.FocusRow(0)
            l.DrawGrid()

            Pos.Restore(l)
            Assert.Equal("R35", l.FocusedItem.Key)
            Assert.Equal(TopKey, l.TopItem.Key)
        End Using
    End Sub

    <Fact>
    Public Sub AddRowAfterPutsTheRowAfterTheGivenRowAndATakenKeyReportsFailure()
        Using f As New Form
            Dim l As SJList = ShowList(f, 300, 200)
            AddRows(l, "ANZ", "CBA")
            ' Add with a taken key returns Nothing rather than a new row.
            Assert.Null(l.Add("ANZ", "again"))
            ' AddRowAfter fails when the new row's key (CBA) is already in the list.
            Assert.False(l.AddRowAfter(New clsRow(New clsCell("again"), "CBA"), l.Items("ANZ")))
            Assert.True(l.AddRowAfter(New clsRow(New clsCell("BHP"), "BHP"), l.Items("ANZ")))
            Assert.Equal({"ANZ", "BHP", "CBA"}, Keys(l))
            ' The new row goes straight after ANZ, pushing CBA to index 2.
            Assert.Equal(1, l.Items("BHP").Index)
        End Using
    End Sub

    <Fact>
    Public Sub DraggedHeaderSplitterKeepsTheNewWidthWithAutoWidthsOn()
        Using f As New Form
            Dim l As SJList = ShowList(f, 400, 200)
            l.SetHeader({"Code", "Price"})
            AddRows(l, "BHP|45.10", "CBA|a much longer price text")
            l.DrawGrid()
            Dim W0 As Integer = l.ColWidth(0)
            Dim W1 As Integer = l.ColWidth(1)
            Dim P As Control = l.Controls.Find("PicDisplay", True)(0)
            ' The display control's protected mouse handlers are called through reflection to
            ' simulate a drag with the left button; y = 3 lies within the header.
            Dim Mouse = Sub(Name As String, X As Integer)
                            GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(P, {New MouseEventArgs(MouseButtons.Left, 1, X, 3, 0)})
                        End Sub

            ' The splitter right of the first column sits its width plus the 12 px padding in.
            Mouse("OnMouseDown", W0 + 12)
            Mouse("OnMouseMove", W0 + 52)
            ' During the drag the width follows the mouse: moving 40 px gives W0 + 40.
            Assert.Equal(W0 + 40, l.ColWidth(0))
            Mouse("OnMouseUp", W0 + 52)
            ' After the drag the width stays as set even when the grid is redrawn with automatic
            ' widths, and the other column keeps its width.
            l.DrawGrid()
            Assert.Equal(W0 + 40, l.ColWidth(0))
            Assert.Equal(W1, l.ColWidth(1))
        End Using
    End Sub

    <Fact>
    Public Sub MakeOpaqueAfterMakeTransparentDrawsLikeAListThatWasNeverTransparent()
        Using f As New Form
            Dim l As SJList = ShowList(f, 300, 200)
            Dim Plain As SJList = ShowList(f, 300, 200)
            For Each L2 As SJList In {l, Plain}
                L2.SetHeader({"Code", "Price"})
                AddRows(L2, "BHP|45.10")
            Next
            l.MakeTransparent()
            ' The list made opaque in white is drawn next to a list that was only ever given a
            ' white background.
            l.MakeOpaque(Color.White)
            Plain.BackColor = Color.White
            l.DrawGrid()
            Plain.DrawGrid()

            ' A point in the header right of the last column.
            Dim Px = Function(L2 As SJList) CType(L2.Controls.Find("PicDisplay", True)(0).BackgroundImage, Bitmap).GetPixel(250, 3)
            Assert.NotEqual(Color.Magenta.ToArgb, Px(l).ToArgb)
            ' The header pixel must not be magenta and must match the plain list exactly.
            Assert.Equal(Px(Plain), Px(l))
        End Using
    End Sub

End Class
