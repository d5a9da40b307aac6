<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTerminal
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTerminal))
        Me.txSerialIn = New System.Windows.Forms.TextBox()
        Me.txSerialOut = New System.Windows.Forms.TextBox()
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'txSerialIn
        '
        Me.txSerialIn.BackColor = System.Drawing.Color.Black
        Me.txSerialIn.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txSerialIn.Location = New System.Drawing.Point(-2, 0)
        Me.txSerialIn.Multiline = True
        Me.txSerialIn.Name = "txSerialIn"
        Me.txSerialIn.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txSerialIn.Size = New System.Drawing.Size(764, 423)
        Me.txSerialIn.TabIndex = 1
        '
        'txSerialOut
        '
        Me.txSerialOut.Location = New System.Drawing.Point(8, 432)
        Me.txSerialOut.Name = "txSerialOut"
        Me.txSerialOut.Size = New System.Drawing.Size(740, 20)
        Me.txSerialOut.TabIndex = 2
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Enabled = True
        Me.tmrRefresh.Interval = 1000
        '
        'frmTerminal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 463)
        Me.Controls.Add(Me.txSerialOut)
        Me.Controls.Add(Me.txSerialIn)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTerminal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Terminal Monitor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txSerialIn As System.Windows.Forms.TextBox
    Friend WithEvents txSerialOut As System.Windows.Forms.TextBox
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
End Class
