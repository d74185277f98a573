<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutPro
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutPro))
        Me.FraAdvert = New System.Windows.Forms.GroupBox
        Me.cmdBuyReg = New System.Windows.Forms.Button
        Me.Picture2 = New System.Windows.Forms.PictureBox
        Me._Label13_9 = New System.Windows.Forms.Label
        Me._Label13_10 = New System.Windows.Forms.Label
        Me._Label15_0 = New System.Windows.Forms.Label
        Me._Label13_5 = New System.Windows.Forms.Label
        Me._Label13_20 = New System.Windows.Forms.Label
        Me._Label13_21 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FraAdvert.SuspendLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FraAdvert
        '
        Me.FraAdvert.BackColor = System.Drawing.SystemColors.Control
        Me.FraAdvert.Controls.Add(Me.cmdBuyReg)
        Me.FraAdvert.Controls.Add(Me.Picture2)
        Me.FraAdvert.Controls.Add(Me._Label13_9)
        Me.FraAdvert.Controls.Add(Me._Label13_10)
        Me.FraAdvert.Controls.Add(Me._Label15_0)
        Me.FraAdvert.Controls.Add(Me._Label13_5)
        Me.FraAdvert.Controls.Add(Me._Label13_20)
        Me.FraAdvert.Controls.Add(Me._Label13_21)
        Me.FraAdvert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraAdvert.Location = New System.Drawing.Point(24, 31)
        Me.FraAdvert.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.FraAdvert.Name = "FraAdvert"
        Me.FraAdvert.Padding = New System.Windows.Forms.Padding(0)
        Me.FraAdvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraAdvert.Size = New System.Drawing.Size(552, 341)
        Me.FraAdvert.TabIndex = 6
        Me.FraAdvert.TabStop = False
        '
        'cmdBuyReg
        '
        Me.cmdBuyReg.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuyReg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBuyReg.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmdBuyReg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuyReg.Location = New System.Drawing.Point(190, 239)
        Me.cmdBuyReg.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdBuyReg.Name = "cmdBuyReg"
        Me.cmdBuyReg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBuyReg.Size = New System.Drawing.Size(171, 73)
        Me.cmdBuyReg.TabIndex = 13
        Me.cmdBuyReg.Text = "Purchase Registration Code Online"
        Me.ToolTip1.SetToolTip(Me.cmdBuyReg, "http://www.vendor.example/FCharts2Order.html")
        Me.cmdBuyReg.UseVisualStyleBackColor = True
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Me.Picture2.Location = New System.Drawing.Point(20, 88)
        Me.Picture2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(28, 28)
        Me.Picture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Picture2.TabIndex = 6
        Me.Picture2.TabStop = False
        '
        '_Label13_9
        '
        Me._Label13_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_9.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label13_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_9.Location = New System.Drawing.Point(92, 157)
        Me._Label13_9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label13_9.Name = "_Label13_9"
        Me._Label13_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_9.Size = New System.Drawing.Size(357, 24)
        Me._Label13_9.TabIndex = 12
        Me._Label13_9.Text = "o  Delivered online - no waiting for the post!"
        '
        '_Label13_10
        '
        Me._Label13_10.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_10.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label13_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_10.Location = New System.Drawing.Point(92, 181)
        Me._Label13_10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label13_10.Name = "_Label13_10"
        Me._Label13_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_10.Size = New System.Drawing.Size(376, 24)
        Me._Label13_10.TabIndex = 11
        Me._Label13_10.Text = "o  You'll be pleasantly surprised at the low price."
        '
        '_Label15_0
        '
        Me._Label15_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label15_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label15_0.Font = New System.Drawing.Font("Segoe UI", 13.0!, System.Drawing.FontStyle.Bold)
        Me._Label15_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label15_0.Location = New System.Drawing.Point(43, 32)
        Me._Label15_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label15_0.Name = "_Label15_0"
        Me._Label15_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label15_0.Size = New System.Drawing.Size(435, 43)
        Me._Label15_0.TabIndex = 10
        Me._Label15_0.Text = "About FCharts PRO"
        Me._Label15_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label13_5
        '
        Me._Label13_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_5.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label13_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_5.Location = New System.Drawing.Point(92, 135)
        Me._Label13_5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label13_5.Name = "_Label13_5"
        Me._Label13_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_5.Size = New System.Drawing.Size(405, 24)
        Me._Label13_5.TabIndex = 9
        Me._Label13_5.Text = "o  Create your own baskets of stocks and chart them."
        '
        '_Label13_20
        '
        Me._Label13_20.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_20.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label13_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_20.Location = New System.Drawing.Point(92, 88)
        Me._Label13_20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label13_20.Name = "_Label13_20"
        Me._Label13_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_20.Size = New System.Drawing.Size(444, 24)
        Me._Label13_20.TabIndex = 8
        Me._Label13_20.Text = "o  Use the market scanner to find trading opportunities"
        '
        '_Label13_21
        '
        Me._Label13_21.BackColor = System.Drawing.SystemColors.Control
        Me._Label13_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_21.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me._Label13_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_21.Location = New System.Drawing.Point(92, 112)
        Me._Label13_21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label13_21.Name = "_Label13_21"
        Me._Label13_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_21.Size = New System.Drawing.Size(434, 24)
        Me._Label13_21.TabIndex = 7
        Me._Label13_21.Text = "o  Contains many additional overlays, charts and indicators"
        '
        'frmAboutPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 412)
        Me.Controls.Add(Me.FraAdvert)
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.Name = "frmAboutPro"
        Me.Text = "About FCharts Pro"
        Me.FraAdvert.ResumeLayout(False)
        Me.FraAdvert.PerformLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents FraAdvert As System.Windows.Forms.GroupBox
    Public WithEvents cmdBuyReg As System.Windows.Forms.Button
    Public WithEvents Picture2 As System.Windows.Forms.PictureBox
    Public WithEvents _Label13_9 As System.Windows.Forms.Label
    Public WithEvents _Label13_10 As System.Windows.Forms.Label
    Public WithEvents _Label15_0 As System.Windows.Forms.Label
    Public WithEvents _Label13_5 As System.Windows.Forms.Label
    Public WithEvents _Label13_20 As System.Windows.Forms.Label
    Public WithEvents _Label13_21 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
