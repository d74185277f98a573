<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashPro
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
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
	Public WithEvents lblProgress As System.Windows.Forms.Label
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents lblAddr1 As System.Windows.Forms.Label
	Public WithEvents lblUsername As System.Windows.Forms.Label
	Public WithEvents lblLicenseTo As System.Windows.Forms.Label
	Public WithEvents lblAddr2 As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplashPro))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lblProgress = New System.Windows.Forms.Label
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.lblAddr1 = New System.Windows.Forms.Label
		Me.lblUsername = New System.Windows.Forms.Label
		Me.lblLicenseTo = New System.Windows.Forms.Label
		Me.lblPhone = New System.Windows.Forms.Label
		Me.lblAddr2 = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.lblProgress.BackColor = System.Drawing.Color.Transparent
		Me.lblProgress.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProgress.ForeColor = System.Drawing.SystemColors.MenuHighlight
		Me.lblProgress.Location = New System.Drawing.Point(266, 228)
		Me.lblProgress.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblProgress.Name = "lblProgress"
		Me.lblProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProgress.Size = New System.Drawing.Size(175, 18)
		Me.lblProgress.TabIndex = 7
		Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblProgress.UseMnemonic = False
		Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyright.ForeColor = System.Drawing.Color.Black
		Me.lblCopyright.Location = New System.Drawing.Point(9, 7)
		Me.lblCopyright.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyright.Size = New System.Drawing.Size(255, 18)
		Me.lblCopyright.TabIndex = 6
		Me.lblCopyright.Text = "Lorbeto Copyright"
		Me.lblAddr1.BackColor = System.Drawing.Color.Transparent
		Me.lblAddr1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddr1.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddr1.ForeColor = System.Drawing.Color.Blue
		Me.lblAddr1.Location = New System.Drawing.Point(4, 202)
		Me.lblAddr1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblAddr1.Name = "lblAddr1"
		Me.lblAddr1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddr1.Size = New System.Drawing.Size(331, 14)
		Me.lblAddr1.TabIndex = 5
		Me.lblAddr1.UseMnemonic = False
		Me.lblUsername.BackColor = System.Drawing.Color.Transparent
		Me.lblUsername.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblUsername.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUsername.ForeColor = System.Drawing.Color.Blue
		Me.lblUsername.Location = New System.Drawing.Point(4, 189)
		Me.lblUsername.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblUsername.Name = "lblUsername"
		Me.lblUsername.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblUsername.Size = New System.Drawing.Size(331, 14)
		Me.lblUsername.TabIndex = 4
		Me.lblUsername.UseMnemonic = False
		Me.lblLicenseTo.BackColor = System.Drawing.Color.Transparent
		Me.lblLicenseTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLicenseTo.Font = New System.Drawing.Font("Arial", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLicenseTo.ForeColor = System.Drawing.Color.Black
		Me.lblLicenseTo.Location = New System.Drawing.Point(9, 155)
		Me.lblLicenseTo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblLicenseTo.Name = "lblLicenseTo"
		Me.lblLicenseTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLicenseTo.Size = New System.Drawing.Size(298, 15)
		Me.lblLicenseTo.TabIndex = 3
		Me.lblLicenseTo.Text = "Licensed to:"
		Me.lblPhone.BackColor = System.Drawing.Color.Transparent
		Me.lblPhone.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPhone.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPhone.ForeColor = System.Drawing.Color.Blue
		Me.lblPhone.Location = New System.Drawing.Point(16, 233)
		Me.lblPhone.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblPhone.Name = "lblPhone"
		Me.lblPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPhone.Size = New System.Drawing.Size(319, 15)
		Me.lblPhone.TabIndex = 2
		Me.lblPhone.UseMnemonic = False
		Me.lblAddr2.BackColor = System.Drawing.Color.Transparent
		Me.lblAddr2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddr2.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddr2.ForeColor = System.Drawing.Color.Blue
		Me.lblAddr2.Location = New System.Drawing.Point(2, 218)
		Me.lblAddr2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblAddr2.Name = "lblAddr2"
		Me.lblAddr2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddr2.Size = New System.Drawing.Size(319, 15)
		Me.lblAddr2.TabIndex = 2
		Me.lblAddr2.UseMnemonic = False
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.ForeColor = System.Drawing.Color.Black
		Me.lblVersion.Location = New System.Drawing.Point(239, 7)
		Me.lblVersion.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(160, 20)
		Me.lblVersion.TabIndex = 1
		Me.lblVersion.Text = "Version n.nn.nn"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(557, 306)
		Me.ControlBox = False
		Me.Controls.Add(lblProgress)
		Me.Controls.Add(lblCopyright)
		Me.Controls.Add(lblAddr1)
		Me.Controls.Add(lblVersion)
		Me.Controls.Add(lblUsername)
		Me.Controls.Add(lblAddr2)
		Me.Controls.Add(lblLicenseTo)
		Me.Controls.Add(lblPhone)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(18, 114)
		Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSplashPro"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents lblPhone As System.Windows.Forms.Label
#End Region
End Class
