Imports System.Data.OleDb
Imports System.Math
Imports System.Environment
Imports System.String
Imports System
Imports LibLorbeto
Imports LibLorbetoControls
Imports LibLorbetoWin
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmChart
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The Windows Forms designer maintains this region, so hand edits here may be overwritten the
    ''' next time the form is saved in the designer. Add or rename controls through the designer
    ''' instead.
    ''' </summary>
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Each control is declared WithEvents so that handler methods can attach to it with Handles
    ''' clauses. Renaming a field or removing WithEvents breaks every Handles clause that names it,
    ''' and the build then fails.
    ''' </summary>
    Private WithEvents mnuResetFloat As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripMenuItem raises Click only while it is enabled and visible, so a handler written
    ''' for these items does not run for an item that code has disabled or hidden.
    ''' </summary>
    Private WithEvents mnuAddChart As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemoveChart As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip shows its items only when it is assigned to a control's ContextMenuStrip
    ''' property or opened from code. Declaring the field alone makes nothing appear.
    ''' </summary>
    Private WithEvents ctxFloatWin As System.Windows.Forms.ContextMenuStrip
    Private WithEvents tsmSetFloatWinHeight As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSetFloatWinWidth As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSetFloatWinBold As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' When CheckOnClick is False, Checked changes only if code sets it. A Click handler for a
    ''' toggle item must then flip Checked itself, or the tick stays as it was.
    ''' </summary>
    Private WithEvents mnuLogScale As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuShowVolume As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowColourVolume As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowMAVolume As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuGridLinesOverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ViewCompanyDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExportEOD As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExportUDI As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' pbbar1 and pbbar2 are ToolStripSeparator fields. A separator only draws a divider and is not
    ''' meant to be clicked, so a Handles clause on one seldom has an effect.
    ''' </summary>
    Private WithEvents pbbar1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuMainSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents pbbar2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuBackfill As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuImportIntraday As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The items under this context menu are separate fields. Adding or removing one in the
    ''' designer therefore also changes the list of fields here.
    ''' </summary>
    Private WithEvents ctxFormulaMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents mnuChooseFormula As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuBuildFormula As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditFunctions As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSaveFormula As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSaveFormulaAs As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The fields are Private, so other classes can reach these controls only through members of
    ''' this form.
    ''' </summary>
    Private WithEvents PanelPickDates As System.Windows.Forms.Panel
    ''' <summary>
    ''' DateTimePicker2 is declared ahead of DateTimePicker1, but field order has no effect at run
    ''' time, because no field here has an initializer. Each picker raises ValueChanged whenever
    ''' Value changes, whether the user or code sets it.
    ''' </summary>
    Private WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Private WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Private WithEvents cmdHideDatePicker As System.Windows.Forms.Button
    ''' <summary>
    ''' A TableLayoutPanel places each child by its row and column cell rather than by its Location.
    ''' To move a control inside it, change the cell, not the coordinates.
    ''' </summary>
    Private WithEvents TableLayout1And2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents cmdHide1and2 As System.Windows.Forms.Button
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' These fields keep the designer's default names. Renaming either one also changes every
    ''' Handles clause that refers to it.
    ''' </summary>
    Private WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents TableLayout3And4 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' A TextBox raises TextChanged for each edit and whenever code assigns Text. A handler that
    ''' writes back to the same box can therefore call itself again.
    ''' </summary>
    Private WithEvents txtFormula4 As System.Windows.Forms.TextBox
    Private WithEvents lblFormula3 As System.Windows.Forms.Label
    Private WithEvents txtFormula3 As System.Windows.Forms.TextBox
    Private WithEvents lblFormula4 As System.Windows.Forms.Label
    ''' <summary>
    ''' If code assigns a new instance to a WithEvents field, its handlers are detached from the old
    ''' object and attached to the new one.
    ''' </summary>
    Private WithEvents NewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Show12FormulaBoxesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Show34FormulaBoxesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A menu item's Checked state is not tied to any control's Visible property. Code must keep
    ''' the two in step.
    ''' </summary>
    Private WithEvents ShowStatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

    End Class
