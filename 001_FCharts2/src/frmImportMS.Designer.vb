<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportMS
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
  Private components As System.ComponentModel.IContainer
  Public ToolTip1 As System.Windows.Forms.ToolTip
  Public WithEvents cmdHelp As System.Windows.Forms.Button
  Public WithEvents chkLog As System.Windows.Forms.CheckBox
  Public WithEvents chkMulVol As System.Windows.Forms.CheckBox
  Public WithEvents cmdBrowseOutputPath As System.Windows.Forms.Button
  Public WithEvents txtOutputPath As System.Windows.Forms.TextBox
  Public WithEvents Label3 As System.Windows.Forms.Label
  Public WithEvents FraOut As System.Windows.Forms.GroupBox
  Public WithEvents cmdBrowseForMSDir As System.Windows.Forms.Button
  Public WithEvents txtMSPath As System.Windows.Forms.TextBox
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents fraMS As System.Windows.Forms.GroupBox
  Public WithEvents chkDateCutoff As System.Windows.Forms.CheckBox
  Public WithEvents chkImportIntoFC As System.Windows.Forms.CheckBox
  Public WithEvents chkExportAscii As System.Windows.Forms.CheckBox
  Public WithEvents cmdOK As System.Windows.Forms.Button
  Public WithEvents cmdExit As System.Windows.Forms.Button
  Public WithEvents pic1 As System.Windows.Forms.PictureBox
  Public WithEvents lblStatus As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents lblCutoffDate1 As System.Windows.Forms.Label
  Public WithEvents lblCutoffDate0 As System.Windows.Forms.Label
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.cmdHelp = New System.Windows.Forms.Button()
    Me.chkLog = New System.Windows.Forms.CheckBox()
    Me.chkMulVol = New System.Windows.Forms.CheckBox()
    Me.FraOut = New System.Windows.Forms.GroupBox()
    Me.cmdBrowseOutputPath = New System.Windows.Forms.Button()
    Me.txtOutputPath = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.fraMS = New System.Windows.Forms.GroupBox()
    Me.cmdBrowseForMSDir = New System.Windows.Forms.Button()
    Me.txtMSPath = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.chkDateCutoff = New System.Windows.Forms.CheckBox()
    Me.chkImportIntoFC = New System.Windows.Forms.CheckBox()
    Me.chkExportAscii = New System.Windows.Forms.CheckBox()
    Me.cmdOK = New System.Windows.Forms.Button()
    Me.cmdExit = New System.Windows.Forms.Button()
    Me.pic1 = New System.Windows.Forms.PictureBox()
    Me.lblStatus = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.lblCutoffDate1 = New System.Windows.Forms.Label()
    Me.lblCutoffDate0 = New System.Windows.Forms.Label()
    Me.FraOut.SuspendLayout()
    Me.fraMS.SuspendLayout()
    CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmdHelp
    '
    Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
    Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdHelp.Location = New System.Drawing.Point(95, 420)
    Me.cmdHelp.Name = "cmdHelp"
    Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdHelp.Size = New System.Drawing.Size(57, 42)
    Me.cmdHelp.TabIndex = 16
    Me.cmdHelp.Text = "Help"
    Me.cmdHelp.UseVisualStyleBackColor = True
    '
    'chkLog
    '
    Me.chkLog.BackColor = System.Drawing.SystemColors.Control
    Me.chkLog.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkLog.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkLog.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkLog.Location = New System.Drawing.Point(190, 385)
    Me.chkLog.Name = "chkLog"
    Me.chkLog.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkLog.Size = New System.Drawing.Size(152, 29)
    Me.chkLog.TabIndex = 15
    Me.chkLog.Text = "Enable Logging"
    Me.chkLog.UseVisualStyleBackColor = False
    '
    'chkMulVol
    '
    Me.chkMulVol.BackColor = System.Drawing.SystemColors.Control
    Me.chkMulVol.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkMulVol.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkMulVol.Location = New System.Drawing.Point(50, 255)
    Me.chkMulVol.Name = "chkMulVol"
    Me.chkMulVol.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkMulVol.Size = New System.Drawing.Size(257, 27)
    Me.chkMulVol.TabIndex = 14
    Me.chkMulVol.Text = "Multiply volume by 100"
    Me.chkMulVol.UseVisualStyleBackColor = False
    '
    'FraOut
    '
    Me.FraOut.BackColor = System.Drawing.SystemColors.Control
    Me.FraOut.Controls.Add(Me.cmdBrowseOutputPath)
    Me.FraOut.Controls.Add(Me.txtOutputPath)
    Me.FraOut.Controls.Add(Me.Label3)
    Me.FraOut.ForeColor = System.Drawing.SystemColors.ControlText
    Me.FraOut.Location = New System.Drawing.Point(12, 95)
    Me.FraOut.Name = "FraOut"
    Me.FraOut.Padding = New System.Windows.Forms.Padding(0)
    Me.FraOut.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.FraOut.Size = New System.Drawing.Size(342, 73)
    Me.FraOut.TabIndex = 11
    Me.FraOut.TabStop = False
    '
    'cmdBrowseOutputPath
    '
    Me.cmdBrowseOutputPath.BackColor = System.Drawing.SystemColors.Control
    Me.cmdBrowseOutputPath.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdBrowseOutputPath.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdBrowseOutputPath.Location = New System.Drawing.Point(293, 15)
    Me.cmdBrowseOutputPath.Name = "cmdBrowseOutputPath"
    Me.cmdBrowseOutputPath.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdBrowseOutputPath.Size = New System.Drawing.Size(39, 24)
    Me.cmdBrowseOutputPath.TabIndex = 18
    Me.cmdBrowseOutputPath.Text = ". . ."
    Me.cmdBrowseOutputPath.UseVisualStyleBackColor = True
    '
    'txtOutputPath
    '
    Me.txtOutputPath.AcceptsReturn = True
    Me.txtOutputPath.BackColor = System.Drawing.SystemColors.Window
    Me.txtOutputPath.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtOutputPath.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtOutputPath.Location = New System.Drawing.Point(10, 15)
    Me.txtOutputPath.MaxLength = 0
    Me.txtOutputPath.Name = "txtOutputPath"
    Me.txtOutputPath.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtOutputPath.Size = New System.Drawing.Size(277, 22)
    Me.txtOutputPath.TabIndex = 12
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(15, 45)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(226, 20)
    Me.Label3.TabIndex = 20
    Me.Label3.Text = "Output path"
    '
    'fraMS
    '
    Me.fraMS.BackColor = System.Drawing.SystemColors.Control
    Me.fraMS.Controls.Add(Me.cmdBrowseForMSDir)
    Me.fraMS.Controls.Add(Me.txtMSPath)
    Me.fraMS.Controls.Add(Me.Label2)
    Me.fraMS.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fraMS.Location = New System.Drawing.Point(12, 10)
    Me.fraMS.Name = "fraMS"
    Me.fraMS.Padding = New System.Windows.Forms.Padding(0)
    Me.fraMS.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fraMS.Size = New System.Drawing.Size(342, 75)
    Me.fraMS.TabIndex = 9
    Me.fraMS.TabStop = False
    '
    'cmdBrowseForMSDir
    '
    Me.cmdBrowseForMSDir.BackColor = System.Drawing.SystemColors.Control
    Me.cmdBrowseForMSDir.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdBrowseForMSDir.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdBrowseForMSDir.Location = New System.Drawing.Point(293, 18)
    Me.cmdBrowseForMSDir.Name = "cmdBrowseForMSDir"
    Me.cmdBrowseForMSDir.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdBrowseForMSDir.Size = New System.Drawing.Size(39, 24)
    Me.cmdBrowseForMSDir.TabIndex = 17
    Me.cmdBrowseForMSDir.Text = ". . ."
    Me.cmdBrowseForMSDir.UseVisualStyleBackColor = True
    '
    'txtMSPath
    '
    Me.txtMSPath.AcceptsReturn = True
    Me.txtMSPath.BackColor = System.Drawing.SystemColors.Window
    Me.txtMSPath.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtMSPath.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtMSPath.Location = New System.Drawing.Point(10, 20)
    Me.txtMSPath.MaxLength = 0
    Me.txtMSPath.Name = "txtMSPath"
    Me.txtMSPath.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtMSPath.Size = New System.Drawing.Size(277, 22)
    Me.txtMSPath.TabIndex = 10
    Me.txtMSPath.Text = "C:\MSDATA"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(15, 49)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(315, 20)
    Me.Label2.TabIndex = 19
    Me.Label2.Text = "MS data path (Root folder containing A, B, etc)"
    '
    'chkDateCutoff
    '
    Me.chkDateCutoff.BackColor = System.Drawing.SystemColors.Control
    Me.chkDateCutoff.Checked = True
    Me.chkDateCutoff.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkDateCutoff.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkDateCutoff.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDateCutoff.Location = New System.Drawing.Point(50, 290)
    Me.chkDateCutoff.Name = "chkDateCutoff"
    Me.chkDateCutoff.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkDateCutoff.Size = New System.Drawing.Size(166, 22)
    Me.chkDateCutoff.TabIndex = 4
    Me.chkDateCutoff.Text = "Only prices between:"
    Me.chkDateCutoff.UseVisualStyleBackColor = False
    '
    'chkImportIntoFC
    '
    Me.chkImportIntoFC.BackColor = System.Drawing.SystemColors.Control
    Me.chkImportIntoFC.Checked = True
    Me.chkImportIntoFC.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkImportIntoFC.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkImportIntoFC.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkImportIntoFC.Location = New System.Drawing.Point(50, 220)
    Me.chkImportIntoFC.Name = "chkImportIntoFC"
    Me.chkImportIntoFC.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkImportIntoFC.Size = New System.Drawing.Size(257, 27)
    Me.chkImportIntoFC.TabIndex = 3
    Me.chkImportIntoFC.Text = "Import prices into FCharts"
    Me.chkImportIntoFC.UseVisualStyleBackColor = False
    '
    'chkExportAscii
    '
    Me.chkExportAscii.BackColor = System.Drawing.SystemColors.Control
    Me.chkExportAscii.Checked = True
    Me.chkExportAscii.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkExportAscii.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkExportAscii.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkExportAscii.Location = New System.Drawing.Point(50, 190)
    Me.chkExportAscii.Name = "chkExportAscii"
    Me.chkExportAscii.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkExportAscii.Size = New System.Drawing.Size(257, 22)
    Me.chkExportAscii.TabIndex = 2
    Me.chkExportAscii.Text = "Export prices to Output Path"
    Me.chkExportAscii.UseVisualStyleBackColor = False
    '
    'cmdOK
    '
    Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
    Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdOK.Location = New System.Drawing.Point(280, 420)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdOK.Size = New System.Drawing.Size(72, 42)
    Me.cmdOK.TabIndex = 1
    Me.cmdOK.Text = "Import"
    Me.cmdOK.UseVisualStyleBackColor = True
    '
    'cmdExit
    '
    Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExit.Location = New System.Drawing.Point(20, 420)
    Me.cmdExit.Name = "cmdExit"
    Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdExit.Size = New System.Drawing.Size(62, 42)
    Me.cmdExit.TabIndex = 0
    Me.cmdExit.Text = "Exit"
    Me.cmdExit.UseVisualStyleBackColor = True
    '
    'pic1
    '
    Me.pic1.BackColor = System.Drawing.SystemColors.Control
    Me.pic1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.pic1.Cursor = System.Windows.Forms.Cursors.Default
    Me.pic1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.pic1.Location = New System.Drawing.Point(15, 80)
    Me.pic1.Name = "pic1"
    Me.pic1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.pic1.Size = New System.Drawing.Size(337, 41)
    Me.pic1.TabIndex = 8
    Me.pic1.TabStop = False
    Me.pic1.Visible = False
    '
    'lblStatus
    '
    Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
    Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblStatus.Location = New System.Drawing.Point(9, 355)
    Me.lblStatus.Name = "lblStatus"
    Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblStatus.Size = New System.Drawing.Size(352, 27)
    Me.lblStatus.TabIndex = 13
    Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(144, 322)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(72, 22)
    Me.Label1.TabIndex = 7
    Me.Label1.Text = "and:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
    '
    'lblCutoffDate1
    '
    Me.lblCutoffDate1.BackColor = System.Drawing.SystemColors.Window
    Me.lblCutoffDate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblCutoffDate1.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblCutoffDate1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblCutoffDate1.Location = New System.Drawing.Point(240, 321)
    Me.lblCutoffDate1.Name = "lblCutoffDate1"
    Me.lblCutoffDate1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblCutoffDate1.Size = New System.Drawing.Size(102, 23)
    Me.lblCutoffDate1.TabIndex = 6
    Me.lblCutoffDate1.Tag = "1"
    Me.lblCutoffDate1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'lblCutoffDate0
    '
    Me.lblCutoffDate0.BackColor = System.Drawing.SystemColors.Window
    Me.lblCutoffDate0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lblCutoffDate0.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblCutoffDate0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblCutoffDate0.Location = New System.Drawing.Point(240, 290)
    Me.lblCutoffDate0.Name = "lblCutoffDate0"
    Me.lblCutoffDate0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblCutoffDate0.Size = New System.Drawing.Size(102, 22)
    Me.lblCutoffDate0.TabIndex = 5
    Me.lblCutoffDate0.Tag = "0"
    Me.lblCutoffDate0.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'frmImportMS
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(368, 474)
    Me.Controls.Add(Me.cmdHelp)
    Me.Controls.Add(Me.chkLog)
    Me.Controls.Add(Me.chkMulVol)
    Me.Controls.Add(Me.FraOut)
    Me.Controls.Add(Me.fraMS)
    Me.Controls.Add(Me.chkDateCutoff)
    Me.Controls.Add(Me.chkImportIntoFC)
    Me.Controls.Add(Me.chkExportAscii)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.cmdExit)
    Me.Controls.Add(Me.pic1)
    Me.Controls.Add(Me.lblStatus)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.lblCutoffDate1)
    Me.Controls.Add(Me.lblCutoffDate0)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Location = New System.Drawing.Point(4, 28)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmImportMS"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Import MS (Not working)"
    Me.FraOut.ResumeLayout(False)
    Me.FraOut.PerformLayout()
    Me.fraMS.ResumeLayout(False)
    Me.fraMS.PerformLayout()
    CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
