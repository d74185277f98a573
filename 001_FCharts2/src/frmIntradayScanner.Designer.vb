<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntradayScanner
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
    Public WithEvents cmbWatch As System.Windows.Forms.ComboBox
    Public WithEvents txtScanInterval As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents picProgress As System.Windows.Forms.PictureBox
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents TimerScan As System.Windows.Forms.Timer
    Public WithEvents txtScanFormula As System.Windows.Forms.TextBox
    Public WithEvents TreeView1 As System.Windows.Forms.TreeView
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.cmbWatch = New System.Windows.Forms.ComboBox
        Me.txtScanInterval = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.picProgress = New System.Windows.Forms.PictureBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.TimerScan = New System.Windows.Forms.Timer(Me.components)
        Me.txtScanFormula = New System.Windows.Forms.TextBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1.SuspendLayout()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ComboBox1)
        Me.Frame1.Controls.Add(Me.cmbWatch)
        Me.Frame1.Controls.Add(Me.txtScanInterval)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(15, 75)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(287, 212)
        Me.Frame1.TabIndex = 6
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Scan parameters (stop scan to edit)"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(134, 122)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(125, 24)
        Me.ComboBox1.TabIndex = 15
        '
        'cmbWatch
        '
        Me.cmbWatch.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWatch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWatch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWatch.Location = New System.Drawing.Point(134, 40)
        Me.cmbWatch.Name = "cmbWatch"
        Me.cmbWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWatch.Size = New System.Drawing.Size(125, 24)
        Me.cmbWatch.TabIndex = 9
        '
        'txtScanInterval
        '
        Me.txtScanInterval.AcceptsReturn = True
        Me.txtScanInterval.BackColor = System.Drawing.SystemColors.Window
        Me.txtScanInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtScanInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtScanInterval.Location = New System.Drawing.Point(134, 80)
        Me.txtScanInterval.MaxLength = 3
        Me.txtScanInterval.Name = "txtScanInterval"
        Me.txtScanInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtScanInterval.Size = New System.Drawing.Size(41, 22)
        Me.txtScanInterval.TabIndex = 8
        Me.txtScanInterval.Text = "180"
        Me.txtScanInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(110, 25)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Timespan:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(110, 25)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Scan Interval:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(113, 44)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Watchlist to Scan:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(187, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(85, 22)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "(Seconds)"
        '
        'picProgress
        '
        Me.picProgress.BackColor = System.Drawing.SystemColors.Control
        Me.picProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me.picProgress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picProgress.Location = New System.Drawing.Point(16, 336)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picProgress.Size = New System.Drawing.Size(285, 25)
        Me.picProgress.TabIndex = 4
        Me.picProgress.TabStop = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(16, 380)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(77, 37)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(224, 380)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(77, 37)
        Me.cmdStart.TabIndex = 2
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'TimerScan
        '
        Me.TimerScan.Interval = 1000
        '
        'txtScanFormula
        '
        Me.txtScanFormula.AcceptsReturn = True
        Me.txtScanFormula.BackColor = System.Drawing.SystemColors.Window
        Me.txtScanFormula.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtScanFormula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtScanFormula.Location = New System.Drawing.Point(116, 20)
        Me.txtScanFormula.MaxLength = 0
        Me.txtScanFormula.Name = "txtScanFormula"
        Me.txtScanFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtScanFormula.Size = New System.Drawing.Size(501, 22)
        Me.txtScanFormula.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(316, 52)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(303, 375)
        Me.TreeView1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Scan Formula:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmLiveScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(627, 435)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.txtScanFormula)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 24)
        Me.MaximizeBox = False
        Me.Name = "frmLiveScan"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Live Scanner"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
