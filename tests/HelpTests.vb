Imports System.IO
Imports Xunit

' Bantuan dan panel informasi.
Public Class HelpTests

    ' Berkas bantuan yang dikirim bersama program, dari folder keluaran.
    Private Function MasterBantuan() As frmMaster
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' TrimEnd followed by "/" leaves exactly one slash before file names. The help index files
        ' and page folder point at the shipped copies, because MasterBaru moved them to an empty
        ' temp folder.
        Dim dasar As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "/"
        m.LocHelp_Jadwal = dasar & "help_sc.ini"
        m.LocHelp_Suara = dasar & "help_vo.ini"
        m.LocHelp_Hardware = dasar & "help_hw.ini"
        m.LocHelp_Other = dasar & "help_ot.ini"
        m.LocDirHelp = dasar & "help/"
        Return m
    End Function

    ''' <summary>
    ''' Each row names a click handler and the breadcrumb tail it must show. The body checks that
    ''' the panel moved to PositionObjekLeft, that listHelp and listLink have equal length so item i
    ''' pairs a title with its page, and that every listed page exists under LocDirHelp.
    ''' </summary>
    <Theory>
    <InlineData("jadwal", "radMenuPenggunaanJadwal_Click", "Jadwal")>
    <InlineData("voice", "radMenuPenggunaanSuara_Click", "Suara")>
    <InlineData("hardware", "radMenuPenggunaanHardware_Click", "Hardware")>
    <InlineData("other", "radMenuPenggunaanLain_Click", "Lainnya")>
    Public Sub BantuanTiapTopik(ByVal tag As String, ByVal menu As String, ByVal judul As String)
        Dim m As frmMaster = MasterBantuan()
        ' Handlers are invoked by name with a Nothing sender and EventArgs.Empty, which is all
        ' they receive from Panggil.
        Panggil(m, menu, Nothing, EventArgs.Empty)
        Assert.Equal("Menu / Bantuan / Penggunaan / " & judul, m.labCurrentMenu.Text)
        Assert.Equal(m.PositionObjekLeft, m.pnlHelp.Left)
        Assert.True(m.listHelp.Items.Count >= 2)
        Assert.Equal(m.listHelp.Items.Count, m.listLink.Items.Count)
        For Each halaman As String In m.listLink.Items
            Assert.True(File.Exists(m.LocDirHelp & halaman), halaman)
        Next
    End Sub

    <Fact>
    Public Sub BarisTanpaHalamanDilewati()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' Entries are "title;page" lines. The first line has no semicolon and the fourth is empty,
        ' so only the two pairs may come out, in file order.
        File.WriteAllText(m.LocHelp_Other, "Judul saja" & vbCrLf & "Masuk aplikasi;lain_masuk.html" & vbCrLf & vbCrLf & "Autorun;lain_autorun.html")
        Panggil(m, "LoadHelp", "other")
        Assert.Equal({"Masuk aplikasi", "Autorun"}, m.listHelp.Items.Cast(Of String))
        Assert.Equal({"lain_masuk.html", "lain_autorun.html"}, m.listLink.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub PanelInfoMemilihGambar()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' Gambar pengganti yang dikirim bersama program, dimuat langsung.
        Dim gambar As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "bgauthor.dll")
        ' File.Copy without overwrite is used, which works here only because the folder is new.
        ' One image serves both panels.
        For Each tujuan As String In {m.LocBgInfoAuthor, m.LocBgInfoVoice}
            File.Copy(gambar, tujuan)
        Next
        ' WaitOnLoad True makes ImageLocation load synchronously, so Image is already set when the
        ' handler returns.
        m.picInfoAuthor.WaitOnLoad = True
        m.picInfoVoice.WaitOnLoad = True
        Panggil(m, "radMenuInfoPembuat_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Menu / Info / Pembuat", m.labCurrentMenu.Text)
        Assert.Equal(m.LocBgInfoAuthor, m.picInfoAuthor.ImageLocation)
        Assert.NotNull(m.picInfoAuthor.Image)
        Assert.Equal(m.PositionObjekLeft, m.pnlInfoAuthor.Left)

        Panggil(m, "radMenuSuaraRef_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Menu / Suara / Referensi", m.labCurrentMenu.Text)
        Assert.Equal(m.LocBgInfoVoice, m.picInfoVoice.ImageLocation)
        Assert.Equal(m.PositionObjekLeft, m.pnlInfoVoice.Left)

        ' Jalur setapp memakai \ yang tidak dibuka pemuat gambar Mono: hanya lokasinya yang diperiksa.
        m.picInfoAuthor.WaitOnLoad = False
        m.picInfoVoice.WaitOnLoad = False
        ' Once images exist under setapp, both handlers take those paths instead of
        ' LocBgInfoAuthor and LocBgInfoVoice, joining them with a backslash as asserted below.
        Directory.CreateDirectory(m.LocAppPath & "setapp")
        File.Copy(gambar, m.LocAppPath & "setapp/bgpembuat.dll")
        File.Copy(gambar, m.LocAppPath & "setapp/bgvoice.dll")
        Panggil(m, "radMenuInfoPembuat_Click", Nothing, EventArgs.Empty)
        Assert.Equal(m.LocAppPath & "setapp\bgpembuat.dll", m.picInfoAuthor.ImageLocation)
        Panggil(m, "radMenuSuaraRef_Click", Nothing, EventArgs.Empty)
        Assert.Equal(m.LocAppPath & "setapp\bgvoice.dll", m.picInfoVoice.ImageLocation)
    End Sub

End Class
