' Lets the user browse, create, rename and edit the user-defined indicators held in UDIDB, and
' saves them to FCVar.UDI_DB_FILE. On load the list view is filled and its first item selected,
' which raises the selection handler; that handler calls DisplayUDI to copy the record's fields
' into the fraUDI panel. Save copies the panel back into the record, rebuilds that list row and
' writes the file. CurrentUDIID and SuppressChange are the state shared between handlers. When
' Registered is false, only the first two list entries can be opened or created.
Option Strict On
Option Explicit On

Imports LibLorbeto
Imports LibLorbeto.cColours
Imports LibLorbetoWin.Globals
Public Class frmUDI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only while the ID-rename handler rebuilds the list. It stops the selection of the first
    ''' item from calling DisplayUDI, which would overwrite the panel, including the ID just typed.
    ''' </summary>
    Dim SuppressChange As Boolean
    Dim mvarChartID As Integer
    ''' <summary>
    ''' ID of the record last loaded by DisplayUDI; cmdLineStyle_Click uses it to find the record it
    ''' edits.
    ''' </summary>
    Dim CurrentUDIID As String = ""
    Dim FirstUDI As Integer

    Const MAXTOSHOW As Integer = 10

    Public Property ChartID As Integer
        Get
            ChartID = mvarChartID
        End Get
        Set(ByVal Value As Integer)
            mvarChartID = Value
        End Set
    End Property

    ''' <summary>
    ''' Hide runs outside the Try, so the form closes even when the save throws; only a successful
    ''' save sets DialogResult to OK.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            UDIDB.Save(FCVar.UDI_DB_FILE)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        Me.Hide()
    End Sub

    Private Sub frmUDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub FillList()
        ' Stick all the UDI form into the list window
        Dim cUDI As clsUDI
        Try
            ListFormula.Items.Clear()
            For Each cUDI In UDIDB
                AddToList(cUDI)
            Next

            ' Items after the second are greyed out for unregistered users; DisplayUDI uses the
            ' same index limit (IndexOfKey >= 2) to refuse to open them.
            If Not Registered Then
                Dim ct As Integer
                ct = 0
                Dim lvi As ListViewItem
                For Each lvi In ListFormula.Items
                    ct = ct + 1
                    If ct > 2 Then
                        ' Update the formula colour to grey if beyond limit for unregistered user
                        lvi.ForeColor = Color.Gray
                    End If
                Next

            End If
            If ListFormula.Items.Count > 0 Then
                ' FocusedItem is set before Selected because the selection handler reads
                ' FocusedItem; setting Selected raises that handler and shows the first UDI.
                ListFormula.FocusedItem = ListFormula.Items(0)
                ListFormula.Items(0).Selected = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub


    Private Sub AddToList(ByVal cUDI As clsUDI)
        ' Add a single UDI to the list window
        Dim LI As ListViewItem
        Try
            ' The item key and its text are both the ID, so RemoveByKey, IndexOfKey and
            ' FocusedItem.Name all work on the UDI ID.
            LI = ListFormula.Items.Add(cUDI.ID, cUDI.ID, "")
            LI.SubItems.Add(cUDI.Name)
            LI.SubItems.Add(cUDI.Text)
            LI.Tag = cUDI.ID
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub RemoveFromList(ByVal ID As String)
        ' Remove a UDI from the list window
        If ID IsNot Nothing Then
            If ListFormula.Items.ContainsKey(ID) Then
                ListFormula.Items.RemoveByKey(ID)
            End If
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If txtID.Text = "" Then
            MsgBox("Please specify an ID for this UDI")
            Exit Sub
        End If
        Dim cUDI As clsUDI
        Dim pID As String
        pID = txtID.Text
        ' Save the UDI displayed to the database and refresh the display
        If UDIDB.Contains(pID) Then
            cUDI = UDIDB(pID)
        Else
            cUDI = New clsUDI
            cUDI.ID = pID
            UDIDB.AddUDI(cUDI)
        End If
        cUDI.Name = txtUDIName.Text
        cUDI.Text = txtUDIFormula.Text
        cUDI.UpColour = picPositiveColour.BackColor
        cUDI.DownColour = picNegativeColour.BackColor
        cUDI.LineColour = picLineColour.BackColor
        cUDI.FixToScale = chkFixedScale.Checked
        cUDI.MatchZeroPoint = chkZeroPoint.Checked
        cUDI.ColourPosNeg = optMultiColour.Checked
        cUDI.OffsetUDI = chkPlotOffset.Checked
        ' Val reads the leading number and ignores the rest, so "3abc" gives 3 and an empty box
        ' gives 0; CInt then rounds any fraction.
        cUDI.UDIOffsetAmt = CInt(Val(txtPlotOffset.Text))
        cUDI.SuppressZeroValues = chkSuppressZero.Checked

        cUDI.DrawLine = optDrawLine.Checked
        cUDI.DrawHist = optDrawHist.Checked
        cUDI.DrawZCHist = optDrawZCHist.Checked

        ' The old row is removed and a fresh one appended, so a saved UDI moves to the end of the
        ' list.
        RemoveFromList(pID)
        AddToList(cUDI)
        UDIDB.Save(FCVar.UDI_DB_FILE)
        fraUDI.Visible = False

    End Sub



    Private Sub ListFormula_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListFormula.SelectedIndexChanged
        ' FocusedItem can be Nothing while the list is being cleared or rebuilt; its Name holds
        ' the UDI ID set by AddToList.
        If SuppressChange OrElse ListFormula.FocusedItem Is Nothing Then Exit Sub
        DisplayUDI(ListFormula.FocusedItem.Name)
    End Sub

    Private Sub ClearDisplay()
        fraUDI.Visible = False
    End Sub

    Private Sub DisplayUDI(ByVal ID As String)
        Dim cUDI As clsUDI
        Try
            ' Unregistered users get the panel hidden rather than filled for the third and later
            ' items, in line with the greying in FillList.
            If (Not Registered) AndAlso (ListFormula.Items.IndexOfKey(ID) >= 2) Then
                ClearDisplay()
                Exit Sub
            End If
            fraUDI.Visible = True
            cUDI = UDIDB(ID)
            CurrentUDIID = ID
            ' Display current UDI
            GroupBox1.Tag = ID
            txtID.Text = cUDI.ID
            txtUDIName.Text = cUDI.Name
            txtUDIFormula.Text = cUDI.Text
            picPositiveColour.BackColor = cUDI.UpColour
            picNegativeColour.BackColor = cUDI.DownColour
            picLineColour.BackColor = cUDI.LineColour
            chkFixedScale.Checked = cUDI.FixToScale
            chkZeroPoint.Checked = cUDI.MatchZeroPoint

            optMultiColour.Checked = cUDI.ColourPosNeg
            optSingleColour.Checked = Not cUDI.ColourPosNeg
            ' The offset amount is shown as text and read back with Val on save.
            txtPlotOffset.Text = CStr(cUDI.UDIOffsetAmt)
            chkPlotOffset.Checked = cUDI.OffsetUDI
            chkSuppressZero.Checked = cUDI.SuppressZeroValues


            optDrawLine.Checked = cUDI.DrawLine
            optDrawHist.Checked = cUDI.DrawHist
            optDrawZCHist.Checked = cUDI.DrawZCHist

            ' Each swatch's Image covers its BackColor, so the images are repainted here; setting
            ' BackColor alone would leave the previous UDI's colours showing.
            Call ShowColour(picLineColour, picLineColour.BackColor)
            Call ShowColour(picPositiveColour, picPositiveColour.BackColor)
            Call ShowColour(picNegativeColour, picNegativeColour.BackColor)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Hide()
    End Sub


    Private Sub TxtID_Click(sender As Object, e As EventArgs) Handles txtID.Click
        Try

            ' Clicking the ID box opens a prompt to rename the UDI. The new ID is upper-cased and
            ' must be "UDI" plus a numeric tail, 4 to 6 characters in all. For example, "udi12"
            ' becomes "UDI12" and is accepted, "UDI" fails the length test and "UDIX" fails
            ' IsNumeric.
            If txtID.Text.Trim = "" Then Exit Sub
            Dim OldID As String
            OldID = txtID.Text.Trim.ToUpper
            Dim NewID As String
            NewID = GetInput("Enter a new ID (e.g. UDI1)", txtID.Text.Trim, 6, True)
            NewID = NewID.Trim.ToUpper
            If (NewID <> "") And (NewID <> txtID.Text.Trim.ToUpper) Then
                If (Not NewID.ToUpper.StartsWith("UDI")) Or (NewID.Length <= 3) Or (NewID.Length > 6) Then
                    MsgBox("You must enter 'UDI' followed by a number from 1 to 999")
                Else

                    If Not IsNumeric(NewID.Substring(3)) Then
                        MsgBox("You must enter 'UDI' followed by a number from 1 to 999")
                    Else
                        If UDIDB.Contains(NewID) Then
                            MsgBox("That ID is already in use.")
                        Else
                            ' Only the textbox takes the new ID and the old record is deleted; no
                            ' record exists under the new ID until Save is pressed.
                            txtID.Text = NewID
                            UDIDB.Delete(OldID)
                            ' FillList would select the first row and reload the panel over the
                            ' renamed ID, so that selection event is suppressed here.
                            SuppressChange = True
                            FillList()
                            SuppressChange = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub picLineColour_Click(sender As Object, e As EventArgs) Handles picLineColour.Click
        Try
            Dim frmLineColour As New frmLinesColours
            ' The picker opens with the current swatch colour and DarkGreenInk as its default. On
            ' OK only the swatch changes; the record takes the colour when Save copies the
            ' BackColor across.
            frmLineColour.SetColour(modColours.DarkGreenInk, picLineColour.BackColor)
            If frmLineColour.ShowDialog = DialogResult.OK Then
                picLineColour.BackColor = frmLineColour.NewColour
                Call ShowColour(picLineColour, picLineColour.BackColor)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub picPositiveColour_Click(sender As Object, e As EventArgs) Handles picPositiveColour.Click
        Try
            Dim frmPosColour As New frmLinesColours
            frmPosColour.SetColour(modColours.DarkGreenInk, picPositiveColour.BackColor)
            If frmPosColour.ShowDialog = DialogResult.OK Then
                picPositiveColour.BackColor = frmPosColour.NewColour
                Call ShowColour(picPositiveColour, picPositiveColour.BackColor)

            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub picNegativeColour_Click(sender As Object, e As EventArgs) Handles picNegativeColour.Click
        Try
            Dim FrmNegColour As New frmLinesColours
            FrmNegColour.SetColour(modColours.DarkGreenInk, picNegativeColour.BackColor)
            If FrmNegColour.ShowDialog() = DialogResult.OK Then
                picNegativeColour.BackColor = FrmNegColour.NewColour
                Call ShowColour(picNegativeColour, picNegativeColour.BackColor)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub


    Private Sub ShowColour(ByRef PicBox As PictureBox, ByVal C As Color)
        Try
            ' Builds a bitmap the size of the swatch's client area filled with the colour. A
            ' zero-sized swatch makes the Bitmap constructor throw, which is caught and logged.
            Dim B As New Bitmap(PicBox.ClientSize.Width, PicBox.ClientSize.Height)
            Dim G As Graphics = Graphics.FromImage(B)
            Using Br As New SolidBrush(C)
                G.FillRectangle(Br, 0, 0, B.Width, B.Height)
            End Using
            G.Dispose()
            ' The old image is disposed only after the new one is assigned, so the picture box
            ' never refers to a disposed image.
            Dim OldImage As Image = PicBox.Image
            PicBox.Image = B
            If OldImage IsNot Nothing Then OldImage.Dispose()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdLineStyle_Click(sender As Object, e As EventArgs) Handles cmdLineStyle.Click
        Dim frmLineStyle As New frmLinesColours
        Dim LC As New clsLinesColour
        ' Looks up the record last shown by DisplayUDI; style and thickness are edited only here
        ' and are not read from the panel on Save.
        Dim cUDI As clsUDI = UDIDB(CurrentUDIID)
        LC.DefaultColour = DarkGreenInk
        LC.Colour = picLineColour.BackColor
        LC.LineStyle = cUDI.LineStyle
        LC.Thickness = cUDI.LineThickness
        frmLineStyle.SetColourAndStyle(LC)
        If frmLineStyle.ShowDialog() = Windows.Forms.DialogResult.OK Then
            picLineColour.BackColor = frmLineStyle.NewColour
            ' On OK the colour, style and thickness go straight into the in-memory record. They
            ' reach the file on the next Save or when the form closes.
            cUDI.LineColour = frmLineStyle.NewColour
            cUDI.LineStyle = frmLineStyle.NewLineStyle
            cUDI.LineThickness = frmLineStyle.NewThickness
            Call ShowColour(picLineColour, picLineColour.BackColor)
        End If
    End Sub

    Private Sub txtID_TextChanged(sender As Object, e As EventArgs) Handles txtID.TextChanged

    End Sub


    Private Sub NewUDIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewUDIToolStripMenuItem.Click
        If Not Registered Then
            ' The free-edition limit counts list rows, so it matches the two-item limit used for
            ' display.
            If ListFormula.Items.Count >= 2 Then
                MsgBox("You can only have " & CStr(2) & " user-defined indicators in FCharts SE")
                Exit Sub
            End If
        End If
        Try
            Dim IndN As String = NextUDIID()
            Dim cUDI As New clsUDI
            cUDI.ID = IndN
            cUDI.LineStyle = modLinesColours.Solid
            cUDI.LineColour = modColours.OrangeInk
            cUDI.DownColour = modColours.PurpleInk
            cUDI.UpColour = modColours.BlackInk
            cUDI.LineThickness = 1
            cUDI.eType = eFormulaTypes.eUDI
            cUDI.Name = "New UDI (" & IndN & ")"
            cUDI.OffsetUDI = False
            cUDI.UDIOffsetAmt = 0
            cUDI.DrawLine = True
            ' The new record is added to UDIDB and the list and then shown for editing. It is
            ' written to the file only by Save or by closing the form.
            UDIDB.AddUDI(cUDI)
            AddToList(cUDI)
            DisplayUDI(IndN)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Function NextUDIID() As String
        Dim ct As Integer = 1
        Dim lvi As ListViewItem
        For Each lvi In ListFormula.Items
            ' Walks the rows in list order and moves the counter up each time a row's number
            ' equals it. With rows UDI1 and UDI2 the counter ends at 3. Substring(3) strips the
            ' "UDI" prefix from the ID column.
            If lvi.SubItems.Item(columnID.Index).Text.Substring(3) = CStr(ct) Then
                ct = ct + 1
            End If
        Next
        ' Covers rows that are out of order. With rows UDI2 and UDI1, the first pass ends at 2;
        ' UDI2 exists, so this loop moves on to 3.
        Do While UDIDB.Contains("UDI" & CStr(ct))
            ct = ct + 1
        Loop
        NextUDIID = "UDI" & CStr(ct)
    End Function

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub txtPlotOffset_TextChanged(sender As Object, e As EventArgs) Handles txtPlotOffset.TextChanged

    End Sub

    Private Sub chkFixedScale_CheckedChanged(sender As Object, e As EventArgs) Handles chkFixedScale.CheckedChanged

    End Sub

    Private Sub optDrawHist_CheckedChanged(sender As Object, e As EventArgs) Handles optDrawHist.CheckedChanged
        ' Both histogram options show the histogram combo and its label, and the line option hides
        ' them. Which controls are visible therefore follows the last option checked.
        If optDrawHist.Checked = True Then
            cmbHist.Visible = True
            lblHistpairs.Visible = True
        End If
    End Sub

    Private Sub optDrawLine_CheckedChanged(sender As Object, e As EventArgs) Handles optDrawLine.CheckedChanged
        If optDrawLine.Checked = True Then
            cmbHist.Visible = False
            lblHistpairs.Visible = False
        End If
    End Sub

    Private Sub optDrawZCHist_CheckedChanged(sender As Object, e As EventArgs) Handles optDrawZCHist.CheckedChanged
        If optDrawZCHist.Checked = True Then
            cmbHist.Visible = True
            lblHistpairs.Visible = True
        End If
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllToolStripMenuItem.Click

    End Sub

    Private Sub frmUDI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Writes every in-memory change to the file when the form closes, however it is closed.
        ' This includes new UDIs and line-style edits that were never saved.
        UDIDB.Save(FCVar.UDI_DB_FILE)
    End Sub

    Private Sub fraUDI_Enter(sender As Object, e As EventArgs) Handles fraUDI.Enter

    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click

    End Sub

    Private Sub ManualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualToolStripMenuItem.Click
        ' Opens the help topic keyed "UDI".
        cHelp.ShowHelp("UDI")
    End Sub
End Class
