Imports System.IO

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

#Region " Jadwal - daftar suara "
    ''' <summary>
    ''' BacaLokasiSuara returns an empty string when the code is not in the voice list, so an
    ''' unknown code leaves the player with an empty URL.
    ''' </summary>
    Private Sub listVoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listVoice.SelectedIndexChanged
        If listVoice.SelectedIndex < 0 Then Exit Sub
        ' Item berbentuk "kode - nama", suara dicoba pada pemutar wmp2.
        wmp2.URL = BacaLokasiSuara(Mid(listVoice.SelectedItem.ToString, 1, 3))
    End Sub

    Private Sub listVoice_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles listVoice.MouseDoubleClick
        ' `Or` evaluates both sides. The handler needs both a selected voice and a selected
        ' schedule row, and it only changes the first selected row.
        If listVoice.SelectedIndex < 0 Or tbSchedule.SelectedItems.Count = 0 Then Exit Sub
        Dim pilihan As String = listVoice.SelectedItem.ToString
        ' Column 2 gets the text before " - " and column 3 the text after it. These are the code
        ' and name columns that JadwalToTabel fills.
        tbSchedule.SelectedItems(0).SubItems(2).Text = anString.GetStringBeforeChar(pilihan, " - ")
        tbSchedule.SelectedItems(0).SubItems(3).Text = anString.GetStringAfterChar(pilihan, " - ")
        ' The whole day is saved right away. TabelToJadwal keeps the first character of the code
        ' and the next two, so "012" is written as "00 12".
        TabelToJadwal(HariTerpilih)
    End Sub
#End Region

#Region " Suara "
    Private Sub radMenuListSuara_Click(sender As Object, e As EventArgs) Handles radMenuListSuara.Click
        labCurrentMenu.Text = "Menu / Suara / List Suara"
        UpdateSoundList()
        ' Every menu handler uses the same order: park the target panel off the left, slide home
        ' out to the right, then slide the target in. These slides are blocking loops.
        SetToLeft(pnlVoice)
        SlideRight(pnlHome)
        SlideFromLeftToCenter(pnlVoice)
    End Sub

    Private Sub radMenuSuaraRefresh_Click(sender As Object, e As EventArgs) Handles radMenuSuaraRefresh.Click
        ' Tabel dikosongkan dulu supaya daftar dibaca ulang dari file, bukan disimpan dari tabel.
        tbVoice.Items.Clear()
        UpdateSoundList()
    End Sub

    ''' <summary>
    ''' Dialog file suara berformat SoundSource; jalur file terpilih, kosong bila dibatalkan.
    ''' </summary>
    Private Function PilihFileSuara() As String
        Dim OpenFD As New OpenFileDialog
        ' Only files with the SoundSource extension are listed.
        OpenFD.Filter = "File Suara (*." & SoundSource & ")|*." & SoundSource
        OpenFD.RestoreDirectory = True
        If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return OpenFD.FileName
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Menyalin file ke folder voice dan mengisi baris: durasi (detik), ukuran (byte), nama file dan
    ''' status "Belum Dikonversi".
    ''' </summary>
    Private Sub IsiBarisSuara(ByVal baris As ListViewItem, ByVal fileSuara As String)
        Dim namaFile As String = Path.GetFileName(fileSuara)
        Dim tujuan As String = LocDirVoice & namaFile
        ' GetFullPath normalises both paths, so a file already in the voice folder is not copied
        ' onto itself. The True argument overwrites an existing file with the same name.
        If Path.GetFullPath(fileSuara) <> Path.GetFullPath(tujuan) Then File.Copy(fileSuara, tujuan, True)
        ' The item text counts as subitem 0. A new row that holds only its code is padded so that
        ' subitems 1 to 4 exist before they are written.
        While baris.SubItems.Count < 5
            baris.SubItems.Add("")
        End While
        ' CInt rounds the duration to the nearest whole second, so 12.6 becomes 13.
        baris.SubItems(1).Text = CInt(GetDuration(tujuan))
        baris.SubItems(2).Text = New FileInfo(tujuan).Length
        baris.SubItems(3).Text = namaFile
        baris.SubItems(4).Text = "Belum Dikonversi"
    End Sub

    Private Sub TambahSuara(ByVal fileSuara As String)
        ' The new code is the highest numeric code plus one, in three digits. Rows "001" and "004"
        ' give "005", and an empty table gives "001". Text that Val cannot read counts as 0.
        Dim kodeTerakhir As Integer = 0
        For Each baris As ListViewItem In tbVoice.Items
            If Val(baris.Text) > kodeTerakhir Then kodeTerakhir = Val(baris.Text)
        Next
        IsiBarisSuara(tbVoice.Items.Add(Format(kodeTerakhir + 1, "000")), fileSuara)
        UpdateSoundList()
    End Sub

    Private Sub UbahSuara(ByVal fileSuara As String)
        ' The row keeps its code, and only its file details change. The caller has already checked
        ' that exactly one row is selected.
        IsiBarisSuara(tbVoice.SelectedItems(0), fileSuara)
        UpdateSoundList()
    End Sub

    Private Sub btnVoiceAdd_Click(sender As Object, e As EventArgs) Handles btnVoiceAdd.Click
        Dim fileSuara As String = PilihFileSuara()
        If fileSuara <> "" Then TambahSuara(fileSuara)
    End Sub

    Private Sub btnVoiceEdit_Click(sender As Object, e As EventArgs) Handles btnVoiceEdit.Click
        ' Edit and delete need exactly one selected row. tbVoice_SelectedIndexChanged enables the
        ' buttons under the same rule.
        If tbVoice.SelectedItems.Count <> 1 Then Exit Sub
        Dim fileSuara As String = PilihFileSuara()
        If fileSuara <> "" Then UbahSuara(fileSuara)
    End Sub

    Private Sub btnVoiceDelete_Click(sender As Object, e As EventArgs) Handles btnVoiceDelete.Click
        If tbVoice.SelectedItems.Count <> 1 Then Exit Sub
        ' The prompt names the file from column 3.
        If MsgBox("Apakah anda yakin ingin menghapus suara " & tbVoice.SelectedItems(0).SubItems(3).Text & "?", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
            tbVoice.SelectedItems(0).Remove()
            UpdateSoundList()
        End If
    End Sub

    Private Sub tbVoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbVoice.SelectedIndexChanged
        ' btnVoiceManual follows the same single-selection rule as edit and delete.
        Dim satuBaris As Boolean = (tbVoice.SelectedItems.Count = 1)
        btnVoiceEdit.Enabled = satuBaris
        btnVoiceDelete.Enabled = satuBaris
        btnVoiceManual.Enabled = satuBaris
    End Sub

    Private Sub radMenuSuaraKonversi_Click(sender As Object, e As EventArgs) Handles radMenuSuaraKonversi.Click
        labCurrentMenu.Text = "Menu / Suara / Konversi File"
        UpdateSoundListKonversi()
        ' Remaining microSD memory is calculated only when LoadingMicroSD returns True.
        If LoadingMicroSD() Then HitungSisaMemoriMicroSD()
        SetToLeft(pnlKonversi)
        SlideRight(pnlHome)
        SlideFromLeftToCenter(pnlKonversi)
    End Sub

    Private Sub btnKonversiProses_Click(sender As Object, e As EventArgs) Handles btnKonversiProses.Click
        KonversiAllFiles()
    End Sub

    Private Sub btnKonversiSimpan_Click(sender As Object, e As EventArgs) Handles btnKonversiSimpan.Click
        SaveAllKonversiFiles()
    End Sub
#End Region

#Region " Bantuan dan Info "
    Private Sub TampilkanBantuan(ByVal tag As String)
        ' LoadHelp also sets the menu caption for each tag. An unknown tag leaves both help lists
        ' empty.
        LoadHelp(tag)
        SetToLeft(pnlHelp)
        SlideRight(pnlHome)
        SlideFromLeftToCenter(pnlHelp)
    End Sub

    Private Sub radMenuPenggunaanJadwal_Click(sender As Object, e As EventArgs) Handles radMenuPenggunaanJadwal.Click
        TampilkanBantuan("jadwal")
    End Sub

    Private Sub radMenuPenggunaanSuara_Click(sender As Object, e As EventArgs) Handles radMenuPenggunaanSuara.Click
        TampilkanBantuan("voice")
    End Sub

    Private Sub radMenuPenggunaanHardware_Click(sender As Object, e As EventArgs) Handles radMenuPenggunaanHardware.Click
        TampilkanBantuan("hardware")
    End Sub

    Private Sub radMenuPenggunaanLain_Click(sender As Object, e As EventArgs) Handles radMenuPenggunaanLain.Click
        TampilkanBantuan("other")
    End Sub

    ''' <summary>
    ''' Gambar dari folder setapp lebih dulu, selain itu gambar bawaan, seperti radVersiInfo_Click.
    ''' </summary>
    Private Sub TampilkanInfo(ByVal panel As Panel, ByVal gambar As PictureBox, ByVal gambarSetApp As String, ByVal gambarBawaan As String)
        ' A file in the setapp folder under LocAppPath wins over the built-in image path.
        If System.IO.File.Exists(LocAppPath & "setapp\" & gambarSetApp) Then
            gambar.ImageLocation = LocAppPath & "setapp\" & gambarSetApp
        Else
            gambar.ImageLocation = gambarBawaan
        End If
        SetToLeft(panel)
        SlideRight(pnlHome)
        SlideFromLeftToCenter(panel)
    End Sub

    Private Sub radMenuInfoPembuat_Click(sender As Object, e As EventArgs) Handles radMenuInfoPembuat.Click
        labCurrentMenu.Text = "Menu / Info / Pembuat"
        TampilkanInfo(pnlInfoAuthor, picInfoAuthor, "bgpembuat.dll", LocBgInfoAuthor)
    End Sub

    Private Sub radMenuSuaraRef_Click(sender As Object, e As EventArgs) Handles radMenuSuaraRef.Click
        labCurrentMenu.Text = "Menu / Suara / Referensi"
        TampilkanInfo(pnlInfoVoice, picInfoVoice, "bgvoice.dll", LocBgInfoVoice)
    End Sub
#End Region

#Region " Hardware "
    ''' <summary>
    ''' Mengirim baris bufferStrHexSchedule satu per satu sebagai perintah SSC, baris berikutnya
    ''' setelah SSC OK diterima (bufferFlagSSC = 1). Balasan E006 membuat indeks 10000 sehingga
    ''' pengiriman berhenti.
    ''' </summary>
    Private Sub tmrDownloadSchedule_Tick(sender As Object, e As EventArgs) Handles tmrDownloadSchedule.Tick
        ' The whole buffer is split again on every tick. Progress is kept between ticks only in
        ' bufferIndexHexSchedule.
        Dim barisHex() As String = Split(bufferStrHexSchedule, vbCrLf)
        ' Once past the last line, the timer stops and the wait picture is parked at -9999.
        If bufferIndexHexSchedule > UBound(barisHex) Then
            tmrDownloadSchedule.Enabled = False
            picWaitSchedule.Left = -9999
            picWaitSchedule.Top = 0
            Exit Sub
        End If
        If bufferIndexHexSchedule > 0 And bufferFlagSSC <> 1 Then Exit Sub

        ' The flag is cleared and the expected reply set before sending, so only a reply that
        ' arrives after this send can allow the next line.
        bufferFlagSSC = 0
        bufferSerialCommand = ""
        bufferSerialCompare = "SSC OK"
        SerialSendData(barisHex(bufferIndexHexSchedule))
        ' The index moves forward as soon as the line is sent, not when it is acknowledged.
        bufferIndexHexSchedule += 1
    End Sub
#End Region

End Class
