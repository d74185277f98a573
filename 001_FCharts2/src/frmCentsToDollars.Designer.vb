<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCentsToDollars
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
        Me.Frame20.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Frame20.Location = New System.Drawing.Point(22, 24)
        Me.Frame20.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame20.Name = "Frame20"
        Me.Frame20.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame20.Size = New System.Drawing.Size(327, 217)
        Me.Frame20.TabIndex = 5
        Me.Frame20.TabStop = False
        Me.Frame20.Text = "Cents to Dollars (or vice versa)"
        '
        'cmdDivideBy100
        '
        Me.cmdDivideBy100.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDivideBy100.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDivideBy100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDivideBy100.Location = New System.Drawing.Point(16, 175)
        Me.cmdDivideBy100.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdDivideBy100.Name = "cmdDivideBy100"
        Me.cmdDivideBy100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDivideBy100.Size = New System.Drawing.Size(116, 34)
        Me.cmdDivideBy100.TabIndex = 9
        Me.cmdDivideBy100.Text = "Divide by 100"
        Me.cmdDivideBy100.UseVisualStyleBackColor = True
        '
        'cmdMultiplyBy100
        '
        Me.cmdMultiplyBy100.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMultiplyBy100.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMultiplyBy100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMultiplyBy100.Location = New System.Drawing.Point(174, 175)
        Me.cmdMultiplyBy100.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdMultiplyBy100.Name = "cmdMultiplyBy100"
        Me.cmdMultiplyBy100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMultiplyBy100.Size = New System.Drawing.Size(133, 34)
        Me.cmdMultiplyBy100.TabIndex = 8
        Me.cmdMultiplyBy100.Text = "Multiply by 100"
        Me.cmdMultiplyBy100.UseVisualStyleBackColor = True
        '
        'optOneTicker
        '
        Me.optOneTicker.BackColor = System.Drawing.SystemColors.Control
        Me.optOneTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.optOneTicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOneTicker.Location = New System.Drawing.Point(117, 128)
        Me.optOneTicker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optOneTicker.Name = "optOneTicker"
        Me.optOneTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optOneTicker.Size = New System.Drawing.Size(96, 30)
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
        Me.optAllTickers.Location = New System.Drawing.Point(24, 132)
        Me.optAllTickers.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.optAllTickers.Name = "optAllTickers"
        Me.optAllTickers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAllTickers.Size = New System.Drawing.Size(83, 21)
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
        Me.txtConvTicker.Location = New System.Drawing.Point(218, 132)
        Me.txtConvTicker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtConvTicker.MaxLength = 0
        Me.txtConvTicker.Name = "txtConvTicker"
        Me.txtConvTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtConvTicker.Size = New System.Drawing.Size(70, 25)
        Me.txtConvTicker.TabIndex = 5
        Me.txtConvTicker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtConvTicker.Visible = True
        '
        '_Label13_16
        '
        Me._Label13_16.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_16.Location = New System.Drawing.Point(12, 73)
        Me._Label13_16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label13_16.Name = "_Label13_16"
        Me._Label13_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_16.Size = New System.Drawing.Size(276, 43)
        Me._Label13_16.TabIndex = 12
        Me._Label13_16.Text = "Enter a date in the box and click a button to adjust all prices before that date." &
    ""
        '
        '_Label13_15
        '
        Me._Label13_15.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_15.Location = New System.Drawing.Point(26, 37)
        Me._Label13_15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label13_15.Name = "_Label13_15"
        Me._Label13_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_15.Size = New System.Drawing.Size(174, 24)
        Me._Label13_15.TabIndex = 11
        Me._Label13_15.Text = "Adjust prices on or before:"
        '
        'lblMulDivDate
        '
        Me.lblMulDivDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblMulDivDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMulDivDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMulDivDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMulDivDate.Location = New System.Drawing.Point(204, 37)
        Me.lblMulDivDate.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblMulDivDate.Name = "lblMulDivDate"
        Me.lblMulDivDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMulDivDate.Size = New System.Drawing.Size(96, 25)
        Me.lblMulDivDate.TabIndex = 10
        Me.lblMulDivDate.Text = "Label4"
        Me.lblMulDivDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.tssProgress})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 263)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 12, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(373, 35)
        Me.StatusStrip1.TabIndex = 35
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(25, 30)
        Me.tssStatus.Text = "   "
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(87, 29)
        '
        'frmCentsToDollars
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 298)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Frame20)
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmCentsToDollars"
        Me.Text = "Cents To Dollars"
        Me.Frame20.ResumeLayout(False)
        Me.Frame20.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame20 As GroupBox
    Public WithEvents cmdDivideBy100 As Button
    Public WithEvents cmdMultiplyBy100 As Button
    Public WithEvents optOneTicker As RadioButton
    Public WithEvents optAllTickers As RadioButton
    Public WithEvents txtConvTicker As TextBox
    Public WithEvents _Label13_16 As Label
    Public WithEvents _Label13_15 As Label
    Public WithEvents lblMulDivDate As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tssStatus As ToolStripStatusLabel
    Friend WithEvents tssProgress As ToolStripProgressBar
End Class
