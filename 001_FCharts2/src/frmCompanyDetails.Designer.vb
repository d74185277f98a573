<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCompanyDetails
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			Static terminateCalled As Boolean
			If Not terminateCalled Then
				terminateCalled = True
			End If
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
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabIndices As System.Windows.Forms.TabPage
	Friend WithEvents TabComments As System.Windows.Forms.TabPage
	Friend WithEvents tabOptions As System.Windows.Forms.TabPage
	Friend WithEvents TabFundamentals As System.Windows.Forms.TabPage
	Friend WithEvents TabHoldings As System.Windows.Forms.TabPage
	Friend WithEvents TabWatch As System.Windows.Forms.TabPage
	Friend WithEvents Label39 As System.Windows.Forms.Label
	Friend WithEvents ListWatch As System.Windows.Forms.CheckedListBox
	Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ShowHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmImportFiles As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmListView As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmSectorList As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tsmImportTransactions As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents tsmExportTransactions As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
	Friend WithEvents tabNews As System.Windows.Forms.TabPage
	Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
	Friend WithEvents colNews As System.Windows.Forms.ColumnHeader
	Friend WithEvents tsmTransactions As System.Windows.Forms.ToolStripMenuItem
#End Region
	Private chkIndex() As System.Windows.Forms.CheckBox
	Private SuppressChange As Boolean
	Public CurrentCode As String
	Private CurrentTab As Integer
	Private ChangedDefaultStoplossFormula As String
	Public Event ApplyChanges As ApplyChangesEventHandler
	Public Event ClosedForm As ClosedFormEventHandler
	Public Event ShowListView As ShowListViewEventHandler
	Public Event EditWatchLists As EditWatchListsEventHandler
	Public Event ShowTrans As ShowTransEventHandler
End Class
