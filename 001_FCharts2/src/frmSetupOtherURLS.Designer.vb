Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSetupOtherURLS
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _cmdDefault_2 As System.Windows.Forms.Button
	Public WithEvents _cmdDefault_1 As System.Windows.Forms.Button
	Public WithEvents _cmdDefault_0 As System.Windows.Forms.Button
	Public WithEvents txtFundURL As System.Windows.Forms.TextBox
	Public WithEvents fraURLFundamental As System.Windows.Forms.GroupBox
	Public WithEvents txtAnnounceURL As System.Windows.Forms.TextBox
	Public WithEvents fraAnnounce As System.Windows.Forms.GroupBox
	Public WithEvents txtYahooSingle As System.Windows.Forms.TextBox
	Public WithEvents Frame14 As System.Windows.Forms.GroupBox
	Public WithEvents _FrameSettings_2 As System.Windows.Forms.Panel
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupOtherURLS))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtAnnounceURL = New System.Windows.Forms.TextBox
        Me.txtYahooSingle = New System.Windows.Forms.TextBox
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me._FrameSettings_2 = New System.Windows.Forms.Panel
        Me._cmdDefault_2 = New System.Windows.Forms.Button
        Me._cmdDefault_1 = New System.Windows.Forms.Button
        Me._cmdDefault_0 = New System.Windows.Forms.Button
        Me.fraURLFundamental = New System.Windows.Forms.GroupBox
        Me.txtFundURL = New System.Windows.Forms.TextBox
        Me.fraAnnounce = New System.Windows.Forms.GroupBox
        Me.Frame14 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me._FrameSettings_2.SuspendLayout()
        Me.fraURLFundamental.SuspendLayout()
        Me.fraAnnounce.SuspendLayout()
        Me.Frame14.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtAnnounceURL
        '
        Me.txtAnnounceURL.AcceptsReturn = True
        Me.txtAnnounceURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtAnnounceURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAnnounceURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAnnounceURL.Location = New System.Drawing.Point(15, 25)
        Me.txtAnnounceURL.MaxLength = 0
        Me.txtAnnounceURL.Name = "txtAnnounceURL"
        Me.txtAnnounceURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAnnounceURL.Size = New System.Drawing.Size(579, 22)
        Me.txtAnnounceURL.TabIndex = 4
        Me.txtAnnounceURL.Text = "http://www.asx.com.au/asx/statistics/announcementSearch.do?method=searchByCode&is" & _
            "suerCode=@@@&timeFrameSearchType=D&releasedDuringCode=W"
        Me.ToolTip1.SetToolTip(Me.txtAnnounceURL, "Note: This url must yield a comma delimited file with NO open price.  Insert a @@" & _
                "@ symbol in the URL as a placeholder for the stock code.")
        '
        'txtYahooSingle
        '
        Me.txtYahooSingle.AcceptsReturn = True
        Me.txtYahooSingle.BackColor = System.Drawing.SystemColors.Window
        Me.txtYahooSingle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYahooSingle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYahooSingle.Location = New System.Drawing.Point(15, 25)
        Me.txtYahooSingle.MaxLength = 0
        Me.txtYahooSingle.Name = "txtYahooSingle"
        Me.txtYahooSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYahooSingle.Size = New System.Drawing.Size(579, 22)
        Me.txtYahooSingle.TabIndex = 2
        Me.txtYahooSingle.Text = "http://finance.yahoo.com/d/quotes.csv?s=@@@.ax&f=sl1d1t1c1ohgv&e=.csv"
        Me.ToolTip1.SetToolTip(Me.txtYahooSingle, "Note: This url must yield a comma delimited file with NO open price.  Insert a @@" & _
                "@ symbol in the URL as a placeholder for the stock code.")
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(28, 368)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(88, 35)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(615, 368)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(88, 35)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        '_FrameSettings_2
        '
        Me._FrameSettings_2.BackColor = System.Drawing.Color.Transparent
        Me._FrameSettings_2.Controls.Add(Me._cmdDefault_2)
        Me._FrameSettings_2.Controls.Add(Me._cmdDefault_1)
        Me._FrameSettings_2.Controls.Add(Me._cmdDefault_0)
        Me._FrameSettings_2.Controls.Add(Me.fraURLFundamental)
        Me._FrameSettings_2.Controls.Add(Me.fraAnnounce)
        Me._FrameSettings_2.Controls.Add(Me.Frame14)
        Me._FrameSettings_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._FrameSettings_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameSettings_2.Location = New System.Drawing.Point(12, 16)
        Me._FrameSettings_2.Name = "_FrameSettings_2"
        Me._FrameSettings_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameSettings_2.Size = New System.Drawing.Size(704, 246)
        Me._FrameSettings_2.TabIndex = 0
        '
        '_cmdDefault_2
        '
        Me._cmdDefault_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDefault_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDefault_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDefault_2.Location = New System.Drawing.Point(620, 192)
        Me._cmdDefault_2.Name = "_cmdDefault_2"
        Me._cmdDefault_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDefault_2.Size = New System.Drawing.Size(77, 32)
        Me._cmdDefault_2.TabIndex = 12
        Me._cmdDefault_2.Text = "Default"
        Me._cmdDefault_2.UseVisualStyleBackColor = True
        '
        '_cmdDefault_1
        '
        Me._cmdDefault_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDefault_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDefault_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDefault_1.Location = New System.Drawing.Point(620, 108)
        Me._cmdDefault_1.Name = "_cmdDefault_1"
        Me._cmdDefault_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDefault_1.Size = New System.Drawing.Size(77, 32)
        Me._cmdDefault_1.TabIndex = 11
        Me._cmdDefault_1.Text = "Default"
        Me._cmdDefault_1.UseVisualStyleBackColor = True
        '
        '_cmdDefault_0
        '
        Me._cmdDefault_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdDefault_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdDefault_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdDefault_0.Location = New System.Drawing.Point(620, 28)
        Me._cmdDefault_0.Name = "_cmdDefault_0"
        Me._cmdDefault_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdDefault_0.Size = New System.Drawing.Size(77, 32)
        Me._cmdDefault_0.TabIndex = 10
        Me._cmdDefault_0.Text = "Default"
        Me._cmdDefault_0.UseVisualStyleBackColor = True
        '
        'fraURLFundamental
        '
        Me.fraURLFundamental.BackColor = System.Drawing.Color.Transparent
        Me.fraURLFundamental.Controls.Add(Me.txtFundURL)
        Me.fraURLFundamental.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraURLFundamental.Location = New System.Drawing.Point(7, 13)
        Me.fraURLFundamental.Name = "fraURLFundamental"
        Me.fraURLFundamental.Padding = New System.Windows.Forms.Padding(0)
        Me.fraURLFundamental.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraURLFundamental.Size = New System.Drawing.Size(604, 52)
        Me.fraURLFundamental.TabIndex = 5
        Me.fraURLFundamental.TabStop = False
        Me.fraURLFundamental.Text = "Fundamental Data URL (# for first letter of code, @@@ for code itself)"
        '
        'txtFundURL
        '
        Me.txtFundURL.AcceptsReturn = True
        Me.txtFundURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtFundURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFundURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFundURL.Location = New System.Drawing.Point(15, 20)
        Me.txtFundURL.MaxLength = 0
        Me.txtFundURL.Name = "txtFundURL"
        Me.txtFundURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFundURL.Size = New System.Drawing.Size(579, 22)
        Me.txtFundURL.TabIndex = 6
        Me.txtFundURL.Text = "http://au.biz.yahoo.com/p/#/@@@.ax.html"
        '
        'fraAnnounce
        '
        Me.fraAnnounce.BackColor = System.Drawing.Color.Transparent
        Me.fraAnnounce.Controls.Add(Me.txtAnnounceURL)
        Me.fraAnnounce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraAnnounce.Location = New System.Drawing.Point(8, 172)
        Me.fraAnnounce.Name = "fraAnnounce"
        Me.fraAnnounce.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAnnounce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAnnounce.Size = New System.Drawing.Size(604, 57)
        Me.fraAnnounce.TabIndex = 3
        Me.fraAnnounce.TabStop = False
        Me.fraAnnounce.Text = "Co. Announcements URL (A URL, with @@@ where the code normally goes)"
        '
        'Frame14
        '
        Me.Frame14.BackColor = System.Drawing.Color.Transparent
        Me.Frame14.Controls.Add(Me.txtYahooSingle)
        Me.Frame14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame14.Location = New System.Drawing.Point(8, 88)
        Me.Frame14.Name = "Frame14"
        Me.Frame14.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame14.Size = New System.Drawing.Size(604, 57)
        Me.Frame14.TabIndex = 1
        Me.Frame14.TabStop = False
        Me.Frame14.Text = "Single quote URL (# for first letter of code, @@@ for code itself)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(20, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(689, 85)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'frmSetupOtherURLS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(721, 413)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._FrameSettings_2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetupOtherURLS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup Other URLS"
        Me._FrameSettings_2.ResumeLayout(False)
        Me.fraURLFundamental.ResumeLayout(False)
        Me.fraURLFundamental.PerformLayout()
        Me.fraAnnounce.ResumeLayout(False)
        Me.fraAnnounce.PerformLayout()
        Me.Frame14.ResumeLayout(False)
        Me.Frame14.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
