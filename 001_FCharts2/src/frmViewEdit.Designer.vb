<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Public WithEvents cmdCopyClose As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents chkIntraday As System.Windows.Forms.CheckBox
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents FrameTime As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents txtVolume As System.Windows.Forms.TextBox
    Public WithEvents txtClose As System.Windows.Forms.TextBox
    Public WithEvents txtLow As System.Windows.Forms.TextBox
    Public WithEvents txtHigh As System.Windows.Forms.TextBox
    Public WithEvents txtOpen As System.Windows.Forms.TextBox
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdCopyClose = New System.Windows.Forms.Button()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.chkIntraday = New System.Windows.Forms.CheckBox()
        Me.FrameTime = New System.Windows.Forms.GroupBox()
        Me.lblTime = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.txtVolume = New System.Windows.Forms.TextBox()
        Me.txtClose = New System.Windows.Forms.TextBox()
        Me.txtLow = New System.Windows.Forms.TextBox()
        Me.txtHigh = New System.Windows.Forms.TextBox()
        Me.txtOpen = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.Frame3.SuspendLayout()
        Me.FrameTime.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCopyClose
        '
        Me.cmdCopyClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopyClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopyClose.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmdCopyClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopyClose.Location = New System.Drawing.Point(201, 244)
        Me.cmdCopyClose.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCopyClose.Name = "cmdCopyClose"
        Me.cmdCopyClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopyClose.Size = New System.Drawing.Size(163, 33)
        Me.cmdCopyClose.TabIndex = 9
        Me.cmdCopyClose.Text = "Copy 'Close' to OHL"
        Me.ToolTip1.SetToolTip(Me.cmdCopyClose, "Copies the close price to Open High and Low")
        Me.cmdCopyClose.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(95, 355)
        Me.cmdHelp.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(67, 35)
        Me.cmdHelp.TabIndex = 11
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.lblDate)
        Me.Frame3.Controls.Add(Me._Label1_0)
        Me.Frame3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(22, 110)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(183, 44)
        Me.Frame3.TabIndex = 22
        Me.Frame3.TabStop = False
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate.Location = New System.Drawing.Point(77, 18)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(94, 18)
        Me.lblDate.TabIndex = 1
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(10, 16)
        Me._Label1_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(54, 18)
        Me._Label1_0.TabIndex = 24
        Me._Label1_0.Text = "Date:"
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkIntraday
        '
        Me.chkIntraday.BackColor = System.Drawing.SystemColors.Control
        Me.chkIntraday.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIntraday.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIntraday.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.chkIntraday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIntraday.Location = New System.Drawing.Point(55, 158)
        Me.chkIntraday.Margin = New System.Windows.Forms.Padding(2)
        Me.chkIntraday.Name = "chkIntraday"
        Me.chkIntraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIntraday.Size = New System.Drawing.Size(91, 22)
        Me.chkIntraday.TabIndex = 2
        Me.chkIntraday.Text = "Intraday"
        Me.chkIntraday.UseVisualStyleBackColor = False
        Me.chkIntraday.Visible = False
        '
        'FrameTime
        '
        Me.FrameTime.BackColor = System.Drawing.SystemColors.Control
        Me.FrameTime.Controls.Add(Me.lblTime)
        Me.FrameTime.Controls.Add(Me._Label1_6)
        Me.FrameTime.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FrameTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameTime.Location = New System.Drawing.Point(22, 180)
        Me.FrameTime.Margin = New System.Windows.Forms.Padding(2)
        Me.FrameTime.Name = "FrameTime"
        Me.FrameTime.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameTime.Size = New System.Drawing.Size(183, 50)
        Me.FrameTime.TabIndex = 19
        Me.FrameTime.TabStop = False
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.SystemColors.Window
        Me.lblTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTime.Location = New System.Drawing.Point(77, 18)
        Me.lblTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTime.Size = New System.Drawing.Size(94, 18)
        Me.lblTime.TabIndex = 3
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_6.Location = New System.Drawing.Point(9, 18)
        Me._Label1_6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(52, 18)
        Me._Label1_6.TabIndex = 21
        Me._Label1_6.Text = "Time:"
        Me._Label1_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 15)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(384, 82)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "If you change any of these fields before you click OK, the changes will be saved " &
    "to the database.  If you change the date or time, the old record will be removed" &
    " and a new one will be created."
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(232, 355)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(69, 35)
        Me.cmdDelete.TabIndex = 12
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'txtVolume
        '
        Me.txtVolume.AcceptsReturn = True
        Me.txtVolume.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolume.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolume.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtVolume.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolume.Location = New System.Drawing.Point(275, 292)
        Me.txtVolume.Margin = New System.Windows.Forms.Padding(2)
        Me.txtVolume.MaxLength = 0
        Me.txtVolume.Name = "txtVolume"
        Me.txtVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolume.Size = New System.Drawing.Size(89, 25)
        Me.txtVolume.TabIndex = 8
        Me.txtVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtClose
        '
        Me.txtClose.AcceptsReturn = True
        Me.txtClose.BackColor = System.Drawing.SystemColors.Window
        Me.txtClose.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClose.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtClose.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClose.Location = New System.Drawing.Point(275, 205)
        Me.txtClose.Margin = New System.Windows.Forms.Padding(2)
        Me.txtClose.MaxLength = 0
        Me.txtClose.Name = "txtClose"
        Me.txtClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClose.Size = New System.Drawing.Size(89, 25)
        Me.txtClose.TabIndex = 7
        Me.txtClose.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLow
        '
        Me.txtLow.AcceptsReturn = True
        Me.txtLow.BackColor = System.Drawing.SystemColors.Window
        Me.txtLow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLow.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtLow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLow.Location = New System.Drawing.Point(274, 176)
        Me.txtLow.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLow.MaxLength = 0
        Me.txtLow.Name = "txtLow"
        Me.txtLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLow.Size = New System.Drawing.Size(89, 25)
        Me.txtLow.TabIndex = 6
        Me.txtLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHigh
        '
        Me.txtHigh.AcceptsReturn = True
        Me.txtHigh.BackColor = System.Drawing.SystemColors.Window
        Me.txtHigh.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHigh.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtHigh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHigh.Location = New System.Drawing.Point(274, 147)
        Me.txtHigh.Margin = New System.Windows.Forms.Padding(2)
        Me.txtHigh.MaxLength = 0
        Me.txtHigh.Name = "txtHigh"
        Me.txtHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHigh.Size = New System.Drawing.Size(89, 25)
        Me.txtHigh.TabIndex = 5
        Me.txtHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpen
        '
        Me.txtOpen.AcceptsReturn = True
        Me.txtOpen.BackColor = System.Drawing.SystemColors.Window
        Me.txtOpen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOpen.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtOpen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOpen.Location = New System.Drawing.Point(275, 118)
        Me.txtOpen.Margin = New System.Windows.Forms.Padding(2)
        Me.txtOpen.MaxLength = 0
        Me.txtOpen.Name = "txtOpen"
        Me.txtOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOpen.Size = New System.Drawing.Size(89, 25)
        Me.txtOpen.TabIndex = 4
        Me.txtOpen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(9, 355)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 35)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(309, 355)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(82, 35)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(197, 294)
        Me._Label1_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(73, 18)
        Me._Label1_5.TabIndex = 16
        Me._Label1_5.Text = "Volume:"
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(213, 208)
        Me._Label1_4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(58, 18)
        Me._Label1_4.TabIndex = 15
        Me._Label1_4.Text = "Close:"
        Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(226, 150)
        Me._Label1_3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(43, 18)
        Me._Label1_3.TabIndex = 14
        Me._Label1_3.Text = "High:"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(227, 179)
        Me._Label1_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(43, 18)
        Me._Label1_2.TabIndex = 13
        Me._Label1_2.Text = "Low:"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(209, 121)
        Me._Label1_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(61, 18)
        Me._Label1_1.TabIndex = 12
        Me._Label1_1.Text = "Open:"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmViewEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(406, 401)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCopyClose)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.chkIntraday)
        Me.Controls.Add(Me.FrameTime)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.txtVolume)
        Me.Controls.Add(Me.txtClose)
        Me.Controls.Add(Me.txtLow)
        Me.Controls.Add(Me.txtHigh)
        Me.Controls.Add(Me.txtOpen)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 28)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewEdit"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Price Details"
        Me.Frame3.ResumeLayout(False)
        Me.FrameTime.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents lblDate As Label
    Public WithEvents lblTime As Label
End Class
