' Runs the indicator setup dialog: its buttons, loading, colour picking and closing. On load it
' builds the Colours collection and fills the colour combo, then resets the settings, copies them
' to tags and updates them with current values, and shows or removes tab pages depending on
' registration. A colour edit goes from a picture box click through NewPickColour, which reads the
' entry with ReadColour, shows a line-colour dialog and stores the result with ChangeColour.
' DisplayCurrentColour then repaints the swatch. Apply and OK raise ApplyChanges only when
' ChangesApplied returns True, and every exit path asks ExitOK before calling ExitNoSave.
Option Strict Off
Option Explicit On

Imports LibLorbeto.cColours.modColours
Imports LibLorbetoWin.Globals.modGlobals

Partial Public Class frmSetupIndicators
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keyed by indicator name. It is only created in the Load handler, so every colour method
    ''' depends on Load having run first.
    ''' </summary>
    Private Colours As Collection  'clsLinesColour contains colours for indicators
    Public Event ShowRegoForm As ShowRegoFormEventHandler
    Public Event CloseForm As CloseFormEventHandler

    Private Sub cmdApply_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdApply.Click
        ' If ChangesApplied returns False, no event is raised and the form stays as it is.
        If ChangesApplied() Then
            RaiseEvent ApplyChanges()
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdExit.Click
        If ExitOK() Then
            ExitNoSave()
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdOK.Click
        If ChangesApplied() Then
            ' The OK result is set before ApplyChanges and CloseForm are raised, so the form
            ' carries OK whatever the listeners then do.
            DialogResult = System.Windows.Forms.DialogResult.OK
            RaiseEvent ApplyChanges()
            RaiseEvent CloseForm()
        End If
    End Sub

    Private Sub cmdRego_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdRego.Click
        RaiseEvent ShowRegoForm()
    End Sub

    Private Sub frmSetupIndicators_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        ' With Resume Next, each failing step is reported through ShowErrObj and loading carries
        ' on with the following statement, so one bad setting does not stop the form from opening.
        On Error GoTo ProcError


        ' Must be created before LocalFillColourCombo, which hands this collection to
        ' FillColourCombo.
        Colours = New Collection
        LocalFillColourCombo()

        If FCVar.Registered Then
            SetupMMABoxes()
        End If
        ' The order matters: defaults are set first, then copied to tags, and only then
        ' overwritten by UpdateWithCurrent.
        ResetToDefaults()

        CopyToTags(TabControl1)
        UpdateWithCurrent()

        txtGannSwingBars.Visible = False
        lblGannSwingBars.Visible = False

        ' Registered users lose only the SE page. Unregistered users lose ten indicator pages and
        ' get the WMA frame disabled.
        If FCVar.Registered Then
            TabControl1.TabPages.Remove(TabPageSE)
        Else
            TabControl1.TabPages.Remove(TabPageBoll)
            TabControl1.TabPages.Remove(TabPageBands)
            TabControl1.TabPages.Remove(TabPageCCI)
            TabControl1.TabPages.Remove(TabPageChaikin)
            TabControl1.TabPages.Remove(TabPageDMI)
            TabControl1.TabPages.Remove(TabPageElder)
            TabControl1.TabPages.Remove(TabPageMMA)
            TabControl1.TabPages.Remove(TabPagePCR)
            TabControl1.TabPages.Remove(TabPageSAR)
            TabControl1.TabPages.Remove(TabPageSTO)
            FrameWMA.Enabled = False
        End If

        ' If the setting is absent, the default True selects the calculated RSI option.
        If cSettings.sGet("UseCalculatedRSI", True) Then
            optCalcedRSI.Checked = True
        Else
            optAvgdRSI.Checked = True
        End If

        ' The timer is started last, after all controls have been set up.
        Timer1.Enabled = True
        Timer1.Start()

ProcExit:
        Exit Sub

ProcError:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume Next
    End Sub

    Private Sub cmbColours_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbColours.SelectedIndexChanged
        On Error GoTo ProcError

        ' An index of -1 means nothing is selected, so there is no entry to display.
        If Me.cmbColours.SelectedIndex <> -1 Then
            DisplayCurrentColour(Me.cmbColours.Text)
        End If

ProcExit:
        Exit Sub

ProcError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdDefaults_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdDefaults.Click

        Select Case MsgBox("This will reset ALL indicator settings and periods to the FCharts defaults. " & _
                            "Are you sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            Case MsgBoxResult.Yes
                ' A Yes answer applies the reset periods at once, without going through
                ' ChangesApplied.
                ResetPeriods()
                RaiseEvent ApplyChanges()
            Case Else
                'do nothing
        End Select

    End Sub

    Private Sub frmSetupIndicators_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing

        ' Only a close by the user is checked with ExitOK. Any other close reason goes ahead
        ' without a prompt.
        Select Case eventArgs.CloseReason

            Case CloseReason.UserClosing
                If Not ExitOK() Then
                    ' Cancelling keeps the form open when ExitOK refuses the exit.
                    eventArgs.Cancel = True
                Else
                    ExitNoSave()
                End If

            Case Else
                'Do not cancel

        End Select

    End Sub

    Private Sub picColour_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles PicColour.Click
        On Error GoTo ProcError

        NewPickColour(Me.cmbColours.Text)
        DisplayCurrentColour(Me.cmbColours.Text)

ProcExit:
        Exit Sub

ProcError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub LocalFillColourCombo()
        Try
            ' Any exception is swallowed silently, which can leave the combo empty or only partly
            ' filled.
            FillColourCombo(cmbColours, Colours)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChangeColour(ByVal IndName As String, ByVal NewColour As Color, ByVal NewLineStyle As Integer, ByVal NewThickness As Integer)
        On Error GoTo ProcError

        ' An existing entry is updated in place. Otherwise a new entry is added under IndName as
        ' its key, so there is never more than one entry per name.
        If Colours.Contains(IndName) Then

            ' These member accesses are late-bound, which Option Strict Off allows.
            Colours.Item(IndName).Colour = NewColour
            Colours.Item(IndName).LineStyle = NewLineStyle
            Colours.Item(IndName).Thickness = NewThickness

        Else
            Dim MyColour As clsLinesColour = New clsLinesColour
            MyColour.Indicator = IndName
            MyColour.Colour = NewColour
            MyColour.LineStyle = NewLineStyle
            MyColour.Thickness = NewThickness
            Colours.Add(MyColour, IndName)
        End If

ProcExit:
        Exit Sub

ProcError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Function ReadColour(ByVal IndName As String) As clsLinesColour
        On Error GoTo ProcError

        If Colours.Contains(IndName) Then
            ReadColour = Colours.Item(IndName)
        Else
            ' A missing name yields a new object that is not added to the collection. Its
            ' Indicator is set to "-1", which NewPickColour checks for.
            ReadColour = New clsLinesColour
            ReadColour.Indicator = CStr(-1)
        End If

ProcExit:
        Exit Function

ProcError:
        cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    Private Sub NewPickColour(ByVal IndName As String)
        Try

            Dim NewColour As Color
            Dim NewThickness As Integer
            Dim NewLineStyle As Integer

            Dim MyColour As clsLinesColour = ReadColour(IndName)
            ' A blank or "-1" indicator is treated as unset and gets black, solid, thickness 1
            ' before the dialog opens.
            If MyColour.Indicator = "" OrElse MyColour.Indicator = CStr(-1) Then
                MyColour.Colour = BlackInk
                MyColour.DefaultColour = BlackInk
                MyColour.LineStyle = Solid
                MyColour.Thickness = 1
            End If

            Dim frmNewColour As frmLinesColours = New frmLinesColours
            frmNewColour.SetColourAndStyle(MyColour)
            ' Only OK stores the choice. Cancelling leaves Colours unchanged.
            If frmNewColour.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                NewColour = frmNewColour.NewColour
                NewThickness = frmNewColour.NewThickness
                NewLineStyle = frmNewColour.NewLineStyle
                ChangeColour(IndName, NewColour, NewLineStyle, NewThickness)

            End If
            frmNewColour.Dispose()
            frmNewColour = Nothing

            ' Brings the setup form back to the front after the colour dialog has closed.
            Me.BringToFront()

        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub DisplayCurrentColour(ByVal IndColour As String)
        Try

            Dim MyColour As clsLinesColour = ReadColour(IndColour)
            PicColour.BackColor = MyColour.Colour
            ' When HideLineChanges is set, the line style box is hidden instead of being painted.
            If MyColour.HideLineChanges Then
                picLineStyle.Visible = False
            Else
                picLineStyle.Visible = True
                picLineStyle.BackColor = BackgroundColour
            End If

            ' Pumps pending messages so the new colours are painted right away.
            cDelay.DoEvents()

        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub picLineStyle_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles picLineStyle.Click
        Try

            NewPickColour(cmbColours.Text)
            DisplayCurrentColour(cmbColours.Text)

        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Parses the text with fCur. Zero or a negative value returns the default. A positive value is
    ''' rounded by Convert.ToInt32, which rounds halves to even: "14" gives 14, "2.5" gives 2, "-3"
    ''' gives the default. If an exception is logged, the function returns 0.
    ''' </summary>
    Private Function SetValue(ByVal TextValue As String, ByVal DefaultIndicatorValue As Object) As Integer
        Try

            Dim TextNumber As Decimal = cMath.fCur(TextValue)
            If TextNumber <= 0 Then
                SetValue = DefaultIndicatorValue
            Else
                SetValue = Convert.ToInt32(TextNumber)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function


End Class
