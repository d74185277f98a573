<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagnoseReport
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents txtReport As System.Windows.Forms.TextBox
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.List1 = New System.Windows.Forms.ListBox
		Me.txtReport = New System.Windows.Forms.TextBox
		Me.cmdCopy = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'List1
		'
		Me.List1.HorizontalScrollbar = True
		Me.List1.Location = New System.Drawing.Point(10, 10)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(560, 120)
		Me.List1.TabIndex = 0
		'
		'txtReport
		'
		Me.txtReport.Font = New System.Drawing.Font("Courier New", 9!)
		Me.txtReport.Location = New System.Drawing.Point(10, 140)
		Me.txtReport.Multiline = True
		Me.txtReport.Name = "txtReport"
		Me.txtReport.ReadOnly = True
		Me.txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtReport.Size = New System.Drawing.Size(560, 250)
		Me.txtReport.TabIndex = 1
		Me.txtReport.WordWrap = False
		'
		'cmdCopy
		'
		Me.cmdCopy.Location = New System.Drawing.Point(10, 400)
		Me.cmdCopy.Name = "cmdCopy"
		Me.cmdCopy.Size = New System.Drawing.Size(160, 32)
		Me.cmdCopy.TabIndex = 2
		Me.cmdCopy.Text = "Copy to clipboard"
		Me.cmdCopy.UseVisualStyleBackColor = True
		'
		'cmdClose
		'
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Location = New System.Drawing.Point(480, 400)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(90, 32)
		Me.cmdClose.TabIndex = 3
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'frmDiagnoseReport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(580, 442)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.txtReport)
		Me.Controls.Add(Me.cmdCopy)
		Me.Controls.Add(Me.cmdClose)
		Me.Font = New System.Drawing.Font("Segoe UI", 10!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmDiagnoseReport"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "FCharts Diagnostic Report"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
