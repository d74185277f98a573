' A dialog for choosing a line's colour, dash style and thickness (1 to 3). Callers load starting
' values with SetColourAndStyle, or with SetColour for colour only, then read NewColour,
' NewLineStyle and NewThickness after it closes. Radio-button and colour-control events write the
' user's choices straight into the fields behind those properties. Any thickness above 1 forces a
' solid style. Cancel and user closes hide the form instead of disposing it, so one instance can
' be shown again.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Public Class frmLinesColours

    ''' <summary>
    ''' Working colour, which the colour control changes and NewColour returns. mvarDefaultColour is
    ''' what the control's reset event restores.
    ''' </summary>
    Dim mvarCurrentColour As System.Drawing.Color
    Dim mvarDefaultColour As System.Drawing.Color

    ''' <summary>
    ''' Style codes are read back by DisplayLineStyle as 0 solid, 2 dot, 3 dash, 4 dash-dot.
    ''' Thickness is 1 to 3.
    ''' </summary>
    Dim mvarNewLineStyle As Integer
    Dim mvarNewThickness As Integer

    Dim optThickness() As RadioButton

    Private Enum eScrollbars
        Red
        Green
        Blue
        Alpha
    End Enum


    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' The order here fixes each button's index: the thickness handler adds 1 to it, so
        ' optThickness3 gives thickness 3.
        Me.optThickness = New RadioButton() {optThickness1, optThickness2, optThickness3}

        ' A failure here is only logged, and the form is still built.
        If Not modLinesSubs.InitArrays Then cLog.AddAction("Could not initialise arrays in frmColours")

    End Sub
    ''' <summary>
    ''' Style is displayed before thickness, and checking a button raises its handler, which writes
    ''' back into the fields. With style 3 and thickness 2, dash is checked first. Then
    ''' optThickness2 sets thickness 2 and checks optSolid, so the stored style becomes
    ''' modLinesColours.Solid. Handlers fire only when a button's state actually changes.
    ''' </summary>
    Public Sub SetColourAndStyle(ByRef cColour As clsLinesColour)
        '
        Try

            '
            mvarDefaultColour = cColour.DefaultColour
            mvarCurrentColour = cColour.Colour
            mvarNewLineStyle = cColour.LineStyle
            mvarNewThickness = cColour.Thickness

            DisplayLineStyle()
            DisplayThickness()

            Call UpdateUCColour()

            If cColour.HideLineChanges Then
                Me.FrameLineStyle.Visible = False
                frameThick.Visible = False
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Colour-only mode: the style and thickness frames are hidden. The caller reads the result
    ''' through NewColour.
    ''' </summary>
    Public Function SetColour(ByVal DefaultColour As System.Drawing.Color, ByVal CurrentColour As System.Drawing.Color) As System.Drawing.Color
        '
        Try

            '
            mvarDefaultColour = DefaultColour
            mvarCurrentColour = CurrentColour
            '
            Call UpdateUCColour()

            Me.FrameLineStyle.Visible = False
            Me.frameThick.Visible = False
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Fields keep whatever the user picked before cancelling, so callers must check DialogResult
    ''' before reading the properties.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Tags get 0, 1, 2 in array order. The thickness handler finds the index with Array.IndexOf,
    ''' not with Tag.
    ''' </summary>
    Private Sub frmColours_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Try
            i = 0
            For Each cThickness As RadioButton In optThickness
                cThickness.Tag = i
                '
                i = i + 1
            Next


        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub frmColours_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' A user close is turned into a Cancel and a hide so the instance survives for reuse.
        ' Other close reasons still close the form, and so does the close that ends the dialog
        ' after OK, which Mono reports as a user close.
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing AndAlso Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            e.Cancel = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Hide()
            cDelay.DoEvents()
        End If
    End Sub


    Private Sub optDash_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDash.CheckedChanged
        ' Code 3 is the one DisplayLineStyle maps back to optDash.
        If eventSender.Checked Then mvarNewLineStyle = 3

    End Sub


    Private Sub optDashDot_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDashDot.CheckedChanged
        If eventSender.Checked Then mvarNewLineStyle = 4

    End Sub


    Private Sub optDot_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDot.CheckedChanged
        If eventSender.Checked Then mvarNewLineStyle = modLinesColours.Dot
    End Sub


    Private Sub optSolid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSolid.CheckedChanged
        If eventSender.Checked Then mvarNewLineStyle = modLinesColours.Solid
    End Sub


    ''' <summary>
    ''' For example, checking optThickness3 gives index 2 and thickness 3, hides the three broken
    ''' styles and checks optSolid. That raises optSolid_CheckedChanged, which sets the stored style
    ''' to Solid, so style and thickness stay consistent. Returning to thickness 1 shows the styles
    ''' again but leaves solid selected.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optThickness1.CheckedChanged, optThickness2.CheckedChanged, optThickness3.CheckedChanged

        Dim lIndex As Integer

        If eventSender.Checked Then

            ' The designer checks optThickness1 before New fills optThickness; that gives index 0.
            If optThickness IsNot Nothing Then lIndex = Array.IndexOf(optThickness, CType(eventSender, RadioButton))

            mvarNewThickness = lIndex + 1
            ' Thicker lines can only be drawn solid '
            If Me.NewThickness > 1 Then
                optDash.Visible = False
                optDashDot.Visible = False
                optDot.Visible = False

                '
                ' Set solid line '
                optSolid.Checked = True
                '
            Else
                optDash.Visible = True
                optDashDot.Visible = True
                optDot.Visible = True
            End If

            cDelay.DoEvents()

        End If
    End Sub

    ''' <summary>
    ''' Codes other than 2, 3 and 4, including 1, show as solid. If the chosen button was not
    ''' already checked, its handler rewrites mvarNewLineStyle, so an unknown code becomes
    ''' modLinesColours.Solid.
    ''' </summary>
    Private Sub DisplayLineStyle()
        Select Case mvarNewLineStyle
            Case 0
                optSolid.Checked = True

            Case 2
                optDot.Checked = True

            Case 3
                optDash.Checked = True

            Case 4
                optDashDot.Checked = True

            Case Else
                optSolid.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' A thickness outside 1 to 3, such as 5, shows as thickness 1. If optThickness(0) was not
    ''' already checked, its handler also resets mvarNewThickness to 1.
    ''' </summary>
    Private Sub DisplayThickness()

        Select Case mvarNewThickness
            Case 1
                optThickness(0).Checked = True
            Case 2
                optThickness(1).Checked = True
            Case 3
                optThickness(2).Checked = True
            Case Else
                optThickness(0).Checked = True

        End Select

    End Sub

    ''' <summary>
    ''' These return the live field values, which change as soon as the user clicks, not only on OK.
    ''' </summary>
    Public ReadOnly Property NewColour() As System.Drawing.Color
        Get
            Return mvarCurrentColour
        End Get
    End Property
    Public ReadOnly Property NewThickness() As Integer
        Get
            Return mvarNewThickness
        End Get
    End Property
    Public ReadOnly Property NewLineStyle() As Integer
        Get
            Return mvarNewLineStyle
        End Get
    End Property


    Private Sub UcColour1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UcColour1.Load

    End Sub

    ''' <summary>
    ''' Keeps the working colour in step with every change made in the colour control.
    ''' </summary>
    Private Sub UcColour1_ChangedColour(ByVal NewColour As System.Drawing.Color) Handles UcColour1.ChangedColour
        mvarCurrentColour = NewColour
    End Sub

    ''' <summary>
    ''' Reset restores the default passed in by SetColourAndStyle or SetColour.
    ''' </summary>
    Private Sub UcColour1_SetToDefaults() Handles UcColour1.SetToDefaults
        mvarCurrentColour = mvarDefaultColour
    End Sub
    ''' <summary>
    ''' The control receives both colours, so it can show the current one and reset to the default.
    ''' </summary>
    Private Sub UpdateUCColour()

        UcColour1.SetForeground(mvarDefaultColour, mvarCurrentColour)

    End Sub

End Class
