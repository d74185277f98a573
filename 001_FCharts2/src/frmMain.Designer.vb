Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents mnuNewsAndEvents As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupProgram As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuLanguage_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLangMain As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupIndicators As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupWatchIndex As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupNews As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupPriceAdj As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPriceCleanup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pbarsetup1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCheckForUpdate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDownloader As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOtherURLS As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOnlineForum As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDiagnose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSettingsChoices As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents TimerUpdate As System.Windows.Forms.Timer
    Public WithEvents RefreshTimer As System.Windows.Forms.Timer
    Public WithEvents AutoShowTimer As System.Windows.Forms.Timer
End Class
