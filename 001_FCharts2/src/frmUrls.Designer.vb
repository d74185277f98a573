<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmUrls
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents _txtFundURL_4 As System.Windows.Forms.TextBox
    Public WithEvents _chkDoThisOne_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Frame1_4 As System.Windows.Forms.GroupBox
    Public WithEvents _chkDoThisOne_3 As System.Windows.Forms.CheckBox
    Public WithEvents _txtFundURL_3 As System.Windows.Forms.TextBox
    Public WithEvents _Frame1_3 As System.Windows.Forms.GroupBox
    Public WithEvents _chkDoThisOne_1 As System.Windows.Forms.CheckBox
    Public WithEvents _txtFundURL_1 As System.Windows.Forms.TextBox
    Public WithEvents _Frame1_1 As System.Windows.Forms.GroupBox
    Public WithEvents _chkDoThisOne_2 As System.Windows.Forms.CheckBox
    Public WithEvents _txtFundURL_2 As System.Windows.Forms.TextBox
    Public WithEvents _Frame1_2 As System.Windows.Forms.GroupBox
    Public WithEvents _chkDoThisOne_0 As System.Windows.Forms.CheckBox
    Public WithEvents _txtFundURL_0 As System.Windows.Forms.TextBox
    Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
    Public WithEvents _FrameSettings_2 As System.Windows.Forms.Panel
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me._txtFundURL_1 = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me._FrameSettings_2 = New System.Windows.Forms.Panel()
        Me._Frame1_4 = New System.Windows.Forms.GroupBox()
        Me._txtFundURL_4 = New System.Windows.Forms.TextBox()
        Me._chkDoThisOne_4 = New System.Windows.Forms.CheckBox()
        Me._Frame1_3 = New System.Windows.Forms.GroupBox()
        Me._chkDoThisOne_3 = New System.Windows.Forms.CheckBox()
        Me._txtFundURL_3 = New System.Windows.Forms.TextBox()
        Me._Frame1_1 = New System.Windows.Forms.GroupBox()
        Me._chkDoThisOne_1 = New System.Windows.Forms.CheckBox()
        Me._Frame1_2 = New System.Windows.Forms.GroupBox()
        Me._chkDoThisOne_2 = New System.Windows.Forms.CheckBox()
        Me._txtFundURL_2 = New System.Windows.Forms.TextBox()
        Me._Frame1_0 = New System.Windows.Forms.GroupBox()
        Me._chkDoThisOne_0 = New System.Windows.Forms.CheckBox()
        Me._txtFundURL_0 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._FrameSettings_2.SuspendLayout()
        Me._Frame1_4.SuspendLayout()
        Me._Frame1_3.SuspendLayout()
        Me._Frame1_1.SuspendLayout()
        Me._Frame1_2.SuspendLayout()
        Me._Frame1_0.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtFundURL_1
        '
        Me._txtFundURL_1.AcceptsReturn = True
        Me._txtFundURL_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFundURL_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFundURL_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFundURL_1.Location = New System.Drawing.Point(35, 25)
        Me._txtFundURL_1.MaxLength = 0
        Me._txtFundURL_1.Name = "_txtFundURL_1"
        Me._txtFundURL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFundURL_1.Size = New System.Drawing.Size(559, 24)
        Me._txtFundURL_1.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me._txtFundURL_1, "Note: This url must yield a comma delimited file with NO open price.  Insert a @@" &
        "@ symbol in the URL as a placeholder for the stock code.")
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(12, 384)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(89, 33)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(520, 384)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(89, 33)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        '_FrameSettings_2
        '
        Me._FrameSettings_2.BackColor = System.Drawing.SystemColors.Control
        Me._FrameSettings_2.Controls.Add(Me._Frame1_4)
        Me._FrameSettings_2.Controls.Add(Me._Frame1_3)
        Me._FrameSettings_2.Controls.Add(Me._Frame1_1)
        Me._FrameSettings_2.Controls.Add(Me._Frame1_2)
        Me._FrameSettings_2.Controls.Add(Me._Frame1_0)
        Me._FrameSettings_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._FrameSettings_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameSettings_2.Location = New System.Drawing.Point(0, 0)
        Me._FrameSettings_2.Name = "_FrameSettings_2"
        Me._FrameSettings_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameSettings_2.Size = New System.Drawing.Size(619, 358)
        Me._FrameSettings_2.TabIndex = 0
        '
        '_Frame1_4
        '
        Me._Frame1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_4.Controls.Add(Me._txtFundURL_4)
        Me._Frame1_4.Controls.Add(Me._chkDoThisOne_4)
        Me._Frame1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_4.Location = New System.Drawing.Point(8, 284)
        Me._Frame1_4.Name = "_Frame1_4"
        Me._Frame1_4.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_4.Size = New System.Drawing.Size(604, 57)
        Me._Frame1_4.TabIndex = 16
        Me._Frame1_4.TabStop = False
        Me._Frame1_4.Text = "Fundamental Data URL 5"
        '
        '_txtFundURL_4
        '
        Me._txtFundURL_4.AcceptsReturn = True
        Me._txtFundURL_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtFundURL_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFundURL_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFundURL_4.Location = New System.Drawing.Point(35, 25)
        Me._txtFundURL_4.MaxLength = 0
        Me._txtFundURL_4.Name = "_txtFundURL_4"
        Me._txtFundURL_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFundURL_4.Size = New System.Drawing.Size(559, 24)
        Me._txtFundURL_4.TabIndex = 18
        '
        '_chkDoThisOne_4
        '
        Me._chkDoThisOne_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkDoThisOne_4.Checked = True
        Me._chkDoThisOne_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkDoThisOne_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDoThisOne_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDoThisOne_4.Location = New System.Drawing.Point(8, 28)
        Me._chkDoThisOne_4.Name = "_chkDoThisOne_4"
        Me._chkDoThisOne_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDoThisOne_4.Size = New System.Drawing.Size(17, 21)
        Me._chkDoThisOne_4.TabIndex = 17
        Me._chkDoThisOne_4.UseVisualStyleBackColor = False
        '
        '_Frame1_3
        '
        Me._Frame1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_3.Controls.Add(Me._chkDoThisOne_3)
        Me._Frame1_3.Controls.Add(Me._txtFundURL_3)
        Me._Frame1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_3.Location = New System.Drawing.Point(8, 212)
        Me._Frame1_3.Name = "_Frame1_3"
        Me._Frame1_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_3.Size = New System.Drawing.Size(604, 57)
        Me._Frame1_3.TabIndex = 10
        Me._Frame1_3.TabStop = False
        Me._Frame1_3.Text = "Fundamental Data URL 4"
        '
        '_chkDoThisOne_3
        '
        Me._chkDoThisOne_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkDoThisOne_3.Checked = True
        Me._chkDoThisOne_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkDoThisOne_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDoThisOne_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDoThisOne_3.Location = New System.Drawing.Point(8, 28)
        Me._chkDoThisOne_3.Name = "_chkDoThisOne_3"
        Me._chkDoThisOne_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDoThisOne_3.Size = New System.Drawing.Size(17, 21)
        Me._chkDoThisOne_3.TabIndex = 15
        Me._chkDoThisOne_3.UseVisualStyleBackColor = False
        '
        '_txtFundURL_3
        '
        Me._txtFundURL_3.AcceptsReturn = True
        Me._txtFundURL_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtFundURL_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFundURL_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFundURL_3.Location = New System.Drawing.Point(35, 25)
        Me._txtFundURL_3.MaxLength = 0
        Me._txtFundURL_3.Name = "_txtFundURL_3"
        Me._txtFundURL_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFundURL_3.Size = New System.Drawing.Size(559, 24)
        Me._txtFundURL_3.TabIndex = 11
        '
        '_Frame1_1
        '
        Me._Frame1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_1.Controls.Add(Me._chkDoThisOne_1)
        Me._Frame1_1.Controls.Add(Me._txtFundURL_1)
        Me._Frame1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_1.Location = New System.Drawing.Point(8, 72)
        Me._Frame1_1.Name = "_Frame1_1"
        Me._Frame1_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_1.Size = New System.Drawing.Size(604, 57)
        Me._Frame1_1.TabIndex = 5
        Me._Frame1_1.TabStop = False
        Me._Frame1_1.Text = "Fundamental Data URL 2"
        '
        '_chkDoThisOne_1
        '
        Me._chkDoThisOne_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkDoThisOne_1.Checked = True
        Me._chkDoThisOne_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkDoThisOne_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDoThisOne_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDoThisOne_1.Location = New System.Drawing.Point(8, 28)
        Me._chkDoThisOne_1.Name = "_chkDoThisOne_1"
        Me._chkDoThisOne_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDoThisOne_1.Size = New System.Drawing.Size(17, 21)
        Me._chkDoThisOne_1.TabIndex = 13
        Me._chkDoThisOne_1.UseVisualStyleBackColor = False
        '
        '_Frame1_2
        '
        Me._Frame1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_2.Controls.Add(Me._chkDoThisOne_2)
        Me._Frame1_2.Controls.Add(Me._txtFundURL_2)
        Me._Frame1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_2.Location = New System.Drawing.Point(8, 140)
        Me._Frame1_2.Name = "_Frame1_2"
        Me._Frame1_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_2.Size = New System.Drawing.Size(604, 57)
        Me._Frame1_2.TabIndex = 3
        Me._Frame1_2.TabStop = False
        Me._Frame1_2.Text = "Fundamental Data URL 3"
        '
        '_chkDoThisOne_2
        '
        Me._chkDoThisOne_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkDoThisOne_2.Checked = True
        Me._chkDoThisOne_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkDoThisOne_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDoThisOne_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDoThisOne_2.Location = New System.Drawing.Point(8, 28)
        Me._chkDoThisOne_2.Name = "_chkDoThisOne_2"
        Me._chkDoThisOne_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDoThisOne_2.Size = New System.Drawing.Size(17, 21)
        Me._chkDoThisOne_2.TabIndex = 14
        Me._chkDoThisOne_2.UseVisualStyleBackColor = False
        '
        '_txtFundURL_2
        '
        Me._txtFundURL_2.AcceptsReturn = True
        Me._txtFundURL_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFundURL_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFundURL_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFundURL_2.Location = New System.Drawing.Point(35, 25)
        Me._txtFundURL_2.MaxLength = 0
        Me._txtFundURL_2.Name = "_txtFundURL_2"
        Me._txtFundURL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFundURL_2.Size = New System.Drawing.Size(559, 24)
        Me._txtFundURL_2.TabIndex = 4
        '
        '_Frame1_0
        '
        Me._Frame1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_0.Controls.Add(Me._chkDoThisOne_0)
        Me._Frame1_0.Controls.Add(Me._txtFundURL_0)
        Me._Frame1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame1_0.Location = New System.Drawing.Point(7, 8)
        Me._Frame1_0.Name = "_Frame1_0"
        Me._Frame1_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_0.Size = New System.Drawing.Size(604, 52)
        Me._Frame1_0.TabIndex = 1
        Me._Frame1_0.TabStop = False
        Me._Frame1_0.Text = "Fundamental Data URL 1"
        '
        '_chkDoThisOne_0
        '
        Me._chkDoThisOne_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkDoThisOne_0.Checked = True
        Me._chkDoThisOne_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkDoThisOne_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkDoThisOne_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkDoThisOne_0.Location = New System.Drawing.Point(8, 24)
        Me._chkDoThisOne_0.Name = "_chkDoThisOne_0"
        Me._chkDoThisOne_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkDoThisOne_0.Size = New System.Drawing.Size(17, 21)
        Me._chkDoThisOne_0.TabIndex = 12
        Me._chkDoThisOne_0.UseVisualStyleBackColor = False
        '
        '_txtFundURL_0
        '
        Me._txtFundURL_0.AcceptsReturn = True
        Me._txtFundURL_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFundURL_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFundURL_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFundURL_0.Location = New System.Drawing.Point(35, 20)
        Me._txtFundURL_0.MaxLength = 0
        Me._txtFundURL_0.Name = "_txtFundURL_0"
        Me._txtFundURL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFundURL_0.Size = New System.Drawing.Size(559, 24)
        Me._txtFundURL_0.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(164, 380)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(301, 37)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Downloads and imports from each URL in turn. Untick to skip, blank URLS ignored."
        '
        'frmUrls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(624, 430)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._FrameSettings_2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUrls"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Download URLs"
        Me._FrameSettings_2.ResumeLayout(False)
        Me._Frame1_4.ResumeLayout(False)
        Me._Frame1_3.ResumeLayout(False)
        Me._Frame1_1.ResumeLayout(False)
        Me._Frame1_2.ResumeLayout(False)
        Me._Frame1_0.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
