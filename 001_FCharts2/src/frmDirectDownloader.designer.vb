<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDirectDownloader
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents cmdStopDL As System.Windows.Forms.Button
    Public WithEvents picStatus As System.Windows.Forms.PictureBox
	Public WithEvents txtBackfillURL As System.Windows.Forms.TextBox
	Public WithEvents fraBackfill As System.Windows.Forms.GroupBox
	Public WithEvents DownloadTimer As System.Windows.Forms.Timer
	Public WithEvents cmdProxySetup As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents _cmdToday_2 As System.Windows.Forms.Button
	Public WithEvents _cmdToday_1 As System.Windows.Forms.Button
	Public WithEvents _cmdToday_0 As System.Windows.Forms.Button
	Public WithEvents _txtMinOffset_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtHourOffset_2 As System.Windows.Forms.TextBox
	Public WithEvents _cmdRetrieveAndScan_2 As System.Windows.Forms.Button
	Public WithEvents _txtRetrieveFilename_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtRetrieveURL_2 As System.Windows.Forms.TextBox
	Public WithEvents _cmdRetrieve_2 As System.Windows.Forms.Button
	Public WithEvents _txtMinOffset_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtHourOffset_1 As System.Windows.Forms.TextBox
	Public WithEvents _cmdRetrieveAndScan_1 As System.Windows.Forms.Button
	Public WithEvents _txtRetrieveFilename_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtRetrieveURL_1 As System.Windows.Forms.TextBox
	Public WithEvents _cmdRetrieve_1 As System.Windows.Forms.Button
	Public WithEvents _cmdRetrieve_0 As System.Windows.Forms.Button
	Public WithEvents _txtRetrieveURL_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtRetrieveFilename_0 As System.Windows.Forms.TextBox
	Public WithEvents _cmdRetrieveAndScan_0 As System.Windows.Forms.Button
	Public WithEvents _txtHourOffset_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtMinOffset_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblAt_2 As System.Windows.Forms.Label
	Public WithEvents _Label12_2 As System.Windows.Forms.Label
	Public WithEvents _Label11_2 As System.Windows.Forms.Label
	Public WithEvents _lblAt_1 As System.Windows.Forms.Label
	Public WithEvents _Label12_0 As System.Windows.Forms.Label
	Public WithEvents _Label11_1 As System.Windows.Forms.Label
	Public WithEvents _Label11_0 As System.Windows.Forms.Label
	Public WithEvents _Label12_1 As System.Windows.Forms.Label
	Public WithEvents _lblAt_0 As System.Windows.Forms.Label
	Public WithEvents _Frame3_0 As System.Windows.Forms.GroupBox
	Public WithEvents lblDownload As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdStopDL = New System.Windows.Forms.Button()
        Me.txtBackfillURL = New System.Windows.Forms.TextBox()
        Me.cmdProxySetup = New System.Windows.Forms.Button()
        Me._cmdToday_2 = New System.Windows.Forms.Button()
        Me._cmdToday_1 = New System.Windows.Forms.Button()
        Me._cmdToday_0 = New System.Windows.Forms.Button()
        Me._txtRetrieveFilename_2 = New System.Windows.Forms.TextBox()
        Me._txtRetrieveURL_2 = New System.Windows.Forms.TextBox()
        Me._txtRetrieveFilename_1 = New System.Windows.Forms.TextBox()
        Me._txtRetrieveURL_1 = New System.Windows.Forms.TextBox()
        Me._txtRetrieveURL_0 = New System.Windows.Forms.TextBox()
        Me._txtRetrieveFilename_0 = New System.Windows.Forms.TextBox()
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.fraBackfill = New System.Windows.Forms.GroupBox()
        Me.DownloadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cmdExit = New System.Windows.Forms.Button()
        Me._Frame3_0 = New System.Windows.Forms.GroupBox()
        Me._txtMinOffset_2 = New System.Windows.Forms.TextBox()
        Me._txtHourOffset_2 = New System.Windows.Forms.TextBox()
        Me._cmdRetrieveAndScan_2 = New System.Windows.Forms.Button()
        Me._cmdRetrieve_2 = New System.Windows.Forms.Button()
        Me._txtMinOffset_1 = New System.Windows.Forms.TextBox()
        Me._txtHourOffset_1 = New System.Windows.Forms.TextBox()
        Me._cmdRetrieveAndScan_1 = New System.Windows.Forms.Button()
        Me._cmdRetrieve_1 = New System.Windows.Forms.Button()
        Me._cmdRetrieve_0 = New System.Windows.Forms.Button()
        Me._cmdRetrieveAndScan_0 = New System.Windows.Forms.Button()
        Me._txtHourOffset_0 = New System.Windows.Forms.TextBox()
        Me._txtMinOffset_0 = New System.Windows.Forms.TextBox()
        Me._lblAt_2 = New System.Windows.Forms.Label()
        Me._Label12_2 = New System.Windows.Forms.Label()
        Me._Label11_2 = New System.Windows.Forms.Label()
        Me._lblAt_1 = New System.Windows.Forms.Label()
        Me._Label12_0 = New System.Windows.Forms.Label()
        Me._Label11_1 = New System.Windows.Forms.Label()
        Me._Label11_0 = New System.Windows.Forms.Label()
        Me._Label12_1 = New System.Windows.Forms.Label()
        Me._lblAt_0 = New System.Windows.Forms.Label()
        Me.lblDownload = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBackfill.SuspendLayout()
        Me._Frame3_0.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdStopDL
        '
        Me.cmdStopDL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStopDL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStopDL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdStopDL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStopDL.Location = New System.Drawing.Point(212, 374)
        Me.cmdStopDL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdStopDL.Name = "cmdStopDL"
        Me.cmdStopDL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStopDL.Size = New System.Drawing.Size(78, 47)
        Me.cmdStopDL.TabIndex = 38
        Me.cmdStopDL.Text = "Stop Download"
        Me.ToolTip1.SetToolTip(Me.cmdStopDL, "Stops the current download")
        Me.cmdStopDL.UseVisualStyleBackColor = True
        Me.cmdStopDL.Visible = False
        '
        'txtBackfillURL
        '
        Me.txtBackfillURL.AcceptsReturn = True
        Me.txtBackfillURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtBackfillURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBackfillURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBackfillURL.Location = New System.Drawing.Point(13, 26)
        Me.txtBackfillURL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtBackfillURL.MaxLength = 0
        Me.txtBackfillURL.Name = "txtBackfillURL"
        Me.txtBackfillURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBackfillURL.Size = New System.Drawing.Size(684, 25)
        Me.txtBackfillURL.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtBackfillURL, "Note: This url must yield a comma delimited file with NO open price.  Insert a @@" &
        "@ symbol in the URL as a placeholder for the stock code.")
        '
        'cmdProxySetup
        '
        Me.cmdProxySetup.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProxySetup.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProxySetup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdProxySetup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProxySetup.Location = New System.Drawing.Point(103, 374)
        Me.cmdProxySetup.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdProxySetup.Name = "cmdProxySetup"
        Me.cmdProxySetup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProxySetup.Size = New System.Drawing.Size(86, 47)
        Me.cmdProxySetup.TabIndex = 12
        Me.cmdProxySetup.Text = "Proxy Setup"
        Me.ToolTip1.SetToolTip(Me.cmdProxySetup, "For all internet connections using this program")
        Me.cmdProxySetup.UseVisualStyleBackColor = True
        '
        '_cmdToday_2
        '
        Me._cmdToday_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdToday_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdToday_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdToday_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdToday_2.Location = New System.Drawing.Point(399, 141)
        Me._cmdToday_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdToday_2.Name = "_cmdToday_2"
        Me._cmdToday_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdToday_2.Size = New System.Drawing.Size(26, 22)
        Me._cmdToday_2.TabIndex = 37
        Me._cmdToday_2.Tag = "2"
        Me._cmdToday_2.Text = "T"
        Me.ToolTip1.SetToolTip(Me._cmdToday_2, "Set the filename to YYYYMMDD")
        Me._cmdToday_2.UseVisualStyleBackColor = True
        '
        '_cmdToday_1
        '
        Me._cmdToday_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdToday_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdToday_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdToday_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdToday_1.Location = New System.Drawing.Point(399, 82)
        Me._cmdToday_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdToday_1.Name = "_cmdToday_1"
        Me._cmdToday_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdToday_1.Size = New System.Drawing.Size(26, 22)
        Me._cmdToday_1.TabIndex = 36
        Me._cmdToday_1.Tag = "1"
        Me._cmdToday_1.Text = "T"
        Me.ToolTip1.SetToolTip(Me._cmdToday_1, "Set the filename to YYYYMMDD")
        Me._cmdToday_1.UseVisualStyleBackColor = True
        '
        '_cmdToday_0
        '
        Me._cmdToday_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdToday_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdToday_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdToday_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdToday_0.Location = New System.Drawing.Point(399, 22)
        Me._cmdToday_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdToday_0.Name = "_cmdToday_0"
        Me._cmdToday_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdToday_0.Size = New System.Drawing.Size(26, 22)
        Me._cmdToday_0.TabIndex = 35
        Me._cmdToday_0.Tag = "0"
        Me._cmdToday_0.Text = "T"
        Me.ToolTip1.SetToolTip(Me._cmdToday_0, "Set the filename to YYYYMMDD")
        Me._cmdToday_0.UseVisualStyleBackColor = True
        '
        '_txtRetrieveFilename_2
        '
        Me._txtRetrieveFilename_2.AcceptsReturn = True
        Me._txtRetrieveFilename_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtRetrieveFilename_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRetrieveFilename_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRetrieveFilename_2.Location = New System.Drawing.Point(287, 141)
        Me._txtRetrieveFilename_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtRetrieveFilename_2.MaxLength = 0
        Me._txtRetrieveFilename_2.Name = "_txtRetrieveFilename_2"
        Me._txtRetrieveFilename_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRetrieveFilename_2.Size = New System.Drawing.Size(107, 25)
        Me._txtRetrieveFilename_2.TabIndex = 27
        Me._txtRetrieveFilename_2.Tag = "2"
        Me.ToolTip1.SetToolTip(Me._txtRetrieveFilename_2, "You can use YYYY, YY, MM and DD for year/month/date")
        '
        '_txtRetrieveURL_2
        '
        Me._txtRetrieveURL_2.AcceptsReturn = True
        Me._txtRetrieveURL_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtRetrieveURL_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRetrieveURL_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRetrieveURL_2.Location = New System.Drawing.Point(7, 141)
        Me._txtRetrieveURL_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtRetrieveURL_2.MaxLength = 0
        Me._txtRetrieveURL_2.Name = "_txtRetrieveURL_2"
        Me._txtRetrieveURL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRetrieveURL_2.Size = New System.Drawing.Size(273, 25)
        Me._txtRetrieveURL_2.TabIndex = 26
        Me._txtRetrieveURL_2.Tag = "2"
        Me.ToolTip1.SetToolTip(Me._txtRetrieveURL_2, "You can use YYYY, YY, MM and DD for year/month/date")
        '
        '_txtRetrieveFilename_1
        '
        Me._txtRetrieveFilename_1.AcceptsReturn = True
        Me._txtRetrieveFilename_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtRetrieveFilename_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRetrieveFilename_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRetrieveFilename_1.Location = New System.Drawing.Point(287, 82)
        Me._txtRetrieveFilename_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtRetrieveFilename_1.MaxLength = 0
        Me._txtRetrieveFilename_1.Name = "_txtRetrieveFilename_1"
        Me._txtRetrieveFilename_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRetrieveFilename_1.Size = New System.Drawing.Size(107, 25)
        Me._txtRetrieveFilename_1.TabIndex = 18
        Me._txtRetrieveFilename_1.Tag = "1"
        Me.ToolTip1.SetToolTip(Me._txtRetrieveFilename_1, "You can use YYYY, YY, MM and DD for year/month/date")
        '
        '_txtRetrieveURL_1
        '
        Me._txtRetrieveURL_1.AcceptsReturn = True
        Me._txtRetrieveURL_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtRetrieveURL_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRetrieveURL_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRetrieveURL_1.Location = New System.Drawing.Point(7, 82)
        Me._txtRetrieveURL_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtRetrieveURL_1.MaxLength = 0
        Me._txtRetrieveURL_1.Name = "_txtRetrieveURL_1"
        Me._txtRetrieveURL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRetrieveURL_1.Size = New System.Drawing.Size(273, 25)
        Me._txtRetrieveURL_1.TabIndex = 17
        Me._txtRetrieveURL_1.Tag = "1"
        Me.ToolTip1.SetToolTip(Me._txtRetrieveURL_1, "You can use YYYY, YY, MM and DD for year/month/date")
        '
        '_txtRetrieveURL_0
        '
        Me._txtRetrieveURL_0.AcceptsReturn = True
        Me._txtRetrieveURL_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtRetrieveURL_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRetrieveURL_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRetrieveURL_0.Location = New System.Drawing.Point(7, 21)
        Me._txtRetrieveURL_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtRetrieveURL_0.MaxLength = 0
        Me._txtRetrieveURL_0.Name = "_txtRetrieveURL_0"
        Me._txtRetrieveURL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRetrieveURL_0.Size = New System.Drawing.Size(273, 25)
        Me._txtRetrieveURL_0.TabIndex = 6
        Me._txtRetrieveURL_0.Tag = "0"
        Me.ToolTip1.SetToolTip(Me._txtRetrieveURL_0, "You can use YYYY, YY, MM and DD for year/month/date")
        '
        '_txtRetrieveFilename_0
        '
        Me._txtRetrieveFilename_0.AcceptsReturn = True
        Me._txtRetrieveFilename_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtRetrieveFilename_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtRetrieveFilename_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtRetrieveFilename_0.Location = New System.Drawing.Point(287, 21)
        Me._txtRetrieveFilename_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtRetrieveFilename_0.MaxLength = 0
        Me._txtRetrieveFilename_0.Name = "_txtRetrieveFilename_0"
        Me._txtRetrieveFilename_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtRetrieveFilename_0.Size = New System.Drawing.Size(107, 25)
        Me._txtRetrieveFilename_0.TabIndex = 5
        Me._txtRetrieveFilename_0.Tag = "0"
        Me.ToolTip1.SetToolTip(Me._txtRetrieveFilename_0, "You can use YYYY, YY, MM and DD for year/month/date")
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.SystemColors.Control
        Me.picStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.picStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picStatus.Location = New System.Drawing.Point(304, 369)
        Me.picStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStatus.Size = New System.Drawing.Size(352, 26)
        Me.picStatus.TabIndex = 34
        Me.picStatus.TabStop = False
        '
        'fraBackfill
        '
        Me.fraBackfill.BackColor = System.Drawing.Color.Transparent
        Me.fraBackfill.Controls.Add(Me.txtBackfillURL)
        Me.fraBackfill.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBackfill.Location = New System.Drawing.Point(6, 18)
        Me.fraBackfill.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.fraBackfill.Name = "fraBackfill"
        Me.fraBackfill.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBackfill.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBackfill.Size = New System.Drawing.Size(699, 60)
        Me.fraBackfill.TabIndex = 14
        Me.fraBackfill.TabStop = False
        Me.fraBackfill.Text = "Secondary Backfill URL (Paste a complete URL with @@@ where the ticker normally go" &
    "es)"
        '
        'DownloadTimer
        '
        Me.DownloadTimer.Interval = 1000
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(20, 374)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(61, 46)
        Me.cmdExit.TabIndex = 11
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        '_Frame3_0
        '
        Me._Frame3_0.BackColor = System.Drawing.Color.Transparent
        Me._Frame3_0.Controls.Add(Me._cmdToday_2)
        Me._Frame3_0.Controls.Add(Me._cmdToday_1)
        Me._Frame3_0.Controls.Add(Me._cmdToday_0)
        Me._Frame3_0.Controls.Add(Me._txtMinOffset_2)
        Me._Frame3_0.Controls.Add(Me._txtHourOffset_2)
        Me._Frame3_0.Controls.Add(Me._cmdRetrieveAndScan_2)
        Me._Frame3_0.Controls.Add(Me._txtRetrieveFilename_2)
        Me._Frame3_0.Controls.Add(Me._txtRetrieveURL_2)
        Me._Frame3_0.Controls.Add(Me._cmdRetrieve_2)
        Me._Frame3_0.Controls.Add(Me._txtMinOffset_1)
        Me._Frame3_0.Controls.Add(Me._txtHourOffset_1)
        Me._Frame3_0.Controls.Add(Me._cmdRetrieveAndScan_1)
        Me._Frame3_0.Controls.Add(Me._txtRetrieveFilename_1)
        Me._Frame3_0.Controls.Add(Me._txtRetrieveURL_1)
        Me._Frame3_0.Controls.Add(Me._cmdRetrieve_1)
        Me._Frame3_0.Controls.Add(Me._cmdRetrieve_0)
        Me._Frame3_0.Controls.Add(Me._txtRetrieveURL_0)
        Me._Frame3_0.Controls.Add(Me._txtRetrieveFilename_0)
        Me._Frame3_0.Controls.Add(Me._cmdRetrieveAndScan_0)
        Me._Frame3_0.Controls.Add(Me._txtHourOffset_0)
        Me._Frame3_0.Controls.Add(Me._txtMinOffset_0)
        Me._Frame3_0.Controls.Add(Me._lblAt_2)
        Me._Frame3_0.Controls.Add(Me._Label12_2)
        Me._Frame3_0.Controls.Add(Me._Label11_2)
        Me._Frame3_0.Controls.Add(Me._lblAt_1)
        Me._Frame3_0.Controls.Add(Me._Label12_0)
        Me._Frame3_0.Controls.Add(Me._Label11_1)
        Me._Frame3_0.Controls.Add(Me._Label11_0)
        Me._Frame3_0.Controls.Add(Me._Label12_1)
        Me._Frame3_0.Controls.Add(Me._lblAt_0)
        Me._Frame3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame3_0.Location = New System.Drawing.Point(23, 26)
        Me._Frame3_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._Frame3_0.Name = "_Frame3_0"
        Me._Frame3_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame3_0.Size = New System.Drawing.Size(738, 228)
        Me._Frame3_0.TabIndex = 1
        Me._Frame3_0.TabStop = False
        Me._Frame3_0.Text = "Data Downloader"
        '
        '_txtMinOffset_2
        '
        Me._txtMinOffset_2.AcceptsReturn = True
        Me._txtMinOffset_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtMinOffset_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMinOffset_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMinOffset_2.Location = New System.Drawing.Point(693, 159)
        Me._txtMinOffset_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtMinOffset_2.MaxLength = 0
        Me._txtMinOffset_2.Name = "_txtMinOffset_2"
        Me._txtMinOffset_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMinOffset_2.Size = New System.Drawing.Size(24, 25)
        Me._txtMinOffset_2.TabIndex = 30
        Me._txtMinOffset_2.Tag = "2"
        Me._txtMinOffset_2.Text = "00"
        Me._txtMinOffset_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtHourOffset_2
        '
        Me._txtHourOffset_2.AcceptsReturn = True
        Me._txtHourOffset_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtHourOffset_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtHourOffset_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtHourOffset_2.Location = New System.Drawing.Point(664, 159)
        Me._txtHourOffset_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtHourOffset_2.MaxLength = 0
        Me._txtHourOffset_2.Name = "_txtHourOffset_2"
        Me._txtHourOffset_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtHourOffset_2.Size = New System.Drawing.Size(25, 25)
        Me._txtHourOffset_2.TabIndex = 29
        Me._txtHourOffset_2.Tag = "2"
        Me._txtHourOffset_2.Text = "00"
        Me._txtHourOffset_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_cmdRetrieveAndScan_2
        '
        Me._cmdRetrieveAndScan_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRetrieveAndScan_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRetrieveAndScan_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdRetrieveAndScan_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdRetrieveAndScan_2.Location = New System.Drawing.Point(434, 162)
        Me._cmdRetrieveAndScan_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdRetrieveAndScan_2.Name = "_cmdRetrieveAndScan_2"
        Me._cmdRetrieveAndScan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRetrieveAndScan_2.Size = New System.Drawing.Size(160, 25)
        Me._cmdRetrieveAndScan_2.TabIndex = 28
        Me._cmdRetrieveAndScan_2.Tag = "2"
        Me._cmdRetrieveAndScan_2.Text = "Retrieve and Scan"
        Me._cmdRetrieveAndScan_2.UseVisualStyleBackColor = True
        '
        '_cmdRetrieve_2
        '
        Me._cmdRetrieve_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRetrieve_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRetrieve_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdRetrieve_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdRetrieve_2.Location = New System.Drawing.Point(434, 137)
        Me._cmdRetrieve_2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdRetrieve_2.Name = "_cmdRetrieve_2"
        Me._cmdRetrieve_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRetrieve_2.Size = New System.Drawing.Size(160, 25)
        Me._cmdRetrieve_2.TabIndex = 25
        Me._cmdRetrieve_2.Tag = "2"
        Me._cmdRetrieve_2.Text = "Retrieve and Import"
        Me._cmdRetrieve_2.UseVisualStyleBackColor = True
        '
        '_txtMinOffset_1
        '
        Me._txtMinOffset_1.AcceptsReturn = True
        Me._txtMinOffset_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtMinOffset_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMinOffset_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMinOffset_1.Location = New System.Drawing.Point(692, 99)
        Me._txtMinOffset_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtMinOffset_1.MaxLength = 0
        Me._txtMinOffset_1.Name = "_txtMinOffset_1"
        Me._txtMinOffset_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMinOffset_1.Size = New System.Drawing.Size(25, 25)
        Me._txtMinOffset_1.TabIndex = 21
        Me._txtMinOffset_1.Tag = "1"
        Me._txtMinOffset_1.Text = "00"
        Me._txtMinOffset_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtHourOffset_1
        '
        Me._txtHourOffset_1.AcceptsReturn = True
        Me._txtHourOffset_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtHourOffset_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtHourOffset_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtHourOffset_1.Location = New System.Drawing.Point(664, 99)
        Me._txtHourOffset_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtHourOffset_1.MaxLength = 0
        Me._txtHourOffset_1.Name = "_txtHourOffset_1"
        Me._txtHourOffset_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtHourOffset_1.Size = New System.Drawing.Size(25, 25)
        Me._txtHourOffset_1.TabIndex = 20
        Me._txtHourOffset_1.Tag = "1"
        Me._txtHourOffset_1.Text = "00"
        Me._txtHourOffset_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_cmdRetrieveAndScan_1
        '
        Me._cmdRetrieveAndScan_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRetrieveAndScan_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRetrieveAndScan_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdRetrieveAndScan_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdRetrieveAndScan_1.Location = New System.Drawing.Point(434, 102)
        Me._cmdRetrieveAndScan_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdRetrieveAndScan_1.Name = "_cmdRetrieveAndScan_1"
        Me._cmdRetrieveAndScan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRetrieveAndScan_1.Size = New System.Drawing.Size(160, 25)
        Me._cmdRetrieveAndScan_1.TabIndex = 19
        Me._cmdRetrieveAndScan_1.Tag = "1"
        Me._cmdRetrieveAndScan_1.Text = "Retrieve and Scan"
        Me._cmdRetrieveAndScan_1.UseVisualStyleBackColor = True
        '
        '_cmdRetrieve_1
        '
        Me._cmdRetrieve_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRetrieve_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRetrieve_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdRetrieve_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdRetrieve_1.Location = New System.Drawing.Point(434, 77)
        Me._cmdRetrieve_1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdRetrieve_1.Name = "_cmdRetrieve_1"
        Me._cmdRetrieve_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRetrieve_1.Size = New System.Drawing.Size(160, 25)
        Me._cmdRetrieve_1.TabIndex = 16
        Me._cmdRetrieve_1.Tag = "1"
        Me._cmdRetrieve_1.Text = "Retrieve and Import"
        Me._cmdRetrieve_1.UseVisualStyleBackColor = True
        '
        '_cmdRetrieve_0
        '
        Me._cmdRetrieve_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRetrieve_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRetrieve_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdRetrieve_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdRetrieve_0.Location = New System.Drawing.Point(434, 17)
        Me._cmdRetrieve_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdRetrieve_0.Name = "_cmdRetrieve_0"
        Me._cmdRetrieve_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRetrieve_0.Size = New System.Drawing.Size(160, 25)
        Me._cmdRetrieve_0.TabIndex = 7
        Me._cmdRetrieve_0.Tag = "0"
        Me._cmdRetrieve_0.Text = "Retrieve and Import"
        Me._cmdRetrieve_0.UseVisualStyleBackColor = True
        '
        '_cmdRetrieveAndScan_0
        '
        Me._cmdRetrieveAndScan_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdRetrieveAndScan_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdRetrieveAndScan_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._cmdRetrieveAndScan_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmdRetrieveAndScan_0.Location = New System.Drawing.Point(434, 42)
        Me._cmdRetrieveAndScan_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._cmdRetrieveAndScan_0.Name = "_cmdRetrieveAndScan_0"
        Me._cmdRetrieveAndScan_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdRetrieveAndScan_0.Size = New System.Drawing.Size(160, 25)
        Me._cmdRetrieveAndScan_0.TabIndex = 4
        Me._cmdRetrieveAndScan_0.Tag = "0"
        Me._cmdRetrieveAndScan_0.Text = "Retrieve and Scan"
        Me._cmdRetrieveAndScan_0.UseVisualStyleBackColor = True
        '
        '_txtHourOffset_0
        '
        Me._txtHourOffset_0.AcceptsReturn = True
        Me._txtHourOffset_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtHourOffset_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtHourOffset_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtHourOffset_0.Location = New System.Drawing.Point(665, 39)
        Me._txtHourOffset_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtHourOffset_0.MaxLength = 0
        Me._txtHourOffset_0.Name = "_txtHourOffset_0"
        Me._txtHourOffset_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtHourOffset_0.Size = New System.Drawing.Size(24, 25)
        Me._txtHourOffset_0.TabIndex = 3
        Me._txtHourOffset_0.Tag = "0"
        Me._txtHourOffset_0.Text = "00"
        Me._txtHourOffset_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtMinOffset_0
        '
        Me._txtMinOffset_0.AcceptsReturn = True
        Me._txtMinOffset_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtMinOffset_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtMinOffset_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtMinOffset_0.Location = New System.Drawing.Point(693, 39)
        Me._txtMinOffset_0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me._txtMinOffset_0.MaxLength = 0
        Me._txtMinOffset_0.Name = "_txtMinOffset_0"
        Me._txtMinOffset_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtMinOffset_0.Size = New System.Drawing.Size(25, 25)
        Me._txtMinOffset_0.TabIndex = 2
        Me._txtMinOffset_0.Tag = "0"
        Me._txtMinOffset_0.Text = "00"
        Me._txtMinOffset_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblAt_2
        '
        Me._lblAt_2.BackColor = System.Drawing.Color.Transparent
        Me._lblAt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAt_2.Location = New System.Drawing.Point(637, 162)
        Me._lblAt_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._lblAt_2.Name = "_lblAt_2"
        Me._lblAt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAt_2.Size = New System.Drawing.Size(23, 18)
        Me._lblAt_2.TabIndex = 33
        Me._lblAt_2.Text = "At"
        '
        '_Label12_2
        '
        Me._Label12_2.BackColor = System.Drawing.Color.Transparent
        Me._Label12_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label12_2.Location = New System.Drawing.Point(294, 171)
        Me._Label12_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label12_2.Name = "_Label12_2"
        Me._Label12_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_2.Size = New System.Drawing.Size(84, 18)
        Me._Label12_2.TabIndex = 32
        Me._Label12_2.Text = "Filename"
        '
        '_Label11_2
        '
        Me._Label11_2.BackColor = System.Drawing.Color.Transparent
        Me._Label11_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_2.Location = New System.Drawing.Point(14, 171)
        Me._Label11_2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label11_2.Name = "_Label11_2"
        Me._Label11_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_2.Size = New System.Drawing.Size(125, 18)
        Me._Label11_2.TabIndex = 31
        Me._Label11_2.Text = "Base URL"
        '
        '_lblAt_1
        '
        Me._lblAt_1.BackColor = System.Drawing.Color.Transparent
        Me._lblAt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAt_1.Location = New System.Drawing.Point(636, 103)
        Me._lblAt_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._lblAt_1.Name = "_lblAt_1"
        Me._lblAt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAt_1.Size = New System.Drawing.Size(23, 18)
        Me._lblAt_1.TabIndex = 24
        Me._lblAt_1.Text = "At"
        '
        '_Label12_0
        '
        Me._Label12_0.BackColor = System.Drawing.Color.Transparent
        Me._Label12_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label12_0.Location = New System.Drawing.Point(294, 111)
        Me._Label12_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label12_0.Name = "_Label12_0"
        Me._Label12_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_0.Size = New System.Drawing.Size(84, 18)
        Me._Label12_0.TabIndex = 23
        Me._Label12_0.Text = "Filename"
        '
        '_Label11_1
        '
        Me._Label11_1.BackColor = System.Drawing.Color.Transparent
        Me._Label11_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_1.Location = New System.Drawing.Point(14, 111)
        Me._Label11_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label11_1.Name = "_Label11_1"
        Me._Label11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_1.Size = New System.Drawing.Size(125, 18)
        Me._Label11_1.TabIndex = 22
        Me._Label11_1.Text = "Base URL"
        '
        '_Label11_0
        '
        Me._Label11_0.BackColor = System.Drawing.Color.Transparent
        Me._Label11_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_0.Location = New System.Drawing.Point(14, 51)
        Me._Label11_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label11_0.Name = "_Label11_0"
        Me._Label11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_0.Size = New System.Drawing.Size(125, 18)
        Me._Label11_0.TabIndex = 10
        Me._Label11_0.Text = "Base URL"
        '
        '_Label12_1
        '
        Me._Label12_1.BackColor = System.Drawing.Color.Transparent
        Me._Label12_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label12_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label12_1.Location = New System.Drawing.Point(294, 51)
        Me._Label12_1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._Label12_1.Name = "_Label12_1"
        Me._Label12_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label12_1.Size = New System.Drawing.Size(84, 18)
        Me._Label12_1.TabIndex = 9
        Me._Label12_1.Text = "Filename"
        '
        '_lblAt_0
        '
        Me._lblAt_0.BackColor = System.Drawing.Color.Transparent
        Me._lblAt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblAt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblAt_0.Location = New System.Drawing.Point(636, 46)
        Me._lblAt_0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me._lblAt_0.Name = "_lblAt_0"
        Me._lblAt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblAt_0.Size = New System.Drawing.Size(23, 18)
        Me._lblAt_0.TabIndex = 8
        Me._lblAt_0.Text = "At"
        '
        'lblDownload
        '
        Me.lblDownload.BackColor = System.Drawing.SystemColors.Control
        Me.lblDownload.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDownload.Location = New System.Drawing.Point(303, 400)
        Me.lblDownload.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDownload.Size = New System.Drawing.Size(355, 21)
        Me.lblDownload.TabIndex = 13
        Me.lblDownload.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(10, 13)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(788, 339)
        Me.TabControl1.TabIndex = 39
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me._Frame3_0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage1.Size = New System.Drawing.Size(780, 309)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Direct Download URLS"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.fraBackfill)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage2.Size = New System.Drawing.Size(780, 309)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Secondary Backfill URL"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'frmDirectDownloader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(809, 434)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdStopDL)
        Me.Controls.Add(Me.picStatus)
        Me.Controls.Add(Me.cmdProxySetup)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.lblDownload)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmDirectDownloader"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Downloader"
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBackfill.ResumeLayout(False)
        Me.fraBackfill.PerformLayout()
        Me._Frame3_0.ResumeLayout(False)
        Me._Frame3_0.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
#End Region
End Class
