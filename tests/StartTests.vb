Imports System.IO
Imports Xunit

' Pengaturan dan lisensi seperti dibaca frmMaster saat mulai.
Public Class StartTests

    <Fact>
    Public Sub PengaturanTetapSetelahMulaiUlang()
        Dim folder As String = FolderBaru()
        Dim m As frmMaster = MasterBaru(folder)
        m.UserID = "guru"
        m.UserPass = "rahasia1"
        m.UserPassSave = "rahasia1"
        m.DriverName = "USB-SERIAL CH340"
        m.SoundType = "wav"
        m.SoundSource = "mp3"
        m.SoundInfo = "*) sumber suara format mp3"
        ' The password is stored only as EnHexMirror hex after "ps:". A second form on the same
        ' folder must read every value back through LoadingConfig, with SoundInfo shown on
        ' labInfoVoice.
        m.SaveConfig()

        Dim isi As String = File.ReadAllText(m.LocConfig)
        Assert.DoesNotContain("rahasia1", isi)
        Assert.Contains("ps:" & m.anEncode.EnHexMirror("rahasia1"), isi)

        Dim baru As frmMaster = MasterBaru(folder)
        Panggil(baru, "LoadingConfig")
        Assert.Equal("guru", baru.UserID)
        Assert.Equal("rahasia1", baru.UserPass)
        Assert.Equal("rahasia1", baru.UserPassSave)
        Assert.Equal("USB-SERIAL CH340", baru.DriverName)
        Assert.Equal("wav", baru.SoundType)
        Assert.Equal("mp3", baru.SoundSource)
        Assert.Equal("*) sumber suara format mp3", baru.labInfoVoice.Text)
    End Sub

    <Fact>
    Public Sub FileAktivasiDibaca()
        Dim folder As String = FolderBaru()
        Dim m As frmMaster = MasterBaru(folder)
        ' ImeiProduk is emptied first, so the assertion can only pass if LoadingImei decoded the
        ' file.
        m.ImeiProduk = ""
        File.WriteAllText(m.LocImei, m.anEncode.EnHexMirror(ImeiUji))
        Panggil(m, "LoadingImei")
        Assert.Equal(ImeiUji, m.ImeiProduk)
    End Sub

End Class
