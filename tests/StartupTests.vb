Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Langkah mulai dan menu admin yang berjalan tanpa dialog.
Public Class StartupTests

    Private Function MasterTampil(ByVal folder As String) As frmMaster
        Dim m As frmMaster = MasterBawaan(folder)
        SiapkanMulai(m)
        m.IsLogin = True
        DenganPesan(Sub() m.Show(), DialogResult.No)
        Return m
    End Function

    <Fact>
    Public Sub JedaEksporDalamMilidetik()
        Dim m As frmMaster = MasterTampil(FolderBaru())
        Dim sw As Stopwatch = Stopwatch.StartNew()
        ' The argument is dutyCycle1s times 200, so a duty cycle of 5 would pass 1000; the 2000 ms
        ' bound holds only while TimerManual treats that argument as a millisecond delay rather
        ' than whole seconds.
        Panggil(m, "TimerManual", CLng(Ambil(m, "dutyCycle1s")) * 200)
        Assert.InRange(sw.ElapsedMilliseconds, 0, 2000)
    End Sub

    <Fact>
    Public Sub PenghitungPeluncuranBertambah()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' On a fresh folder the first load must create the launch counter with the text "1".
        Panggil(m, "LoadFeedRate")
        Assert.Equal("1", File.ReadAllText(m.LocCount))
        ' The counter is preset to 10 and feedback and rating files are present, so the next load
        ' must add exactly one and give 11.
        File.WriteAllText(m.LocCount, "10")
        File.WriteAllText(m.LocFeed, "bagus")
        File.WriteAllText(m.LocRate, "5")
        Panggil(m, "LoadFeedRate")
        Assert.Equal("11", File.ReadAllText(m.LocCount))
    End Sub

    <Fact>
    Public Sub FeedbackDisimpanHanyaBilaDiisi()
        Dim m As frmMaster = MasterBawaan(FolderBaru())
        Dim f As New frmFeed()
        f.Show()
        ' Sending with empty feedback must raise exactly one message and must not create the
        ' feedback file.
        Dim pesan = DenganPesan(Sub() f.btnKirim.PerformClick())
        Assert.Single(pesan)
        Assert.False(File.Exists(m.LocFeed))
        f.txFeed.Text = "Aplikasi membantu sekolah"
        f.txRate.Value = 4
        DenganPesan(Sub() f.btnKirim.PerformClick())
        Assert.Equal("Aplikasi membantu sekolah", File.ReadAllText(m.LocFeed))
        Assert.Equal("4", File.ReadAllText(m.LocRate))
    End Sub

    <Fact>
    Public Sub NamaDriverDibacaDariInf()
        Dim m As frmMaster = MasterBawaan(FolderBaru())
        Dim f As New frmInstalDriver()
        ' Di host uji BaseDirectory tanpa pemisah di akhir.
        f.LocSignatureCH4064 = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "driver", "CH341SER.INF")
        ' The path is built by plain concatenation, so LocAppPath must already end with a
        ' separator.
        f.LocInstaller64 = m.LocAppPath & "driver/tidakada.exe"
        DenganPesan(Sub() f.Show(), DialogResult.No)
        ' The label only has to mention the bit width, not a particular architecture.
        Assert.Contains("-bit", f.Label1.Text)
        ' Tanpa WMI arsitektur OS tetap terbaca, bukan pesan kesalahannya.
        Assert.Equal(f.getWMIInfo("OSArchitecture", "Win32_OperatingSystem"), f.getWMIInfo("OSArchitecture", "Win32_Tidakada"))
        ' Installing reads the driver name from the INF and writes it to the config as a "dv:"
        ' line ending in CRLF.
        DenganPesan(Sub() f.btnInstal.PerformClick())
        Assert.Equal("USB-SERIAL CH340", m.DriverName)
        Assert.Contains("dv:USB-SERIAL CH340" & vbCrLf, File.ReadAllText(m.LocConfig))
        Assert.True(m.telahKlikInstalDriver)
    End Sub

    ''' <summary>
    ''' IsLogin is cleared before each attempt, so a True afterwards comes only from this login; the
    ''' returned list holds the messages raised by the click, and an empty list means no error was
    ''' shown.
    ''' </summary>
    Private Function Masuk(ByVal m As frmMaster, ByVal user As String, ByVal sandi As String, Optional ByVal simpan As Boolean = False) As List(Of String)
        m.IsLogin = False
        Dim f As New frmLogin()
        f.Show()
        f.txUserID.Text = user
        f.txPass.Text = sandi
        f.CheckBox1.Checked = simpan
        Return DenganPesan(Sub() f.btnLogin.PerformClick())
    End Function

    <Fact>
    Public Sub AturanMasuk()
        Dim m As frmMaster = MasterTampil(FolderBaru())

        Assert.Equal({"Akun anda tidak valid"}, Masuk(m, "admin", "salah"))
        Assert.False(m.IsLogin)

        ' The built-in admin pair logs in silently, but the admin menu stays hidden; only the
        ' superuser path shows it.
        Assert.Empty(Masuk(m, "admin", "admin"))
        Assert.True(m.IsLogin)
        Assert.False(m.radMenuAdmin.Visible)

        ' Pengguna tersimpan masuk dengan sandi yang diingat, dan config menyimpannya.
        m.UserID = "guru"
        m.UserPass = "sandi9"
        Assert.Empty(Masuk(m, "guru", "sandi9", True))
        Assert.True(m.IsLogin)
        Assert.Equal("sandi9", m.UserPassSave)
        ' A second master on the same app folder and config must read the remembered password back
        ' through LoadingConfig, which shows it was written to the file and not just kept in
        ' memory.
        Dim baru As frmMaster = MasterBaru(m.LocAppPath)
        baru.LocConfig = m.LocConfig
        Panggil(baru, "LoadingConfig")
        Assert.Equal("sandi9", baru.UserPassSave)

        ' Pengguna lain tanpa server akun ditolak.
        Assert.Equal({"Akun anda tidak valid"}, Masuk(m, "tamu", "tamu"))

        ' The password is two characters of ImeiUji from position 19 (Mid is 1-based), then the
        ' day and hour padded to two digits, so on day 5 at 09:00 it ends in "0509".
        Dim sandiSuper As String = Mid(ImeiUji, 19, 2) & Format(Now.Day, "00") & Format(Now.Hour, "00")
        ' A fixed guess with the right length must still be rejected.
        Assert.Equal({"Akun anda tidak valid"}, Masuk(m, "superuser", "0000"))
        Assert.Empty(Masuk(m, "superuser", sandiSuper))
        Assert.True(m.radMenuAdmin.Visible)
        Assert.Equal("superuser", m.UserID)
    End Sub

    <Fact>
    Public Sub AutorunDibuatDiperiksaDihapus()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' The KunciRun folder has to exist before CreateAutoRun writes the entry.
        Directory.CreateDirectory(KunciRun)
        Panggil(m, "CreateAutoRun")
        Assert.True(Panggil(m, "CheckAutoRun"))
        ' LocExe must name the same file as the assembly that holds frmMaster, so the autorun
        ' entry points at the running program.
        Assert.Equal(Path.GetFileName(GetType(frmMaster).Assembly.Location), Path.GetFileName(m.LocExe))
        Assert.True(m.radMenuPengaturanAutorun.Visible)
        Panggil(m, "DeleteAutoRun")
        Assert.False(Panggil(m, "CheckAutoRun"))
        Assert.False(m.radMenuPengaturanAutorun.Visible)
    End Sub

    <Fact>
    Public Sub IkonBakiMengecilkanDanMemulihkan()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        SiapkanMulai(m)
        m.IsLogin = True
        ' Tanpa pengelola jendela di Xvfb, keadaan jendela hanya tercatat sebelum form tampil.
        Panggil(m, "Notify_Click", Nothing, EventArgs.Empty)
        Assert.Equal(FormWindowState.Minimized, m.WindowState)
        Assert.StartsWith("Cylano akan tetap berjalan", m.Notify.BalloonTipText)
        ' The second click restores the window; any prompt raised while it is shown is answered
        ' No.
        DenganPesan(Sub() Panggil(m, "Notify_Click", Nothing, EventArgs.Empty), DialogResult.No)
        Assert.Equal(FormWindowState.Normal, m.WindowState)
        Assert.True(m.Visible)
        m.WindowState = FormWindowState.Minimized
        ' A left double-click restores a minimised window in the same way.
        Panggil(m, "Notify_MouseDoubleClick", Nothing, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal(FormWindowState.Normal, m.WindowState)
    End Sub

    <Fact>
    Public Sub EditorConfigDanJadwalMenyimpan()
        Dim m As frmMaster = MasterBawaan(FolderBaru())
        File.WriteAllText(m.LocConfig, "id:guru" & vbCrLf)
        File.WriteAllText(m.LocBse, "01 01 07 00 00 00 01 01")
        Dim c As New frmConfig()
        c.Show()
        ' The config editor loads the file as soon as it is shown, keeping the trailing CRLF.
        Assert.Equal("id:guru" & vbCrLf, c.txConfig.Text)
        File.WriteAllText(m.LocConfig, "id:kepala" & vbCrLf)
        ' Reload must read the file again from disk instead of keeping the text loaded at Show.
        c.btnReload.PerformClick()
        Assert.Equal("id:kepala" & vbCrLf, c.txConfig.Text)
        c.txConfig.Text = "id:admin2" & vbCrLf
        ' Saving writes the editor text verbatim, trailing CRLF included.
        c.btnSaveExit.PerformClick()
        Assert.Equal("id:admin2" & vbCrLf, File.ReadAllText(m.LocConfig))

        Dim j As New frmJadwal()
        j.Show()
        ' The schedule editor shows the schedule file unchanged and saves it back verbatim, like
        ' the config editor.
        Assert.Equal("01 01 07 00 00 00 01 01", j.txJadwal.Text)
        j.txJadwal.Text = "01 01 07 30 00 00 01 01"
        j.btnSaveExit.PerformClick()
        Assert.Equal("01 01 07 30 00 00 01 01", File.ReadAllText(m.LocBse))
    End Sub

End Class
