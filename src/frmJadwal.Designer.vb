Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports JoatsyFramework3_0

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJadwal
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
        Me.txJadwal = New System.Windows.Forms.TextBox()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.btnSaveExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txJadwal
        '
        Me.txJadwal.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txJadwal.Location = New System.Drawing.Point(-2, -2)
        Me.txJadwal.Multiline = True
        Me.txJadwal.Name = "txJadwal"
        Me.txJadwal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txJadwal.Size = New System.Drawing.Size(563, 378)
        Me.txJadwal.TabIndex = 1
        '
        'btnReload
        '
        Me.btnReload.Location = New System.Drawing.Point(351, 382)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(99, 29)
        Me.btnReload.TabIndex = 4
        Me.btnReload.Text = "Muat Ulang"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'btnSaveExit
        '
        Me.btnSaveExit.Location = New System.Drawing.Point(465, 382)
        Me.btnSaveExit.Name = "btnSaveExit"
        Me.btnSaveExit.Size = New System.Drawing.Size(82, 29)
        Me.btnSaveExit.TabIndex = 3
        Me.btnSaveExit.Text = "Simpan"
        Me.btnSaveExit.UseVisualStyleBackColor = True
        '
        'frmJadwal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 422)
        Me.Controls.Add(Me.btnReload)
        Me.Controls.Add(Me.btnSaveExit)
        Me.Controls.Add(Me.txJadwal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmJadwal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Jadwal"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txJadwal As System.Windows.Forms.TextBox
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents btnSaveExit As System.Windows.Forms.Button
End Class
