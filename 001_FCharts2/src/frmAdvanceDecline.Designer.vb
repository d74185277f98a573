<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanceDecline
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents dtpStart As System.Windows.Forms.DateTimePicker
	Public WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
	Public WithEvents cmdCalc As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Public WithEvents lvResults As System.Windows.Forms.ListView
	Public WithEvents colDay As System.Windows.Forms.ColumnHeader
	Public WithEvents colAdv As System.Windows.Forms.ColumnHeader
	Public WithEvents colDec As System.Windows.Forms.ColumnHeader
	Public WithEvents colUnch As System.Windows.Forms.ColumnHeader
	Public WithEvents colRatio As System.Windows.Forms.ColumnHeader
	Public WithEvents lblTotals As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.dtpStart = New System.Windows.Forms.DateTimePicker
		Me.dtpEnd = New System.Windows.Forms.DateTimePicker
		Me.cmdCalc = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.lvResults = New System.Windows.Forms.ListView
		Me.colDay = New System.Windows.Forms.ColumnHeader
		Me.colAdv = New System.Windows.Forms.ColumnHeader
		Me.colDec = New System.Windows.Forms.ColumnHeader
		Me.colUnch = New System.Windows.Forms.ColumnHeader
		Me.colRatio = New System.Windows.Forms.ColumnHeader
		Me.lblTotals = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(10, 14)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(80, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Start date:"
		'
		'dtpStart
		'
		Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Short
		Me.dtpStart.Location = New System.Drawing.Point(90, 10)
		Me.dtpStart.Name = "dtpStart"
		Me.dtpStart.Size = New System.Drawing.Size(120, 25)
		Me.dtpStart.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(230, 14)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(70, 20)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "End date:"
		'
		'dtpEnd
		'
		Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Short
		Me.dtpEnd.Location = New System.Drawing.Point(300, 10)
		Me.dtpEnd.Name = "dtpEnd"
		Me.dtpEnd.Size = New System.Drawing.Size(120, 25)
		Me.dtpEnd.TabIndex = 3
		'
		'cmdCalc
		'
		Me.cmdCalc.Location = New System.Drawing.Point(440, 7)
		Me.cmdCalc.Name = "cmdCalc"
		Me.cmdCalc.Size = New System.Drawing.Size(100, 32)
		Me.cmdCalc.TabIndex = 4
		Me.cmdCalc.Text = "Calculate"
		Me.cmdCalc.UseVisualStyleBackColor = True
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(10, 46)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(530, 14)
		Me.ProgressBar1.TabIndex = 5
		'
		'lvResults
		'
		Me.lvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDay, Me.colAdv, Me.colDec, Me.colUnch, Me.colRatio})
		Me.lvResults.FullRowSelect = True
		Me.lvResults.GridLines = True
		Me.lvResults.Location = New System.Drawing.Point(10, 68)
		Me.lvResults.Name = "lvResults"
		Me.lvResults.Size = New System.Drawing.Size(530, 260)
		Me.lvResults.TabIndex = 6
		Me.lvResults.UseCompatibleStateImageBehavior = False
		Me.lvResults.View = System.Windows.Forms.View.Details
		'
		'colDay
		'
		Me.colDay.Text = "Trading day"
		Me.colDay.Width = 100
		'
		'colAdv
		'
		Me.colAdv.Text = "Advances"
		Me.colAdv.Width = 100
		'
		'colDec
		'
		Me.colDec.Text = "Declines"
		Me.colDec.Width = 100
		'
		'colUnch
		'
		Me.colUnch.Text = "Unchanged"
		Me.colUnch.Width = 100
		'
		'colRatio
		'
		Me.colRatio.Text = "A/D ratio"
		Me.colRatio.Width = 100
		'
		'lblTotals
		'
		Me.lblTotals.Location = New System.Drawing.Point(10, 334)
		Me.lblTotals.Name = "lblTotals"
		Me.lblTotals.Size = New System.Drawing.Size(420, 60)
		Me.lblTotals.TabIndex = 7
		'
		'cmdClose
		'
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Location = New System.Drawing.Point(440, 360)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(100, 32)
		Me.cmdClose.TabIndex = 8
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'frmAdvanceDecline
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(550, 402)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.dtpStart)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.dtpEnd)
		Me.Controls.Add(Me.cmdCalc)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.lvResults)
		Me.Controls.Add(Me.lblTotals)
		Me.Controls.Add(Me.cmdClose)
		Me.Font = New System.Drawing.Font("Segoe UI", 10!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.Name = "frmAdvanceDecline"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Advance/Decline"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
