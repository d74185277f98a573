<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExample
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
        Me.lstShares = New LibLorbetoControls.CustomControls.SJList()
        Me.swStatus = New LibLorbetoControls.StatusWindow()
        Me.SuspendLayout()
        '
        'lstShares
        '
        Me.lstShares.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstShares.Name = "lstShares"
        Me.lstShares.TabIndex = 0
        '
        'swStatus
        '
        Me.swStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.swStatus.Name = "swStatus"
        Me.swStatus.Size = New System.Drawing.Size(400, 60)
        Me.swStatus.TabIndex = 1
        '
        'frmExample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 200)
        Me.Controls.Add(Me.lstShares)
        Me.Controls.Add(Me.swStatus)
        Me.Name = "frmExample"
        Me.Text = "LibLorbetoControls example"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstShares As LibLorbetoControls.CustomControls.SJList
    Friend WithEvents swStatus As LibLorbetoControls.StatusWindow

End Class
