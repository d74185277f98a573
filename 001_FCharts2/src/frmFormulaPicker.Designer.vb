<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulaPicker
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
	Public WithEvents chkByType As System.Windows.Forms.CheckBox
	Public WithEvents cmdSwap As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _cmbPicker_3 As System.Windows.Forms.ComboBox
	Public WithEvents _cmdNew_3 As System.Windows.Forms.Button
	Public WithEvents _cmdDelete_3 As System.Windows.Forms.Button
	Public WithEvents _lblFormula_3 As System.Windows.Forms.Label
	Public WithEvents _Frame1_3 As System.Windows.Forms.GroupBox
	Public WithEvents _cmbPicker_1 As System.Windows.Forms.ComboBox
	Public WithEvents _cmdNew_1 As System.Windows.Forms.Button
	Public WithEvents _cmdDelete_1 As System.Windows.Forms.Button
	Public WithEvents _lblFormula_1 As System.Windows.Forms.Label
	Public WithEvents _Frame1_1 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdDelete_0 As System.Windows.Forms.Button
	Public WithEvents _cmdNew_0 As System.Windows.Forms.Button
	Public WithEvents _cmbPicker_0 As System.Windows.Forms.ComboBox
	Public WithEvents _lblFormula_0 As System.Windows.Forms.Label
	Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
	Public WithEvents _cmbPicker_2 As System.Windows.Forms.ComboBox
	Public WithEvents _cmdNew_2 As System.Windows.Forms.Button
	Public WithEvents _cmdDelete_2 As System.Windows.Forms.Button
	Public WithEvents _lblFormula_2 As System.Windows.Forms.Label
	Public WithEvents _Frame1_2 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
Me.chkByType = New System.Windows.Forms.CheckBox
Me._lblFormulaNumber_3 = New System.Windows.Forms.Label
Me._lblFormulaNumber_2 = New System.Windows.Forms.Label
Me._lblFormulaNumber_1 = New System.Windows.Forms.Label
Me.cmdSwap = New System.Windows.Forms.Button
Me.cmdExit = New System.Windows.Forms.Button
Me.cmdOK = New System.Windows.Forms.Button
Me._Frame1_3 = New System.Windows.Forms.GroupBox
Me._cmbPicker_3 = New System.Windows.Forms.ComboBox
Me._cmdNew_3 = New System.Windows.Forms.Button
Me._cmdDelete_3 = New System.Windows.Forms.Button
Me._lblFormula_3 = New System.Windows.Forms.Label
Me._Frame1_1 = New System.Windows.Forms.GroupBox
Me._cmbPicker_1 = New System.Windows.Forms.ComboBox
Me._cmdNew_1 = New System.Windows.Forms.Button
Me._cmdDelete_1 = New System.Windows.Forms.Button
Me._lblFormula_1 = New System.Windows.Forms.Label
Me._Frame1_0 = New System.Windows.Forms.GroupBox
Me._cmdDelete_0 = New System.Windows.Forms.Button
Me._cmdNew_0 = New System.Windows.Forms.Button
Me._cmbPicker_0 = New System.Windows.Forms.ComboBox
Me._lblFormula_0 = New System.Windows.Forms.Label
Me._Frame1_2 = New System.Windows.Forms.GroupBox
Me._cmbPicker_2 = New System.Windows.Forms.ComboBox
Me._cmdNew_2 = New System.Windows.Forms.Button
Me._cmdDelete_2 = New System.Windows.Forms.Button
Me._lblFormula_2 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me._lblFormulaNumber_0 = New System.Windows.Forms.Label
Me._Frame1_3.SuspendLayout()
Me._Frame1_1.SuspendLayout()
Me._Frame1_0.SuspendLayout()
Me._Frame1_2.SuspendLayout()
Me.SuspendLayout()
'
'chkByType
'
Me.chkByType.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.chkByType.BackColor = System.Drawing.SystemColors.Control
Me.chkByType.Cursor = System.Windows.Forms.Cursors.Default
Me.chkByType.Font = New System.Drawing.Font("Segoe UI", 10!)
Me.chkByType.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkByType.Location = New System.Drawing.Point(214, 501)
Me.chkByType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me.chkByType.Name = "chkByType"
Me.chkByType.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.chkByType.Size = New System.Drawing.Size(148, 26)
Me.chkByType.TabIndex = 16
Me.chkByType.Text = "Fill lists by type"
Me.ToolTip1.SetToolTip(Me.chkByType, "If ticked, the first drop-down list will only show (1) formulae, the second will " & _
"show (2) formulae and so on.")
Me.chkByType.UseVisualStyleBackColor = True
'
'_lblFormulaNumber_3
'
Me._lblFormulaNumber_3.BackColor = System.Drawing.Color.Transparent
Me._lblFormulaNumber_3.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormulaNumber_3.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me._lblFormulaNumber_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
Me._lblFormulaNumber_3.Image = Global.FCharts2.My.Resources.Resources._4
Me._lblFormulaNumber_3.Location = New System.Drawing.Point(13, 377)
Me._lblFormulaNumber_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormulaNumber_3.Name = "_lblFormulaNumber_3"
Me._lblFormulaNumber_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormulaNumber_3.Size = New System.Drawing.Size(19, 24)
Me._lblFormulaNumber_3.TabIndex = 52
Me._lblFormulaNumber_3.Tag = "4"
Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_3, "Click here to open the formula builder")
'
'_lblFormulaNumber_2
'
Me._lblFormulaNumber_2.BackColor = System.Drawing.Color.Transparent
Me._lblFormulaNumber_2.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormulaNumber_2.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me._lblFormulaNumber_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
Me._lblFormulaNumber_2.Image = Global.FCharts2.My.Resources.Resources._3
Me._lblFormulaNumber_2.Location = New System.Drawing.Point(10, 259)
Me._lblFormulaNumber_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormulaNumber_2.Name = "_lblFormulaNumber_2"
Me._lblFormulaNumber_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormulaNumber_2.Size = New System.Drawing.Size(19, 24)
Me._lblFormulaNumber_2.TabIndex = 51
Me._lblFormulaNumber_2.Tag = "3"
Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_2, "Click here to open the formula builder")
'
'_lblFormulaNumber_1
'
Me._lblFormulaNumber_1.BackColor = System.Drawing.Color.Transparent
Me._lblFormulaNumber_1.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormulaNumber_1.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me._lblFormulaNumber_1.ForeColor = System.Drawing.Color.Red
Me._lblFormulaNumber_1.Image = Global.FCharts2.My.Resources.Resources._2
Me._lblFormulaNumber_1.Location = New System.Drawing.Point(10, 144)
Me._lblFormulaNumber_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormulaNumber_1.Name = "_lblFormulaNumber_1"
Me._lblFormulaNumber_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormulaNumber_1.Size = New System.Drawing.Size(19, 24)
Me._lblFormulaNumber_1.TabIndex = 49
Me._lblFormulaNumber_1.Tag = "2"
Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_1, "Click here to open the formula builder")
'
'cmdSwap
'
Me.cmdSwap.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.cmdSwap.BackColor = System.Drawing.SystemColors.Control
Me.cmdSwap.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdSwap.Font = New System.Drawing.Font("Segoe UI", 10!)
Me.cmdSwap.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdSwap.Location = New System.Drawing.Point(99, 491)
Me.cmdSwap.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me.cmdSwap.Name = "cmdSwap"
Me.cmdSwap.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdSwap.Size = New System.Drawing.Size(97, 44)
Me.cmdSwap.TabIndex = 14
Me.cmdSwap.Text = "Show"
Me.cmdSwap.UseVisualStyleBackColor = True
Me.cmdSwap.Visible = False
'
'cmdExit
'
Me.cmdExit.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdExit.Font = New System.Drawing.Font("Segoe UI", 10!)
Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdExit.Location = New System.Drawing.Point(19, 491)
Me.cmdExit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me.cmdExit.Name = "cmdExit"
Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdExit.Size = New System.Drawing.Size(63, 44)
Me.cmdExit.TabIndex = 6
Me.cmdExit.Text = "Exit"
Me.cmdExit.UseVisualStyleBackColor = True
'
'cmdOK
'
Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdOK.Font = New System.Drawing.Font("Segoe UI", 10!)
Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdOK.Location = New System.Drawing.Point(570, 491)
Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me.cmdOK.Name = "cmdOK"
Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdOK.Size = New System.Drawing.Size(69, 44)
Me.cmdOK.TabIndex = 7
Me.cmdOK.Text = "OK"
Me.cmdOK.UseVisualStyleBackColor = True
'
'_Frame1_3
'
Me._Frame1_3.BackColor = System.Drawing.SystemColors.Control
Me._Frame1_3.Controls.Add(Me._cmbPicker_3)
Me._Frame1_3.Controls.Add(Me._cmdNew_3)
Me._Frame1_3.Controls.Add(Me._cmdDelete_3)
Me._Frame1_3.Controls.Add(Me._lblFormula_3)
Me._Frame1_3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._Frame1_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
Me._Frame1_3.Location = New System.Drawing.Point(37, 360)
Me._Frame1_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._Frame1_3.Name = "_Frame1_3"
Me._Frame1_3.Padding = New System.Windows.Forms.Padding(0)
Me._Frame1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._Frame1_3.Size = New System.Drawing.Size(605, 111)
Me._Frame1_3.TabIndex = 11
Me._Frame1_3.TabStop = False
'
'_cmbPicker_3
'
Me._cmbPicker_3.BackColor = System.Drawing.SystemColors.Window
Me._cmbPicker_3.Cursor = System.Windows.Forms.Cursors.Default
Me._cmbPicker_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me._cmbPicker_3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmbPicker_3.ForeColor = System.Drawing.SystemColors.WindowText
Me._cmbPicker_3.Location = New System.Drawing.Point(8, 20)
Me._cmbPicker_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmbPicker_3.MaxDropDownItems = 15
Me._cmbPicker_3.Name = "_cmbPicker_3"
Me._cmbPicker_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmbPicker_3.Size = New System.Drawing.Size(191, 25)
Me._cmbPicker_3.Sorted = True
Me._cmbPicker_3.TabIndex = 28
Me._cmbPicker_3.Tag = "4"
'
'_cmdNew_3
'
Me._cmdNew_3.BackColor = System.Drawing.SystemColors.Control
Me._cmdNew_3.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdNew_3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdNew_3.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdNew_3.Location = New System.Drawing.Point(8, 58)
Me._cmdNew_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdNew_3.Name = "_cmdNew_3"
Me._cmdNew_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdNew_3.Size = New System.Drawing.Size(72, 37)
Me._cmdNew_3.TabIndex = 27
Me._cmdNew_3.Tag = "4"
Me._cmdNew_3.Text = "New"
Me._cmdNew_3.UseVisualStyleBackColor = True
'
'_cmdDelete_3
'
Me._cmdDelete_3.BackColor = System.Drawing.SystemColors.Control
Me._cmdDelete_3.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdDelete_3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdDelete_3.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdDelete_3.Location = New System.Drawing.Point(127, 58)
Me._cmdDelete_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdDelete_3.Name = "_cmdDelete_3"
Me._cmdDelete_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdDelete_3.Size = New System.Drawing.Size(72, 37)
Me._cmdDelete_3.TabIndex = 26
Me._cmdDelete_3.Tag = "4"
Me._cmdDelete_3.Text = "Delete"
Me._cmdDelete_3.UseVisualStyleBackColor = True
'
'_lblFormula_3
'
Me._lblFormula_3.BackColor = System.Drawing.SystemColors.Window
Me._lblFormula_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me._lblFormula_3.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormula_3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._lblFormula_3.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblFormula_3.Location = New System.Drawing.Point(215, 20)
Me._lblFormula_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormula_3.Name = "_lblFormula_3"
Me._lblFormula_3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormula_3.Size = New System.Drawing.Size(383, 82)
Me._lblFormula_3.TabIndex = 12
Me._lblFormula_3.Tag = "4"
'
'_Frame1_1
'
Me._Frame1_1.BackColor = System.Drawing.SystemColors.Control
Me._Frame1_1.Controls.Add(Me._cmbPicker_1)
Me._Frame1_1.Controls.Add(Me._cmdNew_1)
Me._Frame1_1.Controls.Add(Me._cmdDelete_1)
Me._Frame1_1.Controls.Add(Me._lblFormula_1)
Me._Frame1_1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._Frame1_1.ForeColor = System.Drawing.Color.Red
Me._Frame1_1.Location = New System.Drawing.Point(37, 128)
Me._Frame1_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._Frame1_1.Name = "_Frame1_1"
Me._Frame1_1.Padding = New System.Windows.Forms.Padding(0)
Me._Frame1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._Frame1_1.Size = New System.Drawing.Size(605, 111)
Me._Frame1_1.TabIndex = 9
Me._Frame1_1.TabStop = False
'
'_cmbPicker_1
'
Me._cmbPicker_1.BackColor = System.Drawing.SystemColors.Window
Me._cmbPicker_1.Cursor = System.Windows.Forms.Cursors.Default
Me._cmbPicker_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me._cmbPicker_1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmbPicker_1.ForeColor = System.Drawing.SystemColors.WindowText
Me._cmbPicker_1.Location = New System.Drawing.Point(8, 20)
Me._cmbPicker_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmbPicker_1.MaxDropDownItems = 15
Me._cmbPicker_1.Name = "_cmbPicker_1"
Me._cmbPicker_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmbPicker_1.Size = New System.Drawing.Size(191, 25)
Me._cmbPicker_1.Sorted = True
Me._cmbPicker_1.TabIndex = 20
Me._cmbPicker_1.Tag = "2"
'
'_cmdNew_1
'
Me._cmdNew_1.BackColor = System.Drawing.SystemColors.Control
Me._cmdNew_1.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdNew_1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdNew_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdNew_1.Location = New System.Drawing.Point(8, 58)
Me._cmdNew_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdNew_1.Name = "_cmdNew_1"
Me._cmdNew_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdNew_1.Size = New System.Drawing.Size(72, 41)
Me._cmdNew_1.TabIndex = 19
Me._cmdNew_1.Tag = "2"
Me._cmdNew_1.Text = "New"
Me._cmdNew_1.UseVisualStyleBackColor = True
'
'_cmdDelete_1
'
Me._cmdDelete_1.BackColor = System.Drawing.SystemColors.Control
Me._cmdDelete_1.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdDelete_1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdDelete_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdDelete_1.Location = New System.Drawing.Point(127, 58)
Me._cmdDelete_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdDelete_1.Name = "_cmdDelete_1"
Me._cmdDelete_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdDelete_1.Size = New System.Drawing.Size(72, 41)
Me._cmdDelete_1.TabIndex = 18
Me._cmdDelete_1.Tag = "2"
Me._cmdDelete_1.Text = "Delete"
Me._cmdDelete_1.UseVisualStyleBackColor = True
'
'_lblFormula_1
'
Me._lblFormula_1.BackColor = System.Drawing.SystemColors.Window
Me._lblFormula_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me._lblFormula_1.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormula_1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._lblFormula_1.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblFormula_1.Location = New System.Drawing.Point(215, 20)
Me._lblFormula_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormula_1.Name = "_lblFormula_1"
Me._lblFormula_1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormula_1.Size = New System.Drawing.Size(383, 82)
Me._lblFormula_1.TabIndex = 4
Me._lblFormula_1.Tag = "2"
'
'_Frame1_0
'
Me._Frame1_0.BackColor = System.Drawing.SystemColors.Control
Me._Frame1_0.Controls.Add(Me._cmdDelete_0)
Me._Frame1_0.Controls.Add(Me._cmdNew_0)
Me._Frame1_0.Controls.Add(Me._cmbPicker_0)
Me._Frame1_0.Controls.Add(Me._lblFormula_0)
Me._Frame1_0.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._Frame1_0.ForeColor = System.Drawing.Color.Green
Me._Frame1_0.Location = New System.Drawing.Point(37, 10)
Me._Frame1_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._Frame1_0.Name = "_Frame1_0"
Me._Frame1_0.Padding = New System.Windows.Forms.Padding(0)
Me._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._Frame1_0.Size = New System.Drawing.Size(605, 111)
Me._Frame1_0.TabIndex = 8
Me._Frame1_0.TabStop = False
'
'_cmdDelete_0
'
Me._cmdDelete_0.BackColor = System.Drawing.SystemColors.Control
Me._cmdDelete_0.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdDelete_0.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdDelete_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdDelete_0.Location = New System.Drawing.Point(127, 56)
Me._cmdDelete_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdDelete_0.Name = "_cmdDelete_0"
Me._cmdDelete_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdDelete_0.Size = New System.Drawing.Size(72, 42)
Me._cmdDelete_0.TabIndex = 2
Me._cmdDelete_0.Tag = "1"
Me._cmdDelete_0.Text = "Delete"
Me._cmdDelete_0.UseVisualStyleBackColor = True
'
'_cmdNew_0
'
Me._cmdNew_0.BackColor = System.Drawing.SystemColors.Control
Me._cmdNew_0.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdNew_0.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdNew_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdNew_0.Location = New System.Drawing.Point(8, 56)
Me._cmdNew_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdNew_0.Name = "_cmdNew_0"
Me._cmdNew_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdNew_0.Size = New System.Drawing.Size(72, 42)
Me._cmdNew_0.TabIndex = 1
Me._cmdNew_0.Tag = "1"
Me._cmdNew_0.Text = "New"
Me._cmdNew_0.UseVisualStyleBackColor = True
'
'_cmbPicker_0
'
Me._cmbPicker_0.BackColor = System.Drawing.SystemColors.Window
Me._cmbPicker_0.Cursor = System.Windows.Forms.Cursors.Default
Me._cmbPicker_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me._cmbPicker_0.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmbPicker_0.ForeColor = System.Drawing.SystemColors.WindowText
Me._cmbPicker_0.Location = New System.Drawing.Point(8, 18)
Me._cmbPicker_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmbPicker_0.MaxDropDownItems = 15
Me._cmbPicker_0.Name = "_cmbPicker_0"
Me._cmbPicker_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmbPicker_0.Size = New System.Drawing.Size(191, 25)
Me._cmbPicker_0.Sorted = True
Me._cmbPicker_0.TabIndex = 0
Me._cmbPicker_0.Tag = "1"
'
'_lblFormula_0
'
Me._lblFormula_0.BackColor = System.Drawing.SystemColors.Window
Me._lblFormula_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me._lblFormula_0.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormula_0.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._lblFormula_0.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblFormula_0.Location = New System.Drawing.Point(215, 18)
Me._lblFormula_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormula_0.Name = "_lblFormula_0"
Me._lblFormula_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormula_0.Size = New System.Drawing.Size(383, 85)
Me._lblFormula_0.TabIndex = 3
Me._lblFormula_0.Tag = "1"
'
'_Frame1_2
'
Me._Frame1_2.BackColor = System.Drawing.SystemColors.Control
Me._Frame1_2.Controls.Add(Me._cmbPicker_2)
Me._Frame1_2.Controls.Add(Me._cmdNew_2)
Me._Frame1_2.Controls.Add(Me._cmdDelete_2)
Me._Frame1_2.Controls.Add(Me._lblFormula_2)
Me._Frame1_2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._Frame1_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
Me._Frame1_2.Location = New System.Drawing.Point(37, 243)
Me._Frame1_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._Frame1_2.Name = "_Frame1_2"
Me._Frame1_2.Padding = New System.Windows.Forms.Padding(0)
Me._Frame1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._Frame1_2.Size = New System.Drawing.Size(605, 111)
Me._Frame1_2.TabIndex = 10
Me._Frame1_2.TabStop = False
'
'_cmbPicker_2
'
Me._cmbPicker_2.BackColor = System.Drawing.SystemColors.Window
Me._cmbPicker_2.Cursor = System.Windows.Forms.Cursors.Default
Me._cmbPicker_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me._cmbPicker_2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmbPicker_2.ForeColor = System.Drawing.SystemColors.WindowText
Me._cmbPicker_2.Location = New System.Drawing.Point(8, 20)
Me._cmbPicker_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmbPicker_2.MaxDropDownItems = 15
Me._cmbPicker_2.Name = "_cmbPicker_2"
Me._cmbPicker_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmbPicker_2.Size = New System.Drawing.Size(191, 25)
Me._cmbPicker_2.Sorted = True
Me._cmbPicker_2.TabIndex = 24
Me._cmbPicker_2.Tag = "3"
'
'_cmdNew_2
'
Me._cmdNew_2.BackColor = System.Drawing.SystemColors.Control
Me._cmdNew_2.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdNew_2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdNew_2.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdNew_2.Location = New System.Drawing.Point(8, 58)
Me._cmdNew_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdNew_2.Name = "_cmdNew_2"
Me._cmdNew_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdNew_2.Size = New System.Drawing.Size(72, 41)
Me._cmdNew_2.TabIndex = 23
Me._cmdNew_2.Tag = "3"
Me._cmdNew_2.Text = "New"
Me._cmdNew_2.UseVisualStyleBackColor = True
'
'_cmdDelete_2
'
Me._cmdDelete_2.BackColor = System.Drawing.SystemColors.Control
Me._cmdDelete_2.Cursor = System.Windows.Forms.Cursors.Default
Me._cmdDelete_2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._cmdDelete_2.ForeColor = System.Drawing.SystemColors.ControlText
Me._cmdDelete_2.Location = New System.Drawing.Point(127, 58)
Me._cmdDelete_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me._cmdDelete_2.Name = "_cmdDelete_2"
Me._cmdDelete_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._cmdDelete_2.Size = New System.Drawing.Size(72, 41)
Me._cmdDelete_2.TabIndex = 22
Me._cmdDelete_2.Tag = "3"
Me._cmdDelete_2.Text = "Delete"
Me._cmdDelete_2.UseVisualStyleBackColor = True
'
'_lblFormula_2
'
Me._lblFormula_2.BackColor = System.Drawing.SystemColors.Window
Me._lblFormula_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me._lblFormula_2.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormula_2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me._lblFormula_2.ForeColor = System.Drawing.SystemColors.ControlText
Me._lblFormula_2.Location = New System.Drawing.Point(215, 20)
Me._lblFormula_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormula_2.Name = "_lblFormula_2"
Me._lblFormula_2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormula_2.Size = New System.Drawing.Size(383, 82)
Me._lblFormula_2.TabIndex = 5
Me._lblFormula_2.Tag = "3"
'
'Label1
'
Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(353, 504)
Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(201, 25)
Me.Label1.TabIndex = 13
Me.Label1.Text = "Click a formula to edit it."
Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
'
'_lblFormulaNumber_0
'
Me._lblFormulaNumber_0.BackColor = System.Drawing.Color.Transparent
Me._lblFormulaNumber_0.Cursor = System.Windows.Forms.Cursors.Default
Me._lblFormulaNumber_0.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
Me._lblFormulaNumber_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(0, Byte), Integer))
Me._lblFormulaNumber_0.Image = Global.FCharts2.My.Resources.Resources._1
Me._lblFormulaNumber_0.Location = New System.Drawing.Point(10, 27)
Me._lblFormulaNumber_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me._lblFormulaNumber_0.Name = "_lblFormulaNumber_0"
Me._lblFormulaNumber_0.RightToLeft = System.Windows.Forms.RightToLeft.No
Me._lblFormulaNumber_0.Size = New System.Drawing.Size(19, 24)
Me._lblFormulaNumber_0.TabIndex = 50
Me._lblFormulaNumber_0.Tag = "1"
'
'frmFormulaPicker
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(654, 545)
Me.Controls.Add(Me._lblFormulaNumber_3)
Me.Controls.Add(Me._lblFormulaNumber_2)
Me.Controls.Add(Me._lblFormulaNumber_0)
Me.Controls.Add(Me._lblFormulaNumber_1)
Me.Controls.Add(Me.chkByType)
Me.Controls.Add(Me.cmdSwap)
Me.Controls.Add(Me.cmdExit)
Me.Controls.Add(Me.cmdOK)
Me.Controls.Add(Me._Frame1_3)
Me.Controls.Add(Me._Frame1_1)
Me.Controls.Add(Me._Frame1_0)
Me.Controls.Add(Me._Frame1_2)
Me.Controls.Add(Me.Label1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
Me.Location = New System.Drawing.Point(5, 29)
Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
Me.Name = "frmFormulaPicker"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Select your active formulae"
Me._Frame1_3.ResumeLayout(False)
Me._Frame1_1.ResumeLayout(False)
Me._Frame1_0.ResumeLayout(False)
Me._Frame1_2.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub
	Public WithEvents _lblFormulaNumber_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormulaNumber_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormulaNumber_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormulaNumber_1 As System.Windows.Forms.Label
#End Region 
End Class
