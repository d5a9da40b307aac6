<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirmware
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txLog = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txLog
        '
        Me.txLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txLog.Multiline = True
        Me.txLog.Name = "txLog"
        Me.txLog.ReadOnly = True
        Me.txLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'frmFirmware
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(520, 320)
        Me.Controls.Add(Me.txLog)
        Me.Name = "frmFirmware"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instal Firmware"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txLog As System.Windows.Forms.TextBox
End Class
