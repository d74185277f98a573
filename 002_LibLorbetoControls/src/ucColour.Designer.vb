<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucColour
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblRed = New System.Windows.Forms.Label()
        Me.lblGreen = New System.Windows.Forms.Label()
        Me.lblBlue = New System.Windows.Forms.Label()
        Me.lblAlpha = New System.Windows.Forms.Label()
        Me.hsbRed = New System.Windows.Forms.HScrollBar()
        Me.hsbGreen = New System.Windows.Forms.HScrollBar()
        Me.hsbBlue = New System.Windows.Forms.HScrollBar()
        Me.hsbAlpha = New System.Windows.Forms.HScrollBar()
        Me.picSample = New System.Windows.Forms.PictureBox()
        Me.cmdDefault = New System.Windows.Forms.Button()
        CType(Me.picSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRed
        '
        Me.lblRed.Location = New System.Drawing.Point(0, 6)
        Me.lblRed.Name = "lblRed"
        Me.lblRed.Size = New System.Drawing.Size(44, 16)
        Me.lblRed.Text = "Red"
        '
        'lblGreen
        '
        Me.lblGreen.Location = New System.Drawing.Point(0, 30)
        Me.lblGreen.Name = "lblGreen"
        Me.lblGreen.Size = New System.Drawing.Size(44, 16)
        Me.lblGreen.Text = "Green"
        '
        'lblBlue
        '
        Me.lblBlue.Location = New System.Drawing.Point(0, 54)
        Me.lblBlue.Name = "lblBlue"
        Me.lblBlue.Size = New System.Drawing.Size(44, 16)
        Me.lblBlue.Text = "Blue"
        '
        'lblAlpha
        '
        Me.lblAlpha.Location = New System.Drawing.Point(0, 78)
        Me.lblAlpha.Name = "lblAlpha"
        Me.lblAlpha.Size = New System.Drawing.Size(44, 16)
        Me.lblAlpha.Text = "Alpha"
        '
        'hsbRed
        '
        Me.hsbRed.LargeChange = 1
        Me.hsbRed.Location = New System.Drawing.Point(46, 4)
        Me.hsbRed.Maximum = 255
        Me.hsbRed.Name = "hsbRed"
        Me.hsbRed.Size = New System.Drawing.Size(180, 18)
        Me.hsbRed.TabIndex = 0
        '
        'hsbGreen
        '
        Me.hsbGreen.LargeChange = 1
        Me.hsbGreen.Location = New System.Drawing.Point(46, 28)
        Me.hsbGreen.Maximum = 255
        Me.hsbGreen.Name = "hsbGreen"
        Me.hsbGreen.Size = New System.Drawing.Size(180, 18)
        Me.hsbGreen.TabIndex = 1
        '
        'hsbBlue
        '
        Me.hsbBlue.LargeChange = 1
        Me.hsbBlue.Location = New System.Drawing.Point(46, 52)
        Me.hsbBlue.Maximum = 255
        Me.hsbBlue.Name = "hsbBlue"
        Me.hsbBlue.Size = New System.Drawing.Size(180, 18)
        Me.hsbBlue.TabIndex = 2
        '
        'hsbAlpha
        '
        Me.hsbAlpha.LargeChange = 1
        Me.hsbAlpha.Location = New System.Drawing.Point(46, 76)
        Me.hsbAlpha.Maximum = 255
        Me.hsbAlpha.Name = "hsbAlpha"
        Me.hsbAlpha.Size = New System.Drawing.Size(180, 18)
        Me.hsbAlpha.TabIndex = 3
        Me.hsbAlpha.Value = 255
        '
        'picSample
        '
        Me.picSample.BackColor = System.Drawing.Color.White
        Me.picSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picSample.Location = New System.Drawing.Point(234, 4)
        Me.picSample.Name = "picSample"
        Me.picSample.Size = New System.Drawing.Size(90, 66)
        Me.picSample.TabStop = False
        '
        'cmdDefault
        '
        Me.cmdDefault.Location = New System.Drawing.Point(234, 74)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.Size = New System.Drawing.Size(90, 24)
        Me.cmdDefault.TabIndex = 4
        Me.cmdDefault.Text = "Default"
        '
        'ucColour
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblRed)
        Me.Controls.Add(Me.lblGreen)
        Me.Controls.Add(Me.lblBlue)
        Me.Controls.Add(Me.lblAlpha)
        Me.Controls.Add(Me.hsbRed)
        Me.Controls.Add(Me.hsbGreen)
        Me.Controls.Add(Me.hsbBlue)
        Me.Controls.Add(Me.hsbAlpha)
        Me.Controls.Add(Me.picSample)
        Me.Controls.Add(Me.cmdDefault)
        Me.Name = "ucColour"
        Me.Size = New System.Drawing.Size(328, 106)
        CType(Me.picSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRed As System.Windows.Forms.Label
    Friend WithEvents lblGreen As System.Windows.Forms.Label
    Friend WithEvents lblBlue As System.Windows.Forms.Label
    Friend WithEvents lblAlpha As System.Windows.Forms.Label
    Friend WithEvents hsbRed As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbGreen As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbBlue As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbAlpha As System.Windows.Forms.HScrollBar
    Friend WithEvents picSample As System.Windows.Forms.PictureBox
    Friend WithEvents cmdDefault As System.Windows.Forms.Button

End Class
