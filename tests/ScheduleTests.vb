Imports System.IO
Imports System.Windows.Forms
Imports Xunit

' Editor jadwal dan bel dari PC.
Public Class ScheduleTests

    Private Function MasterJadwal() As frmMaster
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' There are two sound entries with ids 001 and 002. Their fourth field, the file name, is
        ' what later appears in column 3 and in the player URLs.
        File.WriteAllText(m.LocVoice, "001;1;16044;bel1.wav;Belum Dikonversi; -- " & vbCrLf & "002;2;32044;bel2.wav;Belum Dikonversi; -- ")
        ' Seleksi ListView hanya tercatat bila kontrolnya sudah punya handle.
        Dim handle As IntPtr = m.tbSchedule.Handle
        ' UpdateSoundList fills listVoice from LocVoice. radMenuJadwalBaru_Click then writes the
        ' seven empty day files and opens Monday, as JadwalBaruTujuhHariKosong checks.
        Panggil(m, "UpdateSoundList")
        Panggil(m, "radMenuJadwalBaru_Click", Nothing, EventArgs.Empty)
        Return m
    End Function

    Private Function Baris(ByVal m As frmMaster, ByVal hari As Integer) As String()
        Dim lokasi As String = CStr(Ambil(m, "LocJadwal_" & hari))
        ' The file is split on CRLF only. A day file of 64 lines without a trailing CRLF gives 64
        ' items, so the length checks below also catch a trailing newline.
        Return Split(File.ReadAllText(lokasi), vbCrLf)
    End Function

    Private Sub Pilih(ByVal m As frmMaster, ParamArray indeks() As Integer)
        ' Clearing first makes the given indices the only selection, which the time spinners and
        ' voice double-click then write into.
        m.tbSchedule.SelectedItems.Clear()
        For Each i As Integer In indeks
            m.tbSchedule.Items(i).Selected = True
        Next
    End Sub

    <Fact>
    Public Sub JadwalBaruTujuhHariKosong()
        Dim m As frmMaster = MasterJadwal()
        For hari As Integer = 1 To 7
            Dim b() As String = Baris(m, hari)
            ' An empty row is the two-digit day, the two-digit row number and five "--" fields.
            ' For example, day 3, row 64 reads "03 64 -- -- -- -- --".
            Assert.Equal(64, b.Length)
            Assert.Equal(Format(hari, "00") & " 64 -- -- -- -- --", b(63))
        Next
        ' Day numbers are DayOfWeek + 1, so Sunday is 1 and the new week opens on day 2, Monday.
        Assert.Equal("Menu / Jadwal / Hari Senin", m.labCurrentMenu.Text)
        Assert.EndsWith("-- New File", m.Text)
        Assert.Equal(64, m.tbSchedule.Items.Count)
    End Sub

    <Fact>
    Public Sub WaktuDanSuaraBarisDisimpan()
        Dim m As frmMaster = MasterJadwal()
        Pilih(m, 2)
        m.txWaktuJam.Value = 7
        m.txWaktuMenit.Value = 15
        m.txWaktuDetik.Value = 30
        ' Each spinner change is written straight into the selected row, shown as HH:MM:SS.
        Assert.Equal("07:15:30", m.tbSchedule.Items(2).SubItems(1).Text)

        m.listVoice.SelectedIndex = 1
        Assert.EndsWith("bel2.wav", m.wmp2.URL)
        Panggil(m, "listVoice_MouseDoubleClick", m.listVoice, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        Assert.Equal("002", m.tbSchedule.Items(2).SubItems(2).Text)
        Assert.Equal("bel2.wav", m.tbSchedule.Items(2).SubItems(3).Text)
        ' Row index 2 is saved as number 03 with 07, 15 and 30, then "00" and voice 002 written as
        ' "02".
        Assert.Equal("02 03 07 15 30 00 02", Baris(m, 2)(2))
    End Sub

    <Fact>
    Public Sub GandakanKeSatuHariDanSemuaHari()
        Dim m As frmMaster = MasterJadwal()
        Pilih(m, 0)
        m.txWaktuJam.Value = 6
        ' Monday's file is copied to day 5. Only the day number is rewritten, so a row with just
        ' the hour set stays "05 01 06" followed by four "--".
        Dim pesan = DenganPesan(Sub() Panggil(m, "tsmKamis_Click", Nothing, EventArgs.Empty))
        Assert.Equal({"Jadwal berhasil digandakan ke hari kamis"}, pesan)
        Assert.Equal("05 01 06 -- -- -- --", Baris(m, 5)(0))
        Assert.Equal(64, Baris(m, 5).Length)

        DenganPesan(Sub() Panggil(m, "tsmSemua_Click", Nothing, EventArgs.Empty))
        ' tsmSemua fills every day except the source day 2. Day 5 is left out of the loop because
        ' the previous step already checked it.
        For Each hari As Integer In {1, 3, 4, 6, 7}
            Assert.Equal(Format(hari, "00") & " 01 06 -- -- -- --", Baris(m, hari)(0))
            Assert.Equal(64, Baris(m, hari).Length)
        Next

        ' Baris enam kolom dilewati, penggandaan tidak berhenti.
        Dim b() As String = Baris(m, 2)
        ' The last Monday line gets only six fields. CopyJadwal skips it rather than stopping, so
        ' the target has 63 lines, both for one day (2→5) and for all days (target 0, checked on
        ' day 7).
        b(63) = "02 64 -- -- -- --"
        File.WriteAllText(m.LocJadwal_2, String.Join(vbCrLf, b))
        Panggil(m, "CopyJadwal", 2, 5)
        Assert.Equal(63, Baris(m, 5).Length)
        Panggil(m, "CopyJadwal", 2, 0)
        Assert.Equal(63, Baris(m, 7).Length)
    End Sub

    <Fact>
    Public Sub HapusBarisGeserKeAtas()
        Dim m As frmMaster = MasterJadwal()
        Pilih(m, 1)
        m.txWaktuJam.Value = 8
        Pilih(m, 63)
        m.txWaktuJam.Value = 21
        ' Rows 0 and 2 are removed, and the lines below move up and are renumbered. The 08 row at
        ' index 1 becomes row 01, the 21 row at index 63 becomes index 61 numbered 62, and the
        ' file is padded back to 64 with an empty row 64.
        Pilih(m, 0, 2)
        Panggil(m, "tmsHapus_Click", Nothing, EventArgs.Empty)
        Dim b() As String = Baris(m, 2)
        Assert.Equal(64, b.Length)
        Assert.Equal("02 01 08 -- -- -- --", b(0))
        Assert.Equal("02 62 21 -- -- -- --", b(61))
        Assert.Equal("02 64 -- -- -- -- --", b(63))
        ' A row with only the hour set is displayed with "--" for minutes and seconds.
        Assert.Equal("08:--:--", m.tbSchedule.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub SaklarHidupDenganFileHariBawaan()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        SiapkanMulai(m)
        ' With the folder prepared by SiapkanMulai, switching on starts tmrAlarm and loads today's
        ' 64 rows.
        m.switchOnOff.Value = True
        Assert.True(m.tmrAlarm.Enabled)
        Assert.Equal(64, m.tbSchedule.Items.Count)

        Dim bawaan As New List(Of String())
        For hari As Integer = 1 To 7
            bawaan.Add(Baris(m, hari))
        Next
        ' CreateDefaultJpo must write exactly what the shipped default day files contain, line for
        ' line, for all seven days.
        Panggil(m, "CreateDefaultJpo")
        For hari As Integer = 1 To 7
            Assert.Equal(Baris(m, hari), bawaan(hari - 1))
        Next
    End Sub

    <Fact>
    Public Sub KosongkanMemakaiNomorHari()
        Dim m As frmMaster = MasterJadwal()
        ' Loading day 4 makes it the current day, so emptying writes day number 04 into every row,
        ' even though the editor had opened on Monday.
        Panggil(m, "LoadJadwal", 4)
        Pilih(m, 0)
        m.txWaktuJam.Value = 9
        Panggil(m, "tmsKosongkan_Click", Nothing, EventArgs.Empty)
        Dim b() As String = Baris(m, 4)
        Assert.Equal("04 01 -- -- -- -- --", b(0))
        Assert.Equal("04 64 -- -- -- -- --", b(63))
        Panggil(m, "CompileBse")
        ' The emptied week still compiles to LocBse and extracts back without error.
        Assert.True(Panggil(m, "ExtractBseFile", m.LocBse))
    End Sub

    <Fact>
    Public Sub SimpanLaluBukaMingguYangSama()
        Dim m As frmMaster = MasterJadwal()
        Pilih(m, 0)
        m.txWaktuJam.Value = 7
        m.listVoice.SelectedIndex = 0
        Panggil(m, "listVoice_MouseDoubleClick", m.listVoice, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
        Panggil(m, "CompileBse")
        Dim simpan As String = m.LocAppPath & "minggu.bse"
        ' The compiled week is kept aside, then the days are reset to defaults. Extracting the
        ' copy must bring back Monday row 01 with hour 07 and voice 001 written as "01".
        File.Copy(m.LocBse, simpan)
        Panggil(m, "CreateDefaultJpo")
        Assert.True(Panggil(m, "ExtractBseFile", simpan))
        Assert.Equal("02 01 07 -- -- 00 01", Baris(m, 2)(0))
        For hari As Integer = 1 To 7
            Assert.Equal(64, Baris(m, hari).Length)
        Next
    End Sub

    <Fact>
    Public Sub BelBerbunyiPadaDetiknya()
        Dim m As frmMaster = MasterJadwal()
        Dim hari As Integer = Now.DayOfWeek + 1
        Dim waktu As DateTime = Now.AddSeconds(2)
        Dim isi As New List(Of String)
        For i As Integer = 1 To 64
            isi.Add(Format(hari, "00") & " " & Format(i, "00") & " -- -- -- -- --")
        Next
        ' Index 3 is row 04. It is set to ring two seconds from now with voice 02, on today's day
        ' file.
        isi(3) = Format(hari, "00") & " 04 " & waktu.ToString("HH mm ss") & " 00 02"
        File.WriteAllText(CStr(Ambil(m, "LocJadwal_" & hari)), String.Join(vbCrLf, isi))

        m.switchOnOff.Value = True
        Assert.True(m.tmrAlarm.Enabled)
        Assert.Equal(64, m.tbSchedule.Items.Count)
        ' The tick is called every 100 ms until one second past the bell time or until playVoices
        ' gets a URL, whichever comes first.
        While Now < waktu.AddSeconds(1) And m.playVoices.URL = ""
            Panggil(m, "tmrAlarm_Tick", Nothing, EventArgs.Empty)
            Threading.Thread.Sleep(100)
        End While
        Assert.EndsWith("bel2.wav", m.playVoices.URL)
        Assert.Equal(Drawing.Color.Orange, m.tbSchedule.Items(3).BackColor)
        Assert.Contains("telah tiba", m.Notify.BalloonTipText)

        m.switchOnOff.Value = False
        Assert.False(m.tmrAlarm.Enabled)
    End Sub

    <Fact>
    Public Sub HariBergantiMemuatJadwalHariIni()
        Dim m As frmMaster = MasterJadwal()
        m.switchOnOff.Value = True
        ' For DayOfWeek d, this loads day ((d+1) mod 7)+1, which is never today, and sets
        ' hari_temp to yesterday. For example, on Wednesday (3) it loads day 5 with hari_temp 2,
        ' and one tick must reload day 4 and store 3.
        Panggil(m, "LoadJadwal", (Now.DayOfWeek + 1) Mod 7 + 1)
        Isi(m, "hari_temp", (Now.DayOfWeek + 6) Mod 7)
        Panggil(m, "tmrAlarm_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(Now.DayOfWeek + 1, Ambil(m, "HariTerpilih"))
        Assert.Equal(CInt(Now.DayOfWeek), Ambil(m, "hari_temp"))
    End Sub

    <Fact>
    Public Sub CheckJpoKosongPenuhSetengah()
        Dim m As frmMaster = MasterJadwal()
        ' An all-empty day and a fully filled row pass. A row with an hour but "--" in the other
        ' fields fails, and the balloon names that row and day.
        Assert.True(Panggil(m, "CheckJpo", 2))
        Dim b() As String = Baris(m, 2)
        b(0) = "02 01 07 00 00 00 01"
        File.WriteAllText(m.LocJadwal_2, String.Join(vbCrLf, b))
        Assert.True(Panggil(m, "CheckJpo", 2))
        b(1) = "02 02 08 -- -- -- --"
        File.WriteAllText(m.LocJadwal_2, String.Join(vbCrLf, b))
        Assert.False(Panggil(m, "CheckJpo", 2))
        Assert.Contains("jadwal ke 02 hari senin", m.Notify.BalloonTipText)
    End Sub

    <Fact>
    Public Sub ExtractBseMengisiSatuBarisDanMenolakHariPendek()
        Dim m As frmMaster = MasterJadwal()
        Panggil(m, "CompileBse")
        Dim semua As New List(Of String)(Split(File.ReadAllText(m.LocBse), vbCrLf))
        ' With one line gone from the compiled file, extraction still gives day 1 a full 64 lines,
        ' and its row 05 reads as empty.
        semua.RemoveAt(4)
        File.WriteAllText(m.LocBse, String.Join(vbCrLf, semua))
        Assert.True(Panggil(m, "ExtractBseFile", m.LocBse))
        Assert.Equal(64, Baris(m, 1).Length)
        Assert.StartsWith("01 05 --", Baris(m, 1)(4))

        ' Baris terakhir hari Senin hilang: hari itu hanya 63 baris.
        semua.RemoveAt(126)
        File.WriteAllText(m.LocBse, String.Join(vbCrLf, semua))
        Assert.False(Panggil(m, "ExtractBseFile", m.LocBse))
    End Sub

    <Fact>
    Public Sub NamaSuaraTidakDikenal()
        Dim m As frmMaster = MasterJadwal()
        ' The id is looked up in the sound list loaded from LocVoice; an id that is not listed
        ' gives the bracketed placeholder.
        Assert.Equal("bel2.wav", Panggil(m, "BacaNamaSuara", "002"))
        Assert.Equal("[Tidak didefinisikan]", Panggil(m, "BacaNamaSuara", "099"))
    End Sub

End Class
