<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyTrans
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.txtTicker = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.cmdShow = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.lblTranCost = New System.Windows.Forms.Label()
		Me.lblProfits = New System.Windows.Forms.Label()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.fraTransValues = New System.Windows.Forms.GroupBox()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.lblDividends = New System.Windows.Forms.Label()
		Me.Label37 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.lblGain = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label33 = New System.Windows.Forms.Label()
		Me.lblPaidEa = New System.Windows.Forms.Label()
		Me.lblTranHeld = New System.Windows.Forms.Label()
		Me.listTrans = New System.Windows.Forms.ListView()
		Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.cmdDeleteTran = New System.Windows.Forms.Button()
		Me.cmdBuy = New System.Windows.Forms.Button()
		Me.cmdEditTran = New System.Windows.Forms.Button()
		Me.cmdReceipt = New System.Windows.Forms.Button()
		Me.cmdCapReturn = New System.Windows.Forms.Button()
		Me.cmdPayment = New System.Windows.Forms.Button()
		Me.cmdDividend = New System.Windows.Forms.Button()
		Me.cmdSell = New System.Windows.Forms.Button()
		Me.dtpStart = New System.Windows.Forms.DateTimePicker()
		Me.dtpEnd = New System.Windows.Forms.DateTimePicker()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.cmdPrev = New System.Windows.Forms.Button()
		Me.cmdNext = New System.Windows.Forms.Button()
		Me.GroupBox1.SuspendLayout()
		Me.fraTransValues.SuspendLayout()
		Me.TableLayoutPanel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtTicker
		'
		Me.txtTicker.Location = New System.Drawing.Point(69, 13)
		Me.txtTicker.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.txtTicker.Name = "txtTicker"
		Me.txtTicker.Size = New System.Drawing.Size(108, 25)
		Me.txtTicker.TabIndex = 1
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(19, 16)
		Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(47, 19)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "Ticker:"
		'
		'cmdShow
		'
		Me.cmdShow.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdShow.Location = New System.Drawing.Point(182, 9)
		Me.cmdShow.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdShow.Name = "cmdShow"
		Me.cmdShow.Size = New System.Drawing.Size(65, 31)
		Me.cmdShow.TabIndex = 3
		Me.cmdShow.Text = "Show"
		Me.ToolTip1.SetToolTip(Me.cmdShow, "Show transactions for this ticker")
		Me.cmdShow.UseVisualStyleBackColor = True
		'
		'lblTranCost
		'
		Me.lblTranCost.AutoSize = True
		Me.lblTranCost.BackColor = System.Drawing.SystemColors.Window
		Me.lblTranCost.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTranCost.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblTranCost.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTranCost.Location = New System.Drawing.Point(239, 3)
		Me.lblTranCost.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.lblTranCost.Name = "lblTranCost"
		Me.lblTranCost.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTranCost.Size = New System.Drawing.Size(87, 22)
		Me.lblTranCost.TabIndex = 67
		Me.lblTranCost.Text = "0"
		Me.lblTranCost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.lblTranCost, "Based on first in, first out.")
		'
		'lblProfits
		'
		Me.lblProfits.AutoSize = True
		Me.lblProfits.BackColor = System.Drawing.SystemColors.Window
		Me.lblProfits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProfits.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblProfits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblProfits.Location = New System.Drawing.Point(239, 31)
		Me.lblProfits.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.lblProfits.Name = "lblProfits"
		Me.lblProfits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProfits.Size = New System.Drawing.Size(87, 23)
		Me.lblProfits.TabIndex = 65
		Me.lblProfits.Text = "0"
		Me.lblProfits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.lblProfits, "Realised profits")
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.fraTransValues)
		Me.GroupBox1.Controls.Add(Me.listTrans)
		Me.GroupBox1.Controls.Add(Me.cmdDeleteTran)
		Me.GroupBox1.Controls.Add(Me.cmdBuy)
		Me.GroupBox1.Controls.Add(Me.cmdEditTran)
		Me.GroupBox1.Controls.Add(Me.cmdReceipt)
		Me.GroupBox1.Controls.Add(Me.cmdCapReturn)
		Me.GroupBox1.Controls.Add(Me.cmdPayment)
		Me.GroupBox1.Controls.Add(Me.cmdDividend)
		Me.GroupBox1.Controls.Add(Me.cmdSell)
		Me.GroupBox1.Location = New System.Drawing.Point(10, 42)
		Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.GroupBox1.Size = New System.Drawing.Size(696, 458)
		Me.GroupBox1.TabIndex = 4
		Me.GroupBox1.TabStop = False
		'
		'fraTransValues
		'
		Me.fraTransValues.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.fraTransValues.BackColor = System.Drawing.Color.Transparent
		Me.fraTransValues.Controls.Add(Me.TableLayoutPanel1)
		Me.fraTransValues.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTransValues.Location = New System.Drawing.Point(9, 369)
		Me.fraTransValues.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.fraTransValues.Name = "fraTransValues"
		Me.fraTransValues.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransValues.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransValues.Size = New System.Drawing.Size(679, 75)
		Me.fraTransValues.TabIndex = 185
		Me.fraTransValues.TabStop = False
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.ColumnCount = 8
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.22016!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.91247!))
		Me.TableLayoutPanel1.Controls.Add(Me.Label16, 2, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.Label15, 4, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.lblProfits, 3, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.lblTranCost, 3, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.lblDividends, 5, 1)
		Me.TableLayoutPanel1.Controls.Add(Me.Label37, 2, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Label17, 6, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.lblGain, 7, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Label3, 4, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.Label33, 0, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.lblPaidEa, 5, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.lblTranHeld, 1, 0)
		Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 18)
		Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 2
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(679, 57)
		Me.TableLayoutPanel1.TabIndex = 8
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(137, 31)
		Me.Label16.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(98, 23)
		Me.Label16.TabIndex = 66
		Me.Label16.Text = "Realised Profit:"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(330, 31)
		Me.Label15.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(85, 23)
		Me.Label15.TabIndex = 66
		Me.Label15.Text = "Dividends:"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblDividends
		'
		Me.lblDividends.AutoSize = True
		Me.lblDividends.BackColor = System.Drawing.SystemColors.Window
		Me.lblDividends.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDividends.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblDividends.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDividends.Location = New System.Drawing.Point(419, 31)
		Me.lblDividends.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.lblDividends.Name = "lblDividends"
		Me.lblDividends.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDividends.Size = New System.Drawing.Size(73, 23)
		Me.lblDividends.TabIndex = 65
		Me.lblDividends.Text = "0"
		Me.lblDividends.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label37
		'
		Me.Label37.AutoSize = True
		Me.Label37.BackColor = System.Drawing.Color.Transparent
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(137, 3)
		Me.Label37.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(98, 22)
		Me.Label37.TabIndex = 68
		Me.Label37.Text = "Paid (Value):"
		Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(496, 3)
		Me.Label17.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(72, 22)
		Me.Label17.TabIndex = 66
		Me.Label17.Text = "Gain/Loss:"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblGain
		'
		Me.lblGain.AutoSize = True
		Me.lblGain.BackColor = System.Drawing.SystemColors.Window
		Me.lblGain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblGain.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblGain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblGain.Location = New System.Drawing.Point(572, 3)
		Me.lblGain.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.lblGain.Name = "lblGain"
		Me.lblGain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblGain.Size = New System.Drawing.Size(105, 22)
		Me.lblGain.TabIndex = 65
		Me.lblGain.Text = "0"
		Me.lblGain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(330, 3)
		Me.Label3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(85, 22)
		Me.Label3.TabIndex = 66
		Me.Label3.Text = "Ea (Current):"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label33
		'
		Me.Label33.AutoSize = True
		Me.Label33.BackColor = System.Drawing.Color.Transparent
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label33.Location = New System.Drawing.Point(2, 3)
		Me.Label33.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(40, 22)
		Me.Label33.TabIndex = 63
		Me.Label33.Text = "Held:"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblPaidEa
		'
		Me.lblPaidEa.AutoSize = True
		Me.lblPaidEa.BackColor = System.Drawing.SystemColors.Window
		Me.lblPaidEa.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPaidEa.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblPaidEa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPaidEa.Location = New System.Drawing.Point(419, 3)
		Me.lblPaidEa.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.lblPaidEa.Name = "lblPaidEa"
		Me.lblPaidEa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPaidEa.Size = New System.Drawing.Size(73, 22)
		Me.lblPaidEa.TabIndex = 65
		Me.lblPaidEa.Text = "0"
		Me.lblPaidEa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'lblTranHeld
		'
		Me.lblTranHeld.AutoSize = True
		Me.lblTranHeld.BackColor = System.Drawing.SystemColors.Window
		Me.lblTranHeld.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTranHeld.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblTranHeld.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTranHeld.Location = New System.Drawing.Point(46, 3)
		Me.lblTranHeld.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.lblTranHeld.Name = "lblTranHeld"
		Me.lblTranHeld.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTranHeld.Size = New System.Drawing.Size(87, 22)
		Me.lblTranHeld.TabIndex = 64
		Me.lblTranHeld.Text = "0"
		Me.lblTranHeld.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'listTrans
		'
		Me.listTrans.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.listTrans.BackColor = System.Drawing.SystemColors.Window
		Me.listTrans.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
		Me.listTrans.Cursor = System.Windows.Forms.Cursors.Default
		Me.listTrans.ForeColor = System.Drawing.SystemColors.WindowText
		Me.listTrans.FullRowSelect = True
		Me.listTrans.Location = New System.Drawing.Point(7, 18)
		Me.listTrans.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.listTrans.Name = "listTrans"
		Me.listTrans.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.listTrans.Size = New System.Drawing.Size(585, 349)
		Me.listTrans.TabIndex = 183
		Me.listTrans.UseCompatibleStateImageBehavior = False
		Me.listTrans.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Width = 80
		'
		'cmdDeleteTran
		'
		Me.cmdDeleteTran.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDeleteTran.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteTran.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteTran.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteTran.Location = New System.Drawing.Point(597, 307)
		Me.cmdDeleteTran.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdDeleteTran.Name = "cmdDeleteTran"
		Me.cmdDeleteTran.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteTran.Size = New System.Drawing.Size(91, 34)
		Me.cmdDeleteTran.TabIndex = 177
		Me.cmdDeleteTran.Text = "Delete Row"
		Me.cmdDeleteTran.UseVisualStyleBackColor = True
		'
		'cmdBuy
		'
		Me.cmdBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdBuy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBuy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBuy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBuy.Location = New System.Drawing.Point(597, 18)
		Me.cmdBuy.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdBuy.Name = "cmdBuy"
		Me.cmdBuy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBuy.Size = New System.Drawing.Size(91, 27)
		Me.cmdBuy.TabIndex = 182
		Me.cmdBuy.Text = "Buy"
		Me.cmdBuy.UseVisualStyleBackColor = True
		'
		'cmdEditTran
		'
		Me.cmdEditTran.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdEditTran.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditTran.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditTran.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditTran.Location = New System.Drawing.Point(597, 267)
		Me.cmdEditTran.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdEditTran.Name = "cmdEditTran"
		Me.cmdEditTran.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditTran.Size = New System.Drawing.Size(91, 34)
		Me.cmdEditTran.TabIndex = 178
		Me.cmdEditTran.Text = "Edit Row"
		Me.cmdEditTran.UseVisualStyleBackColor = True
		'
		'cmdReceipt
		'
		Me.cmdReceipt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdReceipt.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReceipt.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReceipt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReceipt.Location = New System.Drawing.Point(597, 154)
		Me.cmdReceipt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdReceipt.Name = "cmdReceipt"
		Me.cmdReceipt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReceipt.Size = New System.Drawing.Size(91, 27)
		Me.cmdReceipt.TabIndex = 181
		Me.cmdReceipt.Text = "Receipt"
		Me.cmdReceipt.UseVisualStyleBackColor = True
		'
		'cmdCapReturn
		'
		Me.cmdCapReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdCapReturn.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCapReturn.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCapReturn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCapReturn.Location = New System.Drawing.Point(597, 188)
		Me.cmdCapReturn.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdCapReturn.Name = "cmdCapReturn"
		Me.cmdCapReturn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCapReturn.Size = New System.Drawing.Size(91, 27)
		Me.cmdCapReturn.TabIndex = 180
		Me.cmdCapReturn.Text = "Cap Return"
		Me.cmdCapReturn.UseVisualStyleBackColor = True
		'
		'cmdPayment
		'
		Me.cmdPayment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdPayment.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPayment.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdPayment.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPayment.Location = New System.Drawing.Point(597, 120)
		Me.cmdPayment.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdPayment.Name = "cmdPayment"
		Me.cmdPayment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdPayment.Size = New System.Drawing.Size(91, 27)
		Me.cmdPayment.TabIndex = 181
		Me.cmdPayment.Text = "Payment"
		Me.cmdPayment.UseVisualStyleBackColor = True
		'
		'cmdDividend
		'
		Me.cmdDividend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdDividend.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDividend.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDividend.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDividend.Location = New System.Drawing.Point(597, 86)
		Me.cmdDividend.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdDividend.Name = "cmdDividend"
		Me.cmdDividend.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDividend.Size = New System.Drawing.Size(91, 27)
		Me.cmdDividend.TabIndex = 181
		Me.cmdDividend.Text = "Dividend"
		Me.cmdDividend.UseVisualStyleBackColor = True
		'
		'cmdSell
		'
		Me.cmdSell.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSell.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSell.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSell.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSell.Location = New System.Drawing.Point(597, 52)
		Me.cmdSell.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdSell.Name = "cmdSell"
		Me.cmdSell.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSell.Size = New System.Drawing.Size(91, 27)
		Me.cmdSell.TabIndex = 179
		Me.cmdSell.Text = "Sell"
		Me.cmdSell.UseVisualStyleBackColor = True
		'
		'dtpStart
		'
		Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpStart.Location = New System.Drawing.Point(282, 13)
		Me.dtpStart.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.dtpStart.Name = "dtpStart"
		Me.dtpStart.Size = New System.Drawing.Size(95, 25)
		Me.dtpStart.TabIndex = 5
		'
		'dtpEnd
		'
		Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
		Me.dtpEnd.Location = New System.Drawing.Point(404, 13)
		Me.dtpEnd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.dtpEnd.Name = "dtpEnd"
		Me.dtpEnd.Size = New System.Drawing.Size(90, 25)
		Me.dtpEnd.TabIndex = 5
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(381, 16)
		Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(22, 19)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "to"
		'
		'cmdPrev
		'
		Me.cmdPrev.Location = New System.Drawing.Point(527, 9)
		Me.cmdPrev.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdPrev.Name = "cmdPrev"
		Me.cmdPrev.Size = New System.Drawing.Size(48, 31)
		Me.cmdPrev.TabIndex = 7
		Me.cmdPrev.Text = "Prev"
		Me.cmdPrev.UseVisualStyleBackColor = True
		'
		'cmdNext
		'
		Me.cmdNext.Location = New System.Drawing.Point(583, 9)
		Me.cmdNext.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.Size = New System.Drawing.Size(48, 31)
		Me.cmdNext.TabIndex = 7
		Me.cmdNext.Text = "Next"
		Me.cmdNext.UseVisualStyleBackColor = True
		'
		'frmCompanyTrans
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(715, 502)
		Me.Controls.Add(Me.cmdNext)
		Me.Controls.Add(Me.cmdPrev)
		Me.Controls.Add(Me.cmdShow)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.dtpEnd)
		Me.Controls.Add(Me.dtpStart)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.txtTicker)
		Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
		Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
		Me.MinimumSize = New System.Drawing.Size(687, 496)
		Me.Name = "frmCompanyTrans"
		Me.Text = "Transactions"
		Me.GroupBox1.ResumeLayout(False)
		Me.fraTransValues.ResumeLayout(False)
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.TableLayoutPanel1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
    Friend WithEvents txtTicker As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents listTrans As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Public WithEvents cmdDeleteTran As Button
    Public WithEvents cmdBuy As Button
    Public WithEvents cmdEditTran As Button
    Public WithEvents cmdCapReturn As Button
    Public WithEvents cmdDividend As Button
    Public WithEvents cmdSell As Button
    Public WithEvents fraTransValues As GroupBox
    Public WithEvents Label37 As Label
    Public WithEvents lblTranCost As Label
    Public WithEvents Label15 As Label
    Public WithEvents lblDividends As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label16 As Label
    Public WithEvents lblGain As Label
    Public WithEvents lblProfits As Label
    Public WithEvents lblTranHeld As Label
    Public WithEvents Label33 As Label
    Friend WithEvents dtpStart As DateTimePicker
    Friend WithEvents dtpEnd As DateTimePicker
    Friend WithEvents Label1 As Label
    Public WithEvents Label3 As Label
    Public WithEvents lblPaidEa As Label
    Friend WithEvents cmdPrev As Button
    Friend WithEvents cmdNext As Button
    Public WithEvents cmdReceipt As Button
    Public WithEvents cmdPayment As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
