<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportCoData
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
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkDivideDivs = New System.Windows.Forms.CheckBox()
        Me.cmdImportTickers = New System.Windows.Forms.Button()
        Me.cmdImportComsec = New System.Windows.Forms.Button()
        Me.cmdImportSectors = New System.Windows.Forms.Button()
        Me.cmdImportTitles = New System.Windows.Forms.Button()
        Me.cmdImportCoData = New System.Windows.Forms.Button()
        Me.cmdAddMultiple = New System.Windows.Forms.Button()
        Me.txtTickers = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssWarning = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Frame3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.Color.Transparent
        Me.Frame3.Controls.Add(Me.chkDivideDivs)
        Me.Frame3.Controls.Add(Me.cmdImportTickers)
        Me.Frame3.Controls.Add(Me.cmdImportComsec)
        Me.Frame3.Controls.Add(Me.cmdImportSectors)
        Me.Frame3.Controls.Add(Me.cmdImportTitles)
        Me.Frame3.Controls.Add(Me.cmdImportCoData)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(10, 24)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(451, 128)
        Me.Frame3.TabIndex = 28
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Import"
        '
        'chkDivideDivs
        '
        Me.chkDivideDivs.BackColor = System.Drawing.Color.Transparent
        Me.chkDivideDivs.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDivideDivs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDivideDivs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDivideDivs.Location = New System.Drawing.Point(107, 97)
        Me.chkDivideDivs.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkDivideDivs.Name = "chkDivideDivs"
        Me.chkDivideDivs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDivideDivs.Size = New System.Drawing.Size(222, 22)
        Me.chkDivideDivs.TabIndex = 104
        Me.chkDivideDivs.Text = "Divide dividend amounts by 100"
        Me.chkDivideDivs.UseVisualStyleBackColor = False
        '
        'cmdImportTickers
        '
        Me.cmdImportTickers.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportTickers.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportTickers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportTickers.Location = New System.Drawing.Point(9, 25)
        Me.cmdImportTickers.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdImportTickers.Name = "cmdImportTickers"
        Me.cmdImportTickers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportTickers.Size = New System.Drawing.Size(65, 64)
        Me.cmdImportTickers.TabIndex = 37
        Me.cmdImportTickers.Text = "Import Tickers"
        Me.cmdImportTickers.UseVisualStyleBackColor = True
        '
        'cmdImportComsec
        '
        Me.cmdImportComsec.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportComsec.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportComsec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportComsec.Location = New System.Drawing.Point(334, 25)
        Me.cmdImportComsec.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdImportComsec.Name = "cmdImportComsec"
        Me.cmdImportComsec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportComsec.Size = New System.Drawing.Size(107, 65)
        Me.cmdImportComsec.TabIndex = 36
        Me.cmdImportComsec.Text = "Import Comsec Transactions"
        Me.cmdImportComsec.UseVisualStyleBackColor = True
        '
        'cmdImportSectors
        '
        Me.cmdImportSectors.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportSectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportSectors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportSectors.Location = New System.Drawing.Point(252, 25)
        Me.cmdImportSectors.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdImportSectors.Name = "cmdImportSectors"
        Me.cmdImportSectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportSectors.Size = New System.Drawing.Size(68, 65)
        Me.cmdImportSectors.TabIndex = 36
        Me.cmdImportSectors.Text = "Import Sectors"
        Me.cmdImportSectors.UseVisualStyleBackColor = True
        '
        'cmdImportTitles
        '
        Me.cmdImportTitles.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportTitles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportTitles.Location = New System.Drawing.Point(184, 25)
        Me.cmdImportTitles.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdImportTitles.Name = "cmdImportTitles"
        Me.cmdImportTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportTitles.Size = New System.Drawing.Size(59, 65)
        Me.cmdImportTitles.TabIndex = 35
        Me.cmdImportTitles.Text = "Import Titles"
        Me.cmdImportTitles.UseVisualStyleBackColor = True
        '
        'cmdImportCoData
        '
        Me.cmdImportCoData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImportCoData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImportCoData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportCoData.Location = New System.Drawing.Point(87, 25)
        Me.cmdImportCoData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdImportCoData.Name = "cmdImportCoData"
        Me.cmdImportCoData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImportCoData.Size = New System.Drawing.Size(83, 65)
        Me.cmdImportCoData.TabIndex = 33
        Me.cmdImportCoData.Text = "Import Company Data"
        Me.cmdImportCoData.UseVisualStyleBackColor = True
        '
        'cmdAddMultiple
        '
        Me.cmdAddMultiple.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddMultiple.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddMultiple.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddMultiple.Location = New System.Drawing.Point(10, 180)
        Me.cmdAddMultiple.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdAddMultiple.Name = "cmdAddMultiple"
        Me.cmdAddMultiple.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddMultiple.Size = New System.Drawing.Size(103, 50)
        Me.cmdAddMultiple.TabIndex = 54
        Me.cmdAddMultiple.Text = "Add Multiple Tickers"
        Me.cmdAddMultiple.UseVisualStyleBackColor = True
        '
        'txtTickers
        '
        Me.txtTickers.AcceptsReturn = True
        Me.txtTickers.BackColor = System.Drawing.SystemColors.Window
        Me.txtTickers.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTickers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTickers.Location = New System.Drawing.Point(126, 180)
        Me.txtTickers.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtTickers.MaxLength = 0
        Me.txtTickers.Multiline = True
        Me.txtTickers.Name = "txtTickers"
        Me.txtTickers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTickers.Size = New System.Drawing.Size(327, 119)
        Me.txtTickers.TabIndex = 53
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress, Me.tssStatus, Me.tssWarning})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 313)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 12, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(474, 35)
        Me.StatusStrip1.TabIndex = 101
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(87, 29)
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(25, 30)
        Me.tssStatus.Text = "   "
        '
        'tssWarning
        '
        Me.tssWarning.Name = "tssWarning"
        Me.tssWarning.Size = New System.Drawing.Size(25, 30)
        Me.tssWarning.Text = "   "
        '
        'frmImportCoData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 348)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdAddMultiple)
        Me.Controls.Add(Me.txtTickers)
        Me.Controls.Add(Me.Frame3)
        Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "frmImportCoData"
        Me.Text = "Import Company Data"
        Me.Frame3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents cmdImportTickers As System.Windows.Forms.Button
    Public WithEvents cmdImportComsec As System.Windows.Forms.Button
    Public WithEvents cmdImportSectors As System.Windows.Forms.Button
    Public WithEvents cmdImportCoData As System.Windows.Forms.Button
    Public WithEvents cmdAddMultiple As System.Windows.Forms.Button
    Public WithEvents txtTickers As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssWarning As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents chkDivideDivs As System.Windows.Forms.CheckBox
    Public WithEvents cmdImportTitles As System.Windows.Forms.Button
End Class
