<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHoldings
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
      Me.components = New System.ComponentModel.Container()
      Me.ListSummary = New System.Windows.Forms.ListView()
      Me.ColTicker = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColQty = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColPaidEa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColCurrentPrice = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColGainLoss = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColTotalCost = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColCurrentValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColProfit = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.ColTotalChange = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
      Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
      Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.ExportHoldingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.ExportHoldingsGFormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.RefreshListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.HoldingsSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.DividendsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.TransactionListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
      Me.CapitalGainsReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.MonthlySummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.ProfitAndLossReprtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
      Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
      Me.tssProgress = New System.Windows.Forms.ToolStripStatusLabel()
      Me.TabControl1 = New System.Windows.Forms.TabControl()
      Me.TabPage1 = New System.Windows.Forms.TabPage()
      Me.Panel1 = New System.Windows.Forms.Panel()
      Me.cmbPortfolio = New System.Windows.Forms.ComboBox()
      Me.cmdApply = New System.Windows.Forms.Button()
      Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
      Me.TabPage2 = New System.Windows.Forms.TabPage()
      Me.ListParcels = New System.Windows.Forms.ListView()
      Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
      Me.MenuStrip1.SuspendLayout()
      Me.StatusStrip1.SuspendLayout()
      Me.TabControl1.SuspendLayout()
      Me.TabPage1.SuspendLayout()
      Me.Panel1.SuspendLayout()
      Me.TabPage2.SuspendLayout()
      Me.SuspendLayout()
      '
      'ListSummary
      '
      Me.ListSummary.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColTicker, Me.ColQty, Me.ColPaidEa, Me.ColCurrentPrice, Me.ColGainLoss, Me.ColTotalCost, Me.ColCurrentValue, Me.ColProfit, Me.ColTotalChange})
      Me.ListSummary.Dock = System.Windows.Forms.DockStyle.Fill
      Me.ListSummary.Font = New System.Drawing.Font("Segoe UI", 10.0!)
      Me.ListSummary.Location = New System.Drawing.Point(2, 3)
      Me.ListSummary.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.ListSummary.Name = "ListSummary"
      Me.ListSummary.Size = New System.Drawing.Size(838, 423)
      Me.ListSummary.TabIndex = 0
      Me.ListSummary.UseCompatibleStateImageBehavior = False
      Me.ListSummary.View = System.Windows.Forms.View.Details
      '
      'ColTicker
      '
      Me.ColTicker.Text = "Ticker"
      Me.ColTicker.Width = 73
      '
      'ColQty
      '
      Me.ColQty.Text = "Qty"
      Me.ColQty.Width = 83
      '
      'ColPaidEa
      '
      Me.ColPaidEa.Text = "Paid Ea"
      Me.ColPaidEa.Width = 75
      '
      'ColCurrentPrice
      '
      Me.ColCurrentPrice.Text = "Current Price"
      Me.ColCurrentPrice.Width = 95
      '
      'ColGainLoss
      '
      Me.ColGainLoss.Text = "Gain/Loss"
      Me.ColGainLoss.Width = 88
      '
      'ColTotalCost
      '
      Me.ColTotalCost.Text = "Total Cost"
      Me.ColTotalCost.Width = 100
      '
      'ColCurrentValue
      '
      Me.ColCurrentValue.Text = "Current Value"
      Me.ColCurrentValue.Width = 82
      '
      'ColProfit
      '
      Me.ColProfit.Text = "Profit"
      Me.ColProfit.Width = 79
      '
      'ColTotalChange
      '
      Me.ColTotalChange.Text = "Change"
      Me.ColTotalChange.Width = 75
      '
      'MenuStrip1
      '
      Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ReportsToolStripMenuItem})
      Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
      Me.MenuStrip1.Name = "MenuStrip1"
      Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 3, 0, 3)
      Me.MenuStrip1.Size = New System.Drawing.Size(850, 33)
      Me.MenuStrip1.TabIndex = 4
      Me.MenuStrip1.Text = "MenuStrip1"
      '
      'FileToolStripMenuItem
      '
      Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportHoldingsToolStripMenuItem, Me.ExportHoldingsGFormatToolStripMenuItem})
      Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
      Me.FileToolStripMenuItem.Size = New System.Drawing.Size(47, 27)
      Me.FileToolStripMenuItem.Text = "File"
      '
      'ExportHoldingsToolStripMenuItem
      '
      Me.ExportHoldingsToolStripMenuItem.Name = "ExportHoldingsToolStripMenuItem"
      Me.ExportHoldingsToolStripMenuItem.Size = New System.Drawing.Size(284, 28)
      Me.ExportHoldingsToolStripMenuItem.Text = "Export Holdings"
      '
      'ExportHoldingsGFormatToolStripMenuItem
      '
      Me.ExportHoldingsGFormatToolStripMenuItem.Name = "ExportHoldingsGFormatToolStripMenuItem"
      Me.ExportHoldingsGFormatToolStripMenuItem.Size = New System.Drawing.Size(284, 28)
      Me.ExportHoldingsGFormatToolStripMenuItem.Text = "Export Holdings (G format)"
      '
      'EditToolStripMenuItem
      '
      Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshListToolStripMenuItem})
      Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
      Me.EditToolStripMenuItem.Size = New System.Drawing.Size(51, 27)
      Me.EditToolStripMenuItem.Text = "Edit"
      '
      'RefreshListToolStripMenuItem
      '
      Me.RefreshListToolStripMenuItem.Name = "RefreshListToolStripMenuItem"
      Me.RefreshListToolStripMenuItem.Size = New System.Drawing.Size(166, 28)
      Me.RefreshListToolStripMenuItem.Text = "Refresh List"
      '
      'ReportsToolStripMenuItem
      '
      Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HoldingsSummaryToolStripMenuItem, Me.DividendsToolStripMenuItem, Me.TransactionListToolStripMenuItem, Me.ToolStripSeparator1, Me.CapitalGainsReportToolStripMenuItem, Me.MonthlySummaryToolStripMenuItem, Me.ProfitAndLossReprtToolStripMenuItem})
      Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
      Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(80, 27)
      Me.ReportsToolStripMenuItem.Text = "Reports"
      '
      'HoldingsSummaryToolStripMenuItem
      '
      Me.HoldingsSummaryToolStripMenuItem.Name = "HoldingsSummaryToolStripMenuItem"
      Me.HoldingsSummaryToolStripMenuItem.Size = New System.Drawing.Size(244, 28)
      Me.HoldingsSummaryToolStripMenuItem.Text = "Holdings Summary"
      '
      'DividendsToolStripMenuItem
      '
      Me.DividendsToolStripMenuItem.Name = "DividendsToolStripMenuItem"
      Me.DividendsToolStripMenuItem.Size = New System.Drawing.Size(244, 28)
      Me.DividendsToolStripMenuItem.Text = "Dividends"
      '
      'TransactionListToolStripMenuItem
      '
      Me.TransactionListToolStripMenuItem.Name = "TransactionListToolStripMenuItem"
      Me.TransactionListToolStripMenuItem.Size = New System.Drawing.Size(244, 28)
      Me.TransactionListToolStripMenuItem.Text = "Transaction List"
      '
      'ToolStripSeparator1
      '
      Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
      Me.ToolStripSeparator1.Size = New System.Drawing.Size(241, 6)
      '
      'CapitalGainsReportToolStripMenuItem
      '
      Me.CapitalGainsReportToolStripMenuItem.Name = "CapitalGainsReportToolStripMenuItem"
      Me.CapitalGainsReportToolStripMenuItem.Size = New System.Drawing.Size(244, 28)
      Me.CapitalGainsReportToolStripMenuItem.Text = "Capital Gains report"
      '
      'MonthlySummaryToolStripMenuItem
      '
      Me.MonthlySummaryToolStripMenuItem.Name = "MonthlySummaryToolStripMenuItem"
      Me.MonthlySummaryToolStripMenuItem.Size = New System.Drawing.Size(244, 28)
      Me.MonthlySummaryToolStripMenuItem.Text = "Monthly Summary"
      '
      'ProfitAndLossReprtToolStripMenuItem
      '
      Me.ProfitAndLossReprtToolStripMenuItem.Name = "ProfitAndLossReprtToolStripMenuItem"
      Me.ProfitAndLossReprtToolStripMenuItem.Size = New System.Drawing.Size(244, 28)
      Me.ProfitAndLossReprtToolStripMenuItem.Text = "Profit and Loss report"
      '
      'StatusStrip1
      '
      Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress})
      Me.StatusStrip1.Location = New System.Drawing.Point(0, 530)
      Me.StatusStrip1.Name = "StatusStrip1"
      Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 12, 0)
      Me.StatusStrip1.Size = New System.Drawing.Size(850, 28)
      Me.StatusStrip1.TabIndex = 5
      Me.StatusStrip1.Text = "StatusStrip1"
      '
      'tssProgress
      '
      Me.tssProgress.Name = "tssProgress"
      Me.tssProgress.Size = New System.Drawing.Size(837, 23)
      Me.tssProgress.Spring = True
      Me.tssProgress.Text = "   "
      Me.tssProgress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'TabControl1
      '
      Me.TabControl1.Controls.Add(Me.TabPage1)
      Me.TabControl1.Controls.Add(Me.TabPage2)
      Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 10.0!)
      Me.TabControl1.Location = New System.Drawing.Point(0, 33)
      Me.TabControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.TabControl1.Name = "TabControl1"
      Me.TabControl1.SelectedIndex = 0
      Me.TabControl1.Size = New System.Drawing.Size(850, 497)
      Me.TabControl1.TabIndex = 6
      '
      'TabPage1
      '
      Me.TabPage1.Controls.Add(Me.ListSummary)
      Me.TabPage1.Controls.Add(Me.Panel1)
      Me.TabPage1.Location = New System.Drawing.Point(4, 26)
      Me.TabPage1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.TabPage1.Name = "TabPage1"
      Me.TabPage1.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.TabPage1.Size = New System.Drawing.Size(842, 467)
      Me.TabPage1.TabIndex = 0
      Me.TabPage1.Text = "Summary"
      Me.TabPage1.UseVisualStyleBackColor = True
      '
      'Panel1
      '
      Me.Panel1.AutoSize = True
      Me.Panel1.Controls.Add(Me.cmbPortfolio)
      Me.Panel1.Controls.Add(Me.cmdApply)
      Me.Panel1.Controls.Add(Me.DateTimePicker1)
      Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
      Me.Panel1.Location = New System.Drawing.Point(2, 426)
      Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(838, 38)
      Me.Panel1.TabIndex = 1
      '
      'cmbPortfolio
      '
      Me.cmbPortfolio.FormattingEnabled = True
      Me.cmbPortfolio.Location = New System.Drawing.Point(311, 3)
      Me.cmbPortfolio.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.cmbPortfolio.Name = "cmbPortfolio"
      Me.cmbPortfolio.Size = New System.Drawing.Size(107, 25)
      Me.cmbPortfolio.TabIndex = 2
      '
      'cmdApply
      '
      Me.cmdApply.Dock = System.Windows.Forms.DockStyle.Left
      Me.cmdApply.Location = New System.Drawing.Point(0, 0)
      Me.cmdApply.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.cmdApply.Name = "cmdApply"
      Me.cmdApply.Size = New System.Drawing.Size(65, 38)
      Me.cmdApply.TabIndex = 1
      Me.cmdApply.Text = "Apply"
      Me.cmdApply.UseVisualStyleBackColor = True
      '
      'DateTimePicker1
      '
      Me.DateTimePicker1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
      Me.DateTimePicker1.Location = New System.Drawing.Point(71, 4)
      Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.DateTimePicker1.Name = "DateTimePicker1"
      Me.DateTimePicker1.Size = New System.Drawing.Size(228, 25)
      Me.DateTimePicker1.TabIndex = 0
      '
      'TabPage2
      '
      Me.TabPage2.Controls.Add(Me.ListParcels)
      Me.TabPage2.Location = New System.Drawing.Point(4, 26)
      Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.TabPage2.Name = "TabPage2"
      Me.TabPage2.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.TabPage2.Size = New System.Drawing.Size(842, 451)
      Me.TabPage2.TabIndex = 1
      Me.TabPage2.Text = "Parcels"
      Me.TabPage2.UseVisualStyleBackColor = True
      '
      'ListParcels
      '
      Me.ListParcels.Dock = System.Windows.Forms.DockStyle.Fill
      Me.ListParcels.Font = New System.Drawing.Font("Segoe UI", 10.0!)
      Me.ListParcels.Location = New System.Drawing.Point(2, 3)
      Me.ListParcels.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.ListParcels.Name = "ListParcels"
      Me.ListParcels.Size = New System.Drawing.Size(836, 441)
      Me.ListParcels.TabIndex = 0
      Me.ListParcels.UseCompatibleStateImageBehavior = False
      Me.ListParcels.View = System.Windows.Forms.View.Details
      '
      'TimerRefresh
      '
      Me.TimerRefresh.Interval = 5000
      '
      'frmHoldings
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(850, 558)
      Me.Controls.Add(Me.TabControl1)
      Me.Controls.Add(Me.MenuStrip1)
      Me.Controls.Add(Me.StatusStrip1)
      Me.Font = New System.Drawing.Font("Segoe UI", 10.0!)
      Me.MainMenuStrip = Me.MenuStrip1
      Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
      Me.MinimumSize = New System.Drawing.Size(583, 399)
      Me.Name = "frmHoldings"
      Me.Text = "Portfolio"
      Me.MenuStrip1.ResumeLayout(False)
      Me.MenuStrip1.PerformLayout()
      Me.StatusStrip1.ResumeLayout(False)
      Me.StatusStrip1.PerformLayout()
      Me.TabControl1.ResumeLayout(False)
      Me.TabPage1.ResumeLayout(False)
      Me.TabPage1.PerformLayout()
      Me.Panel1.ResumeLayout(False)
      Me.TabPage2.ResumeLayout(False)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents ListSummary As System.Windows.Forms.ListView
   Friend WithEvents ColTicker As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColQty As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColTotalCost As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColPaidEa As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColCurrentValue As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColProfit As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColTotalChange As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColCurrentPrice As System.Windows.Forms.ColumnHeader
   Friend WithEvents ColGainLoss As System.Windows.Forms.ColumnHeader
   Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
   Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents RefreshListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents TransactionListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents HoldingsSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents DividendsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents ExportHoldingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
   Friend WithEvents tssProgress As System.Windows.Forms.ToolStripStatusLabel
   Friend WithEvents ProfitAndLossReprtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents ExportHoldingsGFormatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents CapitalGainsReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
   Friend WithEvents MonthlySummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
   Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
   Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
   Friend WithEvents ListParcels As System.Windows.Forms.ListView
   Friend WithEvents Panel1 As System.Windows.Forms.Panel
   Friend WithEvents cmdApply As System.Windows.Forms.Button
   Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
   Friend WithEvents cmbPortfolio As System.Windows.Forms.ComboBox
   Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
End Class
