<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSelectOverlays
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Static bTerminated As Boolean
		If Disposing Then
            If Not bTerminated Then
                Form_Terminate_Renamed()
                bTerminated = True
            End If
            If Not components Is Nothing Then
				components.Dispose()
            End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdApply As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
	Public WithEvents chkMultipleOverlays As System.Windows.Forms.CheckBox
	Public WithEvents fraControls As System.Windows.Forms.GroupBox
	Public WithEvents cmdClearAll As System.Windows.Forms.Button
	Public WithEvents _ListView2_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView2_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListView2 As System.Windows.Forms.ListView
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdAddSelected As System.Windows.Forms.Button
    Public WithEvents _ListView1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _ListView1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents ListView1 As System.Windows.Forms.ListView
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.fraControls = New System.Windows.Forms.GroupBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.chkMultipleOverlays = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmdClearAll = New System.Windows.Forms.Button()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me._ListView2_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._ListView2_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdAddSelected = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me._ListView1_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader()
        Me._ListView1_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.fraControls.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoUpdate.Location = New System.Drawing.Point(102, 12)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoUpdate.Size = New System.Drawing.Size(193, 20)
        Me.chkAutoUpdate.TabIndex = 8
        Me.chkAutoUpdate.Text = "Apply changes immediately"
        Me.ToolTip1.SetToolTip(Me.chkAutoUpdate, "Applies changes immediately when ticked.")
        Me.chkAutoUpdate.UseVisualStyleBackColor = True
        '
        'fraControls
        '
        Me.fraControls.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.fraControls.BackColor = System.Drawing.SystemColors.Control
        Me.fraControls.Controls.Add(Me.cmdOk)
        Me.fraControls.Controls.Add(Me.cmdApply)
        Me.fraControls.Controls.Add(Me.cmdExit)
        Me.fraControls.Controls.Add(Me.chkAutoUpdate)
        Me.fraControls.Controls.Add(Me.chkMultipleOverlays)
        Me.fraControls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraControls.Location = New System.Drawing.Point(7, 417)
        Me.fraControls.Name = "fraControls"
        Me.fraControls.Padding = New System.Windows.Forms.Padding(0)
        Me.fraControls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraControls.Size = New System.Drawing.Size(497, 62)
        Me.fraControls.TabIndex = 6
        Me.fraControls.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(408, 15)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(84, 39)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdApply
        '
        Me.cmdApply.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApply.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApply.Location = New System.Drawing.Point(303, 15)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(88, 39)
        Me.cmdApply.TabIndex = 10
        Me.cmdApply.Text = "Apply"
        Me.cmdApply.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(8, 15)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(80, 39)
        Me.cmdExit.TabIndex = 9
        Me.cmdExit.Text = "Cancel"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'chkMultipleOverlays
        '
        Me.chkMultipleOverlays.BackColor = System.Drawing.SystemColors.Control
        Me.chkMultipleOverlays.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMultipleOverlays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMultipleOverlays.Location = New System.Drawing.Point(102, 34)
        Me.chkMultipleOverlays.Name = "chkMultipleOverlays"
        Me.chkMultipleOverlays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMultipleOverlays.Size = New System.Drawing.Size(182, 20)
        Me.chkMultipleOverlays.TabIndex = 7
        Me.chkMultipleOverlays.Text = "Enable Multiple Overlays"
        Me.chkMultipleOverlays.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdClearAll)
        Me.Frame2.Controls.Add(Me.ListView2)
        Me.Frame2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(251, 3)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(243, 404)
        Me.Frame2.TabIndex = 3
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Selected"
        '
        'cmdClearAll
        '
        Me.cmdClearAll.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdClearAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearAll.Location = New System.Drawing.Point(72, 366)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearAll.Size = New System.Drawing.Size(99, 32)
        Me.cmdClearAll.TabIndex = 4
        Me.cmdClearAll.Text = "Remove All"
        Me.cmdClearAll.UseVisualStyleBackColor = True
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.BackColor = System.Drawing.SystemColors.Window
        Me.ListView2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListView2_ColumnHeader_1, Me._ListView2_ColumnHeader_2})
        Me.ListView2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView2.FullRowSelect = True
        Me.ListView2.LabelEdit = True
        Me.ListView2.Location = New System.Drawing.Point(11, 23)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(223, 336)
        Me.ListView2.TabIndex = 5
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        '_ListView2_ColumnHeader_1
        '
        Me._ListView2_ColumnHeader_1.Name = "_ListView2_ColumnHeader_1"
        Me._ListView2_ColumnHeader_1.Text = "Indicator"
        Me._ListView2_ColumnHeader_1.Width = 231
        '
        '_ListView2_ColumnHeader_2
        '
        Me._ListView2_ColumnHeader_2.Name = "_ListView2_ColumnHeader_2"
        Me._ListView2_ColumnHeader_2.Text = "Index"
        Me._ListView2_ColumnHeader_2.Width = 0
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdAddSelected)
        Me.Frame1.Controls.Add(Me.ListView1)
        Me.Frame1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(3, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(242, 404)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Available"
        '
        'cmdAddSelected
        '
        Me.cmdAddSelected.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdAddSelected.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddSelected.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddSelected.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddSelected.Location = New System.Drawing.Point(68, 366)
        Me.cmdAddSelected.Name = "cmdAddSelected"
        Me.cmdAddSelected.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddSelected.Size = New System.Drawing.Size(114, 32)
        Me.cmdAddSelected.TabIndex = 1
        Me.cmdAddSelected.Text = "Add Selected"
        Me.cmdAddSelected.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.SystemColors.Window
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListView1_ColumnHeader_1, Me._ListView1_ColumnHeader_2})
        Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListView1.FullRowSelect = True
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(10, 23)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(223, 336)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        '_ListView1_ColumnHeader_1
        '
        Me._ListView1_ColumnHeader_1.Name = "_ListView1_ColumnHeader_1"
        Me._ListView1_ColumnHeader_1.Text = "Indicator"
        Me._ListView1_ColumnHeader_1.Width = 229
        '
        '_ListView1_ColumnHeader_2
        '
        Me._ListView1_ColumnHeader_2.Name = "_ListView1_ColumnHeader_2"
        Me._ListView1_ColumnHeader_2.Text = "Index"
        Me._ListView1_ColumnHeader_2.Width = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Frame1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Frame2, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(497, 410)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'frmSelectOverlays
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(511, 485)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.fraControls)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(5, 29)
        Me.MinimumSize = New System.Drawing.Size(519, 519)
        Me.Name = "frmSelectOverlays"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Overlay Selection"
        Me.fraControls.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
#End Region
End Class
