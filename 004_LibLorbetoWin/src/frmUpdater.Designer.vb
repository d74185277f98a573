<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdater
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents chkAutoCheck As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDetails As System.Windows.Forms.Button
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.chkAutoCheck = New System.Windows.Forms.CheckBox
        Me.cmdDetails = New System.Windows.Forms.Button
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(12, 12)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(340, 60)
        Me.lblMessage.TabIndex = 0
        '
        'chkAutoCheck
        '
        Me.chkAutoCheck.Location = New System.Drawing.Point(12, 78)
        Me.chkAutoCheck.Name = "chkAutoCheck"
        Me.chkAutoCheck.Size = New System.Drawing.Size(340, 20)
        Me.chkAutoCheck.TabIndex = 1
        Me.chkAutoCheck.Text = "Check for a new version every week"
        '
        'cmdDetails
        '
        Me.cmdDetails.Location = New System.Drawing.Point(115, 108)
        Me.cmdDetails.Name = "cmdDetails"
        Me.cmdDetails.Size = New System.Drawing.Size(75, 23)
        Me.cmdDetails.TabIndex = 2
        Me.cmdDetails.Text = "Details..."
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(196, 108)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(75, 23)
        Me.cmdDownload.TabIndex = 3
        Me.cmdDownload.Text = "Download"
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(277, 108)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        '
        'frmUpdater
        '
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(364, 143)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.chkAutoCheck)
        Me.Controls.Add(Me.cmdDetails)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdater"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check for Update"
        Me.ResumeLayout(False)

    End Sub

End Class
