' Modal single-line text prompt. The caller sets the caption, initial text, length limit and
' cancel availability through write-mostly properties, shows the form, then reads Entry after an
' OK result. Pressing Enter in the text box acts like the Accept button.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class frmGetInput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copied from the text box only on Accept, so it stays empty after Cancel unless an earlier
    ''' Accept set it.
    ''' </summary>
    Public Entry As String = ""

	Private Sub frmGetInput_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
	End Sub
	
	Private Sub cmd_Accept_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Accept.Click
		Entry = txtEntry.Text
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Hide()
	End Sub
	
	Private Sub cmd_cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Cancel.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Hide()
	End Sub


    Private Sub txtEntry_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEntry.KeyPress
        ' Character 13 is the Enter key. Marking it handled stops the keystroke from reaching the
        ' text box.
        If Asc(eventArgs.KeyChar) = 13 Then 'RETURN KEY
            eventArgs.Handled = True
            cmd_Accept.PerformClick()
        End If
    End Sub


    Private Sub frmGetInput_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub


    Public WriteOnly Property Default_Renamed() As String
        Set(ByVal Value As String)
            txtEntry.Text = Value
        End Set
    End Property

    Public WriteOnly Property MaxLength() As Integer
        Set(ByVal Value As Integer)
            txtEntry.MaxLength = Value
            ' The label shows the same limit the text box enforces.
            lblMaxPrompt.Text = "Max " & CStr(Value) & " char."
        End Set
    End Property

    Public WriteOnly Property Prompt() As String
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reports whether the Cancel button is visible. The setter can only hide it and
    ''' never shows it again, so passing True has no effect.
    ''' </summary>
    Public Property CancelAllowed() As Boolean
        Get
            CancelAllowed = True
            If cmd_Cancel.Visible = False Then
                CancelAllowed = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            If Value = False Then
                cmd_Cancel.Visible = False
            End If
        End Set
    End Property
End Class
