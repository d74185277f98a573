' Declares the controls of the program's main window, a Windows Forms form: tool strip drop-down
' buttons and menu items, a context menu, a panel, a combo box, a label, buttons, group boxes and
' a tooltip. Each field is Friend, so other code in the same assembly can reach these controls
' directly. Each is also WithEvents, so any method whose Handles clause names a field receives
' that control's events. The fields start as Nothing, so no events arrive until a control has been
' assigned to them.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A WithEvents field behaves like a property: assigning a new control to it detaches the
    ''' Handles methods from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents SettingsToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ProgramSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndicatorSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents WatchlistnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetupIndexesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceAdjustmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceCleanupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherURLsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineForumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagnosticToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip appears only after a control's ContextMenuStrip property is set to it or
    ''' its Show method is called.
    ''' </summary>
    Friend WithEvents ctxIcons As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SmallIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LargeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditWatchlistsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateEditIndexesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CleanupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllCompaniesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This drop-down button's name lacks the ToolStripDropDownButton suffix used by the other
    ''' drop-down button, so searching by that suffix will miss it.
    ''' </summary>
    Friend WithEvents AutoShowSettings As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents RepeatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportUDIsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportScanFormulaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseTitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelMainControls As System.Windows.Forms.Panel
    Friend WithEvents cmbCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdImportExport As System.Windows.Forms.Button
    Friend WithEvents cmdPortfolio As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component can serve many controls, and each control's text is set separately
    ''' with SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdEditCompany As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The three group boxes have numbered names only, so their roles show only in what each one
    ''' contains.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
