<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txNama = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txHp = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txEmail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txInstansi = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDaftar = New System.Windows.Forms.Button()
        Me.txKota = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(19, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nama Lengkap :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txNama
        '
        Me.txNama.Location = New System.Drawing.Point(129, 12)
        Me.txNama.Name = "txNama"
        Me.txNama.Size = New System.Drawing.Size(307, 22)
        Me.txNama.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(19, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Kota :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txHp
        '
        Me.txHp.Location = New System.Drawing.Point(129, 68)
        Me.txHp.Name = "txHp"
        Me.txHp.Size = New System.Drawing.Size(307, 22)
        Me.txHp.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(19, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "No.Hp :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txEmail
        '
        Me.txEmail.Location = New System.Drawing.Point(129, 96)
        Me.txEmail.Name = "txEmail"
        Me.txEmail.Size = New System.Drawing.Size(307, 22)
        Me.txEmail.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(19, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Email :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txInstansi
        '
        Me.txInstansi.Location = New System.Drawing.Point(129, 124)
        Me.txInstansi.Name = "txInstansi"
        Me.txInstansi.Size = New System.Drawing.Size(307, 22)
        Me.txInstansi.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Instansi / Sekolah :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDaftar
        '
        Me.btnDaftar.Location = New System.Drawing.Point(355, 156)
        Me.btnDaftar.Name = "btnDaftar"
        Me.btnDaftar.Size = New System.Drawing.Size(81, 36)
        Me.btnDaftar.TabIndex = 5
        Me.btnDaftar.Text = "Daftar"
        Me.btnDaftar.UseVisualStyleBackColor = True
        '
        'txKota
        '
        Me.txKota.FormattingEnabled = True
        Me.txKota.Items.AddRange(New Object() {"Jakarta", "Surabaya", "Bandung", "Medan ", "Bekasi", "Sidoarjo", "Tangerang", "Semarang", "Depok", "Palembang", "Makassar", "Bogor", "Padang", "Malang", "Bandar Lampung", "Pekanbaru", "Denpasar", "Samarinda", "Surakarta", "Balikpapan", "Banjarmasin", "Pontianak", "Balikpapan", "Manado", "Yogyakarta", "Palu", "Cirebon", "Ambon", "Tegal", "Banda Aceh", "Probolinggo", "Batu", "Pasuruan", "Tarakan", "Palangka Raya", "Ternate", "Banjar", "Gorontalo", "Rangkasbitung", "Bau-Bau", "Bontang", "Lainnya (Tuliskan)"})
        Me.txKota.Location = New System.Drawing.Point(129, 40)
        Me.txKota.Name = "txKota"
        Me.txKota.Size = New System.Drawing.Size(307, 22)
        Me.txKota.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'frmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(452, 204)
        Me.Controls.Add(Me.txKota)
        Me.Controls.Add(Me.btnDaftar)
        Me.Controls.Add(Me.txInstansi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txEmail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txHp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txNama)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registrasi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txNama As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txHp As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txInstansi As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnDaftar As System.Windows.Forms.Button
    Friend WithEvents txKota As System.Windows.Forms.ComboBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
