Partial Class frmMaster
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMaster))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pnlEditorJadwal = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txWaktuDetik = New DevComponents.Editors.IntegerInput()
        Me.txWaktuMenit = New DevComponents.Editors.IntegerInput()
        Me.txWaktuJam = New DevComponents.Editors.IntegerInput()
        Me.listVoice = New System.Windows.Forms.ListBox()
        Me.tbSchedule = New System.Windows.Forms.ListView()
        Me.colScheduleNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colScheduleWaktu = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colScheduleIdexSuara = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colScheduleSuara = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlHome = New System.Windows.Forms.Panel()
        Me.radMenuInfo = New DevComponents.DotNetBar.RadialMenu()
        Me.radMenuInfoPembuat = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuPenggunaanLain = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuPenggunaanHardware = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuPenggunaanSuara = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuPenggunaanJadwal = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuPengaturanAutorun = New DevComponents.DotNetBar.RadialMenuItem()
        Me.labLog = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.labVersion = New System.Windows.Forms.Label()
        Me.labInfoApp = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.cProgress = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.radMenuAdmin = New DevComponents.DotNetBar.RadialMenu()
        Me.radMenuAdminTerminal = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuAdminWeb = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuAdminConfig = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuAdminJadwal = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuProduk = New DevComponents.DotNetBar.RadialMenu()
        Me.radMenuProdukSseries = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuProdukDseries2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuProdukDseries3 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuProdukDseries4 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialMenu1 = New DevComponents.DotNetBar.RadialMenu()
        Me.radDownloadWaktu = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radDownloadTanggal = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radDownloadHari = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radDownloadJadwal1 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radDownloadJadwal2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuHari = New DevComponents.DotNetBar.RadialMenu()
        Me.radMenuJadwalBaru = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuJadwalBuka = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSenin = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSelasa = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuRabu = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuKamis = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuJumat = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSabtu = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuMinggu = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radJadwalSimpan = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSuara = New DevComponents.DotNetBar.RadialMenu()
        Me.radMenuListSuara = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSuaraRef = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSuaraKonversi = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSuaraRefresh = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSuaraEkspor = New DevComponents.DotNetBar.RadialMenuItem()
        Me.radMenuSuaraImpor = New DevComponents.DotNetBar.RadialMenuItem()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.pnlHelp = New System.Windows.Forms.Panel()
        Me.listLink = New System.Windows.Forms.ListBox()
        Me.webHelp = New System.Windows.Forms.WebBrowser()
        Me.listHelp = New System.Windows.Forms.ListBox()
        Me.Notify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.picProgress = New System.Windows.Forms.PictureBox()
        Me.serial = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrMain = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSerial = New System.Windows.Forms.Timer(Me.components)
        Me.pnlVoice = New System.Windows.Forms.Panel()
        Me.btnVoiceManual = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.labInfoVoice = New System.Windows.Forms.Label()
        Me.btnVoiceAdd = New System.Windows.Forms.Button()
        Me.btnVoiceDelete = New System.Windows.Forms.Button()
        Me.btnVoiceEdit = New System.Windows.Forms.Button()
        Me.tbVoice = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnlInfoVersi = New System.Windows.Forms.Panel()
        Me.btnUpdateFirmware = New System.Windows.Forms.Button()
        Me.btnUpdateManual = New System.Windows.Forms.Button()
        Me.lstVersion = New System.Windows.Forms.ListBox()
        Me.picInfoVersi = New System.Windows.Forms.PictureBox()
        Me.pnlInfoAuthor = New System.Windows.Forms.Panel()
        Me.picInfoAuthor = New System.Windows.Forms.PictureBox()
        Me.pnlInfoHardware = New System.Windows.Forms.Panel()
        Me.picInfoHardware = New System.Windows.Forms.PictureBox()
        Me.pnlInfoVoice = New System.Windows.Forms.Panel()
        Me.picInfoVoice = New System.Windows.Forms.PictureBox()
        Me.labCurrentMenu = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlKonversi = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pbKonversi = New System.Windows.Forms.ProgressBar()
        Me.btnKonversiProses = New System.Windows.Forms.Button()
        Me.btnKonversiSimpan = New System.Windows.Forms.Button()
        Me.tbKonversi = New System.Windows.Forms.ListView()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tmrDownloadSchedule = New System.Windows.Forms.Timer(Me.components)
        Me.cmsEditorJadwal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmGandakan = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSenin = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSelasa = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRabu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKamis = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmJumat = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSabtu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMinggu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSemua = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tmsHapus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmsKosongkan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BacaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TulisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.progbar = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.cmsEditorKonversi = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KonversiFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.picWaitSchedule = New System.Windows.Forms.PictureBox()
        Me.switchOnOff = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tmrDownload = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAlarm = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.wmp = New AxWMPLib.AxWindowsMediaPlayer()
        Me.playVoices = New AxWMPLib.AxWindowsMediaPlayer()
        Me.wmp2 = New AxWMPLib.AxWindowsMediaPlayer()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEditorJadwal.SuspendLayout()
        CType(Me.txWaktuDetik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txWaktuMenit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txWaktuJam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHome.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHelp.SuspendLayout()
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVoice.SuspendLayout()
        Me.pnlInfoVersi.SuspendLayout()
        CType(Me.picInfoVersi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfoAuthor.SuspendLayout()
        CType(Me.picInfoAuthor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfoHardware.SuspendLayout()
        CType(Me.picInfoHardware, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfoVoice.SuspendLayout()
        CType(Me.picInfoVoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlKonversi.SuspendLayout()
        Me.cmsEditorJadwal.SuspendLayout()
        Me.cmsEditorKonversi.SuspendLayout()
        CType(Me.picWaitSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.playVoices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wmp2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(277, 70)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-5, 440)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(712, 10)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'pnlEditorJadwal
        '
        Me.pnlEditorJadwal.BackColor = System.Drawing.Color.Transparent
        Me.pnlEditorJadwal.Controls.Add(Me.Label2)
        Me.pnlEditorJadwal.Controls.Add(Me.Label1)
        Me.pnlEditorJadwal.Controls.Add(Me.txWaktuDetik)
        Me.pnlEditorJadwal.Controls.Add(Me.txWaktuMenit)
        Me.pnlEditorJadwal.Controls.Add(Me.txWaktuJam)
        Me.pnlEditorJadwal.Controls.Add(Me.listVoice)
        Me.pnlEditorJadwal.Controls.Add(Me.tbSchedule)
        Me.pnlEditorJadwal.Controls.Add(Me.wmp2)
        Me.pnlEditorJadwal.Location = New System.Drawing.Point(9, 8899)
        Me.pnlEditorJadwal.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlEditorJadwal.Name = "pnlEditorJadwal"
        Me.pnlEditorJadwal.Size = New System.Drawing.Size(645, 347)
        Me.pnlEditorJadwal.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(545, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 40)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = ":"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(462, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 40)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = ":"
        '
        'txWaktuDetik
        '
        Me.txWaktuDetik.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.txWaktuDetik.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txWaktuDetik.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.txWaktuDetik.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txWaktuDetik.Location = New System.Drawing.Point(572, 12)
        Me.txWaktuDetik.MaxValue = 59
        Me.txWaktuDetik.MinValue = 0
        Me.txWaktuDetik.Name = "txWaktuDetik"
        Me.txWaktuDetik.ShowUpDown = True
        Me.txWaktuDetik.Size = New System.Drawing.Size(55, 40)
        Me.txWaktuDetik.TabIndex = 12
        '
        'txWaktuMenit
        '
        Me.txWaktuMenit.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.txWaktuMenit.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txWaktuMenit.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.txWaktuMenit.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txWaktuMenit.Location = New System.Drawing.Point(484, 12)
        Me.txWaktuMenit.MaxValue = 59
        Me.txWaktuMenit.MinValue = 0
        Me.txWaktuMenit.Name = "txWaktuMenit"
        Me.txWaktuMenit.ShowUpDown = True
        Me.txWaktuMenit.Size = New System.Drawing.Size(55, 40)
        Me.txWaktuMenit.TabIndex = 11
        '
        'txWaktuJam
        '
        Me.txWaktuJam.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.txWaktuJam.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txWaktuJam.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.txWaktuJam.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txWaktuJam.Location = New System.Drawing.Point(403, 12)
        Me.txWaktuJam.MaxValue = 23
        Me.txWaktuJam.MinValue = 0
        Me.txWaktuJam.Name = "txWaktuJam"
        Me.txWaktuJam.ShowUpDown = True
        Me.txWaktuJam.Size = New System.Drawing.Size(55, 40)
        Me.txWaktuJam.TabIndex = 10
        '
        'listVoice
        '
        Me.listVoice.FormattingEnabled = True
        Me.listVoice.HorizontalScrollbar = True
        Me.listVoice.ItemHeight = 16
        Me.listVoice.Location = New System.Drawing.Point(403, 74)
        Me.listVoice.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.listVoice.Name = "listVoice"
        Me.listVoice.Size = New System.Drawing.Size(224, 228)
        Me.listVoice.TabIndex = 6
        '
        'tbSchedule
        '
        Me.tbSchedule.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colScheduleNo, Me.colScheduleWaktu, Me.colScheduleIdexSuara, Me.colScheduleSuara})
        Me.tbSchedule.FullRowSelect = True
        Me.tbSchedule.Location = New System.Drawing.Point(10, 12)
        Me.tbSchedule.Name = "tbSchedule"
        Me.tbSchedule.Size = New System.Drawing.Size(370, 320)
        Me.tbSchedule.TabIndex = 1
        Me.tbSchedule.UseCompatibleStateImageBehavior = False
        Me.tbSchedule.View = System.Windows.Forms.View.Details
        '
        'colScheduleNo
        '
        Me.colScheduleNo.Text = "No."
        Me.colScheduleNo.Width = 37
        '
        'colScheduleWaktu
        '
        Me.colScheduleWaktu.Text = "Waktu"
        Me.colScheduleWaktu.Width = 82
        '
        'colScheduleIdexSuara
        '
        Me.colScheduleIdexSuara.Text = "ID Suara"
        Me.colScheduleIdexSuara.Width = 67
        '
        'colScheduleSuara
        '
        Me.colScheduleSuara.Text = "Nama Suara"
        Me.colScheduleSuara.Width = 301
        '
        'pnlHome
        '
        Me.pnlHome.BackColor = System.Drawing.Color.Transparent
        Me.pnlHome.Controls.Add(Me.playVoices)
        Me.pnlHome.Controls.Add(Me.radMenuInfo)
        Me.pnlHome.Controls.Add(Me.labLog)
        Me.pnlHome.Controls.Add(Me.Label10)
        Me.pnlHome.Controls.Add(Me.Label9)
        Me.pnlHome.Controls.Add(Me.Label8)
        Me.pnlHome.Controls.Add(Me.Label3)
        Me.pnlHome.Controls.Add(Me.labVersion)
        Me.pnlHome.Controls.Add(Me.labInfoApp)
        Me.pnlHome.Controls.Add(Me.PictureBox3)
        Me.pnlHome.Controls.Add(Me.cProgress)
        Me.pnlHome.Controls.Add(Me.radMenuAdmin)
        Me.pnlHome.Controls.Add(Me.radMenuProduk)
        Me.pnlHome.Controls.Add(Me.RadialMenu1)
        Me.pnlHome.Controls.Add(Me.radMenuHari)
        Me.pnlHome.Controls.Add(Me.radMenuSuara)
        Me.pnlHome.Controls.Add(Me.PictureBox4)
        Me.pnlHome.Location = New System.Drawing.Point(9, 88)
        Me.pnlHome.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlHome.Name = "pnlHome"
        Me.pnlHome.Size = New System.Drawing.Size(645, 347)
        Me.pnlHome.TabIndex = 3
        '
        'radMenuInfo
        '
        Me.radMenuInfo.BackColor = System.Drawing.Color.AliceBlue
        Me.radMenuInfo.Diameter = 250
        Me.radMenuInfo.ForeColor = System.Drawing.Color.Black
        Me.radMenuInfo.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.radMenuInfoPembuat, Me.radMenuPenggunaanLain, Me.radMenuPenggunaanHardware, Me.radMenuPenggunaanSuara, Me.radMenuPenggunaanJadwal, Me.radMenuPengaturanAutorun})
        Me.radMenuInfo.Location = New System.Drawing.Point(342, 114)
        Me.radMenuInfo.MaximumSize = New System.Drawing.Size(200, 200)
        Me.radMenuInfo.Name = "radMenuInfo"
        Me.radMenuInfo.Size = New System.Drawing.Size(100, 100)
        Me.radMenuInfo.Symbol = ChrW(&HF059)
        Me.radMenuInfo.SymbolSize = 60.0!
        Me.radMenuInfo.TabIndex = 15
        Me.radMenuInfo.Text = "Produk Kami"
        '
        'radMenuInfoPembuat
        '
        Me.radMenuInfoPembuat.Name = "radMenuInfoPembuat"
        Me.radMenuInfoPembuat.Symbol = ChrW(&HF007)
        Me.radMenuInfoPembuat.Text = "Pembuat"
        Me.radMenuInfoPembuat.Visible = False
        '
        'radMenuPenggunaanLain
        '
        Me.radMenuPenggunaanLain.Name = "radMenuPenggunaanLain"
        Me.radMenuPenggunaanLain.Symbol = ChrW(&HF003)
        Me.radMenuPenggunaanLain.Text = "Lainnya"
        '
        'radMenuPenggunaanHardware
        '
        Me.radMenuPenggunaanHardware.Name = "radMenuPenggunaanHardware"
        Me.radMenuPenggunaanHardware.Symbol = ChrW(&HF013)
        Me.radMenuPenggunaanHardware.Text = "Hardware"
        '
        'radMenuPenggunaanSuara
        '
        Me.radMenuPenggunaanSuara.Name = "radMenuPenggunaanSuara"
        Me.radMenuPenggunaanSuara.Symbol = ChrW(&HF001)
        Me.radMenuPenggunaanSuara.Text = "Suara"
        '
        'radMenuPenggunaanJadwal
        '
        Me.radMenuPenggunaanJadwal.Name = "radMenuPenggunaanJadwal"
        Me.radMenuPenggunaanJadwal.Symbol = ChrW(&HF022)
        Me.radMenuPenggunaanJadwal.Text = "Jadwal"
        '
        'radMenuPengaturanAutorun
        '
        Me.radMenuPengaturanAutorun.Name = "radMenuPengaturanAutorun"
        Me.radMenuPengaturanAutorun.Symbol = ChrW(&HF011)
        Me.radMenuPengaturanAutorun.Text = "Matikan Autorun"
        Me.radMenuPengaturanAutorun.Visible = False
        '
        'labLog
        '
        Me.labLog.ForeColor = System.Drawing.Color.SteelBlue
        Me.labLog.Location = New System.Drawing.Point(12, 319)
        Me.labLog.Name = "labLog"
        Me.labLog.Size = New System.Drawing.Size(519, 14)
        Me.labLog.TabIndex = 14
        Me.labLog.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(502, 217)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 16)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Menu Produk"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label9.Location = New System.Drawing.Point(362, 217)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 16)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Menu Info"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(215, 217)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Menu Jadwal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(76, 217)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Menu Suara"
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.Location = New System.Drawing.Point(466, 26)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.Size = New System.Drawing.Size(47, 16)
        Me.labVersion.TabIndex = 9
        Me.labVersion.Text = "1.8322"
        Me.labVersion.Visible = False
        '
        'labInfoApp
        '
        Me.labInfoApp.BackColor = System.Drawing.Color.RoyalBlue
        Me.labInfoApp.ForeColor = System.Drawing.Color.White
        Me.labInfoApp.Image = CType(resources.GetObject("labInfoApp.Image"), System.Drawing.Image)
        Me.labInfoApp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.labInfoApp.Location = New System.Drawing.Point(140, 296)
        Me.labInfoApp.Name = "labInfoApp"
        Me.labInfoApp.Size = New System.Drawing.Size(391, 18)
        Me.labInfoApp.TabIndex = 7
        Me.labInfoApp.Text = "Besekotis G-Series Version 1.83 Build 8322"
        Me.labInfoApp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(574, 281)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(35, 33)
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'cProgress
        '
        Me.cProgress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.cProgress.Location = New System.Drawing.Point(552, 257)
        Me.cProgress.Name = "cProgress"
        Me.cProgress.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Dot
        Me.cProgress.ProgressColor = System.Drawing.Color.SeaGreen
        Me.cProgress.Size = New System.Drawing.Size(81, 78)
        Me.cProgress.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.cProgress.TabIndex = 5
        '
        'radMenuAdmin
        '
        Me.radMenuAdmin.BackColor = System.Drawing.Color.AliceBlue
        Me.radMenuAdmin.Diameter = 200
        Me.radMenuAdmin.ForeColor = System.Drawing.Color.Black
        Me.radMenuAdmin.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.radMenuAdminTerminal, Me.radMenuAdminWeb, Me.radMenuAdminConfig, Me.radMenuAdminJadwal})
        Me.radMenuAdmin.Location = New System.Drawing.Point(304, 3)
        Me.radMenuAdmin.MaximumSize = New System.Drawing.Size(200, 200)
        Me.radMenuAdmin.Name = "radMenuAdmin"
        Me.radMenuAdmin.Size = New System.Drawing.Size(50, 50)
        Me.radMenuAdmin.Symbol = ChrW(&HF013)
        Me.radMenuAdmin.SymbolSize = 30.0!
        Me.radMenuAdmin.TabIndex = 4
        Me.radMenuAdmin.Text = "Admin"
        Me.radMenuAdmin.Visible = False
        '
        'radMenuAdminTerminal
        '
        Me.radMenuAdminTerminal.Name = "radMenuAdminTerminal"
        Me.radMenuAdminTerminal.Symbol = ChrW(&HF0AD)
        Me.radMenuAdminTerminal.Text = "Terminal"
        '
        'radMenuAdminWeb
        '
        Me.radMenuAdminWeb.Name = "radMenuAdminWeb"
        Me.radMenuAdminWeb.Symbol = ChrW(&HF0AC)
        Me.radMenuAdminWeb.Text = "WebServer"
        '
        'radMenuAdminConfig
        '
        Me.radMenuAdminConfig.Name = "radMenuAdminConfig"
        Me.radMenuAdminConfig.Symbol = ChrW(&HF085)
        Me.radMenuAdminConfig.Text = "Konfig"
        '
        'radMenuAdminJadwal
        '
        Me.radMenuAdminJadwal.Name = "radMenuAdminJadwal"
        Me.radMenuAdminJadwal.Symbol = ChrW(&HF022)
        Me.radMenuAdminJadwal.Text = "Jadwal"
        '
        'radMenuProduk
        '
        Me.radMenuProduk.BackColor = System.Drawing.Color.AliceBlue
        Me.radMenuProduk.Diameter = 250
        Me.radMenuProduk.ForeColor = System.Drawing.Color.Black
        Me.radMenuProduk.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.radMenuProdukSseries, Me.radMenuProdukDseries2, Me.radMenuProdukDseries3, Me.radMenuProdukDseries4})
        Me.radMenuProduk.Location = New System.Drawing.Point(493, 114)
        Me.radMenuProduk.MaximumSize = New System.Drawing.Size(200, 200)
        Me.radMenuProduk.Name = "radMenuProduk"
        Me.radMenuProduk.Size = New System.Drawing.Size(100, 100)
        Me.radMenuProduk.Symbol = ChrW(&HF087)
        Me.radMenuProduk.SymbolSize = 60.0!
        Me.radMenuProduk.TabIndex = 3
        Me.radMenuProduk.Text = "Pilih Hari"
        '
        'radMenuProdukSseries
        '
        Me.radMenuProdukSseries.Name = "radMenuProdukSseries"
        Me.radMenuProdukSseries.Symbol = ChrW(&HF06E)
        Me.radMenuProdukSseries.Text = "S-series"
        '
        'radMenuProdukDseries2
        '
        Me.radMenuProdukDseries2.Name = "radMenuProdukDseries2"
        Me.radMenuProdukDseries2.Symbol = ChrW(&HF009)
        Me.radMenuProdukDseries2.Text = "D-Series V2"
        '
        'radMenuProdukDseries3
        '
        Me.radMenuProdukDseries3.Name = "radMenuProdukDseries3"
        Me.radMenuProdukDseries3.Symbol = ChrW(&HF00A)
        Me.radMenuProdukDseries3.Text = "D-Series V3"
        '
        'radMenuProdukDseries4
        '
        Me.radMenuProdukDseries4.Name = "radMenuProdukDseries4"
        Me.radMenuProdukDseries4.Symbol = ChrW(&HF00B)
        Me.radMenuProdukDseries4.Text = "D-Series V4"
        '
        'RadialMenu1
        '
        Me.RadialMenu1.BackColor = System.Drawing.Color.AliceBlue
        Me.RadialMenu1.Diameter = 250
        Me.RadialMenu1.ForeColor = System.Drawing.Color.Black
        Me.RadialMenu1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.radDownloadWaktu, Me.radDownloadTanggal, Me.radDownloadHari, Me.radDownloadJadwal1, Me.radDownloadJadwal2})
        Me.RadialMenu1.Location = New System.Drawing.Point(134, 3)
        Me.RadialMenu1.MaximumSize = New System.Drawing.Size(200, 200)
        Me.RadialMenu1.Name = "RadialMenu1"
        Me.RadialMenu1.Size = New System.Drawing.Size(100, 100)
        Me.RadialMenu1.Symbol = ChrW(&HF019)
        Me.RadialMenu1.SymbolSize = 60.0!
        Me.RadialMenu1.TabIndex = 2
        Me.RadialMenu1.Text = "Pilih Hari"
        Me.RadialMenu1.Visible = False
        '
        'radDownloadWaktu
        '
        Me.radDownloadWaktu.Name = "radDownloadWaktu"
        Me.radDownloadWaktu.Symbol = ChrW(&HF021)
        Me.radDownloadWaktu.Text = "Set Waktu"
        '
        'radDownloadTanggal
        '
        Me.radDownloadTanggal.Name = "radDownloadTanggal"
        Me.radDownloadTanggal.Symbol = ChrW(&HF073)
        Me.radDownloadTanggal.Text = "Set Tanggal"
        '
        'radDownloadHari
        '
        Me.radDownloadHari.Name = "radDownloadHari"
        Me.radDownloadHari.Symbol = ChrW(&HF079)
        Me.radDownloadHari.Text = "Set Hari"
        '
        'radDownloadJadwal1
        '
        Me.radDownloadJadwal1.Name = "radDownloadJadwal1"
        Me.radDownloadJadwal1.Symbol = ChrW(&HF0E7)
        Me.radDownloadJadwal1.Text = "Set Jadwal"
        Me.radDownloadJadwal1.Tooltip = "Set Jadwal Dengan Metode Sangat Cepat"
        '
        'radDownloadJadwal2
        '
        Me.radDownloadJadwal2.Name = "radDownloadJadwal2"
        Me.radDownloadJadwal2.Symbol = ChrW(&HF0AB)
        Me.radDownloadJadwal2.Text = "Set Jadwal"
        Me.radDownloadJadwal2.Tooltip = "Set Jadwal Dengan Metode Normal"
        '
        'radMenuHari
        '
        Me.radMenuHari.BackColor = System.Drawing.Color.AliceBlue
        Me.radMenuHari.Diameter = 250
        Me.radMenuHari.ForeColor = System.Drawing.Color.Black
        Me.radMenuHari.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.radMenuJadwalBaru, Me.radMenuJadwalBuka, Me.radMenuSenin, Me.radMenuSelasa, Me.radMenuRabu, Me.radMenuKamis, Me.radMenuJumat, Me.radMenuSabtu, Me.radMenuMinggu, Me.radJadwalSimpan})
        Me.radMenuHari.Location = New System.Drawing.Point(207, 114)
        Me.radMenuHari.MaximumSize = New System.Drawing.Size(200, 200)
        Me.radMenuHari.Name = "radMenuHari"
        Me.radMenuHari.Size = New System.Drawing.Size(100, 100)
        Me.radMenuHari.Symbol = ChrW(&HF073)
        Me.radMenuHari.SymbolSize = 60.0!
        Me.radMenuHari.TabIndex = 1
        Me.radMenuHari.Text = "Pilih Hari"
        '
        'radMenuJadwalBaru
        '
        Me.radMenuJadwalBaru.Name = "radMenuJadwalBaru"
        Me.radMenuJadwalBaru.Symbol = ChrW(&HF016)
        Me.radMenuJadwalBaru.Text = "Baru"
        '
        'radMenuJadwalBuka
        '
        Me.radMenuJadwalBuka.Name = "radMenuJadwalBuka"
        Me.radMenuJadwalBuka.Symbol = ChrW(&HF002)
        Me.radMenuJadwalBuka.Text = "Buka"
        '
        'radMenuSenin
        '
        Me.radMenuSenin.CircularBackColor = System.Drawing.Color.ForestGreen
        Me.radMenuSenin.CircularBorderColor = System.Drawing.Color.LightGreen
        Me.radMenuSenin.CircularForeColor = System.Drawing.Color.White
        Me.radMenuSenin.Name = "radMenuSenin"
        Me.radMenuSenin.Symbol = ChrW(&HF022)
        Me.radMenuSenin.Text = "Senin"
        '
        'radMenuSelasa
        '
        Me.radMenuSelasa.CircularBackColor = System.Drawing.Color.ForestGreen
        Me.radMenuSelasa.CircularBorderColor = System.Drawing.Color.LightGreen
        Me.radMenuSelasa.CircularForeColor = System.Drawing.Color.White
        Me.radMenuSelasa.Name = "radMenuSelasa"
        Me.radMenuSelasa.Symbol = ChrW(&HF022)
        Me.radMenuSelasa.Text = "Selasa"
        '
        'radMenuRabu
        '
        Me.radMenuRabu.Name = "radMenuRabu"
        Me.radMenuRabu.Symbol = ChrW(&HF022)
        Me.radMenuRabu.Text = "Rabu"
        '
        'radMenuKamis
        '
        Me.radMenuKamis.Name = "radMenuKamis"
        Me.radMenuKamis.Symbol = ChrW(&HF022)
        Me.radMenuKamis.Text = "Kamis"
        '
        'radMenuJumat
        '
        Me.radMenuJumat.Name = "radMenuJumat"
        Me.radMenuJumat.Symbol = ChrW(&HF022)
        Me.radMenuJumat.Text = "Jum'at"
        '
        'radMenuSabtu
        '
        Me.radMenuSabtu.Name = "radMenuSabtu"
        Me.radMenuSabtu.Symbol = ChrW(&HF022)
        Me.radMenuSabtu.Text = "Sabtu"
        '
        'radMenuMinggu
        '
        Me.radMenuMinggu.Name = "radMenuMinggu"
        Me.radMenuMinggu.Symbol = ChrW(&HF022)
        Me.radMenuMinggu.Text = "Minggu"
        '
        'radJadwalSimpan
        '
        Me.radJadwalSimpan.Name = "radJadwalSimpan"
        Me.radJadwalSimpan.Symbol = ChrW(&HF019)
        Me.radJadwalSimpan.Text = "Simpan"
        '
        'radMenuSuara
        '
        Me.radMenuSuara.BackColor = System.Drawing.Color.AliceBlue
        Me.radMenuSuara.Diameter = 250
        Me.radMenuSuara.ForeColor = System.Drawing.Color.Black
        Me.radMenuSuara.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.radMenuListSuara, Me.radMenuSuaraRef, Me.radMenuSuaraKonversi, Me.radMenuSuaraRefresh, Me.radMenuSuaraEkspor, Me.radMenuSuaraImpor})
        Me.radMenuSuara.Location = New System.Drawing.Point(64, 114)
        Me.radMenuSuara.MaximumSize = New System.Drawing.Size(200, 200)
        Me.radMenuSuara.Name = "radMenuSuara"
        Me.radMenuSuara.Size = New System.Drawing.Size(100, 100)
        Me.radMenuSuara.Symbol = ChrW(&HF001)
        Me.radMenuSuara.SymbolSize = 60.0!
        Me.radMenuSuara.TabIndex = 0
        Me.radMenuSuara.Text = "Pilih Hari"
        '
        'radMenuListSuara
        '
        Me.radMenuListSuara.Name = "radMenuListSuara"
        Me.radMenuListSuara.Symbol = ChrW(&HF038)
        Me.radMenuListSuara.Text = "List Suara"
        '
        'radMenuSuaraRef
        '
        Me.radMenuSuaraRef.Name = "radMenuSuaraRef"
        Me.radMenuSuaraRef.Symbol = ChrW(&HF025)
        Me.radMenuSuaraRef.Text = "Referensi"
        '
        'radMenuSuaraKonversi
        '
        Me.radMenuSuaraKonversi.Name = "radMenuSuaraKonversi"
        Me.radMenuSuaraKonversi.Symbol = ChrW(&HF028)
        Me.radMenuSuaraKonversi.Text = "Konversi File"
        Me.radMenuSuaraKonversi.Visible = False
        '
        'radMenuSuaraRefresh
        '
        Me.radMenuSuaraRefresh.Name = "radMenuSuaraRefresh"
        Me.radMenuSuaraRefresh.Symbol = ChrW(&HF01E)
        Me.radMenuSuaraRefresh.Text = "Refresh"
        '
        'radMenuSuaraEkspor
        '
        Me.radMenuSuaraEkspor.Name = "radMenuSuaraEkspor"
        Me.radMenuSuaraEkspor.Symbol = ChrW(&HF062)
        Me.radMenuSuaraEkspor.Text = "Ekspor Suara"
        '
        'radMenuSuaraImpor
        '
        Me.radMenuSuaraImpor.Name = "radMenuSuaraImpor"
        Me.radMenuSuaraImpor.Symbol = ChrW(&HF063)
        Me.radMenuSuaraImpor.Text = "Impor Suara"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(0, 296)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(292, 18)
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        '
        'pnlHelp
        '
        Me.pnlHelp.BackColor = System.Drawing.Color.Transparent
        Me.pnlHelp.Controls.Add(Me.listLink)
        Me.pnlHelp.Controls.Add(Me.webHelp)
        Me.pnlHelp.Controls.Add(Me.listHelp)
        Me.pnlHelp.Location = New System.Drawing.Point(999, 88)
        Me.pnlHelp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlHelp.Name = "pnlHelp"
        Me.pnlHelp.Size = New System.Drawing.Size(645, 347)
        Me.pnlHelp.TabIndex = 4
        '
        'listLink
        '
        Me.listLink.FormattingEnabled = True
        Me.listLink.ItemHeight = 16
        Me.listLink.Location = New System.Drawing.Point(401, 23)
        Me.listLink.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.listLink.Name = "listLink"
        Me.listLink.Size = New System.Drawing.Size(101, 324)
        Me.listLink.TabIndex = 8
        Me.listLink.Visible = False
        '
        'webHelp
        '
        Me.webHelp.Location = New System.Drawing.Point(12, 10)
        Me.webHelp.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webHelp.Name = "webHelp"
        Me.webHelp.ScrollBarsEnabled = False
        Me.webHelp.Size = New System.Drawing.Size(471, 323)
        Me.webHelp.TabIndex = 7
        '
        'listHelp
        '
        Me.listHelp.FormattingEnabled = True
        Me.listHelp.ItemHeight = 16
        Me.listHelp.Location = New System.Drawing.Point(488, 10)
        Me.listHelp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.listHelp.Name = "listHelp"
        Me.listHelp.Size = New System.Drawing.Size(139, 324)
        Me.listHelp.TabIndex = 6
        '
        'Notify
        '
        Me.Notify.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Notify.BalloonTipText = "Versi baru besekotis dengan microSD yang memungkinkan anda untuk mengganti suara " & _
            "dan kapasitas yang lebih besar untuk memuat banyak jadwal sampai 64 baris perhar" & _
            "i."
        Me.Notify.BalloonTipTitle = "Besekotis - Bel Sekolah Otomatis"
        Me.Notify.Icon = CType(resources.GetObject("Notify.Icon"), System.Drawing.Icon)
        Me.Notify.Text = "New Besekotis - G Series"
        Me.Notify.Visible = True
        '
        'picProgress
        '
        Me.picProgress.Image = CType(resources.GetObject("picProgress.Image"), System.Drawing.Image)
        Me.picProgress.Location = New System.Drawing.Point(-5, 440)
        Me.picProgress.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picProgress.Name = "picProgress"
        Me.picProgress.Size = New System.Drawing.Size(0, 10)
        Me.picProgress.TabIndex = 5
        Me.picProgress.TabStop = False
        '
        'tmrMain
        '
        Me.tmrMain.Enabled = True
        Me.tmrMain.Interval = 1
        '
        'tmrSerial
        '
        Me.tmrSerial.Enabled = True
        '
        'pnlVoice
        '
        Me.pnlVoice.BackColor = System.Drawing.Color.Transparent
        Me.pnlVoice.Controls.Add(Me.btnVoiceManual)
        Me.pnlVoice.Controls.Add(Me.wmp)
        Me.pnlVoice.Controls.Add(Me.Label6)
        Me.pnlVoice.Controls.Add(Me.labInfoVoice)
        Me.pnlVoice.Controls.Add(Me.btnVoiceAdd)
        Me.pnlVoice.Controls.Add(Me.btnVoiceDelete)
        Me.pnlVoice.Controls.Add(Me.btnVoiceEdit)
        Me.pnlVoice.Controls.Add(Me.tbVoice)
        Me.pnlVoice.Location = New System.Drawing.Point(999, 88)
        Me.pnlVoice.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlVoice.Name = "pnlVoice"
        Me.pnlVoice.Size = New System.Drawing.Size(645, 347)
        Me.pnlVoice.TabIndex = 6
        '
        'btnVoiceManual
        '
        Me.btnVoiceManual.ForeColor = System.Drawing.Color.Black
        Me.btnVoiceManual.Location = New System.Drawing.Point(289, 300)
        Me.btnVoiceManual.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnVoiceManual.Name = "btnVoiceManual"
        Me.btnVoiceManual.Size = New System.Drawing.Size(100, 35)
        Me.btnVoiceManual.TabIndex = 20
        Me.btnVoiceManual.Text = "Set Manual"
        Me.btnVoiceManual.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label6.Location = New System.Drawing.Point(7, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(611, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Double klik untuk memainkan lagu saat suara sudah disimpan dan microSD sudah dipa" & _
            "sang pada hardware besekotis."
        '
        'labInfoVoice
        '
        Me.labInfoVoice.ForeColor = System.Drawing.Color.SteelBlue
        Me.labInfoVoice.Location = New System.Drawing.Point(7, 281)
        Me.labInfoVoice.Name = "labInfoVoice"
        Me.labInfoVoice.Size = New System.Drawing.Size(620, 16)
        Me.labInfoVoice.TabIndex = 17
        Me.labInfoVoice.Text = "*)"
        Me.labInfoVoice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnVoiceAdd
        '
        Me.btnVoiceAdd.ForeColor = System.Drawing.Color.Black
        Me.btnVoiceAdd.Location = New System.Drawing.Point(403, 300)
        Me.btnVoiceAdd.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnVoiceAdd.Name = "btnVoiceAdd"
        Me.btnVoiceAdd.Size = New System.Drawing.Size(67, 35)
        Me.btnVoiceAdd.TabIndex = 16
        Me.btnVoiceAdd.Text = "Tambah"
        Me.btnVoiceAdd.UseVisualStyleBackColor = True
        '
        'btnVoiceDelete
        '
        Me.btnVoiceDelete.ForeColor = System.Drawing.Color.Black
        Me.btnVoiceDelete.Location = New System.Drawing.Point(560, 300)
        Me.btnVoiceDelete.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnVoiceDelete.Name = "btnVoiceDelete"
        Me.btnVoiceDelete.Size = New System.Drawing.Size(67, 35)
        Me.btnVoiceDelete.TabIndex = 15
        Me.btnVoiceDelete.Text = "Hapus"
        Me.btnVoiceDelete.UseVisualStyleBackColor = True
        '
        'btnVoiceEdit
        '
        Me.btnVoiceEdit.ForeColor = System.Drawing.Color.Black
        Me.btnVoiceEdit.Location = New System.Drawing.Point(482, 300)
        Me.btnVoiceEdit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnVoiceEdit.Name = "btnVoiceEdit"
        Me.btnVoiceEdit.Size = New System.Drawing.Size(67, 35)
        Me.btnVoiceEdit.TabIndex = 8
        Me.btnVoiceEdit.Text = "Ubah"
        Me.btnVoiceEdit.UseVisualStyleBackColor = True
        '
        'tbVoice
        '
        Me.tbVoice.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader3, Me.ColumnHeader5, Me.ColumnHeader4, Me.ColumnHeader2})
        Me.tbVoice.FullRowSelect = True
        Me.tbVoice.Location = New System.Drawing.Point(10, 35)
        Me.tbVoice.Name = "tbVoice"
        Me.tbVoice.Size = New System.Drawing.Size(617, 243)
        Me.tbVoice.TabIndex = 1
        Me.tbVoice.UseCompatibleStateImageBehavior = False
        Me.tbVoice.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "No."
        Me.ColumnHeader1.Width = 57
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Durasi (s)"
        Me.ColumnHeader3.Width = 78
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Ukuran (bytes)"
        Me.ColumnHeader5.Width = 89
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Nama Suara"
        Me.ColumnHeader4.Width = 257
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Status"
        Me.ColumnHeader2.Width = 162
        '
        'pnlInfoVersi
        '
        Me.pnlInfoVersi.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfoVersi.Controls.Add(Me.btnUpdateFirmware)
        Me.pnlInfoVersi.Controls.Add(Me.btnUpdateManual)
        Me.pnlInfoVersi.Controls.Add(Me.lstVersion)
        Me.pnlInfoVersi.Controls.Add(Me.picInfoVersi)
        Me.pnlInfoVersi.Location = New System.Drawing.Point(999, 88)
        Me.pnlInfoVersi.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlInfoVersi.Name = "pnlInfoVersi"
        Me.pnlInfoVersi.Size = New System.Drawing.Size(645, 347)
        Me.pnlInfoVersi.TabIndex = 7
        '
        'btnUpdateFirmware
        '
        Me.btnUpdateFirmware.Location = New System.Drawing.Point(384, 162)
        Me.btnUpdateFirmware.Name = "btnUpdateFirmware"
        Me.btnUpdateFirmware.Size = New System.Drawing.Size(117, 36)
        Me.btnUpdateFirmware.TabIndex = 7
        Me.btnUpdateFirmware.Text = "Update Firmware"
        Me.btnUpdateFirmware.UseVisualStyleBackColor = True
        Me.btnUpdateFirmware.Visible = False
        '
        'btnUpdateManual
        '
        Me.btnUpdateManual.Location = New System.Drawing.Point(507, 162)
        Me.btnUpdateManual.Name = "btnUpdateManual"
        Me.btnUpdateManual.Size = New System.Drawing.Size(126, 36)
        Me.btnUpdateManual.TabIndex = 5
        Me.btnUpdateManual.Text = "Update Aplikasi"
        Me.btnUpdateManual.UseVisualStyleBackColor = True
        Me.btnUpdateManual.Visible = False
        '
        'lstVersion
        '
        Me.lstVersion.BackColor = System.Drawing.Color.AliceBlue
        Me.lstVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstVersion.FormattingEnabled = True
        Me.lstVersion.ItemHeight = 16
        Me.lstVersion.Location = New System.Drawing.Point(0, 0)
        Me.lstVersion.Name = "lstVersion"
        Me.lstVersion.Size = New System.Drawing.Size(645, 208)
        Me.lstVersion.TabIndex = 6
        Me.lstVersion.Visible = False
        '
        'picInfoVersi
        '
        Me.picInfoVersi.Location = New System.Drawing.Point(0, 0)
        Me.picInfoVersi.Name = "picInfoVersi"
        Me.picInfoVersi.Size = New System.Drawing.Size(645, 352)
        Me.picInfoVersi.TabIndex = 0
        Me.picInfoVersi.TabStop = False
        '
        'pnlInfoAuthor
        '
        Me.pnlInfoAuthor.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfoAuthor.Controls.Add(Me.picInfoAuthor)
        Me.pnlInfoAuthor.Location = New System.Drawing.Point(999, 88)
        Me.pnlInfoAuthor.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlInfoAuthor.Name = "pnlInfoAuthor"
        Me.pnlInfoAuthor.Size = New System.Drawing.Size(645, 347)
        Me.pnlInfoAuthor.TabIndex = 8
        '
        'picInfoAuthor
        '
        Me.picInfoAuthor.Location = New System.Drawing.Point(0, 0)
        Me.picInfoAuthor.Name = "picInfoAuthor"
        Me.picInfoAuthor.Size = New System.Drawing.Size(645, 352)
        Me.picInfoAuthor.TabIndex = 0
        Me.picInfoAuthor.TabStop = False
        '
        'pnlInfoHardware
        '
        Me.pnlInfoHardware.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfoHardware.Controls.Add(Me.picInfoHardware)
        Me.pnlInfoHardware.Location = New System.Drawing.Point(999, 88)
        Me.pnlInfoHardware.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlInfoHardware.Name = "pnlInfoHardware"
        Me.pnlInfoHardware.Size = New System.Drawing.Size(645, 347)
        Me.pnlInfoHardware.TabIndex = 9
        '
        'picInfoHardware
        '
        Me.picInfoHardware.Location = New System.Drawing.Point(0, 0)
        Me.picInfoHardware.Name = "picInfoHardware"
        Me.picInfoHardware.Size = New System.Drawing.Size(645, 352)
        Me.picInfoHardware.TabIndex = 0
        Me.picInfoHardware.TabStop = False
        '
        'pnlInfoVoice
        '
        Me.pnlInfoVoice.BackColor = System.Drawing.Color.Transparent
        Me.pnlInfoVoice.Controls.Add(Me.picInfoVoice)
        Me.pnlInfoVoice.Location = New System.Drawing.Point(999, 88)
        Me.pnlInfoVoice.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlInfoVoice.Name = "pnlInfoVoice"
        Me.pnlInfoVoice.Size = New System.Drawing.Size(645, 347)
        Me.pnlInfoVoice.TabIndex = 10
        '
        'picInfoVoice
        '
        Me.picInfoVoice.Location = New System.Drawing.Point(0, 0)
        Me.picInfoVoice.Name = "picInfoVoice"
        Me.picInfoVoice.Size = New System.Drawing.Size(645, 352)
        Me.picInfoVoice.TabIndex = 0
        Me.picInfoVoice.TabStop = False
        '
        'labCurrentMenu
        '
        Me.labCurrentMenu.BackColor = System.Drawing.Color.Transparent
        Me.labCurrentMenu.ForeColor = System.Drawing.Color.White
        Me.labCurrentMenu.Location = New System.Drawing.Point(297, 31)
        Me.labCurrentMenu.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.labCurrentMenu.Name = "labCurrentMenu"
        Me.labCurrentMenu.Size = New System.Drawing.Size(359, 20)
        Me.labCurrentMenu.TabIndex = 11
        Me.labCurrentMenu.Text = "Menu / Jadwal Hari Senin"
        Me.labCurrentMenu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(416, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(238, 20)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "*) kembali ke beranda klik icon rumah / home"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlKonversi
        '
        Me.pnlKonversi.BackColor = System.Drawing.Color.Transparent
        Me.pnlKonversi.Controls.Add(Me.Label7)
        Me.pnlKonversi.Controls.Add(Me.Label5)
        Me.pnlKonversi.Controls.Add(Me.pbKonversi)
        Me.pnlKonversi.Controls.Add(Me.btnKonversiProses)
        Me.pnlKonversi.Controls.Add(Me.btnKonversiSimpan)
        Me.pnlKonversi.Controls.Add(Me.tbKonversi)
        Me.pnlKonversi.Location = New System.Drawing.Point(999, 87)
        Me.pnlKonversi.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlKonversi.Name = "pnlKonversi"
        Me.pnlKonversi.Size = New System.Drawing.Size(645, 347)
        Me.pnlKonversi.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label7.Location = New System.Drawing.Point(7, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(597, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Klik kanan untuk konversi secara satuan. Namun microSD harus terpasang di kompute" & _
            "r terlebih dahulu."
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 309)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Total :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbKonversi
        '
        Me.pbKonversi.Location = New System.Drawing.Point(176, 301)
        Me.pbKonversi.Name = "pbKonversi"
        Me.pbKonversi.Size = New System.Drawing.Size(274, 32)
        Me.pbKonversi.TabIndex = 17
        '
        'btnKonversiProses
        '
        Me.btnKonversiProses.ForeColor = System.Drawing.Color.Black
        Me.btnKonversiProses.Location = New System.Drawing.Point(560, 300)
        Me.btnKonversiProses.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnKonversiProses.Name = "btnKonversiProses"
        Me.btnKonversiProses.Size = New System.Drawing.Size(67, 35)
        Me.btnKonversiProses.TabIndex = 15
        Me.btnKonversiProses.Text = "Konversi"
        Me.btnKonversiProses.UseVisualStyleBackColor = True
        '
        'btnKonversiSimpan
        '
        Me.btnKonversiSimpan.Enabled = False
        Me.btnKonversiSimpan.ForeColor = System.Drawing.Color.Black
        Me.btnKonversiSimpan.Location = New System.Drawing.Point(469, 300)
        Me.btnKonversiSimpan.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnKonversiSimpan.Name = "btnKonversiSimpan"
        Me.btnKonversiSimpan.Size = New System.Drawing.Size(80, 35)
        Me.btnKonversiSimpan.TabIndex = 8
        Me.btnKonversiSimpan.Text = "Simpan"
        Me.btnKonversiSimpan.UseVisualStyleBackColor = True
        '
        'tbKonversi
        '
        Me.tbKonversi.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.tbKonversi.FullRowSelect = True
        Me.tbKonversi.Location = New System.Drawing.Point(10, 36)
        Me.tbKonversi.Name = "tbKonversi"
        Me.tbKonversi.Size = New System.Drawing.Size(617, 251)
        Me.tbKonversi.TabIndex = 1
        Me.tbKonversi.UseCompatibleStateImageBehavior = False
        Me.tbKonversi.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "No."
        Me.ColumnHeader6.Width = 57
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Durasi (s)"
        Me.ColumnHeader7.Width = 78
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Ukuran (bytes)"
        Me.ColumnHeader8.Width = 89
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Nama Suara"
        Me.ColumnHeader9.Width = 257
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Status"
        Me.ColumnHeader10.Width = 162
        '
        'tmrDownloadSchedule
        '
        Me.tmrDownloadSchedule.Interval = 1500
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'cmsEditorJadwal
        '
        Me.cmsEditorJadwal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmGandakan, Me.ToolStripMenuItem1, Me.tmsHapus, Me.tmsKosongkan, Me.ToolStripMenuItem3, Me.BacaToolStripMenuItem, Me.TulisToolStripMenuItem})
        Me.cmsEditorJadwal.Name = "cmsEditorJadwal"
        Me.cmsEditorJadwal.Size = New System.Drawing.Size(134, 126)
        Me.cmsEditorJadwal.Text = "Gandakan"
        '
        'tsmGandakan
        '
        Me.tsmGandakan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSenin, Me.tsmSelasa, Me.tsmRabu, Me.tsmKamis, Me.tsmJumat, Me.tsmSabtu, Me.tsmMinggu, Me.ToolStripMenuItem2, Me.tsmSemua})
        Me.tsmGandakan.Name = "tsmGandakan"
        Me.tsmGandakan.Size = New System.Drawing.Size(133, 22)
        Me.tsmGandakan.Text = "Gandakan"
        '
        'tsmSenin
        '
        Me.tsmSenin.Name = "tsmSenin"
        Me.tsmSenin.Size = New System.Drawing.Size(116, 22)
        Me.tsmSenin.Text = "Senin"
        '
        'tsmSelasa
        '
        Me.tsmSelasa.Name = "tsmSelasa"
        Me.tsmSelasa.Size = New System.Drawing.Size(116, 22)
        Me.tsmSelasa.Text = "Selasa"
        '
        'tsmRabu
        '
        Me.tsmRabu.Name = "tsmRabu"
        Me.tsmRabu.Size = New System.Drawing.Size(116, 22)
        Me.tsmRabu.Text = "Rabu"
        '
        'tsmKamis
        '
        Me.tsmKamis.Name = "tsmKamis"
        Me.tsmKamis.Size = New System.Drawing.Size(116, 22)
        Me.tsmKamis.Text = "Kamis"
        '
        'tsmJumat
        '
        Me.tsmJumat.Name = "tsmJumat"
        Me.tsmJumat.Size = New System.Drawing.Size(116, 22)
        Me.tsmJumat.Text = "Jum'at"
        '
        'tsmSabtu
        '
        Me.tsmSabtu.Name = "tsmSabtu"
        Me.tsmSabtu.Size = New System.Drawing.Size(116, 22)
        Me.tsmSabtu.Text = "Sabtu"
        '
        'tsmMinggu
        '
        Me.tsmMinggu.Name = "tsmMinggu"
        Me.tsmMinggu.Size = New System.Drawing.Size(116, 22)
        Me.tsmMinggu.Text = "Minggu"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(113, 6)
        '
        'tsmSemua
        '
        Me.tsmSemua.Name = "tsmSemua"
        Me.tsmSemua.Size = New System.Drawing.Size(116, 22)
        Me.tsmSemua.Text = "Semua"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(130, 6)
        '
        'tmsHapus
        '
        Me.tmsHapus.Name = "tmsHapus"
        Me.tmsHapus.Size = New System.Drawing.Size(133, 22)
        Me.tmsHapus.Text = "Hapus"
        '
        'tmsKosongkan
        '
        Me.tmsKosongkan.Name = "tmsKosongkan"
        Me.tmsKosongkan.Size = New System.Drawing.Size(133, 22)
        Me.tmsKosongkan.Text = "Kosongkan"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(130, 6)
        '
        'BacaToolStripMenuItem
        '
        Me.BacaToolStripMenuItem.Name = "BacaToolStripMenuItem"
        Me.BacaToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.BacaToolStripMenuItem.Text = "<-Baca"
        '
        'TulisToolStripMenuItem
        '
        Me.TulisToolStripMenuItem.Name = "TulisToolStripMenuItem"
        Me.TulisToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.TulisToolStripMenuItem.Text = "Tulis->"
        '
        'progbar
        '
        Me.progbar.BackColor = System.Drawing.SystemColors.Control
        Me.progbar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.progbar.Location = New System.Drawing.Point(-5, 438)
        Me.progbar.Name = "progbar"
        Me.progbar.Size = New System.Drawing.Size(672, 10)
        Me.progbar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.progbar.TabIndex = 9
        Me.progbar.Text = "progbar"
        '
        'cmsEditorKonversi
        '
        Me.cmsEditorKonversi.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KonversiFileToolStripMenuItem})
        Me.cmsEditorKonversi.Name = "cmsEditorKonversi"
        Me.cmsEditorKonversi.Size = New System.Drawing.Size(141, 26)
        '
        'KonversiFileToolStripMenuItem
        '
        Me.KonversiFileToolStripMenuItem.Name = "KonversiFileToolStripMenuItem"
        Me.KonversiFileToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.KonversiFileToolStripMenuItem.Text = "Konversi File"
        '
        'picWaitSchedule
        '
        Me.picWaitSchedule.BackgroundImage = CType(resources.GetObject("picWaitSchedule.BackgroundImage"), System.Drawing.Image)
        Me.picWaitSchedule.Location = New System.Drawing.Point(659, 100)
        Me.picWaitSchedule.Name = "picWaitSchedule"
        Me.picWaitSchedule.Size = New System.Drawing.Size(696, 336)
        Me.picWaitSchedule.TabIndex = 14
        Me.picWaitSchedule.TabStop = False
        '
        'switchOnOff
        '
        Me.switchOnOff.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.switchOnOff.Location = New System.Drawing.Point(560, 12)
        Me.switchOnOff.Name = "switchOnOff"
        Me.switchOnOff.OffText = "Mati"
        Me.switchOnOff.OnText = "Hidup"
        Me.switchOnOff.Size = New System.Drawing.Size(93, 20)
        Me.switchOnOff.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.switchOnOff.TabIndex = 14
        '
        'tmrDownload
        '
        Me.tmrDownload.Interval = 800
        '
        'wmp
        '
        Me.wmp.Enabled = True
        Me.wmp.Location = New System.Drawing.Point(10, 302)
        Me.wmp.Name = "wmp"
        Me.wmp.OcxState = CType(resources.GetObject("wmp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmp.Size = New System.Drawing.Size(260, 33)
        Me.wmp.TabIndex = 19
        '
        'playVoices
        '
        Me.playVoices.Enabled = True
        Me.playVoices.Location = New System.Drawing.Point(409, 68)
        Me.playVoices.Name = "playVoices"
        Me.playVoices.OcxState = CType(resources.GetObject("playVoices.OcxState"), System.Windows.Forms.AxHost.State)
        Me.playVoices.Size = New System.Drawing.Size(224, 35)
        Me.playVoices.TabIndex = 16
        Me.playVoices.Visible = False
        '
        'wmp2
        '
        Me.wmp2.Enabled = True
        Me.wmp2.Location = New System.Drawing.Point(403, 299)
        Me.wmp2.Name = "wmp2"
        Me.wmp2.OcxState = CType(resources.GetObject("wmp2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmp2.Size = New System.Drawing.Size(224, 35)
        Me.wmp2.TabIndex = 15
        '
        'frmMaster
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(665, 447)
        Me.Controls.Add(Me.switchOnOff)
        Me.Controls.Add(Me.progbar)
        Me.Controls.Add(Me.pnlKonversi)
        Me.Controls.Add(Me.picWaitSchedule)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.labCurrentMenu)
        Me.Controls.Add(Me.pnlInfoVoice)
        Me.Controls.Add(Me.pnlInfoHardware)
        Me.Controls.Add(Me.pnlInfoAuthor)
        Me.Controls.Add(Me.pnlInfoVersi)
        Me.Controls.Add(Me.pnlVoice)
        Me.Controls.Add(Me.picProgress)
        Me.Controls.Add(Me.pnlHelp)
        Me.Controls.Add(Me.pnlHome)
        Me.Controls.Add(Me.pnlEditorJadwal)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Besekotis G-Series"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEditorJadwal.ResumeLayout(False)
        CType(Me.txWaktuDetik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txWaktuMenit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txWaktuJam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHome.ResumeLayout(False)
        Me.pnlHome.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHelp.ResumeLayout(False)
        CType(Me.picProgress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVoice.ResumeLayout(False)
        Me.pnlInfoVersi.ResumeLayout(False)
        CType(Me.picInfoVersi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfoAuthor.ResumeLayout(False)
        CType(Me.picInfoAuthor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfoHardware.ResumeLayout(False)
        CType(Me.picInfoHardware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfoVoice.ResumeLayout(False)
        CType(Me.picInfoVoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlKonversi.ResumeLayout(False)
        Me.pnlKonversi.PerformLayout()
        Me.cmsEditorJadwal.ResumeLayout(False)
        Me.cmsEditorKonversi.ResumeLayout(False)
        CType(Me.picWaitSchedule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.playVoices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wmp2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
