<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeed
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txFeed = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txRate = New System.Windows.Forms.NumericUpDown
        Me.btnKirim = New System.Windows.Forms.Button
        CType(Me.txRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 20)
        Me.Label1.Text = "Saran dan kritik anda untuk aplikasi ini :"
        '
        'txFeed
        '
        Me.txFeed.Location = New System.Drawing.Point(12, 32)
        Me.txFeed.Multiline = True
        Me.txFeed.Name = "txFeed"
        Me.txFeed.Size = New System.Drawing.Size(360, 100)
        Me.txFeed.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.Text = "Penilaian (1 - 5) :"
        '
        'txRate
        '
        Me.txRate.Location = New System.Drawing.Point(138, 142)
        Me.txRate.Maximum = 5
        Me.txRate.Minimum = 1
        Me.txRate.Name = "txRate"
        Me.txRate.Size = New System.Drawing.Size(50, 22)
        Me.txRate.TabIndex = 1
        Me.txRate.Value = 5
        '
        'btnKirim
        '
        Me.btnKirim.Location = New System.Drawing.Point(282, 138)
        Me.btnKirim.Name = "btnKirim"
        Me.btnKirim.Size = New System.Drawing.Size(90, 28)
        Me.btnKirim.TabIndex = 2
        Me.btnKirim.Text = "Kirim"
        '
        'frmFeed
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(384, 178)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txFeed)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txRate)
        Me.Controls.Add(Me.btnKirim)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFeed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Saran dan Penilaian"
        CType(Me.txRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txFeed As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnKirim As System.Windows.Forms.Button
End Class
