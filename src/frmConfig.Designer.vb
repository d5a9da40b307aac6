<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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
        Me.txConfig = New System.Windows.Forms.TextBox
        Me.btnSaveExit = New System.Windows.Forms.Button
        Me.btnReload = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txConfig
        '
        Me.txConfig.Location = New System.Drawing.Point(-2, 0)
        Me.txConfig.Multiline = True
        Me.txConfig.Name = "txConfig"
        Me.txConfig.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txConfig.Size = New System.Drawing.Size(449, 281)
        Me.txConfig.TabIndex = 0
        '
        'btnSaveExit
        '
        Me.btnSaveExit.Location = New System.Drawing.Point(344, 296)
        Me.btnSaveExit.Name = "btnSaveExit"
        Me.btnSaveExit.Size = New System.Drawing.Size(82, 29)
        Me.btnSaveExit.TabIndex = 1
        Me.btnSaveExit.Text = "Simpan"
        Me.btnSaveExit.UseVisualStyleBackColor = True
        '
        'btnReload
        '
        Me.btnReload.Location = New System.Drawing.Point(230, 296)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(99, 29)
        Me.btnReload.TabIndex = 2
        Me.btnReload.Text = "Muat Ulang"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 340)
        Me.Controls.Add(Me.btnReload)
        Me.Controls.Add(Me.btnSaveExit)
        Me.Controls.Add(Me.txConfig)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Konfigurasi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txConfig As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveExit As System.Windows.Forms.Button
    Friend WithEvents btnReload As System.Windows.Forms.Button
End Class
