<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmStockTran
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
	Public WithEvents txtTime As System.Windows.Forms.TextBox
	Public WithEvents chkTime As System.Windows.Forms.CheckBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents txtPortfolioCode As System.Windows.Forms.TextBox
	Public WithEvents txtComment As System.Windows.Forms.TextBox
	Public WithEvents txtBrokerCode As System.Windows.Forms.TextBox
	Public WithEvents cmdUpdate As System.Windows.Forms.Button
	Public WithEvents txtQty As System.Windows.Forms.TextBox
	Public WithEvents txtPriceEa As System.Windows.Forms.TextBox
	Public WithEvents txtBrokerage As System.Windows.Forms.TextBox
	Public WithEvents txtDuty As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents lblLeft As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents lblSubTotal As System.Windows.Forms.Label
	Public WithEvents lblTotalCost As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents lblType As System.Windows.Forms.Label
	Public WithEvents lblCompanyTitle As System.Windows.Forms.Label
	Public WithEvents lblDate As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtDuty = New System.Windows.Forms.TextBox()
		Me.txtTime = New System.Windows.Forms.TextBox()
		Me.chkTime = New System.Windows.Forms.CheckBox()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdSave = New System.Windows.Forms.Button()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.cmdDelDuty = New System.Windows.Forms.Button()
		Me.cmdDefaultBrokerage = New System.Windows.Forms.Button()
		Me.cmdDelBrokerage = New System.Windows.Forms.Button()
		Me.txtPortfolioCode = New System.Windows.Forms.TextBox()
		Me.txtComment = New System.Windows.Forms.TextBox()
		Me.txtBrokerCode = New System.Windows.Forms.TextBox()
		Me.cmdUpdate = New System.Windows.Forms.Button()
		Me.txtQty = New System.Windows.Forms.TextBox()
		Me.txtPriceEa = New System.Windows.Forms.TextBox()
		Me.txtBrokerage = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.lblLeft = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.lblSubTotal = New System.Windows.Forms.Label()
		Me.lblTotalCost = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lblType = New System.Windows.Forms.Label()
		Me.lblCompanyTitle = New System.Windows.Forms.Label()
		Me.lblDate = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		Me.txtDuty.AcceptsReturn = True
		Me.txtDuty.BackColor = System.Drawing.SystemColors.Window
		Me.txtDuty.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDuty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDuty.Location = New System.Drawing.Point(373, 112)
		Me.txtDuty.MaxLength = 0
		Me.txtDuty.Name = "txtDuty"
		Me.txtDuty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDuty.Size = New System.Drawing.Size(87, 22)
		Me.txtDuty.TabIndex = 3
		Me.txtDuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtDuty, "Leave blank if included in brokerage")
		Me.txtTime.AcceptsReturn = True
		Me.txtTime.BackColor = System.Drawing.SystemColors.Window
		Me.txtTime.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTime.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTime.Location = New System.Drawing.Point(345, 56)
		Me.txtTime.MaxLength = 5
		Me.txtTime.Name = "txtTime"
		Me.txtTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTime.Size = New System.Drawing.Size(57, 22)
		Me.txtTime.TabIndex = 28
		Me.txtTime.Text = "00:00"
		Me.txtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.chkTime.BackColor = System.Drawing.SystemColors.Control
		Me.chkTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTime.Location = New System.Drawing.Point(266, 58)
		Me.chkTime.Name = "chkTime"
		Me.chkTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTime.Size = New System.Drawing.Size(73, 21)
		Me.chkTime.TabIndex = 27
		Me.chkTime.Text = "Time:"
        Me.chkTime.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(12, 399)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(107, 42)
		Me.cmdCancel.TabIndex = 9
		Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSave.Location = New System.Drawing.Point(414, 399)
		Me.cmdSave.Name = "cmdSave"
		Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSave.Size = New System.Drawing.Size(107, 42)
		Me.cmdSave.TabIndex = 8
		Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdDelDuty)
		Me.Frame1.Controls.Add(Me.cmdDefaultBrokerage)
		Me.Frame1.Controls.Add(Me.cmdDelBrokerage)
		Me.Frame1.Controls.Add(Me.txtPortfolioCode)
		Me.Frame1.Controls.Add(Me.txtComment)
		Me.Frame1.Controls.Add(Me.txtBrokerCode)
		Me.Frame1.Controls.Add(Me.cmdUpdate)
		Me.Frame1.Controls.Add(Me.txtQty)
		Me.Frame1.Controls.Add(Me.txtPriceEa)
		Me.Frame1.Controls.Add(Me.txtBrokerage)
		Me.Frame1.Controls.Add(Me.txtDuty)
		Me.Frame1.Controls.Add(Me.Label10)
		Me.Frame1.Controls.Add(Me.lblLeft)
		Me.Frame1.Controls.Add(Me.Label9)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.lblSubTotal)
		Me.Frame1.Controls.Add(Me.lblTotalCost)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 93)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(512, 290)
		Me.Frame1.TabIndex = 7
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Buy Stock"
		Me.cmdDelDuty.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdDelDuty.Location = New System.Drawing.Point(491, 112)
		Me.cmdDelDuty.Name = "cmdDelDuty"
		Me.cmdDelDuty.Size = New System.Drawing.Size(18, 23)
		Me.cmdDelDuty.TabIndex = 27
		Me.cmdDelDuty.Text = "x"
		Me.cmdDelDuty.UseVisualStyleBackColor = True
		Me.cmdDefaultBrokerage.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdDefaultBrokerage.Location = New System.Drawing.Point(467, 77)
		Me.cmdDefaultBrokerage.Name = "cmdDefaultBrokerage"
		Me.cmdDefaultBrokerage.Size = New System.Drawing.Size(18, 23)
		Me.cmdDefaultBrokerage.TabIndex = 27
		Me.cmdDefaultBrokerage.Text = "D"
		Me.cmdDefaultBrokerage.UseVisualStyleBackColor = True
		Me.cmdDelBrokerage.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdDelBrokerage.Location = New System.Drawing.Point(491, 77)
		Me.cmdDelBrokerage.Name = "cmdDelBrokerage"
		Me.cmdDelBrokerage.Size = New System.Drawing.Size(18, 23)
		Me.cmdDelBrokerage.TabIndex = 27
		Me.cmdDelBrokerage.Text = "x"
		Me.cmdDelBrokerage.UseVisualStyleBackColor = True
		Me.txtPortfolioCode.AcceptsReturn = True
		Me.txtPortfolioCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtPortfolioCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPortfolioCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPortfolioCode.Location = New System.Drawing.Point(214, 112)
		Me.txtPortfolioCode.MaxLength = 2
		Me.txtPortfolioCode.Name = "txtPortfolioCode"
		Me.txtPortfolioCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPortfolioCode.Size = New System.Drawing.Size(52, 22)
		Me.txtPortfolioCode.TabIndex = 25
		Me.txtPortfolioCode.Text = "1"
		Me.txtPortfolioCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtComment.AcceptsReturn = True
		Me.txtComment.BackColor = System.Drawing.SystemColors.Window
		Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComment.Location = New System.Drawing.Point(91, 241)
		Me.txtComment.MaxLength = 40
		Me.txtComment.Name = "txtComment"
		Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComment.Size = New System.Drawing.Size(369, 22)
		Me.txtComment.TabIndex = 4
		Me.txtBrokerCode.AcceptsReturn = True
		Me.txtBrokerCode.BackColor = System.Drawing.SystemColors.Window
		Me.txtBrokerCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBrokerCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBrokerCode.Location = New System.Drawing.Point(214, 77)
		Me.txtBrokerCode.MaxLength = 3
		Me.txtBrokerCode.Name = "txtBrokerCode"
		Me.txtBrokerCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBrokerCode.Size = New System.Drawing.Size(52, 22)
		Me.txtBrokerCode.TabIndex = 20
		Me.txtBrokerCode.Text = "1"
		Me.txtBrokerCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUpdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUpdate.Location = New System.Drawing.Point(169, 167)
		Me.cmdUpdate.Name = "cmdUpdate"
		Me.cmdUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUpdate.Size = New System.Drawing.Size(102, 27)
		Me.cmdUpdate.TabIndex = 17
		Me.cmdUpdate.Text = "Recalculate"
        Me.cmdUpdate.UseVisualStyleBackColor = True
		Me.txtQty.AcceptsReturn = True
		Me.txtQty.BackColor = System.Drawing.SystemColors.Window
		Me.txtQty.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtQty.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtQty.Location = New System.Drawing.Point(64, 32)
		Me.txtQty.MaxLength = 0
		Me.txtQty.Name = "txtQty"
		Me.txtQty.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtQty.Size = New System.Drawing.Size(72, 22)
		Me.txtQty.TabIndex = 0
		Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtPriceEa.AcceptsReturn = True
		Me.txtPriceEa.BackColor = System.Drawing.SystemColors.Window
		Me.txtPriceEa.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPriceEa.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPriceEa.Location = New System.Drawing.Point(209, 32)
		Me.txtPriceEa.MaxLength = 0
		Me.txtPriceEa.Name = "txtPriceEa"
		Me.txtPriceEa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPriceEa.Size = New System.Drawing.Size(72, 22)
		Me.txtPriceEa.TabIndex = 1
		Me.txtPriceEa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtBrokerage.AcceptsReturn = True
		Me.txtBrokerage.BackColor = System.Drawing.SystemColors.Window
		Me.txtBrokerage.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBrokerage.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBrokerage.Location = New System.Drawing.Point(373, 77)
		Me.txtBrokerage.MaxLength = 0
		Me.txtBrokerage.Name = "txtBrokerage"
		Me.txtBrokerage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBrokerage.Size = New System.Drawing.Size(87, 22)
		Me.txtBrokerage.TabIndex = 2
		Me.txtBrokerage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(22, 112)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(178, 22)
		Me.Label10.TabIndex = 26
		Me.Label10.Text = "Portfolio Code (1 to 99):"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.lblLeft.BackColor = System.Drawing.SystemColors.Control
		Me.lblLeft.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLeft.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLeft.Location = New System.Drawing.Point(439, 249)
		Me.lblLeft.Name = "lblLeft"
		Me.lblLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLeft.Size = New System.Drawing.Size(27, 22)
		Me.lblLeft.TabIndex = 23
		Me.lblLeft.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(3, 244)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(82, 22)
		Me.Label9.TabIndex = 21
		Me.Label9.Text = "Comment:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(19, 77)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(181, 22)
		Me.Label8.TabIndex = 19
		Me.Label8.Text = "Broker Code (1 to 999):"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.lblSubTotal.BackColor = System.Drawing.SystemColors.Window
		Me.lblSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblSubTotal.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSubTotal.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSubTotal.Location = New System.Drawing.Point(373, 30)
		Me.lblSubTotal.Name = "lblSubTotal"
		Me.lblSubTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSubTotal.Size = New System.Drawing.Size(87, 27)
		Me.lblSubTotal.TabIndex = 2
		Me.lblSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.lblTotalCost.BackColor = System.Drawing.SystemColors.Window
		Me.lblTotalCost.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTotalCost.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTotalCost.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTotalCost.Location = New System.Drawing.Point(373, 167)
		Me.lblTotalCost.Name = "lblTotalCost"
		Me.lblTotalCost.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTotalCost.Size = New System.Drawing.Size(87, 27)
		Me.lblTotalCost.TabIndex = 6
		Me.lblTotalCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(298, 169)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(72, 22)
		Me.Label7.TabIndex = 15
		Me.Label7.Text = "Total:"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(12, 30)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(46, 27)
		Me.Label6.TabIndex = 14
		Me.Label6.Text = "Qty:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(136, 32)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(64, 22)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "Price:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(301, 32)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(69, 22)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Subtotal:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(278, 77)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(92, 22)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "Brokerage:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(298, 112)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(72, 22)
		Me.Label5.TabIndex = 10
		Me.Label5.Text = "Tax/Duty:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.lblType.BackColor = System.Drawing.SystemColors.Control
		Me.lblType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblType.Location = New System.Drawing.Point(8, 9)
		Me.lblType.Name = "lblType"
		Me.lblType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblType.Size = New System.Drawing.Size(169, 25)
		Me.lblType.TabIndex = 24
		Me.lblType.Text = "PURCHASE"
		Me.lblType.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblCompanyTitle.BackColor = System.Drawing.SystemColors.Control
		Me.lblCompanyTitle.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCompanyTitle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCompanyTitle.Location = New System.Drawing.Point(197, 12)
		Me.lblCompanyTitle.Name = "lblCompanyTitle"
		Me.lblCompanyTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCompanyTitle.Size = New System.Drawing.Size(312, 21)
		Me.lblCompanyTitle.TabIndex = 18
		Me.lblCompanyTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.lblDate.BackColor = System.Drawing.SystemColors.Window
		Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Location = New System.Drawing.Point(131, 54)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate.Size = New System.Drawing.Size(101, 24)
		Me.lblDate.TabIndex = 0
		Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(79, 59)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(46, 21)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "Date:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(536, 450)
		Me.Controls.Add(Me.txtTime)
		Me.Controls.Add(Me.chkTime)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdSave)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.lblType)
		Me.Controls.Add(Me.lblCompanyTitle)
		Me.Controls.Add(Me.lblDate)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(5, 29)
		Me.MaximizeBox = False
		Me.Name = "frmStockTran"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Stock Transaction"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
    End Sub
    Friend WithEvents cmdDelDuty As System.Windows.Forms.Button
    Friend WithEvents cmdDelBrokerage As System.Windows.Forms.Button
    Friend WithEvents cmdDefaultBrokerage As System.Windows.Forms.Button
#End Region
End Class
