' Lets the user name, describe and type a formula, choose one of four formula types with radio
' buttons, and save it. EditFormula is the entry point: it calls Init to build the radio-button
' array and hook its handler, fills the fields from a stored formula file or from its arguments,
' checks the type button, then shows the form modally. Checking a type button sets FormulaIndex,
' which OK and Save both pass to SaveFormula after OKToSave validates the fields. Most methods log
' any error and resume at the following statement rather than stopping.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals

Friend Class frmFormulaEntry
      Inherits System.Windows.Forms.Form
      ''' <summary>
      ''' Both EditFormula and the Load event call Init, so this flag keeps the array from being
      ''' rebuilt and stops the shared handler from being attached twice.
      ''' </summary>
      Private Initialised As Boolean = False
      ''' <summary>
      ''' Written only by optFormulaType_CheckedChanged. It stays 0 until a button change fires, and
      ''' 0 matches the first type.
      ''' </summary>
      Private FormulaIndex As Integer
      ''' <summary>
      ''' Set only when OK succeeds, so a caller reading it after EditFormula returns sees the
      ''' earlier value if the user left through Exit.
      ''' </summary>
      Public EnteredFormula As String
      Private optFormulaType() As RadioButton
      
      Public Sub EditFormula(vFormulaName As String, FormulaType As Integer, Formula As String)
         On Error GoTo L0
            
            Init()
            Dim FormulaFile As String = ""
            Dim Description As String = ""
            Dim tmpFormula As String = ""
            
            ' Whether the formula file exists decides the source of the field values. A stored
            ' formula uses its own description and text, while a new one uses the passed text and
            ' a placeholder description, so the description check in OKToSave passes.
            FormulaFile = MakeFormulaFile(vFormulaName)
            If cFile.FileExists(FormulaFile) Then
                LoadFormula(vFormulaName, Description, tmpFormula, FormulaType)
                txtName.Text = vFormulaName
                txtDescription.Text = Description
                txtFormula.Text = tmpFormula
                
                    ' The array is zero-based, so FormulaType must be 0 to 3 here.
                    optFormulaType(FormulaType).Checked = True
                
            Else
                txtName.Text = vFormulaName
                txtDescription.Text = "No description"
                txtFormula.Text = Formula
                
                    optFormulaType(FormulaType).Checked = True
                
            End If
            
            ' Blocks until cmdExit or cmdOK hides the form. Hiding rather than closing lets the
            ' same instance be shown again with Initialised still True.
            Me.ShowDialog()
            
            Exit Sub
            
    L0:
            
            ' With Resume Next, a failure such as FormulaType 4 indexing past the array is logged,
            ' and execution carries on to ShowDialog.
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Sub
      Private Sub cmdExit_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdExit.Click
         
         Me.Hide()
        cDelay.DoEvents()
         
      End Sub
      
      Private Sub cmdFormulaBuilder_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdFormulaBuilder.Click
         On Error GoTo L0
            
            Dim tmpFormula As String
            
            tmpFormula = FormulaBuilder(txtFormula.Text)
            ' Keeps the current text when the builder returns an empty string or the unchanged
            ' formula.
            If tmpFormula <> txtFormula.Text And tmpFormula <> "" Then
                txtFormula.Text = tmpFormula
            End If
            
            Exit Sub
            
    L0:
            
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Sub
      Private Sub cmdNew_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdNew.Click
         On Error GoTo L0
            
            ' Clears only the three text boxes. The selected type, and so FormulaIndex, carries
            ' over to the new entry.
            txtDescription.Text = ""
            txtFormula.Text = ""
            txtName.Text = ""
            txtName.Focus()
            
            Exit Sub
            
    L0:
            
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Sub
      Private Sub cmdOK_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdOK.Click
         On Error GoTo L0
            
            If OKToSave Then
                
                ' FormulaIndex selects the key set; for example, index 2 writes FormulaDesc2,
                ' FormulaName2 and FormulaText2.
                cSettings.sSet("FormulaDesc" & FormulaIndex, txtDescription.Text)
                cSettings.sSet("FormulaName" & FormulaIndex, txtName.Text)
                cSettings.sSet("FormulaText" & FormulaIndex, txtFormula.Text)
                SaveFormula(txtName.Text, txtDescription.Text, txtFormula.Text, FormulaIndex, False)
                
                EnteredFormula = txtFormula.Text
                
                
                Me.Hide()
                cDelay.DoEvents()
                
            End If
            
            Exit Sub
            
    L0:
            
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Sub
      ''' <summary>
      ''' Unlike OK, Save leaves the form open, writes no settings, leaves EnteredFormula unchanged
      ''' and passes True as SaveFormula's last argument.
      ''' </summary>
      Private Sub cmdSave_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles cmdSave.Click
         On Error GoTo L0
            
            If OKToSave Then
                SaveFormula(txtName.Text, txtDescription.Text, txtFormula.Text, FormulaIndex, True)
            End If
            
            Exit Sub
            
    L0:
            
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Sub
      
      ''' <summary>
      ''' Checks name, then description, then formula. The first field that is blank after trimming
      ''' shows its message and returns False, so a name of three spaces fails before the other
      ''' fields are looked at.
      ''' </summary>
      Private Function OKToSave() As Boolean
         On Error GoTo L0
            
            If Trim(txtName.Text) = "" Then
                MsgBox("Please enter a name for your formula")
                OKToSave = False
                Exit Function
            End If
            
            If Trim(txtDescription.Text) = "" Then
                MsgBox("Please enter a description for your formula")
                OKToSave = False
                Exit Function
            End If
            
            If Trim(txtFormula.Text) = "" Then
                MsgBox("You cannot save a blank formula")
                OKToSave = False
                Exit Function
            End If
            
            OKToSave = True
            
            Exit Function
            
    L0:
            
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
         
      End Function
      Private Sub frmFormulaEntry_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
         On Error GoTo L0
            
            Init()
            ' When the program is not registered, the third and fourth types, indices 2 and 3, are
            ' disabled.
            If FCVar.Registered = False Then
                    optFormulaType(2).Enabled = False
                    optFormulaType(3).Enabled = False
                End If
            
            Exit Sub
            
    L0:
            
            cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Sub
      Private Sub Init()
         
         If Initialised Then
             Exit Sub
         End If
         ' The order of this array gives the 0 to 3 indexes that EditFormula uses when it checks a
         ' type.
         optFormulaType = New RadioButton() {_optFormulaType_0, _optFormulaType_1, _optFormulaType_2, _optFormulaType_3}
         ' Hooked here, before EditFormula checks the formula's type, so FormulaIndex follows it.
         For Each rbo As RadioButton In optFormulaType
             AddHandler rbo.CheckedChanged, AddressOf optFormulaType_CheckedChanged
         Next
        Initialised = True

    End Sub
      Private Sub txtDescription_Enter(eventSender As System.Object, eventArgs As System.EventArgs) Handles txtDescription.Enter
         
            txtDescription.SelectAll()
         
      End Sub
      Private Sub txtName_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
            ' Dividing by &H10000 moves the modifier bits down, so Shift gives 1, Control 2 and
            ' Alt 4. A value of 2 or 3 means Ctrl or Ctrl+Shift, and those keystrokes are
            ' suppressed.
            Dim Shift As Integer = eventArgs.KeyData \ &H10000
            If Shift = 2 Or Shift = 3 Then
                KeyCode = 0
                eventArgs.SuppressKeyPress = True
            End If
         
      End Sub
      ''' <summary>
      ''' Each typed character goes through KeyClean. A result of 0 marks the event handled, so the
      ''' character is never inserted.
      ''' </summary>
      Private Sub txtName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
           Dim KeyChar As Char = eventArgs.KeyChar
            Dim KeyAscii As Integer = Asc(KeyChar)
            KeyAscii = KeyClean(KeyAscii)
            KeyChar = Chr(KeyAscii)
            eventArgs.KeyChar = KeyChar
            If KeyAscii = 0 Then eventArgs.Handled = True
      End Sub
      ''' <summary>
      ''' Codes of 26 or below pass through unchanged, which keeps control keys such as Backspace
      ''' (8) working. Letters and space also pass, and every other character goes to KeyNumbers. In
      ''' effect, a name may contain only letters, digits and spaces.
      ''' </summary>
      Private Function KeyClean(ByVal nKeyValue As Integer) As Integer
         
         On Error GoTo L0
            If nKeyValue > 26 Then
                If Chr(nKeyValue) >= "A" And Chr(nKeyValue) <= "Z" Then
                    nKeyValue = nKeyValue
                ElseIf Chr(nKeyValue) >= "a" And Chr(nKeyValue) <= "z" Then 
                    nKeyValue = nKeyValue
                ElseIf Chr(nKeyValue) = " " Then
                    nKeyValue = nKeyValue
                Else
                    nKeyValue = KeyNumbers(nKeyValue)
                End If
            End If
                
            KeyClean = nKeyValue
            
            Exit Function
            
    L0:  ' Error
         cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Function
      ''' <summary>
      ''' Keeps digits and turns anything else above 26 into 0; for example, "7" (55) stays 55 and
      ''' "-" (45) becomes 0. Because the parameter is ByRef, the caller's variable is changed as
      ''' well, although KeyClean uses only the return value.
      ''' </summary>
      Private Function KeyNumbers(ByRef nKeyValue As Integer) As Integer
         
         On Error GoTo L0
            
            Dim strNumerical As String
            
            strNumerical = "0123456789"
            
            If nKeyValue > 26 Then
                If InStr(strNumerical, Chr(nKeyValue)) = 0 Then nKeyValue = 0
            End If
            
            KeyNumbers = nKeyValue
            
            Exit Function
            
    L0:  ' Error
         cLog.AddAction(Err.Description, Reflection.MethodBase.GetCurrentMethod())
         Resume Next
      
      End Function
      
      Private Sub optFormulaType_CheckedChanged(sender As Object, e As EventArgs)
        ' This runs for every button whose state changes, checked or unchecked; the checked one's
        ' Tag ("1" to "4") gives the 0-based index that the settings keys and formula types use.
        If DirectCast(sender, RadioButton).Checked Then FormulaIndex = CInt(DirectCast(sender, RadioButton).Tag) - 1
      End Sub

    Private Sub _optFormulaType_0_CheckedChanged(sender As Object, e As EventArgs) Handles _optFormulaType_0.CheckedChanged
        
    End Sub
  End Class
