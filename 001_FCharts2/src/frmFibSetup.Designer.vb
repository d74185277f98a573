<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFibSetup
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents chkHideDiagonal As System.Windows.Forms.CheckBox
	Public WithEvents _optNumberFib_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optNumberFib_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optNumberFib_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optNumberFib_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optNumberFib_0 As System.Windows.Forms.RadioButton
	Public WithEvents lblInfo As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdDefaults As System.Windows.Forms.Button
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents _picColour_9 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_8 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_7 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_6 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_5 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_4 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_3 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_2 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_1 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_0 As System.Windows.Forms.PictureBox
	Public WithEvents _optDotted_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSolid_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_0 As System.Windows.Forms.GroupBox
	Public WithEvents _txtFib_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtFib_0 As System.Windows.Forms.TextBox
	Public WithEvents _optSolid_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_1 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_2 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_3 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_4 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_4 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_5 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_5 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_6 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_6 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_6 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_7 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_7 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_7 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_8 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_8 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_8 As System.Windows.Forms.GroupBox
	Public WithEvents _optSolid_9 As System.Windows.Forms.RadioButton
	Public WithEvents _optDotted_9 As System.Windows.Forms.RadioButton
	Public WithEvents _Frame4_9 As System.Windows.Forms.GroupBox
    Public WithEvents _Label3_2 As System.Windows.Forms.Label
    Public WithEvents _Label3_1 As System.Windows.Forms.Label
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents _lblFib_9 As System.Windows.Forms.Label
    Public WithEvents _lblFib_8 As System.Windows.Forms.Label
    Public WithEvents _lblFib_7 As System.Windows.Forms.Label
    Public WithEvents _lblFib_6 As System.Windows.Forms.Label
    Public WithEvents _lblFib_5 As System.Windows.Forms.Label
    Public WithEvents _lblFib_4 As System.Windows.Forms.Label
    Public WithEvents _lblFib_3 As System.Windows.Forms.Label
    Public WithEvents _lblFib_2 As System.Windows.Forms.Label
    Public WithEvents _lblFib_1 As System.Windows.Forms.Label
    Public WithEvents _lblFib_0 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.chkHideDiagonal = New System.Windows.Forms.CheckBox()
		Me._optNumberFib_4 = New System.Windows.Forms.RadioButton()
		Me._optNumberFib_3 = New System.Windows.Forms.RadioButton()
		Me._optNumberFib_2 = New System.Windows.Forms.RadioButton()
		Me._optNumberFib_1 = New System.Windows.Forms.RadioButton()
		Me._optNumberFib_0 = New System.Windows.Forms.RadioButton()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.lblInfo = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.cmdExit = New System.Windows.Forms.Button()
		Me.cmdOK = New System.Windows.Forms.Button()
		Me.cmdDefaults = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me._picColour_9 = New System.Windows.Forms.PictureBox()
		Me._picColour_8 = New System.Windows.Forms.PictureBox()
		Me._picColour_7 = New System.Windows.Forms.PictureBox()
		Me._picColour_6 = New System.Windows.Forms.PictureBox()
		Me._picColour_5 = New System.Windows.Forms.PictureBox()
		Me._picColour_4 = New System.Windows.Forms.PictureBox()
		Me._picColour_3 = New System.Windows.Forms.PictureBox()
		Me._picColour_2 = New System.Windows.Forms.PictureBox()
		Me._picColour_1 = New System.Windows.Forms.PictureBox()
		Me._picColour_0 = New System.Windows.Forms.PictureBox()
		Me._Frame4_0 = New System.Windows.Forms.GroupBox()
		Me._optDotted_0 = New System.Windows.Forms.RadioButton()
		Me._optSolid_0 = New System.Windows.Forms.RadioButton()
		Me._txtFib_9 = New System.Windows.Forms.TextBox()
		Me._txtFib_8 = New System.Windows.Forms.TextBox()
		Me._txtFib_7 = New System.Windows.Forms.TextBox()
		Me._txtFib_6 = New System.Windows.Forms.TextBox()
		Me._txtFib_5 = New System.Windows.Forms.TextBox()
		Me._txtFib_4 = New System.Windows.Forms.TextBox()
		Me._txtFib_3 = New System.Windows.Forms.TextBox()
		Me._txtFib_2 = New System.Windows.Forms.TextBox()
		Me._txtFib_1 = New System.Windows.Forms.TextBox()
		Me._txtFib_0 = New System.Windows.Forms.TextBox()
		Me._Frame4_1 = New System.Windows.Forms.GroupBox()
		Me._optSolid_1 = New System.Windows.Forms.RadioButton()
		Me._optDotted_1 = New System.Windows.Forms.RadioButton()
		Me._Frame4_2 = New System.Windows.Forms.GroupBox()
		Me._optSolid_2 = New System.Windows.Forms.RadioButton()
		Me._optDotted_2 = New System.Windows.Forms.RadioButton()
		Me._Frame4_3 = New System.Windows.Forms.GroupBox()
		Me._optSolid_3 = New System.Windows.Forms.RadioButton()
		Me._optDotted_3 = New System.Windows.Forms.RadioButton()
		Me._Frame4_4 = New System.Windows.Forms.GroupBox()
		Me._optSolid_4 = New System.Windows.Forms.RadioButton()
		Me._optDotted_4 = New System.Windows.Forms.RadioButton()
		Me._Frame4_5 = New System.Windows.Forms.GroupBox()
		Me._optSolid_5 = New System.Windows.Forms.RadioButton()
		Me._optDotted_5 = New System.Windows.Forms.RadioButton()
		Me._Frame4_6 = New System.Windows.Forms.GroupBox()
		Me._optSolid_6 = New System.Windows.Forms.RadioButton()
		Me._optDotted_6 = New System.Windows.Forms.RadioButton()
		Me._Frame4_7 = New System.Windows.Forms.GroupBox()
		Me._optSolid_7 = New System.Windows.Forms.RadioButton()
		Me._optDotted_7 = New System.Windows.Forms.RadioButton()
		Me._Frame4_8 = New System.Windows.Forms.GroupBox()
		Me._optSolid_8 = New System.Windows.Forms.RadioButton()
		Me._optDotted_8 = New System.Windows.Forms.RadioButton()
		Me._Frame4_9 = New System.Windows.Forms.GroupBox()
		Me._optSolid_9 = New System.Windows.Forms.RadioButton()
		Me._optDotted_9 = New System.Windows.Forms.RadioButton()
		Me._Label3_2 = New System.Windows.Forms.Label()
		Me._Label3_1 = New System.Windows.Forms.Label()
		Me._Label3_0 = New System.Windows.Forms.Label()
		Me._lblFib_9 = New System.Windows.Forms.Label()
		Me._lblFib_8 = New System.Windows.Forms.Label()
		Me._lblFib_7 = New System.Windows.Forms.Label()
		Me._lblFib_6 = New System.Windows.Forms.Label()
		Me._lblFib_5 = New System.Windows.Forms.Label()
		Me._lblFib_4 = New System.Windows.Forms.Label()
		Me._lblFib_3 = New System.Windows.Forms.Label()
		Me._lblFib_2 = New System.Windows.Forms.Label()
		Me._lblFib_1 = New System.Windows.Forms.Label()
		Me._lblFib_0 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me._picColour_9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._Frame4_0.SuspendLayout()
		Me._Frame4_1.SuspendLayout()
		Me._Frame4_2.SuspendLayout()
		Me._Frame4_3.SuspendLayout()
		Me._Frame4_4.SuspendLayout()
		Me._Frame4_5.SuspendLayout()
		Me._Frame4_6.SuspendLayout()
		Me._Frame4_7.SuspendLayout()
		Me._Frame4_8.SuspendLayout()
		Me._Frame4_9.SuspendLayout()
		Me.SuspendLayout()
		'
		'chkHideDiagonal
		'
		Me.chkHideDiagonal.BackColor = System.Drawing.SystemColors.Control
		Me.chkHideDiagonal.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkHideDiagonal.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkHideDiagonal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkHideDiagonal.Location = New System.Drawing.Point(40, 489)
		Me.chkHideDiagonal.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.chkHideDiagonal.Name = "chkHideDiagonal"
		Me.chkHideDiagonal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkHideDiagonal.Size = New System.Drawing.Size(120, 24)
		Me.chkHideDiagonal.TabIndex = 76
		Me.chkHideDiagonal.Text = "Hide Diagonal"
		Me.chkHideDiagonal.UseVisualStyleBackColor = True
		'
		'_optNumberFib_4
		'
		Me._optNumberFib_4.BackColor = System.Drawing.SystemColors.Control
		Me._optNumberFib_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._optNumberFib_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optNumberFib_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optNumberFib_4.Location = New System.Drawing.Point(323, 456)
		Me._optNumberFib_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optNumberFib_4.Name = "_optNumberFib_4"
		Me._optNumberFib_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optNumberFib_4.Size = New System.Drawing.Size(47, 24)
		Me._optNumberFib_4.TabIndex = 32
		Me._optNumberFib_4.TabStop = True
		Me._optNumberFib_4.Text = "10"
		Me._optNumberFib_4.UseVisualStyleBackColor = True
		'
		'_optNumberFib_3
		'
		Me._optNumberFib_3.BackColor = System.Drawing.SystemColors.Control
		Me._optNumberFib_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._optNumberFib_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optNumberFib_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optNumberFib_3.Location = New System.Drawing.Point(271, 456)
		Me._optNumberFib_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optNumberFib_3.Name = "_optNumberFib_3"
		Me._optNumberFib_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optNumberFib_3.Size = New System.Drawing.Size(33, 24)
		Me._optNumberFib_3.TabIndex = 31
		Me._optNumberFib_3.TabStop = True
		Me._optNumberFib_3.Text = "9"
		Me._optNumberFib_3.UseVisualStyleBackColor = True
		'
		'_optNumberFib_2
		'
		Me._optNumberFib_2.BackColor = System.Drawing.SystemColors.Control
		Me._optNumberFib_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._optNumberFib_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optNumberFib_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optNumberFib_2.Location = New System.Drawing.Point(227, 456)
		Me._optNumberFib_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optNumberFib_2.Name = "_optNumberFib_2"
		Me._optNumberFib_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optNumberFib_2.Size = New System.Drawing.Size(28, 24)
		Me._optNumberFib_2.TabIndex = 30
		Me._optNumberFib_2.TabStop = True
		Me._optNumberFib_2.Text = "8"
		Me._optNumberFib_2.UseVisualStyleBackColor = True
		'
		'_optNumberFib_1
		'
		Me._optNumberFib_1.BackColor = System.Drawing.SystemColors.Control
		Me._optNumberFib_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._optNumberFib_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optNumberFib_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optNumberFib_1.Location = New System.Drawing.Point(180, 456)
		Me._optNumberFib_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optNumberFib_1.Name = "_optNumberFib_1"
		Me._optNumberFib_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optNumberFib_1.Size = New System.Drawing.Size(28, 24)
		Me._optNumberFib_1.TabIndex = 29
		Me._optNumberFib_1.TabStop = True
		Me._optNumberFib_1.Text = "7"
		Me._optNumberFib_1.UseVisualStyleBackColor = True
		'
		'_optNumberFib_0
		'
		Me._optNumberFib_0.BackColor = System.Drawing.SystemColors.Control
		Me._optNumberFib_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me._optNumberFib_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optNumberFib_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optNumberFib_0.Location = New System.Drawing.Point(131, 456)
		Me._optNumberFib_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optNumberFib_0.Name = "_optNumberFib_0"
		Me._optNumberFib_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optNumberFib_0.Size = New System.Drawing.Size(28, 24)
		Me._optNumberFib_0.TabIndex = 28
		Me._optNumberFib_0.TabStop = True
		Me._optNumberFib_0.Text = "6"
		Me._optNumberFib_0.UseVisualStyleBackColor = True
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.lblInfo)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(9, 10)
		Me.Frame3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(387, 60)
		Me.Frame3.TabIndex = 17
		Me.Frame3.TabStop = False
		'
		'lblInfo
		'
		Me.lblInfo.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo.Location = New System.Drawing.Point(12, 16)
		Me.lblInfo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo.Size = New System.Drawing.Size(362, 39)
		Me.lblInfo.TabIndex = 18
		Me.lblInfo.Text = "Note: No number can be less than 0 or greater than MAX. Warning - alters all saved lines, too."
		Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.cmdExit)
		Me.Frame2.Controls.Add(Me.cmdOK)
		Me.Frame2.Controls.Add(Me.cmdDefaults)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(30, 520)
		Me.Frame2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(343, 60)
		Me.Frame2.TabIndex = 13
		Me.Frame2.TabStop = False
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(5, 16)
		Me.cmdExit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(89, 39)
		Me.cmdExit.TabIndex = 16
		Me.cmdExit.Text = "Cancel"
		Me.cmdExit.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(250, 16)
		Me.cmdOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(89, 39)
		Me.cmdOK.TabIndex = 15
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'cmdDefaults
		'
		Me.cmdDefaults.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDefaults.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDefaults.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDefaults.Location = New System.Drawing.Point(127, 16)
		Me.cmdDefaults.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdDefaults.Name = "cmdDefaults"
		Me.cmdDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDefaults.Size = New System.Drawing.Size(89, 39)
		Me.cmdDefaults.TabIndex = 14
		Me.cmdDefaults.Text = "Defaults"
		Me.cmdDefaults.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me._picColour_9)
		Me.Frame1.Controls.Add(Me._picColour_8)
		Me.Frame1.Controls.Add(Me._picColour_7)
		Me.Frame1.Controls.Add(Me._picColour_6)
		Me.Frame1.Controls.Add(Me._picColour_5)
		Me.Frame1.Controls.Add(Me._picColour_4)
		Me.Frame1.Controls.Add(Me._picColour_3)
		Me.Frame1.Controls.Add(Me._picColour_2)
		Me.Frame1.Controls.Add(Me._picColour_1)
		Me.Frame1.Controls.Add(Me._picColour_0)
		Me.Frame1.Controls.Add(Me._Frame4_0)
		Me.Frame1.Controls.Add(Me._txtFib_9)
		Me.Frame1.Controls.Add(Me._txtFib_8)
		Me.Frame1.Controls.Add(Me._txtFib_7)
		Me.Frame1.Controls.Add(Me._txtFib_6)
		Me.Frame1.Controls.Add(Me._txtFib_5)
		Me.Frame1.Controls.Add(Me._txtFib_4)
		Me.Frame1.Controls.Add(Me._txtFib_3)
		Me.Frame1.Controls.Add(Me._txtFib_2)
		Me.Frame1.Controls.Add(Me._txtFib_1)
		Me.Frame1.Controls.Add(Me._txtFib_0)
		Me.Frame1.Controls.Add(Me._Frame4_1)
		Me.Frame1.Controls.Add(Me._Frame4_2)
		Me.Frame1.Controls.Add(Me._Frame4_3)
		Me.Frame1.Controls.Add(Me._Frame4_4)
		Me.Frame1.Controls.Add(Me._Frame4_5)
		Me.Frame1.Controls.Add(Me._Frame4_6)
		Me.Frame1.Controls.Add(Me._Frame4_7)
		Me.Frame1.Controls.Add(Me._Frame4_8)
		Me.Frame1.Controls.Add(Me._Frame4_9)
		Me.Frame1.Controls.Add(Me._Label3_2)
		Me.Frame1.Controls.Add(Me._Label3_1)
		Me.Frame1.Controls.Add(Me._Label3_0)
		Me.Frame1.Controls.Add(Me._lblFib_9)
		Me.Frame1.Controls.Add(Me._lblFib_8)
		Me.Frame1.Controls.Add(Me._lblFib_7)
		Me.Frame1.Controls.Add(Me._lblFib_6)
		Me.Frame1.Controls.Add(Me._lblFib_5)
		Me.Frame1.Controls.Add(Me._lblFib_4)
		Me.Frame1.Controls.Add(Me._lblFib_3)
		Me.Frame1.Controls.Add(Me._lblFib_2)
		Me.Frame1.Controls.Add(Me._lblFib_1)
		Me.Frame1.Controls.Add(Me._lblFib_0)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 75)
		Me.Frame1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(387, 369)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		'
		'_picColour_9
		'
		Me._picColour_9.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_9.Location = New System.Drawing.Point(245, 330)
		Me._picColour_9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_9.Name = "_picColour_9"
		Me._picColour_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_9.Size = New System.Drawing.Size(28, 29)
		Me._picColour_9.TabIndex = 75
		Me._picColour_9.TabStop = False
		'
		'_picColour_8
		'
		Me._picColour_8.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_8.Location = New System.Drawing.Point(245, 298)
		Me._picColour_8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_8.Name = "_picColour_8"
		Me._picColour_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_8.Size = New System.Drawing.Size(28, 29)
		Me._picColour_8.TabIndex = 74
		Me._picColour_8.TabStop = False
		'
		'_picColour_7
		'
		Me._picColour_7.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_7.Location = New System.Drawing.Point(245, 265)
		Me._picColour_7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_7.Name = "_picColour_7"
		Me._picColour_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_7.Size = New System.Drawing.Size(28, 29)
		Me._picColour_7.TabIndex = 73
		Me._picColour_7.TabStop = False
		'
		'_picColour_6
		'
		Me._picColour_6.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_6.Location = New System.Drawing.Point(245, 234)
		Me._picColour_6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_6.Name = "_picColour_6"
		Me._picColour_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_6.Size = New System.Drawing.Size(28, 29)
		Me._picColour_6.TabIndex = 72
		Me._picColour_6.TabStop = False
		'
		'_picColour_5
		'
		Me._picColour_5.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_5.Location = New System.Drawing.Point(245, 201)
		Me._picColour_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_5.Name = "_picColour_5"
		Me._picColour_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_5.Size = New System.Drawing.Size(28, 29)
		Me._picColour_5.TabIndex = 71
		Me._picColour_5.TabStop = False
		'
		'_picColour_4
		'
		Me._picColour_4.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_4.Location = New System.Drawing.Point(245, 170)
		Me._picColour_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_4.Name = "_picColour_4"
		Me._picColour_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_4.Size = New System.Drawing.Size(28, 29)
		Me._picColour_4.TabIndex = 70
		Me._picColour_4.TabStop = False
		'
		'_picColour_3
		'
		Me._picColour_3.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_3.Location = New System.Drawing.Point(245, 139)
		Me._picColour_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_3.Name = "_picColour_3"
		Me._picColour_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_3.Size = New System.Drawing.Size(28, 29)
		Me._picColour_3.TabIndex = 69
		Me._picColour_3.TabStop = False
		'
		'_picColour_2
		'
		Me._picColour_2.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_2.Location = New System.Drawing.Point(245, 106)
		Me._picColour_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_2.Name = "_picColour_2"
		Me._picColour_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_2.Size = New System.Drawing.Size(28, 29)
		Me._picColour_2.TabIndex = 68
		Me._picColour_2.TabStop = False
		'
		'_picColour_1
		'
		Me._picColour_1.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_1.Location = New System.Drawing.Point(245, 75)
		Me._picColour_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_1.Name = "_picColour_1"
		Me._picColour_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_1.Size = New System.Drawing.Size(28, 29)
		Me._picColour_1.TabIndex = 67
		Me._picColour_1.TabStop = False
		'
		'_picColour_0
		'
		Me._picColour_0.BackColor = System.Drawing.Color.FromArgb(192, 0, 0)
		Me._picColour_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me._picColour_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_0.Location = New System.Drawing.Point(245, 42)
		Me._picColour_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._picColour_0.Name = "_picColour_0"
		Me._picColour_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_0.Size = New System.Drawing.Size(28, 29)
		Me._picColour_0.TabIndex = 66
		Me._picColour_0.TabStop = False
		'
		'_Frame4_0
		'
		Me._Frame4_0.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_0.Controls.Add(Me._optDotted_0)
		Me._Frame4_0.Controls.Add(Me._optSolid_0)
		Me._Frame4_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_0.Location = New System.Drawing.Point(293, 31)
		Me._Frame4_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_0.Name = "_Frame4_0"
		Me._Frame4_0.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_0.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_0.TabIndex = 36
		Me._Frame4_0.TabStop = False
		'
		'_optDotted_0
		'
		Me._optDotted_0.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_0.Checked = True
		Me._optDotted_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_0.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_0.Name = "_optDotted_0"
		Me._optDotted_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_0.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_0.TabIndex = 38
		Me._optDotted_0.TabStop = True
		Me._optDotted_0.UseVisualStyleBackColor = True
		'
		'_optSolid_0
		'
		Me._optSolid_0.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_0.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_0.Name = "_optSolid_0"
		Me._optSolid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_0.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_0.TabIndex = 37
		Me._optSolid_0.TabStop = True
		Me._optSolid_0.UseVisualStyleBackColor = True
		'
		'_txtFib_9
		'
		Me._txtFib_9.AcceptsReturn = True
		Me._txtFib_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_9.Location = New System.Drawing.Point(153, 330)
		Me._txtFib_9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_9.MaxLength = 0
		Me._txtFib_9.Name = "_txtFib_9"
		Me._txtFib_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_9.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_9.TabIndex = 25
		Me._txtFib_9.Text = "0"
		Me._txtFib_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtFib_9.Visible = False
		'
		'_txtFib_8
		'
		Me._txtFib_8.AcceptsReturn = True
		Me._txtFib_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_8.Location = New System.Drawing.Point(153, 298)
		Me._txtFib_8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_8.MaxLength = 0
		Me._txtFib_8.Name = "_txtFib_8"
		Me._txtFib_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_8.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_8.TabIndex = 24
		Me._txtFib_8.Text = "0"
		Me._txtFib_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtFib_8.Visible = False
		'
		'_txtFib_7
		'
		Me._txtFib_7.AcceptsReturn = True
		Me._txtFib_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_7.Location = New System.Drawing.Point(153, 265)
		Me._txtFib_7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_7.MaxLength = 0
		Me._txtFib_7.Name = "_txtFib_7"
		Me._txtFib_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_7.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_7.TabIndex = 21
		Me._txtFib_7.Text = "0"
		Me._txtFib_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtFib_7.Visible = False
		'
		'_txtFib_6
		'
		Me._txtFib_6.AcceptsReturn = True
		Me._txtFib_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_6.Location = New System.Drawing.Point(153, 234)
		Me._txtFib_6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_6.MaxLength = 0
		Me._txtFib_6.Name = "_txtFib_6"
		Me._txtFib_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_6.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_6.TabIndex = 19
		Me._txtFib_6.Text = "0"
		Me._txtFib_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me._txtFib_6.Visible = False
		'
		'_txtFib_5
		'
		Me._txtFib_5.AcceptsReturn = True
		Me._txtFib_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_5.Location = New System.Drawing.Point(153, 201)
		Me._txtFib_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_5.MaxLength = 0
		Me._txtFib_5.Name = "_txtFib_5"
		Me._txtFib_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_5.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_5.TabIndex = 12
		Me._txtFib_5.Text = "0"
		Me._txtFib_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtFib_4
		'
		Me._txtFib_4.AcceptsReturn = True
		Me._txtFib_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_4.Location = New System.Drawing.Point(153, 170)
		Me._txtFib_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_4.MaxLength = 0
		Me._txtFib_4.Name = "_txtFib_4"
		Me._txtFib_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_4.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_4.TabIndex = 11
		Me._txtFib_4.Text = "0"
		Me._txtFib_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtFib_3
		'
		Me._txtFib_3.AcceptsReturn = True
		Me._txtFib_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_3.Location = New System.Drawing.Point(153, 139)
		Me._txtFib_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_3.MaxLength = 0
		Me._txtFib_3.Name = "_txtFib_3"
		Me._txtFib_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_3.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_3.TabIndex = 10
		Me._txtFib_3.Text = "0"
		Me._txtFib_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtFib_2
		'
		Me._txtFib_2.AcceptsReturn = True
		Me._txtFib_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_2.Location = New System.Drawing.Point(153, 106)
		Me._txtFib_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_2.MaxLength = 0
		Me._txtFib_2.Name = "_txtFib_2"
		Me._txtFib_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_2.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_2.TabIndex = 9
		Me._txtFib_2.Text = "0"
		Me._txtFib_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtFib_1
		'
		Me._txtFib_1.AcceptsReturn = True
		Me._txtFib_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_1.Location = New System.Drawing.Point(153, 75)
		Me._txtFib_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_1.MaxLength = 0
		Me._txtFib_1.Name = "_txtFib_1"
		Me._txtFib_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_1.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_1.TabIndex = 8
		Me._txtFib_1.Text = "0"
		Me._txtFib_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_txtFib_0
		'
		Me._txtFib_0.AcceptsReturn = True
		Me._txtFib_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtFib_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFib_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFib_0.Location = New System.Drawing.Point(153, 42)
		Me._txtFib_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._txtFib_0.MaxLength = 0
		Me._txtFib_0.Name = "_txtFib_0"
		Me._txtFib_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFib_0.Size = New System.Drawing.Size(68, 25)
		Me._txtFib_0.TabIndex = 7
		Me._txtFib_0.Text = "0"
		Me._txtFib_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'_Frame4_1
		'
		Me._Frame4_1.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_1.Controls.Add(Me._optSolid_1)
		Me._Frame4_1.Controls.Add(Me._optDotted_1)
		Me._Frame4_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_1.Location = New System.Drawing.Point(293, 64)
		Me._Frame4_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_1.Name = "_Frame4_1"
		Me._Frame4_1.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_1.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_1.TabIndex = 39
		Me._Frame4_1.TabStop = False
		'
		'_optSolid_1
		'
		Me._optSolid_1.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_1.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_1.Name = "_optSolid_1"
		Me._optSolid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_1.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_1.TabIndex = 41
		Me._optSolid_1.TabStop = True
		Me._optSolid_1.UseVisualStyleBackColor = True
		'
		'_optDotted_1
		'
		Me._optDotted_1.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_1.Checked = True
		Me._optDotted_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_1.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_1.Name = "_optDotted_1"
		Me._optDotted_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_1.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_1.TabIndex = 40
		Me._optDotted_1.TabStop = True
		Me._optDotted_1.UseVisualStyleBackColor = True
		'
		'_Frame4_2
		'
		Me._Frame4_2.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_2.Controls.Add(Me._optSolid_2)
		Me._Frame4_2.Controls.Add(Me._optDotted_2)
		Me._Frame4_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_2.Location = New System.Drawing.Point(293, 95)
		Me._Frame4_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_2.Name = "_Frame4_2"
		Me._Frame4_2.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_2.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_2.TabIndex = 42
		Me._Frame4_2.TabStop = False
		'
		'_optSolid_2
		'
		Me._optSolid_2.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_2.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_2.Name = "_optSolid_2"
		Me._optSolid_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_2.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_2.TabIndex = 44
		Me._optSolid_2.TabStop = True
		Me._optSolid_2.UseVisualStyleBackColor = True
		'
		'_optDotted_2
		'
		Me._optDotted_2.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_2.Checked = True
		Me._optDotted_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_2.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_2.Name = "_optDotted_2"
		Me._optDotted_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_2.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_2.TabIndex = 43
		Me._optDotted_2.TabStop = True
		Me._optDotted_2.UseVisualStyleBackColor = True
		'
		'_Frame4_3
		'
		Me._Frame4_3.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_3.Controls.Add(Me._optSolid_3)
		Me._Frame4_3.Controls.Add(Me._optDotted_3)
		Me._Frame4_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_3.Location = New System.Drawing.Point(293, 128)
		Me._Frame4_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_3.Name = "_Frame4_3"
		Me._Frame4_3.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_3.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_3.TabIndex = 45
		Me._Frame4_3.TabStop = False
		'
		'_optSolid_3
		'
		Me._optSolid_3.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_3.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_3.Name = "_optSolid_3"
		Me._optSolid_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_3.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_3.TabIndex = 47
		Me._optSolid_3.TabStop = True
		Me._optSolid_3.UseVisualStyleBackColor = True
		'
		'_optDotted_3
		'
		Me._optDotted_3.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_3.Checked = True
		Me._optDotted_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_3.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_3.Name = "_optDotted_3"
		Me._optDotted_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_3.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_3.TabIndex = 46
		Me._optDotted_3.TabStop = True
		Me._optDotted_3.UseVisualStyleBackColor = True
		'
		'_Frame4_4
		'
		Me._Frame4_4.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_4.Controls.Add(Me._optSolid_4)
		Me._Frame4_4.Controls.Add(Me._optDotted_4)
		Me._Frame4_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_4.Location = New System.Drawing.Point(293, 160)
		Me._Frame4_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_4.Name = "_Frame4_4"
		Me._Frame4_4.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_4.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_4.TabIndex = 48
		Me._Frame4_4.TabStop = False
		'
		'_optSolid_4
		'
		Me._optSolid_4.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_4.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_4.Name = "_optSolid_4"
		Me._optSolid_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_4.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_4.TabIndex = 50
		Me._optSolid_4.TabStop = True
		Me._optSolid_4.UseVisualStyleBackColor = True
		'
		'_optDotted_4
		'
		Me._optDotted_4.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_4.Checked = True
		Me._optDotted_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_4.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_4.Name = "_optDotted_4"
		Me._optDotted_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_4.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_4.TabIndex = 49
		Me._optDotted_4.TabStop = True
		Me._optDotted_4.UseVisualStyleBackColor = True
		'
		'_Frame4_5
		'
		Me._Frame4_5.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_5.Controls.Add(Me._optSolid_5)
		Me._Frame4_5.Controls.Add(Me._optDotted_5)
		Me._Frame4_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_5.Location = New System.Drawing.Point(293, 191)
		Me._Frame4_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_5.Name = "_Frame4_5"
		Me._Frame4_5.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_5.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_5.TabIndex = 51
		Me._Frame4_5.TabStop = False
		'
		'_optSolid_5
		'
		Me._optSolid_5.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_5.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_5.Name = "_optSolid_5"
		Me._optSolid_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_5.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_5.TabIndex = 53
		Me._optSolid_5.TabStop = True
		Me._optSolid_5.UseVisualStyleBackColor = True
		'
		'_optDotted_5
		'
		Me._optDotted_5.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_5.Checked = True
		Me._optDotted_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_5.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_5.Name = "_optDotted_5"
		Me._optDotted_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_5.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_5.TabIndex = 52
		Me._optDotted_5.TabStop = True
		Me._optDotted_5.UseVisualStyleBackColor = True
		'
		'_Frame4_6
		'
		Me._Frame4_6.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_6.Controls.Add(Me._optSolid_6)
		Me._Frame4_6.Controls.Add(Me._optDotted_6)
		Me._Frame4_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_6.Location = New System.Drawing.Point(293, 224)
		Me._Frame4_6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_6.Name = "_Frame4_6"
		Me._Frame4_6.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_6.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_6.TabIndex = 54
		Me._Frame4_6.TabStop = False
		'
		'_optSolid_6
		'
		Me._optSolid_6.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_6.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_6.Name = "_optSolid_6"
		Me._optSolid_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_6.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_6.TabIndex = 56
		Me._optSolid_6.TabStop = True
		Me._optSolid_6.UseVisualStyleBackColor = True
		'
		'_optDotted_6
		'
		Me._optDotted_6.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_6.Checked = True
		Me._optDotted_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_6.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_6.Name = "_optDotted_6"
		Me._optDotted_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_6.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_6.TabIndex = 55
		Me._optDotted_6.TabStop = True
		Me._optDotted_6.UseVisualStyleBackColor = True
		'
		'_Frame4_7
		'
		Me._Frame4_7.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_7.Controls.Add(Me._optSolid_7)
		Me._Frame4_7.Controls.Add(Me._optDotted_7)
		Me._Frame4_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_7.Location = New System.Drawing.Point(293, 255)
		Me._Frame4_7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_7.Name = "_Frame4_7"
		Me._Frame4_7.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_7.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_7.TabIndex = 57
		Me._Frame4_7.TabStop = False
		'
		'_optSolid_7
		'
		Me._optSolid_7.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_7.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_7.Name = "_optSolid_7"
		Me._optSolid_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_7.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_7.TabIndex = 59
		Me._optSolid_7.TabStop = True
		Me._optSolid_7.UseVisualStyleBackColor = True
		'
		'_optDotted_7
		'
		Me._optDotted_7.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_7.Checked = True
		Me._optDotted_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_7.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_7.Name = "_optDotted_7"
		Me._optDotted_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_7.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_7.TabIndex = 58
		Me._optDotted_7.TabStop = True
		Me._optDotted_7.UseVisualStyleBackColor = True
		'
		'_Frame4_8
		'
		Me._Frame4_8.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_8.Controls.Add(Me._optSolid_8)
		Me._Frame4_8.Controls.Add(Me._optDotted_8)
		Me._Frame4_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_8.Location = New System.Drawing.Point(293, 286)
		Me._Frame4_8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_8.Name = "_Frame4_8"
		Me._Frame4_8.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_8.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_8.TabIndex = 60
		Me._Frame4_8.TabStop = False
		'
		'_optSolid_8
		'
		Me._optSolid_8.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_8.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_8.Name = "_optSolid_8"
		Me._optSolid_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_8.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_8.TabIndex = 62
		Me._optSolid_8.TabStop = True
		Me._optSolid_8.UseVisualStyleBackColor = True
		'
		'_optDotted_8
		'
		Me._optDotted_8.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_8.Checked = True
		Me._optDotted_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_8.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_8.Name = "_optDotted_8"
		Me._optDotted_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_8.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_8.TabIndex = 61
		Me._optDotted_8.TabStop = True
		Me._optDotted_8.UseVisualStyleBackColor = True
		'
		'_Frame4_9
		'
		Me._Frame4_9.BackColor = System.Drawing.SystemColors.Control
		Me._Frame4_9.Controls.Add(Me._optSolid_9)
		Me._Frame4_9.Controls.Add(Me._optDotted_9)
		Me._Frame4_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Frame4_9.Location = New System.Drawing.Point(293, 319)
		Me._Frame4_9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._Frame4_9.Name = "_Frame4_9"
		Me._Frame4_9.Padding = New System.Windows.Forms.Padding(0)
		Me._Frame4_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Frame4_9.Size = New System.Drawing.Size(85, 39)
		Me._Frame4_9.TabIndex = 63
		Me._Frame4_9.TabStop = False
		'
		'_optSolid_9
		'
		Me._optSolid_9.BackColor = System.Drawing.SystemColors.Control
		Me._optSolid_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._optSolid_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optSolid_9.Location = New System.Drawing.Point(9, 16)
		Me._optSolid_9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optSolid_9.Name = "_optSolid_9"
		Me._optSolid_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optSolid_9.Size = New System.Drawing.Size(19, 18)
		Me._optSolid_9.TabIndex = 65
		Me._optSolid_9.TabStop = True
		Me._optSolid_9.UseVisualStyleBackColor = True
		'
		'_optDotted_9
		'
		Me._optDotted_9.BackColor = System.Drawing.SystemColors.Control
		Me._optDotted_9.Checked = True
		Me._optDotted_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._optDotted_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._optDotted_9.Location = New System.Drawing.Point(57, 16)
		Me._optDotted_9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me._optDotted_9.Name = "_optDotted_9"
		Me._optDotted_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optDotted_9.Size = New System.Drawing.Size(19, 18)
		Me._optDotted_9.TabIndex = 64
		Me._optDotted_9.TabStop = True
		Me._optDotted_9.UseVisualStyleBackColor = True
		'
		'_Label3_2
		'
		Me._Label3_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_2.Location = New System.Drawing.Point(218, 16)
		Me._Label3_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._Label3_2.Name = "_Label3_2"
		Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_2.Size = New System.Drawing.Size(60, 18)
		Me._Label3_2.TabIndex = 35
		Me._Label3_2.Text = "Colour"
		Me._Label3_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label3_1
		'
		Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_1.Location = New System.Drawing.Point(272, 16)
		Me._Label3_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._Label3_1.Name = "_Label3_1"
		Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_1.Size = New System.Drawing.Size(55, 18)
		Me._Label3_1.TabIndex = 34
		Me._Label3_1.Text = "Solid"
		Me._Label3_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label3_0
		'
		Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_0.Location = New System.Drawing.Point(331, 16)
		Me._Label3_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._Label3_0.Name = "_Label3_0"
		Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_0.Size = New System.Drawing.Size(54, 18)
		Me._Label3_0.TabIndex = 33
		Me._Label3_0.Text = "Dotted"
		Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_lblFib_9
		'
		Me._lblFib_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_9.Location = New System.Drawing.Point(9, 335)
		Me._lblFib_9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_9.Name = "_lblFib_9"
		Me._lblFib_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_9.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_9.TabIndex = 27
		Me._lblFib_9.Text = "Fib"
		Me._lblFib_9.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_8
		'
		Me._lblFib_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_8.Location = New System.Drawing.Point(9, 303)
		Me._lblFib_8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_8.Name = "_lblFib_8"
		Me._lblFib_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_8.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_8.TabIndex = 26
		Me._lblFib_8.Text = "Fib"
		Me._lblFib_8.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_7
		'
		Me._lblFib_7.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_7.Location = New System.Drawing.Point(9, 271)
		Me._lblFib_7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_7.Name = "_lblFib_7"
		Me._lblFib_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_7.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_7.TabIndex = 22
		Me._lblFib_7.Text = "Fib"
		Me._lblFib_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_6
		'
		Me._lblFib_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_6.Location = New System.Drawing.Point(9, 239)
		Me._lblFib_6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_6.Name = "_lblFib_6"
		Me._lblFib_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_6.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_6.TabIndex = 20
		Me._lblFib_6.Text = "Fib"
		Me._lblFib_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_5
		'
		Me._lblFib_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_5.Location = New System.Drawing.Point(9, 207)
		Me._lblFib_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_5.Name = "_lblFib_5"
		Me._lblFib_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_5.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_5.TabIndex = 6
		Me._lblFib_5.Text = "Fib"
		Me._lblFib_5.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_4
		'
		Me._lblFib_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_4.Location = New System.Drawing.Point(9, 175)
		Me._lblFib_4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_4.Name = "_lblFib_4"
		Me._lblFib_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_4.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_4.TabIndex = 5
		Me._lblFib_4.Text = "Fib"
		Me._lblFib_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_3
		'
		Me._lblFib_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_3.Location = New System.Drawing.Point(9, 144)
		Me._lblFib_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_3.Name = "_lblFib_3"
		Me._lblFib_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_3.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_3.TabIndex = 4
		Me._lblFib_3.Text = "Fib"
		Me._lblFib_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_2
		'
		Me._lblFib_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_2.Location = New System.Drawing.Point(9, 111)
		Me._lblFib_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_2.Name = "_lblFib_2"
		Me._lblFib_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_2.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_2.TabIndex = 3
		Me._lblFib_2.Text = "Fib"
		Me._lblFib_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_1
		'
		Me._lblFib_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_1.Location = New System.Drawing.Point(9, 80)
		Me._lblFib_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_1.Name = "_lblFib_1"
		Me._lblFib_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFib_1.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_1.TabIndex = 2
		Me._lblFib_1.Text = "Fib"
		Me._lblFib_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_lblFib_0
		'
		Me._lblFib_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFib_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFib_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblFib_0.Location = New System.Drawing.Point(9, 46)
		Me._lblFib_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me._lblFib_0.Name = "_lblFib_0"
		Me._lblFib_0.Size = New System.Drawing.Size(131, 24)
		Me._lblFib_0.TabIndex = 1
		Me._lblFib_0.Text = "Fib"
		Me._lblFib_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(44, 456)
		Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(68, 24)
		Me.Label2.TabIndex = 23
		Me.Label2.Text = "Total lines:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmFibSetup
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(404, 586)
		Me.Controls.Add(Me.chkHideDiagonal)
		Me.Controls.Add(Me._optNumberFib_4)
		Me.Controls.Add(Me._optNumberFib_3)
		Me.Controls.Add(Me._optNumberFib_2)
		Me.Controls.Add(Me._optNumberFib_1)
		Me.Controls.Add(Me._optNumberFib_0)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Label2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(4, 28)
		Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFibSetup"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Retracement Tool Percentages"
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me._picColour_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me._Frame4_0.ResumeLayout(False)
		Me._Frame4_1.ResumeLayout(False)
		Me._Frame4_2.ResumeLayout(False)
		Me._Frame4_3.ResumeLayout(False)
		Me._Frame4_4.ResumeLayout(False)
		Me._Frame4_5.ResumeLayout(False)
		Me._Frame4_6.ResumeLayout(False)
		Me._Frame4_7.ResumeLayout(False)
		Me._Frame4_8.ResumeLayout(False)
		Me._Frame4_9.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
