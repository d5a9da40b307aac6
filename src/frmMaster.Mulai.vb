' Provides the main form's logic for the schedule editor, voice list, help pages, startup checks
' and panel sliding. Each day's schedule lives in its own text file: LoadJadwal picks the file and
' records HariTerpilih, JadwalToTabel parses it into tbSchedule, and the time editors change a row
' and call TabelToJadwal to write the whole table back to that same day's file. Voice names come
' from the LocVoice list, which is re-read on every lookup. frmMaster_Load runs a fixed sequence
' of checks, several of which end the process with End before the form is used.
Imports ScheduleMakerFast.FeatureDelay
Imports System
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Metro
Imports DevComponents.Editors
Imports AxWMPLib
Imports System.Runtime.InteropServices
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each help file line is "text;link". Field 0 goes to listHelp and field 1 to listLink at the
    ''' same index, so the two lists stay parallel. Lines without a semicolon are skipped. An
    ''' unknown tag leaves cmd empty, so both lists are cleared and stay empty.
    ''' </summary>
    Private Sub LoadHelp(ByVal tag As String)
        Dim cmd As String = ""
        Dim i As Integer = 0
        If tag = "jadwal" Then
            cmd = anString.OpenFilex(LocHelp_Jadwal)
            labCurrentMenu.Text = "Menu / Bantuan / Penggunaan / Jadwal"
        ElseIf tag = "voice" Then
            cmd = anString.OpenFilex(LocHelp_Suara)
            labCurrentMenu.Text = "Menu / Bantuan / Penggunaan / Suara"
        ElseIf tag = "hardware" Then
            cmd = anString.OpenFilex(LocHelp_Hardware)
            labCurrentMenu.Text = "Menu / Bantuan / Penggunaan / Hardware"
        ElseIf tag = "other" Then
            cmd = anString.OpenFilex(LocHelp_Other)
            labCurrentMenu.Text = "Menu / Bantuan / Penggunaan / Lainnya"
        End If
        Dim str1() As String = Split(cmd, vbNewLine)
        Dim str2() As String = Nothing
        listLink.Items.Clear()
        listHelp.Items.Clear()
        For i = 0 To UBound(str1)
            str2 = Split(str1(i), ";")
            If UBound(str2) >= 1 Then
                listLink.Items.Add(str2(1))
                listHelp.Items.Add(str2(0))
            End If
        Next
    End Sub


    ''' <summary>
    ''' Rows are space-separated fields: day, first column, hour, minute, second, then two voice
    ''' fields. For example, "02 1 07 30 00 01 05" becomes the row "1", "07:30:00", "105", plus the
    ''' voice name looked up for "105".
    ''' </summary>
    Private Sub JadwalToTabel(ByVal str As String)
        Dim kodeSuara As String = ""
        Dim str1() As String = Split(str, vbNewLine)
        Dim str2() As String = Nothing
        tbSchedule.Items.Clear()
        For i = 0 To UBound(str1)
            UpdatePicProgress(i, UBound(str1) - 1, 500)
            If str1(i) <> "" Then
                str2 = Split(str1(i), " ")
                If UBound(str2) >= 4 Then
                    ' The voice code is the second character of field 5 plus all of field 6. This
                    ' reverses the " 0" & digit padding that TabelToJadwal writes, so "01" and
                    ' "05" rebuild "105".
                    kodeSuara = Mid(str2(5), 2, 1) & (str2(6))
                    tbSchedule.Items.Add(str2(1))
                    tbSchedule.Items(tbSchedule.Items.Count - 1).SubItems.Add(str2(2) & ":" & str2(3) & ":" & str2(4))
                    tbSchedule.Items(tbSchedule.Items.Count - 1).SubItems.Add(kodeSuara)
                    ' BacaNamaSuara re-reads the voice file for every row, so loading a day costs
                    ' one file read per schedule line.
                    tbSchedule.Items(tbSchedule.Items.Count - 1).SubItems.Add(BacaNamaSuara(kodeSuara))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the first voice-list line whose first three characters equal the code and which has at
    ''' least five ";" fields. It returns field 3 prefixed with LocDirVoice. If nothing matches, it
    ''' returns an empty string.
    ''' </summary>
    Private Function BacaLokasiSuara(ByVal alamatSuara As String) As String
        Dim cmd As String = anString.OpenFilex(LocVoice)
        Dim str() As String = Split(cmd, vbNewLine)
        Dim str2() As String = Nothing
        Dim ret As String = ""
        For i = 0 To UBound(str)
            If Mid(str(i), 1, 3) = alamatSuara Then
                str2 = Split(str(i), ";")
                If UBound(str2) >= 4 Then
                    ret = LocDirVoice & str2(3)
                    Exit For
                End If
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Uses the same matching as BacaLokasiSuara but returns field 3 without the directory. When no
    ''' line matches, it returns the placeholder "[Tidak didefinisikan]" so the table cell is never
    ''' blank.
    ''' </summary>
    Private Function BacaNamaSuara(ByVal alamatSuara As String) As String
        Dim cmd As String = anString.OpenFilex(LocVoice)
        Dim str() As String = Split(cmd, vbNewLine)
        Dim str2() As String = Nothing
        Dim ret As String = "[Tidak didefinisikan]"
        For i = 0 To UBound(str)
            If Mid(str(i), 1, 3) = alamatSuara Then
                str2 = Split(str(i), ";")
                If UBound(str2) >= 4 Then
                    ret = str2(3)
                    Exit For
                End If
            End If
        Next
        Return ret
    End Function

    ''' <summary>
    ''' Serialises every tbSchedule row back into the format JadwalToTabel reads and overwrites the
    ''' day's file with the result. The first row is handled separately only so that no leading
    ''' newline is written.
    ''' </summary>
    Private Sub TabelToJadwal(ByVal hari As Integer)
        Dim str As String = ""
        Dim cmd As String = ""
        For i = 0 To tbSchedule.Items.Count - 1
            If cmd = "" Then
                ' A code with no dash is split into " 0" plus its first character and then
                ' characters 2–3, so "105" is written as "01 05". A code containing a dash is
                ' written as "-- --", which reads back as "---" and so stays a dash code.
                If InStr("x" + (tbSchedule.Items(i).SubItems(2).Text), "-") = 0 Then
                    str = tbSchedule.Items(i).SubItems(0).Text & " " & tbSchedule.Items(i).SubItems(1).Text & " 0" & Mid(tbSchedule.Items(i).SubItems(2).Text, 1, 1) & " " & Mid(tbSchedule.Items(i).SubItems(2).Text, 2, 2)
                Else
                    str = tbSchedule.Items(i).SubItems(0).Text & " " & tbSchedule.Items(i).SubItems(1).Text & " -- --"
                End If
                ' Prefixing the two-digit day and replacing every colon with a space turns "1
                ' 07:30:00 01 05" into "02 1 07 30 00 01 05".
                str = Format(hari, "00") & " " & Replace(str, ":", " ")
                cmd = str
            Else
                If InStr("x" + (tbSchedule.Items(i).SubItems(2).Text), "-") = 0 Then
                    str = tbSchedule.Items(i).SubItems(0).Text & " " & tbSchedule.Items(i).SubItems(1).Text & " 0" & Mid(tbSchedule.Items(i).SubItems(2).Text, 1, 1) & " " & Mid(tbSchedule.Items(i).SubItems(2).Text, 2, 2)
                Else
                    str = tbSchedule.Items(i).SubItems(0).Text & " " & tbSchedule.Items(i).SubItems(1).Text & " -- --"
                End If
                str = Format(hari, "00") & " " & Replace(str, ":", " ")
                cmd = cmd & vbNewLine & str
            End If
        Next
        ' Only days 1 to 7 have a file. For any other value the text is built but nothing is
        ' saved. An empty table saves an empty file.
        If hari = 1 Then
            anString.SaveFilex(LocJadwal_1, cmd)
        ElseIf hari = 2 Then
            anString.SaveFilex(LocJadwal_2, cmd)
        ElseIf hari = 3 Then
            anString.SaveFilex(LocJadwal_3, cmd)
        ElseIf hari = 4 Then
            anString.SaveFilex(LocJadwal_4, cmd)
        ElseIf hari = 5 Then
            anString.SaveFilex(LocJadwal_5, cmd)
        ElseIf hari = 6 Then
            anString.SaveFilex(LocJadwal_6, cmd)
        ElseIf hari = 7 Then
            anString.SaveFilex(LocJadwal_7, cmd)
        End If
    End Sub


    ''' <summary>
    ''' Day 1 is labelled Minggu (Sunday) through 7, Sabtu (Saturday). HariTerpilih is set even for
    ''' an unknown day, and in that case the table is loaded from an empty string and cleared.
    ''' </summary>
    Private Sub LoadJadwal(ByVal hari As Integer)
        Dim cmd As String = ""
        If hari = 1 Then
            cmd = anString.OpenFilex(LocJadwal_1)
            labCurrentMenu.Text = "Menu / Jadwal / Hari Minggu"
        ElseIf hari = 2 Then
            cmd = anString.OpenFilex(LocJadwal_2)
            labCurrentMenu.Text = "Menu / Jadwal / Hari Senin"
        ElseIf hari = 3 Then
            cmd = anString.OpenFilex(LocJadwal_3)
            labCurrentMenu.Text = "Menu / Jadwal / Hari Selasa"
        ElseIf hari = 4 Then
            cmd = anString.OpenFilex(LocJadwal_4)
            labCurrentMenu.Text = "Menu / Jadwal / Hari Rabu"
        ElseIf hari = 5 Then
            cmd = anString.OpenFilex(LocJadwal_5)
            labCurrentMenu.Text = "Menu / Jadwal / Hari Kamis"
        ElseIf hari = 6 Then
            cmd = anString.OpenFilex(LocJadwal_6)
            labCurrentMenu.Text = "Menu / Jadwal / Hari Jum'at"
        ElseIf hari = 7 Then
            cmd = anString.OpenFilex(LocJadwal_7)
            labCurrentMenu.Text = "Menu / Jadwal / Hari Sabtu"
        End If
        ' HariTerpilih must be set here because the time editors save to whichever day it names.
        HariTerpilih = hari
        JadwalToTabel(cmd)
    End Sub

    ''' <summary>
    ''' Parks every content panel off-screen to the right so that a single panel can then be slid
    ''' into view.
    ''' </summary>
    Private Sub SetToRightAll()
        SetToRight(pnlEditorJadwal)
        SetToRight(pnlHome)
        SetToRight(pnlHelp)
        SetToRight(pnlVoice)
        SetToRight(pnlInfoAuthor)
        SetToRight(pnlInfoHardware)
        SetToRight(pnlInfoVersi)
        SetToRight(pnlInfoVoice)
        SetToRight(pnlKonversi)
    End Sub

    ''' <summary>
    ''' End terminates the whole process immediately rather than just closing this form.
    ''' </summary>
    Private Sub frmMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

    ''' <summary>
    ''' Keeps a start counter in LocCount. The first run creates it with "1", and each later start
    ''' adds one. Once the count read is 10 or more, both the LocFeed and LocRate files must exist.
    ''' If either is missing, frmFeed is shown modally and the application ends. For example, a
    ''' stored 9 is saved as 10, and the next start then requires both files.
    ''' </summary>
    Private Sub LoadFeedRate()
        Dim cmd As String = ""
        Dim CurFeed As Integer = 0
        'memuat file feed
        If Not My.Computer.FileSystem.FileExists(LocCount) Then
            cmd = "1"
            anString.SaveFilex(LocCount, cmd)
        Else
            cmd = anString.OpenFilex(LocCount)
            cmd = anString.GetStringBeforeChar(cmd, vbNewLine)
            CurFeed = Val(cmd)
            If CurFeed >= 10 Then
                If Not My.Computer.FileSystem.FileExists(LocFeed) Or Not My.Computer.FileSystem.FileExists(LocRate) Then
                    frmFeed.ShowDialog()
                    End
                Else
                    CurFeed += 1
                    anString.SaveFilex(LocCount, CurFeed)
                End If
            Else
                CurFeed += 1
                anString.SaveFilex(LocCount, CurFeed)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the process whether or not a ZIP is chosen. Existing voices are deleted before the
    ''' extraction, and the new pack is only used after a restart.
    ''' </summary>
    Private Sub ImportPaketSuara()
        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.Filter = "ZIP Archive (*.zip)|*.zip"
        openFileDialog1.RestoreDirectory = True
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            DeleteAllVoice()
            UnZip(openFileDialog1.FileName)
            MsgBox("Buka kembali aplikasi untuk menggunakan file suara yang baru saja diinstal", MsgBoxStyle.Information, CaptionApp)
            End
        Else
            End
        End If
    End Sub

    Private Sub DeleteAutoRun()
        Dim regkey As Microsoft.Win32.RegistryKey
        regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
        regkey.DeleteValue("Cylano G-Series", True)
        regkey.Close()
    End Sub

    ''' <summary>
    ''' Writes the quoted LocExe path under the machine-wide Run key, so the program starts at
    ''' Windows logon. Opening this key for writing needs write access to HKEY_LOCAL_MACHINE.
    ''' </summary>
    Private Sub CreateAutoRun()
        Dim regkey As Microsoft.Win32.RegistryKey
        regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
        regkey.SetValue("Cylano G-Series", """" & LocExe & """")
        regkey.Close()
    End Sub

    ''' <summary>
    ''' Besides returning whether the autorun value is present and non-empty, it also shows or hides
    ''' radMenuPengaturanAutorun to match.
    ''' </summary>
    Private Function CheckAutoRun() As Boolean
        Dim result As Boolean = False
        Dim value As String = ""
        Dim regkey As Microsoft.Win32.RegistryKey
        regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
        value = regkey.GetValue("Cylano G-Series", "")
        If value <> "" Then
            result = True
            radMenuPengaturanAutorun.Visible = True
        Else
            radMenuPengaturanAutorun.Visible = False
        End If
        regkey.Close()
        Return result
    End Function

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        hari_temp = Now.DayOfWeek
        If Not System.IO.Directory.Exists(LocDirVoice) Then
            System.IO.Directory.CreateDirectory(LocDirVoice)
        End If


        ' 1000 / 200 is 5, so dutyCycle1s is DutyCycle(1) divided by 5.
        dutyCycle1s = DutyCycle(1) / (1000 / 200)
        LoadingSetApp()
        picWaitSchedule.Left = -9999
        picWaitSchedule.Top = 0
        labCurrentMenu.Text = ""
        LoadingImei()
        ' An IMEI shorter than 20 characters stops the application here, before any configuration
        ' is loaded.
        If ImeiProduk.Length < 20 Then
            MsgBox("Imei tidak valid, hubungi vendor", MsgBoxStyle.Critical, CaptionApp)
            End
        Else
            ' The presence of LocImeiOff marks an activation still to be sent. It is retried only
            ' when CheckInet reports a connection.
            If System.IO.File.Exists(LocImeiOff) Then
                If CheckInet() = True Then
                    MsgBox("Akan dilakukan aktifasi imei yang tertunda", MsgBoxStyle.Information, CaptionApp)
                    EntriImei(ImeiProduk)
                End If
            End If
        End If

        LoadFeedRate()

        'memuat paket suara
        If Not My.Computer.FileSystem.FileExists(LocVoice) Then
            MsgBox("Paket suara tidak ditemukan, silahkan instal paket suara dengan cara memilih file paket suara (*.zip) yang ada pada setup", MsgBoxStyle.Information, "Kesalahan Paket Suara")
            ImportPaketSuara()
        Else
            Dim cmd As String = anString.OpenFilex(LocVoice)
            ' A voice list of 10 characters or fewer counts as missing. ImportPaketSuara then ends
            ' the process in either outcome, so execution does not continue past this point.
            If Len(cmd) <= 10 Then
                MsgBox("Paket suara tidak ditemukan, silahkan instal paket suara dengan cara memilih file paket suara (*.zip) yang ada pada setup", MsgBoxStyle.Information, "Kesalahan Paket Suara")
                ImportPaketSuara()
            End If
        End If

        If My.Computer.FileSystem.FileExists(LocFileUpdate) Then
            'melakukan update otomatis
            UnZip(LocFileUpdate)
            My.Computer.FileSystem.DeleteFile(LocFileUpdate)
        ElseIf My.Computer.FileSystem.FileExists(LocFileUpdate) Then
            'melakukan metode manual dengan restart
            UnZip(LocFileUpdate)
            MsgBox("Tunggu ekstraksi zip selesai lalu restart aplikasi untuk mengaplikasikan update terbaru", MsgBoxStyle.Information, "Update Aplikasi")
            My.Computer.FileSystem.CopyFile(LocFileUpdate, LocFileUpdatex)
            Dim srcFileName As String = AppDomain.CurrentDomain.BaseDirectory & GetFileNameFromPath(Application.ExecutablePath)
            Dim pathBackupUpdate As String = LocAppPath & "backup_update_" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00")
            Dim pathBackupApp As String = LocAppPath & "backup_app_" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & Format(Now.Hour, "00") & Format(Now.Minute, "00")
            My.Computer.FileSystem.CopyFile(LocFileUpdate, pathBackupUpdate)
            My.Computer.FileSystem.CopyFile(srcFileName, pathBackupApp)
            End
        End If

        ' When the manual-update marker exists and an executable with an "R" prefix sits beside
        ' this one, that executable is launched hidden and this instance ends.
        If My.Computer.FileSystem.FileExists(LocFileManualUpdate) Then
            Dim updateFilename As String = AppDomain.CurrentDomain.BaseDirectory & "R" & GetFileNameFromPath(Application.ExecutablePath)
            If My.Computer.FileSystem.FileExists(updateFilename) Then
                Shell(updateFilename, AppWinStyle.Hide)
                End
            End If
        End If

' Loops until a driver name is configured or the user clicked install in frmInstalDriver, and
' until login succeeds. Cancelling the login keeps the user in this loop.
UlangKonfigurasi:
        LoadingConfig()
        If DriverName = "" Then
            frmInstalDriver.ShowDialog()
            If telahKlikInstalDriver = False Then
                GoTo UlangKonfigurasi
            End If
        End If
        If IsLogin = False Then
            frmLogin.Label3.Text &= " Imei : " & ImeiProduk
            frmLogin.ShowDialog()
        End If

        If IsLogin = False Then
            GoTo UlangKonfigurasi
        End If

        If System.IO.File.Exists(LocFileVoicePack) Then
            If MsgBox("Terdapat file paket suara baru, apakah akan mengekstraknya ke aplikasi? Suara ini akan menimpa suara dan daftar suara yang lama sehingga akan mempengaruhi nomor suara pada jadwal anda", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                frmDownloadWait.Show()
                UnZip(LocFileVoicePack)
                My.Computer.FileSystem.DeleteFile(LocFileVoicePack)
                MsgBox("Berhasil melakukan update suara", MsgBoxStyle.Exclamation, CaptionApp)
            End If
            ' frmDownloadWait is closed whether or not the user accepted the new voice pack.
            frmDownloadWait.Close()
        End If

        UpdateSoundList()
        ' Seeds the time editors with the current clock.
        Me.txWaktuDetik.Value = Now.Second
        Me.txWaktuMenit.Value = Now.Minute
        Me.txWaktuJam.Value = Now.Hour
        SetToRightAll()
        pnlHome.Left = PositionObjekLeft
        Notify.BalloonTipText = "Versi Gratis dengan memanfaatkan PC anda yang memungkinkan anda untuk mengganti suara dan kapasitas yang lebih besar untuk memuat banyak jadwal sampai 64 baris perhari." & vbNewLine & "Imei produk anda : " & ImeiProduk
        Notify.ShowBalloonTip(300)
        Me.Text &= " - " & ImeiProduk
        ' If the user accepts autorun here, Exit Sub skips switching the schedule on for this
        ' start. It is switched on automatically only on starts where autorun was already present.
        If CheckAutoRun() = False Then
            If MsgBox("Apakah anda akan membuat aplikasi ini otomatis terbuka saat windows dinyalakan?", MsgBoxStyle.YesNo, "Konfimasi Auto Run") = MsgBoxResult.Yes Then
                CreateAutoRun()
                Exit Sub
            End If
        End If
        If CheckAutoRun() Then
            Me.switchOnOff.Value = True
            ' Calling the handler directly applies the switch's new state immediately.
            switchOnOff_ValueChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Moves the control right in 100-pixel steps, with a TimerManual pause between steps, until it
    ''' is more than 500 pixels past the form's width.
    ''' </summary>
    Private Sub SlideRight(ByVal objek As Control)
        Do While True
            objek.Left += 100
            TimerManual()
            If objek.Left > Me.Width + 500 Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Moves the control left in 100-pixel steps until its right edge is past the form's left edge.
    ''' </summary>
    Private Sub SlideLeft(ByVal objek As Control)
        Do While True
            objek.Left -= 100
            TimerManual()
            If objek.Left + objek.Width < 0 Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' Moves the control in 500-pixel steps until Left is no longer negative, then snaps it to
    ''' PositionObjekLeft. For example, a 800-wide panel set by SetToLeft moves -800, -300, 200,
    ''' then snaps.
    ''' </summary>
    Private Sub SlideFromLeftToCenter(ByVal objek As Control)
        Do While True
            objek.Left += 500
            TimerManual(1)
            If objek.Left >= 0 Then Exit Do
        Loop
        objek.Left = PositionObjekLeft
    End Sub

    ''' <summary>
    ''' Uses a longer pause per step (30000) and stops once Left goes negative, then snaps to
    ''' PositionObjekLeft. It therefore expects to start at a non-negative position.
    ''' </summary>
    Private Sub SlideFromRightToCenter(ByVal objek As Control)
        Do While True
            objek.Left -= 100
            TimerManual(30000)
            If objek.Left < 0 Then Exit Do
        Loop
        objek.Left = PositionObjekLeft
    End Sub

    Private Sub SetToRight(ByVal objek As Control)
        objek.Top = PositionObjekTop
        ' Adding 5000 to the width puts the control far beyond any form width, so it is hidden
        ' until slid in.
        objek.Left = objek.Width + 5000
    End Sub

    Private Sub SetToLeft(ByVal objek As Control)
        objek.Top = PositionObjekTop
        ' Places the control so its right edge sits exactly at 0, just out of view, which is the
        ' starting point for SlideFromLeftToCenter.
        objek.Left = objek.Width * -1
    End Sub

    ''' <summary>
    ''' Delays by counting from 0 to defWait in an empty loop, so the real duration depends on CPU
    ''' speed. A value of 0 means the default of 300.
    ''' </summary>
    Private Sub TimerManual(Optional ByVal defWait As Long = 0)
        If defWait = 0 Then defWait = 300
        Dim i As Long = 0
        For i = 0 To defWait
        Next
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        labCurrentMenu.Text = "Menu / Beranda"
        ' The home panel is re-shown only while the schedule switch is off.
        If Not switchOnOff.Value = True Then
            SetToRightAll()
            SetToRight(pnlHome)
            TimerManual(500000)
            SlideFromLeftToCenter(pnlHome)
        End If
    End Sub

    ''' <summary>
    ''' Loads day 2 into the table before the editor panel slides in, so the panel appears already
    ''' filled.
    ''' </summary>
    Private Sub radMenuSenin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuSenin.Click
        LoadJadwal(2)
        SetToLeft(pnlEditorJadwal)
        SlideRight(pnlHome)
        SlideFromLeftToCenter(pnlEditorJadwal)
    End Sub

    Private Sub pnlEditorJadwal_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlEditorJadwal.Paint

    End Sub

    ''' <summary>
    ''' Runs on both Click and ValueChanged, and does nothing while the switch is on. It replaces
    ''' the hour of the first selected row's time, keeping minute and second; for example "07:30:00"
    ''' with hour 8 becomes "08:30:00". It then rewrites the file for HariTerpilih.
    ''' </summary>
    Private Sub txWaktuJam_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txWaktuJam.Click, txWaktuJam.ValueChanged
        If switchOnOff.Value = True Then Exit Sub
        Dim jumlahTerpilih As Integer = tbSchedule.SelectedItems.Count
        If jumlahTerpilih > 0 Then
            Dim str() As String = Split(tbSchedule.SelectedItems(0).SubItems(1).Text, ":")
            tbSchedule.SelectedItems(0).SubItems(1).Text = Format(txWaktuJam.Value, "00") & ":" & (str(1)) & ":" & (str(2))
            TabelToJadwal(HariTerpilih)
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the hour handler but replaces only the minute part, so "07:30:00" with
    ''' minute 5 becomes "07:05:00" before the day's file is rewritten.
    ''' </summary>
    Private Sub txWaktuMenit_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txWaktuMenit.Click, txWaktuMenit.ValueChanged
        If switchOnOff.Value = True Then Exit Sub
        Dim jumlahTerpilih As Integer = tbSchedule.SelectedItems.Count
        If jumlahTerpilih > 0 Then
            Dim str() As String = Split(tbSchedule.SelectedItems(0).SubItems(1).Text, ":")
            tbSchedule.SelectedItems(0).SubItems(1).Text = (str(0)) & ":" & Format(txWaktuMenit.Value, "00") & ":" & (str(2))
            TabelToJadwal(HariTerpilih)
        End If
    End Sub

End Class
