' Declares part of the main form's fields: its buttons, check boxes, menu items and label, plus
' references to secondary forms it can open. Every field is WithEvents, so handlers with Handles
' clauses elsewhere in the partial class attach to whatever object the field currently holds. The
' form fields start as Nothing and must be assigned before use. Option Strict Off permits implicit
' narrowing conversions and late binding.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports LibLorbetoWin

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend access lets other code in the assembly reach these controls directly; each is Nothing
    ''' until assigned.
    ''' </summary>
    Friend WithEvents txtDelayNew As System.Windows.Forms.TextBox
    Friend WithEvents chkExportCharts As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintCharts As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTradeTester As System.Windows.Forms.Button
    Friend WithEvents cmdListView As System.Windows.Forms.Button
    Friend WithEvents cmdIntraday As System.Windows.Forms.Button
    Friend WithEvents cmdScanner As System.Windows.Forms.Button
    Friend WithEvents cmdAutoNext As System.Windows.Forms.Button
    Friend WithEvents cmdAutoPrev As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDrawing As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceAdjustmentsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceCleanupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents OpenSettingsFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyYourRegistrationCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnterASerialNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllowChartsOutsideMainProgramWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Updater"
    ''' <summary>
    ''' Kept Private, so only this class reaches the updater form; assigning another instance moves
    ''' its Handles-bound handlers to that instance.
    ''' </summary>
    Private WithEvents Updater As LibLorbetoWin.frmUpdater
#End Region

#Region "Importer"
    ''' <summary>
    ''' One reference per kind of import, export or download form, so at most one instance of each
    ''' is listened to at a time.
    ''' </summary>
    Private WithEvents fImporter As frmImportPrices
    Private WithEvents fCoImporter As frmImportCoData
    Private WithEvents fExporter As frmExport
    Private WithEvents fBackfill As frmBackfill
    Private WithEvents fDownloader As frmDownload
#End Region


#Region "Formula Editing"
    ''' <summary>
    ''' Replacing any of these forms detaches handlers from the old instance, so its later events go
    ''' unhandled here.
    ''' </summary>
    Private WithEvents IndicatorSettings As frmSetupIndicators
    Private WithEvents fFormulae As frmFormulaList
    Private WithEvents Scanner As frmScanner
#End Region

#Region "Company"
    Private WithEvents fCompany As frmCompanyDetails
    Private WithEvents fTrans As frmCompanyTrans
#End Region
    ''' <summary>
    ''' Outside the regions but follows the same single-reference WithEvents pattern.
    ''' </summary>
    Private WithEvents fDirectDownloader As frmDirectDownloader
End Class
