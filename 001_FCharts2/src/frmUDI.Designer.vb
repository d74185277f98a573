<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents chkFixedScale As System.Windows.Forms.CheckBox
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtUDIName As System.Windows.Forms.TextBox
    Public WithEvents txtPlotOffset As System.Windows.Forms.TextBox
    Public WithEvents cmbHist As System.Windows.Forms.ComboBox
    Public WithEvents chkSuppressZero As System.Windows.Forms.CheckBox
    Public WithEvents txtUDIFormula As System.Windows.Forms.TextBox
    Public WithEvents lblHistpairs As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkFixedScale = New System.Windows.Forms.CheckBox()
        Me.txtPlotOffset = New System.Windows.Forms.TextBox()
        Me.cmbHist = New System.Windows.Forms.ComboBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.picNegativeColour = New System.Windows.Forms.PictureBox()
        Me.picPositiveColour = New System.Windows.Forms.PictureBox()
        Me.txtUDIName = New System.Windows.Forms.TextBox()
        Me.chkSuppressZero = New System.Windows.Forms.CheckBox()
        Me.txtUDIFormula = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblHistpairs = New System.Windows.Forms.Label()
        Me.ListFormula = New System.Windows.Forms.ListView()
        Me.columnID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colFormula = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.optDrawHist = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdLineStyle = New System.Windows.Forms.Button()
        Me.optSingleColour = New System.Windows.Forms.RadioButton()
        Me.optMultiColour = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picLineColour = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optDrawZCHist = New System.Windows.Forms.RadioButton()
        Me.optDrawLine = New System.Windows.Forms.RadioButton()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewUDIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.fraUDI = New System.Windows.Forms.GroupBox()
        Me.chkPlotOffset = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkZeroPoint = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.picNegativeColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPositiveColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picLineColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.fraUDI.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkFixedScale
        '
        Me.chkFixedScale.BackColor = System.Drawing.Color.Transparent
        Me.chkFixedScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFixedScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFixedScale.Location = New System.Drawing.Point(444, 167)
        Me.chkFixedScale.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkFixedScale.Name = "chkFixedScale"
        Me.chkFixedScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFixedScale.Size = New System.Drawing.Size(139, 26)
        Me.chkFixedScale.TabIndex = 118
        Me.chkFixedScale.Text = "Fixed price scale"
        Me.ToolTip1.SetToolTip(Me.chkFixedScale, "Applies to all chart windows.  Displays all selected UDI charts using the same sc" &
        "ale.")
        Me.chkFixedScale.UseVisualStyleBackColor = False
        '
        'txtPlotOffset
        '
        Me.txtPlotOffset.AcceptsReturn = True
        Me.txtPlotOffset.BackColor = System.Drawing.SystemColors.Window
        Me.txtPlotOffset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPlotOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPlotOffset.Location = New System.Drawing.Point(560, 229)
        Me.txtPlotOffset.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtPlotOffset.MaxLength = 3
        Me.txtPlotOffset.Name = "txtPlotOffset"
        Me.txtPlotOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPlotOffset.Size = New System.Drawing.Size(38, 25)
        Me.txtPlotOffset.TabIndex = 15
        Me.txtPlotOffset.Text = "0"
        Me.txtPlotOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtPlotOffset, "Number of price bars to offset the plot by (-ve or +ve)")
        '
        'cmbHist
        '
        Me.cmbHist.BackColor = System.Drawing.SystemColors.Window
        Me.cmbHist.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbHist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHist.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbHist.Location = New System.Drawing.Point(206, 40)
        Me.cmbHist.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmbHist.Name = "cmbHist"
        Me.cmbHist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbHist.Size = New System.Drawing.Size(98, 25)
        Me.cmbHist.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cmbHist, "Pair this UDI with another to generate a histogram")
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(675, 221)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(68, 39)
        Me.cmdSave.TabIndex = 107
        Me.cmdSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Saves the current UDI")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.AcceptsReturn = True
        Me.txtID.BackColor = System.Drawing.SystemColors.Window
        Me.txtID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID.Location = New System.Drawing.Point(37, 17)
        Me.txtID.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtID.MaxLength = 8
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtID.Size = New System.Drawing.Size(66, 25)
        Me.txtID.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.txtID, "The ID is how you address this formula in code. ID must be UDIn, where n is a num" &
        "ber")
        '
        'picNegativeColour
        '
        Me.picNegativeColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picNegativeColour.Location = New System.Drawing.Point(278, 75)
        Me.picNegativeColour.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picNegativeColour.Name = "picNegativeColour"
        Me.picNegativeColour.Size = New System.Drawing.Size(26, 21)
        Me.picNegativeColour.TabIndex = 124
        Me.picNegativeColour.TabStop = False
        '
        'picPositiveColour
        '
        Me.picPositiveColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPositiveColour.Location = New System.Drawing.Point(278, 45)
        Me.picPositiveColour.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picPositiveColour.Name = "picPositiveColour"
        Me.picPositiveColour.Size = New System.Drawing.Size(26, 21)
        Me.picPositiveColour.TabIndex = 124
        Me.picPositiveColour.TabStop = False
        '
        'txtUDIName
        '
        Me.txtUDIName.AcceptsReturn = True
        Me.txtUDIName.BackColor = System.Drawing.SystemColors.Window
        Me.txtUDIName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUDIName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUDIName.Location = New System.Drawing.Point(190, 17)
        Me.txtUDIName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtUDIName.MaxLength = 0
        Me.txtUDIName.Name = "txtUDIName"
        Me.txtUDIName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUDIName.Size = New System.Drawing.Size(126, 25)
        Me.txtUDIName.TabIndex = 122
        '
        'chkSuppressZero
        '
        Me.chkSuppressZero.BackColor = System.Drawing.Color.Transparent
        Me.chkSuppressZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSuppressZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuppressZero.Location = New System.Drawing.Point(591, 167)
        Me.chkSuppressZero.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkSuppressZero.Name = "chkSuppressZero"
        Me.chkSuppressZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSuppressZero.Size = New System.Drawing.Size(147, 26)
        Me.chkSuppressZero.TabIndex = 17
        Me.chkSuppressZero.Text = "Hide Zero Values"
        Me.chkSuppressZero.UseVisualStyleBackColor = False
        '
        'txtUDIFormula
        '
        Me.txtUDIFormula.AcceptsReturn = True
        Me.txtUDIFormula.AcceptsTab = True
        Me.txtUDIFormula.BackColor = System.Drawing.SystemColors.Window
        Me.txtUDIFormula.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUDIFormula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUDIFormula.Location = New System.Drawing.Point(444, 52)
        Me.txtUDIFormula.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtUDIFormula.MaxLength = 0
        Me.txtUDIFormula.Multiline = True
        Me.txtUDIFormula.Name = "txtUDIFormula"
        Me.txtUDIFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUDIFormula.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUDIFormula.Size = New System.Drawing.Size(297, 98)
        Me.txtUDIFormula.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(145, 73)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(130, 25)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Negative values:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(163, 44)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(112, 25)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Positive values:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHistpairs
        '
        Me.lblHistpairs.BackColor = System.Drawing.Color.Transparent
        Me.lblHistpairs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHistpairs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHistpairs.Location = New System.Drawing.Point(122, 39)
        Me.lblHistpairs.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblHistpairs.Name = "lblHistpairs"
        Me.lblHistpairs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHistpairs.Size = New System.Drawing.Size(82, 25)
        Me.lblHistpairs.TabIndex = 9
        Me.lblHistpairs.Text = "Pair with:"
        Me.lblHistpairs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListFormula
        '
        Me.ListFormula.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListFormula.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnID, Me.colName, Me.colFormula})
        Me.ListFormula.FullRowSelect = True
        Me.ListFormula.Location = New System.Drawing.Point(10, 43)
        Me.ListFormula.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ListFormula.Name = "ListFormula"
        Me.ListFormula.Size = New System.Drawing.Size(755, 204)
        Me.ListFormula.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListFormula.TabIndex = 122
        Me.ListFormula.UseCompatibleStateImageBehavior = False
        Me.ListFormula.View = System.Windows.Forms.View.Details
        '
        'columnID
        '
        Me.columnID.Text = "ID"
        Me.columnID.Width = 71
        '
        'colName
        '
        Me.colName.Text = "Name"
        Me.colName.Width = 100
        '
        'colFormula
        '
        Me.colFormula.Text = "Formula"
        Me.colFormula.Width = 456
        '
        'optDrawHist
        '
        Me.optDrawHist.AutoSize = True
        Me.optDrawHist.Location = New System.Drawing.Point(4, 40)
        Me.optDrawHist.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optDrawHist.Name = "optDrawHist"
        Me.optDrawHist.Size = New System.Drawing.Size(91, 23)
        Me.optDrawHist.TabIndex = 131
        Me.optDrawHist.Text = "Histogram"
        Me.optDrawHist.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdLineStyle)
        Me.GroupBox1.Controls.Add(Me.optSingleColour)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.optMultiColour)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.picPositiveColour)
        Me.GroupBox1.Controls.Add(Me.picNegativeColour)
        Me.GroupBox1.Controls.Add(Me.picLineColour)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox1.Size = New System.Drawing.Size(319, 110)
        Me.GroupBox1.TabIndex = 128
        Me.GroupBox1.TabStop = False
        '
        'cmdLineStyle
        '
        Me.cmdLineStyle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdLineStyle.Location = New System.Drawing.Point(12, 75)
        Me.cmdLineStyle.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdLineStyle.Name = "cmdLineStyle"
        Me.cmdLineStyle.Size = New System.Drawing.Size(86, 25)
        Me.cmdLineStyle.TabIndex = 132
        Me.cmdLineStyle.Text = "Line Style"
        Me.cmdLineStyle.UseVisualStyleBackColor = True
        '
        'optSingleColour
        '
        Me.optSingleColour.AutoSize = True
        Me.optSingleColour.Checked = True
        Me.optSingleColour.Location = New System.Drawing.Point(12, 18)
        Me.optSingleColour.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optSingleColour.Name = "optSingleColour"
        Me.optSingleColour.Size = New System.Drawing.Size(105, 23)
        Me.optSingleColour.TabIndex = 126
        Me.optSingleColour.TabStop = True
        Me.optSingleColour.Text = "Single colour"
        Me.optSingleColour.UseVisualStyleBackColor = True
        '
        'optMultiColour
        '
        Me.optMultiColour.AutoSize = True
        Me.optMultiColour.Location = New System.Drawing.Point(12, 47)
        Me.optMultiColour.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optMultiColour.Name = "optMultiColour"
        Me.optMultiColour.Size = New System.Drawing.Size(97, 23)
        Me.optMultiColour.TabIndex = 127
        Me.optMultiColour.Text = "Multicolour"
        Me.optMultiColour.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(162, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(112, 25)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Line colour:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picLineColour
        '
        Me.picLineColour.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLineColour.Location = New System.Drawing.Point(278, 16)
        Me.picLineColour.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picLineColour.Name = "picLineColour"
        Me.picLineColour.Size = New System.Drawing.Size(26, 21)
        Me.picLineColour.TabIndex = 124
        Me.picLineColour.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(359, 20)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 19)
        Me.Label6.TabIndex = 134
        Me.Label6.Text = "Description:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 20)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 19)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "ID:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(129, 20)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 19)
        Me.Label5.TabIndex = 134
        Me.Label5.Text = "Name:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optDrawZCHist)
        Me.GroupBox2.Controls.Add(Me.optDrawLine)
        Me.GroupBox2.Controls.Add(Me.optDrawHist)
        Me.GroupBox2.Controls.Add(Me.cmbHist)
        Me.GroupBox2.Controls.Add(Me.lblHistpairs)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 156)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(319, 102)
        Me.GroupBox2.TabIndex = 132
        Me.GroupBox2.TabStop = False
        '
        'optDrawZCHist
        '
        Me.optDrawZCHist.AutoSize = True
        Me.optDrawZCHist.Location = New System.Drawing.Point(4, 69)
        Me.optDrawZCHist.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optDrawZCHist.Name = "optDrawZCHist"
        Me.optDrawZCHist.Size = New System.Drawing.Size(170, 23)
        Me.optDrawZCHist.TabIndex = 131
        Me.optDrawZCHist.Text = "Zero-Centre Histogram"
        Me.optDrawZCHist.UseVisualStyleBackColor = True
        '
        'optDrawLine
        '
        Me.optDrawLine.AutoSize = True
        Me.optDrawLine.Checked = True
        Me.optDrawLine.Location = New System.Drawing.Point(4, 11)
        Me.optDrawLine.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optDrawLine.Name = "optDrawLine"
        Me.optDrawLine.Size = New System.Drawing.Size(87, 23)
        Me.optDrawLine.TabIndex = 131
        Me.optDrawLine.TabStop = True
        Me.optDrawLine.Text = "Line chart"
        Me.optDrawLine.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescription.Location = New System.Drawing.Point(444, 17)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDescription.MaxLength = 0
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescription.Size = New System.Drawing.Size(297, 25)
        Me.txtDescription.TabIndex = 122
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(776, 33)
        Me.MenuStrip1.TabIndex = 125
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewUDIToolStripMenuItem, Me.ToolStripSeparator1, Me.ClearAllToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(51, 27)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'NewUDIToolStripMenuItem
        '
        Me.NewUDIToolStripMenuItem.Name = "NewUDIToolStripMenuItem"
        Me.NewUDIToolStripMenuItem.Size = New System.Drawing.Size(194, 28)
        Me.NewUDIToolStripMenuItem.Text = "New UDI"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(191, 6)
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(194, 28)
        Me.ClearAllToolStripMenuItem.Text = "Delete All UDIs"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManualToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(57, 27)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ManualToolStripMenuItem
        '
        Me.ManualToolStripMenuItem.Name = "ManualToolStripMenuItem"
        Me.ManualToolStripMenuItem.Size = New System.Drawing.Size(152, 28)
        Me.ManualToolStripMenuItem.Text = "Manual"
        '
        'fraUDI
        '
        Me.fraUDI.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.fraUDI.Controls.Add(Me.chkPlotOffset)
        Me.fraUDI.Controls.Add(Me.Label7)
        Me.fraUDI.Controls.Add(Me.Label1)
        Me.fraUDI.Controls.Add(Me.Label6)
        Me.fraUDI.Controls.Add(Me.chkSuppressZero)
        Me.fraUDI.Controls.Add(Me.Label8)
        Me.fraUDI.Controls.Add(Me.chkZeroPoint)
        Me.fraUDI.Controls.Add(Me.chkFixedScale)
        Me.fraUDI.Controls.Add(Me.txtPlotOffset)
        Me.fraUDI.Controls.Add(Me.Label5)
        Me.fraUDI.Controls.Add(Me.cmdSave)
        Me.fraUDI.Controls.Add(Me.txtUDIFormula)
        Me.fraUDI.Controls.Add(Me.GroupBox2)
        Me.fraUDI.Controls.Add(Me.txtID)
        Me.fraUDI.Controls.Add(Me.txtUDIName)
        Me.fraUDI.Controls.Add(Me.GroupBox1)
        Me.fraUDI.Controls.Add(Me.txtDescription)
        Me.fraUDI.Location = New System.Drawing.Point(11, 253)
        Me.fraUDI.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraUDI.Name = "fraUDI"
        Me.fraUDI.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraUDI.Size = New System.Drawing.Size(754, 264)
        Me.fraUDI.TabIndex = 135
        Me.fraUDI.TabStop = False
        Me.fraUDI.Visible = False
        '
        'chkPlotOffset
        '
        Me.chkPlotOffset.AutoSize = True
        Me.chkPlotOffset.Location = New System.Drawing.Point(444, 231)
        Me.chkPlotOffset.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkPlotOffset.Name = "chkPlotOffset"
        Me.chkPlotOffset.Size = New System.Drawing.Size(112, 23)
        Me.chkPlotOffset.TabIndex = 135
        Me.chkPlotOffset.Text = "Offset plot by"
        Me.chkPlotOffset.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(602, 228)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(44, 25)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "bars"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkZeroPoint
        '
        Me.chkZeroPoint.BackColor = System.Drawing.Color.Transparent
        Me.chkZeroPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkZeroPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZeroPoint.Location = New System.Drawing.Point(444, 199)
        Me.chkZeroPoint.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkZeroPoint.Name = "chkZeroPoint"
        Me.chkZeroPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkZeroPoint.Size = New System.Drawing.Size(139, 26)
        Me.chkZeroPoint.TabIndex = 118
        Me.chkZeroPoint.Text = "Match zero point"
        Me.chkZeroPoint.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(378, 55)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 19)
        Me.Label1.TabIndex = 134
        Me.Label1.Text = "Formula:"
        '
        'frmUDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(776, 529)
        Me.Controls.Add(Me.fraUDI)
        Me.Controls.Add(Me.ListFormula)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Location = New System.Drawing.Point(237, 158)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MinimumSize = New System.Drawing.Size(647, 523)
        Me.Name = "frmUDI"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User Defined Indicators"
        CType(Me.picNegativeColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPositiveColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picLineColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.fraUDI.ResumeLayout(False)
        Me.fraUDI.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picNegativeColour As System.Windows.Forms.PictureBox
    Friend WithEvents picPositiveColour As System.Windows.Forms.PictureBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListFormula As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFormula As System.Windows.Forms.ColumnHeader
    Friend WithEvents optMultiColour As System.Windows.Forms.RadioButton
    Friend WithEvents optSingleColour As System.Windows.Forms.RadioButton
    Friend WithEvents picLineColour As System.Windows.Forms.PictureBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents optDrawHist As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents columnID As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraUDI As System.Windows.Forms.GroupBox
    Friend WithEvents NewUDIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkPlotOffset As System.Windows.Forms.CheckBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdLineStyle As System.Windows.Forms.Button
    Friend WithEvents optDrawZCHist As System.Windows.Forms.RadioButton
    Public WithEvents chkZeroPoint As System.Windows.Forms.CheckBox
    Friend WithEvents optDrawLine As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Label1 As Label
End Class
