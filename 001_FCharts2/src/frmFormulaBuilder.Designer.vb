<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulaBuilder
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdSelectExample As System.Windows.Forms.Button
	Public WithEvents cmbExamples As System.Windows.Forms.ComboBox
	Public WithEvents cmdFormulaDB As System.Windows.Forms.Button
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents cmdRightBracket As System.Windows.Forms.Button
	Public WithEvents cmdLeftBracket As System.Windows.Forms.Button
	Public WithEvents cmbTerm2 As System.Windows.Forms.ComboBox
	Public WithEvents cmdOR As System.Windows.Forms.Button
	Public WithEvents cmdAnd As System.Windows.Forms.Button
	Public WithEvents cmbComparison1 As System.Windows.Forms.ComboBox
	Public WithEvents cmbTerm1 As System.Windows.Forms.ComboBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmbTerm1 = New System.Windows.Forms.ComboBox
		Me.cmdSelectExample = New System.Windows.Forms.Button
		Me.cmbExamples = New System.Windows.Forms.ComboBox
		Me.cmdFormulaDB = New System.Windows.Forms.Button
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.cmdRightBracket = New System.Windows.Forms.Button
		Me.cmdLeftBracket = New System.Windows.Forms.Button
		Me.cmbTerm2 = New System.Windows.Forms.ComboBox
		Me.cmdOR = New System.Windows.Forms.Button
		Me.cmdAnd = New System.Windows.Forms.Button
		Me.cmbComparison1 = New System.Windows.Forms.ComboBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.cmbTerm1.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTerm1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbTerm1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTerm1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbTerm1.Location = New System.Drawing.Point(17, 16)
		Me.cmbTerm1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmbTerm1.Name = "cmbTerm1"
		Me.cmbTerm1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbTerm1.Size = New System.Drawing.Size(129, 25)
		Me.cmbTerm1.TabIndex = 0
		Me.ToolTip1.SetToolTip(Me.cmbTerm1, "Edit the file 'Builder.txt' in the Prices folder to alter this list.")
		Me.cmdSelectExample.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelectExample.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSelectExample.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelectExample.Location = New System.Drawing.Point(485, 224)
		Me.cmdSelectExample.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdSelectExample.Name = "cmdSelectExample"
		Me.cmdSelectExample.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSelectExample.Size = New System.Drawing.Size(68, 29)
		Me.cmdSelectExample.TabIndex = 16
		Me.cmdSelectExample.Text = "Select"
		Me.cmdSelectExample.UseVisualStyleBackColor = True
		Me.cmbExamples.BackColor = System.Drawing.SystemColors.Window
		Me.cmbExamples.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbExamples.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbExamples.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbExamples.Location = New System.Drawing.Point(105, 224)
		Me.cmbExamples.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmbExamples.Name = "cmbExamples"
		Me.cmbExamples.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbExamples.Size = New System.Drawing.Size(374, 25)
		Me.cmbExamples.TabIndex = 14
		Me.cmdFormulaDB.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFormulaDB.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFormulaDB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFormulaDB.Location = New System.Drawing.Point(119, 273)
		Me.cmdFormulaDB.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdFormulaDB.Name = "cmdFormulaDB"
		Me.cmdFormulaDB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFormulaDB.Size = New System.Drawing.Size(236, 34)
		Me.cmdFormulaDB.TabIndex = 9
		Me.cmdFormulaDB.Text = "Formula Examples (Web Page)"
		Me.cmdFormulaDB.UseVisualStyleBackColor = True
		Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Location = New System.Drawing.Point(379, 273)
		Me.cmdHelp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHelp.Size = New System.Drawing.Size(63, 34)
		Me.cmdHelp.TabIndex = 10
		Me.cmdHelp.Text = "Help"
		Me.cmdHelp.UseVisualStyleBackColor = True
		Me.cmdAdd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAdd.Location = New System.Drawing.Point(507, 16)
		Me.cmdAdd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAdd.Size = New System.Drawing.Size(54, 29)
		Me.cmdAdd.TabIndex = 3
		Me.cmdAdd.Text = "Add"
		Me.cmdAdd.UseVisualStyleBackColor = True
		Me.cmdRightBracket.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRightBracket.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRightBracket.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRightBracket.Location = New System.Drawing.Point(52, 165)
		Me.cmdRightBracket.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdRightBracket.Name = "cmdRightBracket"
		Me.cmdRightBracket.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRightBracket.Size = New System.Drawing.Size(23, 29)
		Me.cmdRightBracket.TabIndex = 7
		Me.cmdRightBracket.Text = ")"
		Me.cmdRightBracket.UseVisualStyleBackColor = True
		Me.cmdLeftBracket.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLeftBracket.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLeftBracket.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLeftBracket.Location = New System.Drawing.Point(17, 165)
		Me.cmdLeftBracket.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdLeftBracket.Name = "cmdLeftBracket"
		Me.cmdLeftBracket.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLeftBracket.Size = New System.Drawing.Size(23, 29)
		Me.cmdLeftBracket.TabIndex = 6
		Me.cmdLeftBracket.Text = "("
		Me.cmdLeftBracket.UseVisualStyleBackColor = True
		Me.cmbTerm2.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTerm2.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbTerm2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTerm2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbTerm2.Location = New System.Drawing.Point(337, 16)
		Me.cmbTerm2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmbTerm2.Name = "cmbTerm2"
		Me.cmbTerm2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbTerm2.Size = New System.Drawing.Size(160, 25)
		Me.cmbTerm2.TabIndex = 2
		Me.cmdOR.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOR.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOR.Location = New System.Drawing.Point(17, 75)
		Me.cmdOR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdOR.Name = "cmdOR"
		Me.cmdOR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOR.Size = New System.Drawing.Size(58, 34)
		Me.cmdOR.TabIndex = 4
		Me.cmdOR.Text = "OR"
		Me.cmdOR.UseVisualStyleBackColor = True
		Me.cmdAnd.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAnd.Location = New System.Drawing.Point(17, 116)
		Me.cmdAnd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdAnd.Name = "cmdAnd"
		Me.cmdAnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAnd.Size = New System.Drawing.Size(58, 34)
		Me.cmdAnd.TabIndex = 5
		Me.cmdAnd.Text = "AND"
		Me.cmdAnd.UseVisualStyleBackColor = True
		Me.cmbComparison1.BackColor = System.Drawing.SystemColors.Window
		Me.cmbComparison1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbComparison1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbComparison1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbComparison1.Location = New System.Drawing.Point(162, 16)
		Me.cmbComparison1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmbComparison1.Name = "cmbComparison1"
		Me.cmbComparison1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbComparison1.Size = New System.Drawing.Size(164, 25)
		Me.cmbComparison1.TabIndex = 1
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(92, 59)
		Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(470, 156)
		Me.Frame1.TabIndex = 13
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Formula"
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(13, 26)
		Me.Text1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Text1.MaxLength = 0
		Me.Text1.Multiline = True
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(448, 109)
		Me.Text1.TabIndex = 8
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(13, 273)
		Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(89, 34)
		Me.cmdCancel.TabIndex = 11
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(474, 273)
		Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(89, 34)
		Me.cmdOK.TabIndex = 12
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(9, 229)
		Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(85, 24)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "Examples:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(580, 322)
		Me.Controls.Add(Me.cmdSelectExample)
		Me.Controls.Add(Me.cmbExamples)
		Me.Controls.Add(Me.cmdFormulaDB)
		Me.Controls.Add(Me.cmdHelp)
		Me.Controls.Add(Me.cmdAdd)
		Me.Controls.Add(Me.cmdRightBracket)
		Me.Controls.Add(Me.cmdLeftBracket)
		Me.Controls.Add(Me.cmbTerm2)
		Me.Controls.Add(Me.cmdOR)
		Me.Controls.Add(Me.cmdAnd)
		Me.Controls.Add(Me.cmbComparison1)
		Me.Controls.Add(Me.cmbTerm1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
		Me.Location = New System.Drawing.Point(5, 29)
		Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Name = "frmFormulaBuilder"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Formula Builder"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
