<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRename
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRename))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtCode1 = New System.Windows.Forms.TextBox()
        Me.txtCode2 = New System.Windows.Forms.TextBox()
        Me.cmdRenameCo = New System.Windows.Forms.Button()
        Me._Label13_19 = New System.Windows.Forms.Label()
        Me._Label13_88 = New System.Windows.Forms.Label()
        Me.lblLastRename = New System.Windows.Forms.Label()
        Me.Frame17 = New System.Windows.Forms.GroupBox()
        Me.cmdMultiRename = New System.Windows.Forms.Button()
        Me._Label13_14 = New System.Windows.Forms.Label()
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame17.SuspendLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtCode1)
        Me.Frame1.Controls.Add(Me.txtCode2)
        Me.Frame1.Controls.Add(Me.cmdRenameCo)
        Me.Frame1.Controls.Add(Me._Label13_19)
        Me.Frame1.Controls.Add(Me._Label13_88)
        Me.Frame1.Controls.Add(Me.lblLastRename)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(269, 204)
        Me.Frame1.TabIndex = 15
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Ticker Rename"
        '
        'txtCode1
        '
        Me.txtCode1.AcceptsReturn = True
        Me.txtCode1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode1.Location = New System.Drawing.Point(76, 57)
        Me.txtCode1.MaxLength = 0
        Me.txtCode1.Name = "txtCode1"
        Me.txtCode1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode1.Size = New System.Drawing.Size(92, 22)
        Me.txtCode1.TabIndex = 16
        Me.txtCode1.Text = "YYY"
        Me.txtCode1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCode2
        '
        Me.txtCode2.AcceptsReturn = True
        Me.txtCode2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCode2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode2.Location = New System.Drawing.Point(76, 92)
        Me.txtCode2.MaxLength = 0
        Me.txtCode2.Name = "txtCode2"
        Me.txtCode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCode2.Size = New System.Drawing.Size(92, 22)
        Me.txtCode2.TabIndex = 15
        Me.txtCode2.Text = "ZZZ"
        Me.txtCode2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRenameCo
        '
        Me.cmdRenameCo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenameCo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRenameCo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRenameCo.Location = New System.Drawing.Point(184, 70)
        Me.cmdRenameCo.Name = "cmdRenameCo"
        Me.cmdRenameCo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRenameCo.Size = New System.Drawing.Size(72, 47)
        Me.cmdRenameCo.TabIndex = 14
        Me.cmdRenameCo.Text = "Do It"
        Me.cmdRenameCo.UseVisualStyleBackColor = True
        '
        '_Label13_19
        '
        Me._Label13_19.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_19.Location = New System.Drawing.Point(12, 66)
        Me._Label13_19.Name = "_Label13_19"
        Me._Label13_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_19.Size = New System.Drawing.Size(58, 21)
        Me._Label13_19.TabIndex = 19
        Me._Label13_19.Text = "Original"
        Me._Label13_19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label13_88
        '
        Me._Label13_88.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_88.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_88.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_88.Location = New System.Drawing.Point(19, 101)
        Me._Label13_88.Name = "_Label13_88"
        Me._Label13_88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_88.Size = New System.Drawing.Size(51, 21)
        Me._Label13_88.TabIndex = 18
        Me._Label13_88.Text = "New"
        Me._Label13_88.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLastRename
        '
        Me.lblLastRename.BackColor = System.Drawing.SystemColors.Control
        Me.lblLastRename.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLastRename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastRename.Location = New System.Drawing.Point(12, 143)
        Me.lblLastRename.Name = "lblLastRename"
        Me.lblLastRename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastRename.Size = New System.Drawing.Size(243, 33)
        Me.lblLastRename.TabIndex = 17
        Me.lblLastRename.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me.cmdMultiRename)
        Me.Frame17.Controls.Add(Me._Label13_14)
        Me.Frame17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame17.Location = New System.Drawing.Point(298, 12)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame17.Size = New System.Drawing.Size(269, 204)
        Me.Frame17.TabIndex = 14
        Me.Frame17.TabStop = False
        Me.Frame17.Text = "Multi Rename"
        '
        'cmdMultiRename
        '
        Me.cmdMultiRename.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMultiRename.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMultiRename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMultiRename.Location = New System.Drawing.Point(92, 143)
        Me.cmdMultiRename.Name = "cmdMultiRename"
        Me.cmdMultiRename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMultiRename.Size = New System.Drawing.Size(87, 47)
        Me.cmdMultiRename.TabIndex = 2
        Me.cmdMultiRename.Text = "Rename Multiple"
        Me.cmdMultiRename.UseVisualStyleBackColor = True
        '
        '_Label13_14
        '
        Me._Label13_14.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_14.Location = New System.Drawing.Point(12, 28)
        Me._Label13_14.Name = "_Label13_14"
        Me._Label13_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_14.Size = New System.Drawing.Size(241, 114)
        Me._Label13_14.TabIndex = 3
        Me._Label13_14.Text = resources.GetString("_Label13_14.Text")
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.SystemColors.Control
        Me.picStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picStatus.Location = New System.Drawing.Point(298, 222)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStatus.Size = New System.Drawing.Size(268, 28)
        Me.picStatus.TabIndex = 35
        Me.picStatus.TabStop = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(13, 222)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(268, 28)
        Me.lblStatus.TabIndex = 34
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(478, 273)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(88, 39)
        Me.cmdOK.TabIndex = 36
        Me.cmdOK.Text = "Exit"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'frmRename
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 324)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.picStatus)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame17)
        Me.Name = "frmRename"
        Me.Text = "Rename Ticker"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame17.ResumeLayout(False)
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtCode1 As System.Windows.Forms.TextBox
    Public WithEvents txtCode2 As System.Windows.Forms.TextBox
    Public WithEvents cmdRenameCo As System.Windows.Forms.Button
    Public WithEvents _Label13_19 As System.Windows.Forms.Label
    Public WithEvents _Label13_88 As System.Windows.Forms.Label
    Public WithEvents lblLastRename As System.Windows.Forms.Label
    Public WithEvents Frame17 As System.Windows.Forms.GroupBox
    Public WithEvents cmdMultiRename As System.Windows.Forms.Button
    Public WithEvents _Label13_14 As System.Windows.Forms.Label
    Public WithEvents picStatus As System.Windows.Forms.PictureBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents cmdOK As System.Windows.Forms.Button
End Class
