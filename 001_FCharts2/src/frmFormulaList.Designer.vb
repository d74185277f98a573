<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormulaList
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
	Public WithEvents lvFormulae As System.Windows.Forms.ListView
	Public WithEvents colName As System.Windows.Forms.ColumnHeader
	Public WithEvents colDesc As System.Windows.Forms.ColumnHeader
	Public WithEvents colText As System.Windows.Forms.ColumnHeader
	Public WithEvents cmdAdd As System.Windows.Forms.Button
	Public WithEvents cmdEdit As System.Windows.Forms.Button
	Public WithEvents cmdDelete As System.Windows.Forms.Button
	Public WithEvents cmdClose As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lvFormulae = New System.Windows.Forms.ListView
		Me.colName = New System.Windows.Forms.ColumnHeader
		Me.colDesc = New System.Windows.Forms.ColumnHeader
		Me.colText = New System.Windows.Forms.ColumnHeader
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.cmdEdit = New System.Windows.Forms.Button
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'lvFormulae
		'
		Me.lvFormulae.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
			Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvFormulae.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colDesc, Me.colText})
		Me.lvFormulae.FullRowSelect = True
		Me.lvFormulae.GridLines = True
		Me.lvFormulae.HideSelection = False
		Me.lvFormulae.Location = New System.Drawing.Point(10, 10)
		Me.lvFormulae.MultiSelect = False
		Me.lvFormulae.Name = "lvFormulae"
		Me.lvFormulae.Size = New System.Drawing.Size(560, 330)
		Me.lvFormulae.TabIndex = 0
		Me.lvFormulae.UseCompatibleStateImageBehavior = False
		Me.lvFormulae.View = System.Windows.Forms.View.Details
		'
		'colName
		'
		Me.colName.Text = "Name"
		Me.colName.Width = 140
		'
		'colDesc
		'
		Me.colDesc.Text = "Description"
		Me.colDesc.Width = 180
		'
		'colText
		'
		Me.colText.Text = "Formula"
		Me.colText.Width = 230
		'
		'cmdAdd
		'
		Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAdd.Location = New System.Drawing.Point(580, 10)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.Size = New System.Drawing.Size(90, 32)
		Me.cmdAdd.TabIndex = 1
		Me.cmdAdd.Text = "Add"
		Me.cmdAdd.UseVisualStyleBackColor = True
		'
		'cmdEdit
		'
		Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEdit.Location = New System.Drawing.Point(580, 48)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.Size = New System.Drawing.Size(90, 32)
		Me.cmdEdit.TabIndex = 2
		Me.cmdEdit.Text = "Edit"
		Me.cmdEdit.UseVisualStyleBackColor = True
		'
		'cmdDelete
		'
		Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDelete.Location = New System.Drawing.Point(580, 86)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.Size = New System.Drawing.Size(90, 32)
		Me.cmdDelete.TabIndex = 3
		Me.cmdDelete.Text = "Delete"
		Me.cmdDelete.UseVisualStyleBackColor = True
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Location = New System.Drawing.Point(580, 308)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(90, 32)
		Me.cmdClose.TabIndex = 4
		Me.cmdClose.Text = "Close"
		Me.cmdClose.UseVisualStyleBackColor = True
		'
		'frmFormulaList
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(680, 350)
		Me.Controls.Add(Me.lvFormulae)
		Me.Controls.Add(Me.cmdAdd)
		Me.Controls.Add(Me.cmdEdit)
		Me.Controls.Add(Me.cmdDelete)
		Me.Controls.Add(Me.cmdClose)
		Me.Font = New System.Drawing.Font("Segoe UI", 10!)
		Me.Name = "frmFormulaList"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Formula Library"
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
