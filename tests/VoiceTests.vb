Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Daftar suara, paket suara dan konversi.
Public Class VoiceTests

    Private Shared Sub TulisWav(ByVal lokasi As String, ByVal detik As Integer)
        ' The WAV is mono 16-bit PCM at 8000 Hz, so one second is 8000 samples, 16000 data bytes
        ' and 16044 bytes with the 44-byte header, which matches the sizes in the voice lists
        ' below.
        Dim jumlah As Integer = 8000 * detik
        Using w As New BinaryWriter(File.Create(lokasi))
            ' The RIFF size is the file length minus the 8 bytes of the RIFF tag and size field,
            ' that is 36 header bytes plus the data.
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + jumlah * 2) : w.Write(Text.Encoding.ASCII.GetBytes("WAVE"))
            w.Write(Text.Encoding.ASCII.GetBytes("fmt ")) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
            ' The byte rate of 16000 is 8000 samples times 2 bytes, and the block align of 2 fits
            ' one 16-bit channel.
            w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(jumlah * 2)
            For i As Integer = 0 To jumlah - 1
                ' A sine with amplitude 8000 stays well inside the Short range, so CShort never
                ' overflows.
                w.Write(CShort(Math.Sin(i / 8.0) * 8000))
            Next
        End Using
    End Sub

    Private Function MasterSuara() As frmMaster
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' Reading Handle creates the list view's window, so the selections that tests make before
        ' the form is shown are kept by the control.
        Dim handle As IntPtr = m.tbVoice.Handle
        TulisWav(m.LocDirVoice & "bel1.wav", 1)
        TulisWav(m.LocDirVoice & "bel2.wav", 1)
        ' Each entry is id; duration in seconds; size in bytes; file name; status; converted size,
        ' or " -- " while the file is not converted.
        File.WriteAllText(m.LocVoice, "001;1;16044;bel1.wav;Belum Dikonversi; -- " & vbCrLf & "002;1;16044;bel2.wav;Telah Dikonversi;8022")
        Panggil(m, "radMenuListSuara_Click", Nothing, EventArgs.Empty)
        Return m
    End Function

    Private Function BarisSuara(ByVal m As frmMaster) As String()
        ' The list file has no trailing CRLF, so the split gives exactly one element per entry.
        Return Split(File.ReadAllText(m.LocVoice), vbCrLf)
    End Function

    <Fact>
    Public Sub DaftarDibacaDanDibacaUlang()
        Dim m As frmMaster = MasterSuara()
        Assert.Equal("Menu / Suara / List Suara", m.labCurrentMenu.Text)
        Assert.Equal(2, m.tbVoice.Items.Count)
        Assert.Equal("bel2.wav", m.tbVoice.Items(1).SubItems(3).Text)
        ' Opening the list must also move the voice panel to the common left position.
        Assert.Equal(m.PositionObjekLeft, m.pnlVoice.Left)

        File.WriteAllText(m.LocVoice, "005;1;16044;bel1.wav;Belum Dikonversi; -- ")
        ' Refresh replaces the rows with the file's current content instead of appending to them.
        Panggil(m, "radMenuSuaraRefresh_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1, m.tbVoice.Items.Count)
        Assert.Equal("005", m.tbVoice.Items(0).Text)
    End Sub

    <Fact>
    Public Sub TambahUbahHapusSuara()
        Dim m As frmMaster = MasterSuara()
        Dim sumber As String = FolderBaru() & "azan.wav"
        TulisWav(sumber, 2)
        Panggil(m, "TambahSuara", sumber)
        Assert.True(File.Exists(m.LocDirVoice & "azan.wav"))
        ' The added file gets the next id, 003, and its measured duration and size: 2 s gives
        ' 32044 bytes.
        Assert.Equal("003;2;32044;azan.wav;Belum Dikonversi; -- ", BarisSuara(m)(2))
        Assert.Equal("003 - azan.wav", m.listVoice.Items(2))

        m.tbVoice.Items(1).Selected = True
        Assert.True(m.btnVoiceEdit.Enabled)
        ' Editing keeps the id and the converted-size field, 8022, but takes the duration, size
        ' and name of the new file and resets the status.
        Panggil(m, "UbahSuara", sumber)
        Assert.Equal("002;2;32044;azan.wav;Belum Dikonversi;8022", BarisSuara(m)(1))

        m.tbVoice.Items(1).Selected = False
        m.tbVoice.Items(0).Selected = True
        ' Deletion asks once for confirmation; answering Yes removes entry 001 and leaves the
        ' other ids unchanged rather than renumbering them.
        Dim pesan = DenganPesan(Sub() Panggil(m, "btnVoiceDelete_Click", Nothing, EventArgs.Empty), DialogResult.Yes)
        Assert.Single(pesan)
        Assert.Equal(2, BarisSuara(m).Length)
        Assert.StartsWith("002;", BarisSuara(m)(0))
    End Sub

    <Fact>
    Public Sub TombolHanyaUntukSatuBaris()
        Dim m As frmMaster = MasterSuara()
        m.tbVoice.Items(0).Selected = True
        m.tbVoice.Items(1).Selected = True
        ' Edit, delete and manual are enabled only while exactly one row is selected.
        Assert.False(m.btnVoiceEdit.Enabled)
        Assert.False(m.btnVoiceDelete.Enabled)
        Assert.False(m.btnVoiceManual.Enabled)
        m.tbVoice.Items(0).Selected = False
        Assert.True(m.btnVoiceDelete.Enabled)
    End Sub

    <Fact>
    Public Sub KlikDuaKaliMemutarSuara()
        Dim m As frmMaster = MasterSuara()
        m.tbVoice.Items(1).Selected = True
        ' The list view's double-click handler is called directly, and it must load the selected
        ' row's file into the player by its full path.
        Panggil(m.tbVoice, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        Assert.Equal(m.LocDirVoice & "bel2.wav", m.wmp.URL)
    End Sub

    <Fact>
    Public Sub EksporLaluImporMengembalikanSuara()
        Dim m As frmMaster = MasterSuara()
        Dim asal As String = Directory.GetCurrentDirectory()
        Dim zip As String = FolderBaru() & "paket.zip"
        Dim daftar As String = File.ReadAllText(m.LocVoice)
        Try
            ' Zip, UpdateZip and UnZip run with the working directory at the app folder; Finally
            ' restores it so later tests are not affected.
            Directory.SetCurrentDirectory(m.LocAppPath)
            DenganPesan(Sub() m.Zip("", m.LocVoice, zip))
            m.UpdateZip(m.LocDirVoice, "", zip)
            ' silent.wav is written after packing, so it must survive DeleteAllVoice and is not in
            ' the package.
            File.WriteAllText(m.LocDirVoice & "silent.wav", "x")

            Panggil(m, "DeleteAllVoice")
            File.Delete(m.LocVoice)
            Assert.Equal({m.LocDirVoice & "silent.wav"}, Directory.GetFiles(m.LocDirVoice))

            m.UnZip(zip)
            ' Unpacking must give back the list text exactly and both WAV files.
            Assert.Equal(daftar, File.ReadAllText(m.LocVoice))
            Assert.True(File.Exists(m.LocDirVoice & "bel1.wav"))
            Assert.True(File.Exists(m.LocDirVoice & "bel2.wav"))
        Finally
            Directory.SetCurrentDirectory(asal)
        End Try
    End Sub

    <Fact>
    Public Sub PaketSuaraSetupBerisiDuaSuara()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' Setup aplikasi yang tertinggal: jawaban NO menghapusnya dan aplikasi tetap berjalan.
        File.WriteAllText(m.LocFileUpdateSetup, "x")
        File.WriteAllText(m.LocFileUpdateSetupMSI, "x")
        Dim asal As String = Directory.GetCurrentDirectory()
        Try
            Directory.SetCurrentDirectory(m.LocAppPath)
            ' The bundled package is unpacked with leftover setup files present; the single prompt
            ' is answered No, which deletes the setup file and lets the app continue.
            Dim pesan = DenganPesan(Sub() m.UnZip(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "setup", "paket_suara.zip")), DialogResult.No)
            Assert.Single(pesan)
        Finally
            Directory.SetCurrentDirectory(asal)
        End Try
        Assert.False(File.Exists(m.LocFileUpdateSetup))
        Panggil(m, "radMenuListSuara_Click", Nothing, EventArgs.Empty)
        Assert.Equal(2, m.tbVoice.Items.Count)
        For Each baris As ListViewItem In m.tbVoice.Items
            ' The size column must equal the real file length, and the duration column must equal
            ' GetDuration rounded by CInt.
            Assert.Equal(New FileInfo(m.LocDirVoice & baris.SubItems(3).Text).Length.ToString(), baris.SubItems(2).Text)
            Assert.Equal(CInt(Panggil(m, "GetDuration", m.LocDirVoice & baris.SubItems(3).Text)).ToString(), baris.SubItems(1).Text)
        Next
    End Sub

    <Fact>
    Public Sub KonversiSatuWav()
        Dim m As frmMaster = MasterSuara()
        Dim handle As IntPtr = m.tbKonversi.Handle
        ' This extra entry names a file that does not exist, so conversion has to fail for that
        ' entry alone.
        File.AppendAllText(m.LocVoice, vbCrLf & "003;1;16044;hilang.wav;Belum Dikonversi; -- ")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AD4CONVERTER.exe"), m.LocAppPath & "AD4CONVERTER.exe")
        Dim asal As String = Directory.GetCurrentDirectory()
        Try
            Directory.SetCurrentDirectory(m.LocAppPath)
            DenganPesan(Sub() Panggil(m, "KonversiAllFiles"), DialogResult.No)
        Finally
            Directory.SetCurrentDirectory(asal)
        End Try
        Dim b() As String = BarisSuara(m)
        ' Entry 001 becomes the file 0001.ad4, converted to 4000 bytes; entry 002, which was
        ' already converted, keeps its status and its 8022 bytes.
        Assert.Equal("001;1;16044;bel1.wav;Telah Dikonversi;4000", b(0))
        Assert.Equal(4000, New FileInfo(m.LocDirVoice & "0001.ad4").Length)
        Assert.Equal("002;1;16044;bel2.wav;Telah Dikonversi;8022", b(1))
        Assert.StartsWith("003;1;16044;hilang.wav;Error: file not found", b(2))
        ' The error text must not add a line feed, or the entry would split and break the CRLF
        ' list format.
        Assert.DoesNotContain(vbLf, b(2))
        ' The list is not ready while one entry is still in error.
        Assert.False(Panggil(m, "UpdateSoundListKonversi"))
    End Sub

    ' Kartu microSD di folder sementara: file unik berukuran 100 byte, hanya suara 001 yang berkas AD4-nya ada.
    Private Function MasterKartu() As frmMaster
        Dim m As frmMaster = MasterSuara()
        Dim handle As IntPtr = m.tbKonversi.Handle
        Dim kartu As String = FolderBaru()
        ' The card folder and the file holding its capacity are put straight into the master's
        ' private fields.
        Isi(m, "microsdDrive", kartu)
        Isi(m, "microsdFileUnik", kartu & "unik.bse")
        ' The capacity is stored through EnHexMirror as "size:100", which gives a 100-byte card.
        File.WriteAllText(kartu & "unik.bse", m.anEncode.EnHexMirror("size:100" & vbCrLf))
        File.WriteAllBytes(m.LocDirVoice & "0001.ad4", New Byte(59) {})
        Panggil(m, "UpdateSoundListKonversi")
        Return m
    End Function

    <Fact>
    Public Sub SimpanKeMicroSDMelewatiSuaraTanpaAd4()
        Dim m As frmMaster = MasterKartu()
        ' Only entry 001 has an AD4 file, so only that 60-byte file is copied and 0002.ad4 is
        ' skipped.
        Panggil(m, "SaveAllKonversiFiles")
        Dim kartu As String = CStr(Ambil(m, "microsdDrive"))
        Assert.Equal(60, New FileInfo(kartu & "0001.ad4").Length)
        Assert.False(File.Exists(kartu & "0002.ad4"))
    End Sub

    <Fact>
    Public Sub MicroSDPenuhTidakDapatDisimpan()
        Dim m As frmMaster = MasterKartu()
        ' With 0002.ad4 also at 60 bytes the total is 120 bytes, more than the 100 the card holds.
        File.WriteAllBytes(m.LocDirVoice & "0002.ad4", New Byte(59) {})
        m.btnKonversiSimpan.Enabled = True
        Dim pesan = DenganPesan(Sub() Panggil(m, "HitungSisaMemoriMicroSD"))
        Assert.Equal({"MicroSD tidak dapat memuat semua daftar suara yang dibuat"}, pesan)
        ' The capacity check also turns the save button off.
        Assert.False(m.btnKonversiSimpan.Enabled)
    End Sub

    <Fact>
    Public Sub StatusBerupaJalurDipotongKeNamaFile()
        Dim m As frmMaster = MasterSuara()
        ' A path passed as the status is cut down to its file name before it is stored.
        Panggil(m, "SetStatusFromAddr", "001", "C:\cylano\voice\bel1.AD4")
        Assert.Equal("001;1;16044;bel1.wav;bel1.AD4; -- ", BarisSuara(m)(0))
    End Sub

    <Fact>
    Public Sub DaftarKonversiSiapHanyaBilaSemuaDikonversi()
        Dim m As frmMaster = MasterSuara()
        ' Entry 001 starts out not converted, so the list is not ready until its status is set to
        ' "Telah Dikonversi".
        Assert.False(Panggil(m, "UpdateSoundListKonversi"))
        Assert.Equal(2, m.tbKonversi.Items.Count)
        Panggil(m, "SetStatusFromAddr", "001", "Telah Dikonversi")
        Assert.True(Panggil(m, "UpdateSoundListKonversi"))
    End Sub

End Class
