<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSetupIndexTitles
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
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents _txtCode_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_0 As System.Windows.Forms.TextBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents _txtIndex_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_0 As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents _Label1_7 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        cmdHelp = New System.Windows.Forms.Button()
        _txtCode_9 = New System.Windows.Forms.TextBox()
        _txtCode_8 = New System.Windows.Forms.TextBox()
        _txtCode_7 = New System.Windows.Forms.TextBox()
        _txtCode_6 = New System.Windows.Forms.TextBox()
        _txtCode_5 = New System.Windows.Forms.TextBox()
        _txtCode_4 = New System.Windows.Forms.TextBox()
        _txtCode_3 = New System.Windows.Forms.TextBox()
        _txtCode_2 = New System.Windows.Forms.TextBox()
        _txtCode_1 = New System.Windows.Forms.TextBox()
        _txtCode_0 = New System.Windows.Forms.TextBox()
        cmdExit = New System.Windows.Forms.Button()
        cmdSave = New System.Windows.Forms.Button()
        _txtIndex_9 = New System.Windows.Forms.TextBox()
        _txtIndex_8 = New System.Windows.Forms.TextBox()
        _txtIndex_7 = New System.Windows.Forms.TextBox()
        _txtIndex_6 = New System.Windows.Forms.TextBox()
        _txtIndex_5 = New System.Windows.Forms.TextBox()
        _txtIndex_4 = New System.Windows.Forms.TextBox()
        _txtIndex_3 = New System.Windows.Forms.TextBox()
        _txtIndex_2 = New System.Windows.Forms.TextBox()
        _txtIndex_1 = New System.Windows.Forms.TextBox()
        _txtIndex_0 = New System.Windows.Forms.TextBox()
        Label5 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        _Label1_9 = New System.Windows.Forms.Label()
        _Label1_8 = New System.Windows.Forms.Label()
        _Label1_7 = New System.Windows.Forms.Label()
        _Label1_6 = New System.Windows.Forms.Label()
        _Label1_5 = New System.Windows.Forms.Label()
        _Label1_4 = New System.Windows.Forms.Label()
        _Label1_3 = New System.Windows.Forms.Label()
        _Label1_2 = New System.Windows.Forms.Label()
        _Label1_1 = New System.Windows.Forms.Label()
        _Label1_0 = New System.Windows.Forms.Label()
        SuspendLayout()
        '
        'cmdHelp
        '
        cmdHelp.BackColor = System.Drawing.SystemColors.Control
        cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        cmdHelp.Location = New System.Drawing.Point(165, 277)
        cmdHelp.Name = "cmdHelp"
        cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdHelp.Size = New System.Drawing.Size(82, 35)
        cmdHelp.TabIndex = 11
        cmdHelp.Text = "Help"
        cmdHelp.UseVisualStyleBackColor = True
        '
        '_txtCode_9
        '
        _txtCode_9.AcceptsReturn = True
        _txtCode_9.BackColor = System.Drawing.SystemColors.Window
        _txtCode_9.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_9.Enabled = False
        _txtCode_9.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_9.Location = New System.Drawing.Point(505, 205)
        _txtCode_9.MaxLength = 10
        _txtCode_9.Name = "_txtCode_9"
        _txtCode_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_9.Size = New System.Drawing.Size(62, 22)
        _txtCode_9.TabIndex = 32
        _txtCode_9.Text = "Watch 1"
        '
        '_txtCode_8
        '
        _txtCode_8.AcceptsReturn = True
        _txtCode_8.BackColor = System.Drawing.SystemColors.Window
        _txtCode_8.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_8.Enabled = False
        _txtCode_8.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_8.Location = New System.Drawing.Point(505, 170)
        _txtCode_8.MaxLength = 10
        _txtCode_8.Name = "_txtCode_8"
        _txtCode_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_8.Size = New System.Drawing.Size(62, 22)
        _txtCode_8.TabIndex = 31
        _txtCode_8.Text = "Watch 1"
        '
        '_txtCode_7
        '
        _txtCode_7.AcceptsReturn = True
        _txtCode_7.BackColor = System.Drawing.SystemColors.Window
        _txtCode_7.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_7.Enabled = False
        _txtCode_7.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_7.Location = New System.Drawing.Point(505, 135)
        _txtCode_7.MaxLength = 10
        _txtCode_7.Name = "_txtCode_7"
        _txtCode_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_7.Size = New System.Drawing.Size(62, 22)
        _txtCode_7.TabIndex = 30
        _txtCode_7.Text = "Watch 1"
        '
        '_txtCode_6
        '
        _txtCode_6.AcceptsReturn = True
        _txtCode_6.BackColor = System.Drawing.SystemColors.Window
        _txtCode_6.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_6.Enabled = False
        _txtCode_6.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_6.Location = New System.Drawing.Point(505, 100)
        _txtCode_6.MaxLength = 10
        _txtCode_6.Name = "_txtCode_6"
        _txtCode_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_6.Size = New System.Drawing.Size(62, 22)
        _txtCode_6.TabIndex = 29
        _txtCode_6.Text = "Watch 1"
        '
        '_txtCode_5
        '
        _txtCode_5.AcceptsReturn = True
        _txtCode_5.BackColor = System.Drawing.SystemColors.Window
        _txtCode_5.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_5.Enabled = False
        _txtCode_5.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_5.Location = New System.Drawing.Point(505, 65)
        _txtCode_5.MaxLength = 10
        _txtCode_5.Name = "_txtCode_5"
        _txtCode_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_5.Size = New System.Drawing.Size(62, 22)
        _txtCode_5.TabIndex = 28
        _txtCode_5.Text = "Watch 1"
        '
        '_txtCode_4
        '
        _txtCode_4.AcceptsReturn = True
        _txtCode_4.BackColor = System.Drawing.SystemColors.Window
        _txtCode_4.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_4.Enabled = False
        _txtCode_4.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_4.Location = New System.Drawing.Point(210, 205)
        _txtCode_4.MaxLength = 10
        _txtCode_4.Name = "_txtCode_4"
        _txtCode_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_4.Size = New System.Drawing.Size(62, 22)
        _txtCode_4.TabIndex = 27
        _txtCode_4.Text = "Watch 1"
        '
        '_txtCode_3
        '
        _txtCode_3.AcceptsReturn = True
        _txtCode_3.BackColor = System.Drawing.SystemColors.Window
        _txtCode_3.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_3.Enabled = False
        _txtCode_3.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_3.Location = New System.Drawing.Point(210, 170)
        _txtCode_3.MaxLength = 10
        _txtCode_3.Name = "_txtCode_3"
        _txtCode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_3.Size = New System.Drawing.Size(62, 22)
        _txtCode_3.TabIndex = 26
        _txtCode_3.Text = "Watch 1"
        '
        '_txtCode_2
        '
        _txtCode_2.AcceptsReturn = True
        _txtCode_2.BackColor = System.Drawing.SystemColors.Window
        _txtCode_2.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_2.Enabled = False
        _txtCode_2.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_2.Location = New System.Drawing.Point(210, 135)
        _txtCode_2.MaxLength = 10
        _txtCode_2.Name = "_txtCode_2"
        _txtCode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_2.Size = New System.Drawing.Size(62, 22)
        _txtCode_2.TabIndex = 25
        _txtCode_2.Text = "Watch 1"
        '
        '_txtCode_1
        '
        _txtCode_1.AcceptsReturn = True
        _txtCode_1.BackColor = System.Drawing.SystemColors.Window
        _txtCode_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_1.Enabled = False
        _txtCode_1.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_1.Location = New System.Drawing.Point(210, 100)
        _txtCode_1.MaxLength = 10
        _txtCode_1.Name = "_txtCode_1"
        _txtCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_1.Size = New System.Drawing.Size(62, 22)
        _txtCode_1.TabIndex = 24
        _txtCode_1.Text = "Watch 1"
        '
        '_txtCode_0
        '
        _txtCode_0.AcceptsReturn = True
        _txtCode_0.BackColor = System.Drawing.SystemColors.Window
        _txtCode_0.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCode_0.Enabled = False
        _txtCode_0.ForeColor = System.Drawing.SystemColors.WindowText
        _txtCode_0.Location = New System.Drawing.Point(210, 65)
        _txtCode_0.MaxLength = 10
        _txtCode_0.Name = "_txtCode_0"
        _txtCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCode_0.Size = New System.Drawing.Size(62, 22)
        _txtCode_0.TabIndex = 23
        _txtCode_0.Text = "IDX1"
        '
        'cmdExit
        '
        cmdExit.BackColor = System.Drawing.SystemColors.Control
        cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        cmdExit.Location = New System.Drawing.Point(25, 273)
        cmdExit.Name = "cmdExit"
        cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdExit.Size = New System.Drawing.Size(102, 39)
        cmdExit.TabIndex = 10
        cmdExit.Text = "Exit"
        cmdExit.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        cmdSave.BackColor = System.Drawing.SystemColors.Control
        cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        cmdSave.Location = New System.Drawing.Point(460, 273)
        cmdSave.Name = "cmdSave"
        cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmdSave.Size = New System.Drawing.Size(102, 39)
        cmdSave.TabIndex = 12
        cmdSave.Text = "Save"
        cmdSave.UseVisualStyleBackColor = True
        '
        '_txtIndex_9
        '
        _txtIndex_9.AcceptsReturn = True
        _txtIndex_9.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_9.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_9.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_9.Location = New System.Drawing.Point(330, 205)
        _txtIndex_9.MaxLength = 15
        _txtIndex_9.Name = "_txtIndex_9"
        _txtIndex_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_9.Size = New System.Drawing.Size(167, 22)
        _txtIndex_9.TabIndex = 9
        _txtIndex_9.Text = "Watch 1"
        '
        '_txtIndex_8
        '
        _txtIndex_8.AcceptsReturn = True
        _txtIndex_8.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_8.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_8.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_8.Location = New System.Drawing.Point(330, 170)
        _txtIndex_8.MaxLength = 15
        _txtIndex_8.Name = "_txtIndex_8"
        _txtIndex_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_8.Size = New System.Drawing.Size(167, 22)
        _txtIndex_8.TabIndex = 8
        _txtIndex_8.Text = "Watch 1"
        '
        '_txtIndex_7
        '
        _txtIndex_7.AcceptsReturn = True
        _txtIndex_7.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_7.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_7.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_7.Location = New System.Drawing.Point(330, 135)
        _txtIndex_7.MaxLength = 15
        _txtIndex_7.Name = "_txtIndex_7"
        _txtIndex_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_7.Size = New System.Drawing.Size(167, 22)
        _txtIndex_7.TabIndex = 7
        _txtIndex_7.Text = "Watch 1"
        '
        '_txtIndex_6
        '
        _txtIndex_6.AcceptsReturn = True
        _txtIndex_6.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_6.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_6.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_6.Location = New System.Drawing.Point(330, 100)
        _txtIndex_6.MaxLength = 15
        _txtIndex_6.Name = "_txtIndex_6"
        _txtIndex_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_6.Size = New System.Drawing.Size(167, 22)
        _txtIndex_6.TabIndex = 6
        _txtIndex_6.Text = "Watch 1"
        '
        '_txtIndex_5
        '
        _txtIndex_5.AcceptsReturn = True
        _txtIndex_5.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_5.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_5.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_5.Location = New System.Drawing.Point(330, 65)
        _txtIndex_5.MaxLength = 15
        _txtIndex_5.Name = "_txtIndex_5"
        _txtIndex_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_5.Size = New System.Drawing.Size(167, 22)
        _txtIndex_5.TabIndex = 5
        _txtIndex_5.Text = "Watch 1"
        '
        '_txtIndex_4
        '
        _txtIndex_4.AcceptsReturn = True
        _txtIndex_4.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_4.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_4.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_4.Location = New System.Drawing.Point(40, 205)
        _txtIndex_4.MaxLength = 15
        _txtIndex_4.Name = "_txtIndex_4"
        _txtIndex_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_4.Size = New System.Drawing.Size(167, 22)
        _txtIndex_4.TabIndex = 4
        _txtIndex_4.Text = "Watch 1"
        '
        '_txtIndex_3
        '
        _txtIndex_3.AcceptsReturn = True
        _txtIndex_3.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_3.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_3.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_3.Location = New System.Drawing.Point(40, 170)
        _txtIndex_3.MaxLength = 15
        _txtIndex_3.Name = "_txtIndex_3"
        _txtIndex_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_3.Size = New System.Drawing.Size(167, 22)
        _txtIndex_3.TabIndex = 3
        _txtIndex_3.Text = "Watch 1"
        '
        '_txtIndex_2
        '
        _txtIndex_2.AcceptsReturn = True
        _txtIndex_2.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_2.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_2.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_2.Location = New System.Drawing.Point(40, 135)
        _txtIndex_2.MaxLength = 15
        _txtIndex_2.Name = "_txtIndex_2"
        _txtIndex_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_2.Size = New System.Drawing.Size(167, 22)
        _txtIndex_2.TabIndex = 2
        _txtIndex_2.Text = "Watch 1"
        '
        '_txtIndex_1
        '
        _txtIndex_1.AcceptsReturn = True
        _txtIndex_1.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_1.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_1.Location = New System.Drawing.Point(40, 100)
        _txtIndex_1.MaxLength = 15
        _txtIndex_1.Name = "_txtIndex_1"
        _txtIndex_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_1.Size = New System.Drawing.Size(167, 22)
        _txtIndex_1.TabIndex = 1
        _txtIndex_1.Text = "Watch 1"
        '
        '_txtIndex_0
        '
        _txtIndex_0.AcceptsReturn = True
        _txtIndex_0.BackColor = System.Drawing.SystemColors.Window
        _txtIndex_0.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtIndex_0.ForeColor = System.Drawing.SystemColors.WindowText
        _txtIndex_0.Location = New System.Drawing.Point(40, 65)
        _txtIndex_0.MaxLength = 15
        _txtIndex_0.Name = "_txtIndex_0"
        _txtIndex_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtIndex_0.Size = New System.Drawing.Size(167, 22)
        _txtIndex_0.TabIndex = 0
        _txtIndex_0.Text = "Watch 1"
        '
        'Label5
        '
        Label5.BackColor = System.Drawing.SystemColors.Control
        Label5.Cursor = System.Windows.Forms.Cursors.Default
        Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Label5.Location = New System.Drawing.Point(335, 45)
        Label5.Name = "Label5"
        Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label5.Size = New System.Drawing.Size(132, 22)
        Label5.TabIndex = 36
        Label5.Text = "Title"
        '
        'Label4
        '
        Label4.BackColor = System.Drawing.SystemColors.Control
        Label4.Cursor = System.Windows.Forms.Cursors.Default
        Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Label4.Location = New System.Drawing.Point(45, 45)
        Label4.Name = "Label4"
        Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label4.Size = New System.Drawing.Size(132, 22)
        Label4.TabIndex = 35
        Label4.Text = "Title"
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.SystemColors.Control
        Label3.Cursor = System.Windows.Forms.Cursors.Default
        Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Label3.Location = New System.Drawing.Point(510, 45)
        Label3.Name = "Label3"
        Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label3.Size = New System.Drawing.Size(52, 22)
        Label3.TabIndex = 34
        Label3.Text = "Code"
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.SystemColors.Control
        Label2.Cursor = System.Windows.Forms.Cursors.Default
        Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Label2.Location = New System.Drawing.Point(215, 45)
        Label2.Name = "Label2"
        Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label2.Size = New System.Drawing.Size(52, 22)
        Label2.TabIndex = 33
        Label2.Text = "Code"
        '
        '_Label1_9
        '
        _Label1_9.BackColor = System.Drawing.SystemColors.Control
        _Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_9.Location = New System.Drawing.Point(305, 210)
        _Label1_9.Name = "_Label1_9"
        _Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_9.Size = New System.Drawing.Size(22, 22)
        _Label1_9.TabIndex = 22
        _Label1_9.Text = "1"
        '
        '_Label1_8
        '
        _Label1_8.BackColor = System.Drawing.SystemColors.Control
        _Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_8.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_8.Location = New System.Drawing.Point(305, 175)
        _Label1_8.Name = "_Label1_8"
        _Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_8.Size = New System.Drawing.Size(22, 22)
        _Label1_8.TabIndex = 21
        _Label1_8.Text = "1"
        '
        '_Label1_7
        '
        _Label1_7.BackColor = System.Drawing.SystemColors.Control
        _Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_7.Location = New System.Drawing.Point(305, 140)
        _Label1_7.Name = "_Label1_7"
        _Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_7.Size = New System.Drawing.Size(22, 22)
        _Label1_7.TabIndex = 20
        _Label1_7.Text = "1"
        '
        '_Label1_6
        '
        _Label1_6.BackColor = System.Drawing.SystemColors.Control
        _Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_6.Location = New System.Drawing.Point(305, 105)
        _Label1_6.Name = "_Label1_6"
        _Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_6.Size = New System.Drawing.Size(22, 22)
        _Label1_6.TabIndex = 19
        _Label1_6.Text = "1"
        '
        '_Label1_5
        '
        _Label1_5.BackColor = System.Drawing.SystemColors.Control
        _Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_5.Location = New System.Drawing.Point(305, 70)
        _Label1_5.Name = "_Label1_5"
        _Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_5.Size = New System.Drawing.Size(22, 22)
        _Label1_5.TabIndex = 18
        _Label1_5.Text = "1"
        '
        '_Label1_4
        '
        _Label1_4.BackColor = System.Drawing.SystemColors.Control
        _Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_4.Location = New System.Drawing.Point(15, 210)
        _Label1_4.Name = "_Label1_4"
        _Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_4.Size = New System.Drawing.Size(22, 22)
        _Label1_4.TabIndex = 17
        _Label1_4.Text = "1"
        '
        '_Label1_3
        '
        _Label1_3.BackColor = System.Drawing.SystemColors.Control
        _Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_3.Location = New System.Drawing.Point(15, 175)
        _Label1_3.Name = "_Label1_3"
        _Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_3.Size = New System.Drawing.Size(22, 22)
        _Label1_3.TabIndex = 16
        _Label1_3.Text = "1"
        '
        '_Label1_2
        '
        _Label1_2.BackColor = System.Drawing.SystemColors.Control
        _Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_2.Location = New System.Drawing.Point(15, 140)
        _Label1_2.Name = "_Label1_2"
        _Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_2.Size = New System.Drawing.Size(22, 22)
        _Label1_2.TabIndex = 15
        _Label1_2.Text = "1"
        '
        '_Label1_1
        '
        _Label1_1.BackColor = System.Drawing.SystemColors.Control
        _Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_1.Location = New System.Drawing.Point(15, 105)
        _Label1_1.Name = "_Label1_1"
        _Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_1.Size = New System.Drawing.Size(22, 22)
        _Label1_1.TabIndex = 14
        _Label1_1.Text = "1"
        '
        '_Label1_0
        '
        _Label1_0.BackColor = System.Drawing.SystemColors.Control
        _Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        _Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        _Label1_0.Location = New System.Drawing.Point(15, 70)
        _Label1_0.Name = "_Label1_0"
        _Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label1_0.Size = New System.Drawing.Size(22, 22)
        _Label1_0.TabIndex = 13
        _Label1_0.Text = "1"
        '
        'frmIndexTitles
        '
        AcceptButton = cmdSave
        AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        BackColor = System.Drawing.SystemColors.Control
        CancelButton = cmdExit
        ClientSize = New System.Drawing.Size(585, 330)
        Controls.Add(cmdHelp)
        Controls.Add(_txtCode_9)
        Controls.Add(_txtCode_8)
        Controls.Add(_txtCode_7)
        Controls.Add(_txtCode_6)
        Controls.Add(_txtCode_5)
        Controls.Add(_txtCode_4)
        Controls.Add(_txtCode_3)
        Controls.Add(_txtCode_2)
        Controls.Add(_txtCode_1)
        Controls.Add(_txtCode_0)
        Controls.Add(cmdExit)
        Controls.Add(cmdSave)
        Controls.Add(_txtIndex_9)
        Controls.Add(_txtIndex_8)
        Controls.Add(_txtIndex_7)
        Controls.Add(_txtIndex_6)
        Controls.Add(_txtIndex_5)
        Controls.Add(_txtIndex_4)
        Controls.Add(_txtIndex_3)
        Controls.Add(_txtIndex_2)
        Controls.Add(_txtIndex_1)
        Controls.Add(_txtIndex_0)
        Controls.Add(Label5)
        Controls.Add(Label4)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(_Label1_9)
        Controls.Add(_Label1_8)
        Controls.Add(_Label1_7)
        Controls.Add(_Label1_6)
        Controls.Add(_Label1_5)
        Controls.Add(_Label1_4)
        Controls.Add(_Label1_3)
        Controls.Add(_Label1_2)
        Controls.Add(_Label1_1)
        Controls.Add(_Label1_0)
        Cursor = System.Windows.Forms.Cursors.Default
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Location = New System.Drawing.Point(4, 28)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmIndexTitles"
        RightToLeft = System.Windows.Forms.RightToLeft.No
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "Index Titles"
        ResumeLayout(False)
        PerformLayout()
    End Sub
#End Region 
End Class
