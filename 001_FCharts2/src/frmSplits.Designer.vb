<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplits
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
    Public WithEvents cmdTest As System.Windows.Forms.Button
    Public WithEvents cmdSplit As System.Windows.Forms.Button
	Public WithEvents txtSplitCode As System.Windows.Forms.TextBox
	Public WithEvents txtAfterQty As System.Windows.Forms.TextBox
	Public WithEvents txtPreQty As System.Windows.Forms.TextBox
	Public WithEvents cmdHelpSplit As System.Windows.Forms.Button
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents _Label13_17 As System.Windows.Forms.Label
	Public WithEvents _Label13_18 As System.Windows.Forms.Label
	Public WithEvents lblSplitDate As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdDivideBy100 As System.Windows.Forms.Button
	Public WithEvents cmdMultiplyBy100 As System.Windows.Forms.Button
    Public WithEvents optOneTicker As System.Windows.Forms.RadioButton
    Public WithEvents optAllTickers As System.Windows.Forms.RadioButton
	Public WithEvents txtConvTicker As System.Windows.Forms.TextBox
	Public WithEvents _Label13_16 As System.Windows.Forms.Label
	Public WithEvents _Label13_15 As System.Windows.Forms.Label
	Public WithEvents lblMulDivDate As System.Windows.Forms.Label
	Public WithEvents Frame20 As System.Windows.Forms.GroupBox
    Public WithEvents _FrameSettings_3 As System.Windows.Forms.Panel
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tssLastSplit As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblSplitDate = New System.Windows.Forms.Label()
        Me._FrameSettings_3 = New System.Windows.Forms.Panel()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdTest = New System.Windows.Forms.Button()
        Me.cmdSplit = New System.Windows.Forms.Button()
        Me.txtSplitCode = New System.Windows.Forms.TextBox()
        Me.txtAfterQty = New System.Windows.Forms.TextBox()
        Me.txtPreQty = New System.Windows.Forms.TextBox()
        Me.cmdHelpSplit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Label13_17 = New System.Windows.Forms.Label()
        Me._Label13_18 = New System.Windows.Forms.Label()
        Me.Frame20 = New System.Windows.Forms.GroupBox()
        Me.cmdDivideBy100 = New System.Windows.Forms.Button()
        Me.cmdMultiplyBy100 = New System.Windows.Forms.Button()
        Me.optOneTicker = New System.Windows.Forms.RadioButton()
        Me.optAllTickers = New System.Windows.Forms.RadioButton()
        Me.txtConvTicker = New System.Windows.Forms.TextBox()
        Me._Label13_16 = New System.Windows.Forms.Label()
        Me._Label13_15 = New System.Windows.Forms.Label()
        Me.lblMulDivDate = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tssLastSplit = New System.Windows.Forms.ToolStripStatusLabel()
        Me._FrameSettings_3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame20.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSplitDate
        '
        Me.lblSplitDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblSplitDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSplitDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSplitDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSplitDate.Location = New System.Drawing.Point(112, 26)
        Me.lblSplitDate.Name = "lblSplitDate"
        Me.lblSplitDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSplitDate.Size = New System.Drawing.Size(110, 21)
        Me.lblSplitDate.TabIndex = 26
        Me.lblSplitDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblSplitDate, "This is the date of the last price before the split/consolidation. All prices on " & _
        "and before this date wil be affected.")
        '
        '_FrameSettings_3
        '
        Me._FrameSettings_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameSettings_3.Controls.Add(Me.Frame2)
        Me._FrameSettings_3.Controls.Add(Me.Frame20)
        Me._FrameSettings_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._FrameSettings_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameSettings_3.Location = New System.Drawing.Point(8, 15)
        Me._FrameSettings_3.Name = "_FrameSettings_3"
        Me._FrameSettings_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameSettings_3.Size = New System.Drawing.Size(688, 370)
        Me._FrameSettings_3.TabIndex = 0
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Button1)
        Me.Frame2.Controls.Add(Me.cmdTest)
        Me.Frame2.Controls.Add(Me.cmdSplit)
        Me.Frame2.Controls.Add(Me.txtSplitCode)
        Me.Frame2.Controls.Add(Me.txtAfterQty)
        Me.Frame2.Controls.Add(Me.txtPreQty)
        Me.Frame2.Controls.Add(Me.cmdHelpSplit)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me._Label13_17)
        Me.Frame2.Controls.Add(Me._Label13_18)
        Me.Frame2.Controls.Add(Me.lblSplitDate)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(19, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(510, 140)
        Me.Frame2.TabIndex = 20
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Splits/Consolidations"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(408, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(57, 27)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "Undo"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdTest
        '
        Me.cmdTest.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTest.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTest.Location = New System.Drawing.Point(276, 25)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTest.Size = New System.Drawing.Size(57, 27)
        Me.cmdTest.TabIndex = 34
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'cmdSplit
        '
        Me.cmdSplit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSplit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSplit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSplit.Location = New System.Drawing.Point(340, 25)
        Me.cmdSplit.Name = "cmdSplit"
        Me.cmdSplit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSplit.Size = New System.Drawing.Size(57, 27)
        Me.cmdSplit.TabIndex = 25
        Me.cmdSplit.Text = "Do It"
        Me.cmdSplit.UseVisualStyleBackColor = True
        '
        'txtSplitCode
        '
        Me.txtSplitCode.AcceptsReturn = True
        Me.txtSplitCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtSplitCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSplitCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSplitCode.Location = New System.Drawing.Point(12, 25)
        Me.txtSplitCode.MaxLength = 0
        Me.txtSplitCode.Name = "txtSplitCode"
        Me.txtSplitCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSplitCode.Size = New System.Drawing.Size(62, 22)
        Me.txtSplitCode.TabIndex = 24
        Me.txtSplitCode.Text = "Code"
        '
        'txtAfterQty
        '
        Me.txtAfterQty.AcceptsReturn = True
        Me.txtAfterQty.BackColor = System.Drawing.SystemColors.Window
        Me.txtAfterQty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAfterQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAfterQty.Location = New System.Drawing.Point(36, 80)
        Me.txtAfterQty.MaxLength = 0
        Me.txtAfterQty.Name = "txtAfterQty"
        Me.txtAfterQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAfterQty.Size = New System.Drawing.Size(42, 22)
        Me.txtAfterQty.TabIndex = 23
        Me.txtAfterQty.Text = "2"
        Me.txtAfterQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPreQty
        '
        Me.txtPreQty.AcceptsReturn = True
        Me.txtPreQty.BackColor = System.Drawing.SystemColors.Window
        Me.txtPreQty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPreQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPreQty.Location = New System.Drawing.Point(117, 80)
        Me.txtPreQty.MaxLength = 0
        Me.txtPreQty.Name = "txtPreQty"
        Me.txtPreQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPreQty.Size = New System.Drawing.Size(42, 22)
        Me.txtPreQty.TabIndex = 22
        Me.txtPreQty.Text = "1"
        Me.txtPreQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdHelpSplit
        '
        Me.cmdHelpSplit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelpSplit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelpSplit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelpSplit.Location = New System.Drawing.Point(408, 110)
        Me.cmdHelpSplit.Name = "cmdHelpSplit"
        Me.cmdHelpSplit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelpSplit.Size = New System.Drawing.Size(57, 27)
        Me.cmdHelpSplit.TabIndex = 21
        Me.cmdHelpSplit.Text = "Help"
        Me.cmdHelpSplit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(165, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(71, 22)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "existing"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(84, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(27, 22)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "for"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label13_17
        '
        Me._Label13_17.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_17.Location = New System.Drawing.Point(104, 51)
        Me._Label13_17.Name = "_Label13_17"
        Me._Label13_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_17.Size = New System.Drawing.Size(152, 21)
        Me._Label13_17.TabIndex = 29
        Me._Label13_17.Text = "Last date before split"
        '
        '_Label13_18
        '
        Me._Label13_18.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_18.Location = New System.Drawing.Point(17, 51)
        Me._Label13_18.Name = "_Label13_18"
        Me._Label13_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_18.Size = New System.Drawing.Size(53, 16)
        Me._Label13_18.TabIndex = 28
        Me._Label13_18.Text = "Ticker"
        '
        'Frame20
        '
        Me.Frame20.BackColor = System.Drawing.SystemColors.Control
        Me.Frame20.Controls.Add(Me.cmdDivideBy100)
        Me.Frame20.Controls.Add(Me.cmdMultiplyBy100)
        Me.Frame20.Controls.Add(Me.optOneTicker)
        Me.Frame20.Controls.Add(Me.optAllTickers)
        Me.Frame20.Controls.Add(Me.txtConvTicker)
        Me.Frame20.Controls.Add(Me._Label13_16)
        Me.Frame20.Controls.Add(Me._Label13_15)
        Me.Frame20.Controls.Add(Me.lblMulDivDate)
        Me.Frame20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame20.Location = New System.Drawing.Point(20, 156)
        Me.Frame20.Name = "Frame20"
        Me.Frame20.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame20.Size = New System.Drawing.Size(373, 204)
        Me.Frame20.TabIndex = 4
        Me.Frame20.TabStop = False
        Me.Frame20.Text = "Cents to Dollars (or vice versa)"
        '
        'cmdDivideBy100
        '
        Me.cmdDivideBy100.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDivideBy100.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivideBy100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivideBy100.Location = New System.Drawing.Point(19, 165)
        Me.cmdDivideBy100.Name = "cmdDivideBy100"
        Me.cmdDivideBy100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivideBy100.Size = New System.Drawing.Size(109, 32)
        Me.cmdDivideBy100.TabIndex = 9
        Me.cmdDivideBy100.Text = "Divide by 100"
        Me.cmdDivideBy100.UseVisualStyleBackColor = True
        '
        'cmdMultiplyBy100
        '
        Me.cmdMultiplyBy100.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMultiplyBy100.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMultiplyBy100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMultiplyBy100.Location = New System.Drawing.Point(180, 165)
        Me.cmdMultiplyBy100.Name = "cmdMultiplyBy100"
        Me.cmdMultiplyBy100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMultiplyBy100.Size = New System.Drawing.Size(117, 32)
        Me.cmdMultiplyBy100.TabIndex = 8
        Me.cmdMultiplyBy100.Text = "Multiply by 100"
        Me.cmdMultiplyBy100.UseVisualStyleBackColor = True
        '
        'optOneTicker
        '
        Me.optOneTicker.BackColor = System.Drawing.SystemColors.Control
        Me.optOneTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOneTicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOneTicker.Location = New System.Drawing.Point(117, 117)
        Me.optOneTicker.Name = "optOneTicker"
        Me.optOneTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOneTicker.Size = New System.Drawing.Size(110, 28)
        Me.optOneTicker.TabIndex = 7
        Me.optOneTicker.TabStop = True
        Me.optOneTicker.Text = "This Ticker:"
        Me.optOneTicker.UseVisualStyleBackColor = False
        '
        'optAllTickers
        '
        Me.optAllTickers.BackColor = System.Drawing.SystemColors.Control
        Me.optAllTickers.Checked = True
        Me.optAllTickers.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAllTickers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAllTickers.Location = New System.Drawing.Point(12, 120)
        Me.optAllTickers.Name = "optAllTickers"
        Me.optAllTickers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAllTickers.Size = New System.Drawing.Size(95, 20)
        Me.optAllTickers.TabIndex = 6
        Me.optAllTickers.TabStop = True
        Me.optAllTickers.Text = "All Tickers"
        Me.optAllTickers.UseVisualStyleBackColor = False
        '
        'txtConvTicker
        '
        Me.txtConvTicker.AcceptsReturn = True
        Me.txtConvTicker.BackColor = System.Drawing.SystemColors.Window
        Me.txtConvTicker.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtConvTicker.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConvTicker.Location = New System.Drawing.Point(233, 120)
        Me.txtConvTicker.MaxLength = 0
        Me.txtConvTicker.Name = "txtConvTicker"
        Me.txtConvTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConvTicker.Size = New System.Drawing.Size(80, 22)
        Me.txtConvTicker.TabIndex = 5
        Me.txtConvTicker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtConvTicker.Visible = False
        '
        '_Label13_16
        '
        Me._Label13_16.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_16.Location = New System.Drawing.Point(26, 70)
        Me._Label13_16.Name = "_Label13_16"
        Me._Label13_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_16.Size = New System.Drawing.Size(270, 41)
        Me._Label13_16.TabIndex = 12
        Me._Label13_16.Text = "Enter a date in the box and click a button to adjust all prices before that date."
        '
        '_Label13_15
        '
        Me._Label13_15.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_15.Location = New System.Drawing.Point(30, 35)
        Me._Label13_15.Name = "_Label13_15"
        Me._Label13_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_15.Size = New System.Drawing.Size(162, 22)
        Me._Label13_15.TabIndex = 11
        Me._Label13_15.Text = "Adjust prices on or before:"
        '
        'lblMulDivDate
        '
        Me.lblMulDivDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblMulDivDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMulDivDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMulDivDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMulDivDate.Location = New System.Drawing.Point(192, 34)
        Me.lblMulDivDate.Name = "lblMulDivDate"
        Me.lblMulDivDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMulDivDate.Size = New System.Drawing.Size(110, 28)
        Me.lblMulDivDate.TabIndex = 10
        Me.lblMulDivDate.Text = "Label4"
        Me.lblMulDivDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.tssProgress, Me.tssLastSplit})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(708, 23)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(23, 18)
        Me.tssStatus.Text = "   "
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(100, 17)
        '
        'tssLastSplit
        '
        Me.tssLastSplit.Name = "tssLastSplit"
        Me.tssLastSplit.Size = New System.Drawing.Size(23, 18)
        Me.tssLastSplit.Text = "   "
        '
        'frmSplits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(708, 467)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me._FrameSettings_3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplits"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Price and Ticker adjustments"
        Me._FrameSettings_3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame20.ResumeLayout(False)
        Me.Frame20.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
