' Handles a form's voice, version, archive and alarm actions. It checks that the listed voice
' files exist, fit on the microSD card and are converted before saving is allowed. It packs and
' restores voice sets as ZIP archives by writing and running a 7z batch file, sends a voice code
' to the hardware over serial, and runs a daily bell schedule. Switching the alarm on loads
' today's schedule into the bel_waktu and bel_suara slots, which the alarm timer compares with the
' clock on each tick to play the matching voice.
Imports System.IO

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds up the sizes of the voice files listed in tbKonversi, using pbKonversi as the byte
    ''' counter and its Maximum as the card capacity. Each row turns blue when its file is present
    ''' and not empty, and red otherwise. If every file was present, the voice list is then checked
    ''' for lines not marked as converted. The save button ends up enabled only when every file
    ''' exists, fits and is converted.
    ''' </summary>
    Private Sub HitungSisaMemoriMicroSD()
        ' Val reads the leading number of the size text. That number becomes the capacity the
        ' running total is checked against.
        pbKonversi.Maximum = Val(GetSizeMicroSD())
        pbKonversi.Value = 0
        Dim i As Integer
        Dim ax As String
        Dim check_total As Boolean = True

        Label5.Text = "Total : sedang dihitung . . "
        For i = 0 To tbKonversi.Items.Count - 1
            ' File names are the row code with a leading zero. For example, code 12 becomes 012
            ' plus the SoundType extension inside LocDirVoice.
            Dim nama_file_tmp As String = "0" + tbKonversi.Items(i).SubItems(0).Text
            Dim LocFileSuara As String = LocDirVoice & nama_file_tmp & "." & SoundType
            If System.IO.File.Exists(LocFileSuara) Then
                Dim FI As New FileInfo(LocFileSuara)
                Dim FLg As Long = FI.Length
                If FLg > 0 Then
                    Dim pbValTemp As Long = pbKonversi.Value + FLg
                    ' DoEvents keeps the form repainting while many files are summed.
                    System.Windows.Forms.Application.DoEvents()
                    ' The running total may equal the capacity but not exceed it. The first file
                    ' that pushes it past the capacity stops the whole scan.
                    If pbValTemp <= pbKonversi.Maximum Then
                        pbKonversi.Value = pbValTemp
                    Else
                        MsgBox("MicroSD tidak dapat memuat semua daftar suara yang dibuat", MsgBoxStyle.Critical, CaptionApp)
                        ' The set does not fit, so it cannot be saved.
                        btnKonversiSimpan.Enabled = False
                        Label5.Text = "Total : melebihi kapasitas microSD"
                        Exit Sub
                    End If

                    If tbKonversi.Items(i).ForeColor <> Color.Blue Then
                        tbKonversi.Items(i).ForeColor = Color.Blue
                    End If
                Else
                    If tbKonversi.Items(i).ForeColor <> Color.Red Then
                        tbKonversi.Items(i).ForeColor = Color.Red
                    End If
                    ' An empty file counts as missing: the row turns red and saving stays off. The
                    ' scan still continues, so every row gets its colour.
                    check_total = False
                End If
            Else
                If tbKonversi.Items(i).ForeColor <> Color.Red Then
                    tbKonversi.Items(i).ForeColor = Color.Red
                End If
                check_total = False
            End If
        Next
        ' Shows the share of capacity in use, and Mid keeps its first four characters. For
        ' example, 1234 of 5000 bytes gives 24.68, which is shown as 24.6.
        ax = (pbKonversi.Value / pbKonversi.Maximum) * 100
        Label5.Text = "Total : " & Mid(ax, 1, 4) & " %"
        Dim arr_voice() As String
        Dim arr_voice2() As String

        If check_total Then
            Dim script_temp As String = ""

            ' Each voice-list line is split on semicolons. A line with at least six fields whose
            ' fifth field is not "Telah Dikonversi" blocks saving and turns the tbKonversi row
            ' with the same index orange. This relies on list lines and table rows being in the
            ' same order.
            script_temp = anString.OpenFilex(LocVoice)
            arr_voice = Split(script_temp, vbCrLf)
            script_temp = ""
            For i = 0 To UBound(arr_voice)
                arr_voice2 = Split(arr_voice(i), ";")
                If UBound(arr_voice2) >= 5 Then
                    If arr_voice2(4) <> "Telah Dikonversi" Then
                        check_total = False
                        If tbKonversi.Items(i).ForeColor <> Color.Orange Then
                            tbKonversi.Items(i).ForeColor = Color.Orange
                        End If
                    End If
                End If
            Next
        End If
        btnKonversiSimpan.Enabled = check_total


    End Sub


    ''' <summary>
    ''' Shell without the wait flag starts the converter and returns at once.
    ''' </summary>
    Private Sub radMenuConvertMP3WAV_Click(sender As Object, e As EventArgs)
        Shell(LocConverterMp3, AppWinStyle.NormalFocus)

    End Sub

    Private Sub radMenuConvertMidiWav_Click(sender As Object, e As EventArgs)
        Shell(LocConverterMidi, AppWinStyle.NormalFocus)
    End Sub

    Private Sub btnUpdateManual_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnUpdateManual_VisibleChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnUpdateManual_Click_2(sender As Object, e As EventArgs) Handles btnUpdateManual.Click

    End Sub

    Private Sub btnUpdateFirmware_Click(sender As Object, e As EventArgs) Handles btnUpdateFirmware.Click
        DownloadNewFirmware(LinkAppUpdate)
    End Sub

    Private Sub btnUpdateFirmware_VisibleChanged(sender As Object, e As EventArgs) Handles btnUpdateFirmware.VisibleChanged

    End Sub


    ''' <summary>
    ''' Fetches the latest version details, then slides the home panel out to the right and the
    ''' version panel in. SetToLeft positions the panel before SlideFromLeftToCenter moves it.
    ''' </summary>
    Private Sub radVersiCheck_Click(sender As Object, e As EventArgs)
        GetLastVersion()
        picInfoVersi.ImageLocation = LocBgInfoVersi
        SetToLeft(pnlInfoVersi)
        SlideRight(pnlHome)
        SlideFromLeftToCenter(pnlInfoVersi)
    End Sub

    Private Sub radVersiInfo_Click(sender As Object, e As EventArgs)

        ' Uses a background image under setapp when that file exists, and falls back to
        ' LocBgInfoVersi otherwise.
        Dim TempLocBgInfoVersi As String = LocAppPath & "setapp\bgversion.dll"
        If System.IO.File.Exists(TempLocBgInfoVersi) Then
            picInfoVersi.ImageLocation = TempLocBgInfoVersi
        Else
            picInfoVersi.ImageLocation = LocBgInfoVersi
        End If
        GetListVersion()
    End Sub

    Private Sub radVersiUpdate_Click(sender As Object, e As EventArgs)
        Dim LinkAboutUpdate As String = "http://www.vendor.example/sseries/version.php"

        Process.Start(LinkAboutUpdate)
    End Sub

    Private Sub radVersiFirmware_Click(sender As Object, e As EventArgs)
        GetListFirmware()
    End Sub


    ''' <summary>
    ''' Writes a one-line batch that runs 7z u to refresh archive nameZip with FileSource, or with
    ''' DirSource when FileSource is empty, then runs it. Any old batch file is deleted first, and
    ''' the loop spins until the new one is on disk.
    ''' </summary>
    Sub UpdateZip(ByVal DirSource As String, ByVal FileSource As String, ByVal nameZip As String)
        Dim perintah_batch As String = ""

        If System.IO.File.Exists(LocBat) Then
            System.IO.File.Delete(LocBat)
        End If
        If FileSource <> "" Then
            ' For example, nameZip C:\a.zip with DirSource D:\voice produces 7z u "C:\a.zip"
            ' "D:\voice".
            perintah_batch = "7z u " & Chr(34) & nameZip & """ " & Chr(34) & "" & FileSource & """"
        Else
            perintah_batch = "7z u " & Chr(34) & nameZip & """ " & Chr(34) & "" & DirSource & """"
        End If
        TimerManual(dutyCycle1s)

        anString.SaveFilex(LocBat, perintah_batch)

        Do
            If System.IO.File.Exists(LocBat) Then
                Exit Do
            End If
        Loop

        ' Shell waits for 7z to finish.
        Shell(Chr(34) + LocBat + Chr(34), AppWinStyle.NormalFocus, True)

    End Sub

    ''' <summary>
    ''' Uses the same batch mechanism as UpdateZip but with 7z a, which creates the archive or adds
    ''' to it. The user is told to wait first, and the final Shell call blocks until the batch
    ''' finishes.
    ''' </summary>
    Sub Zip(ByVal DirSource As String, ByVal FileSource As String, ByVal nameZip As String)
        Dim perintah_batch As String = ""

        MsgBox("Tunggu sampai proses pengkompresian file selesai", MsgBoxStyle.Information, "Kompresi File")
        If System.IO.File.Exists(LocBat) Then
            System.IO.File.Delete(LocBat)
        End If
        If FileSource <> "" Then
            perintah_batch = "7z a " & Chr(34) & nameZip & """ " & Chr(34) & "" & FileSource & """"
        Else
            perintah_batch = "7z a " & Chr(34) & nameZip & """ " & Chr(34) & "" & DirSource & """"
        End If
        TimerManual(dutyCycle1s)

        anString.SaveFilex(LocBat, perintah_batch)

        Do
            If System.IO.File.Exists(LocBat) Then
                Exit Do
            End If
        Loop

        ' Passing True as the wait argument makes Shell return only after the batch and 7z exit.
        Shell(Chr(34) + LocBat + Chr(34), AppWinStyle.NormalFocus, True)

    End Sub

    Private Sub radMenuSuaraEkspor_Click(sender As Object, e As EventArgs) Handles radMenuSuaraEkspor.Click
        Dim SaveFilebutton As New SaveFileDialog
        SaveFilebutton.Filter = "ZIP Archive (*.zip)|*.zip"
        SaveFilebutton.RestoreDirectory = True

        If SaveFilebutton.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The list file is packed first. Zip waits for 7z, so an archive that does not exist
            ' here was not made, and the voice folder is not added.
            Zip("", LocVoice, SaveFilebutton.FileName)
            TimerManual(dutyCycle1s * 2000)
            ' The loop body runs once either way: it exits after adding the voice folder or after
            ' reporting the failure.
            Do
                If System.IO.File.Exists(SaveFilebutton.FileName) Then
                    UpdateZip(LocDirVoice, "", SaveFilebutton.FileName)
                    Exit Do
                Else
                    TimerManual(dutyCycle1s * 200)
                    MsgBox("Gagal membuat file paket suara " & SaveFilebutton.FileName, MsgBoxStyle.Critical, CaptionApp)
                    Exit Do
                End If
            Loop

        End If


    End Sub

    ''' <summary>
    ''' Empties the voice folder except for files whose path contains "silent" in any letter case.
    ''' The folder is created first so that GetFiles does not throw on a missing directory.
    ''' </summary>
    Private Sub DeleteAllVoice()
        If Not System.IO.Directory.Exists(LocDirVoice) Then MkDir(LocDirVoice)
        For Each textfile As String In Directory.GetFiles(LocDirVoice)
            If InStr(LCase(textfile), "silent") = 0 Then
                System.IO.File.Delete(textfile)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces all current voices with the archive contents, then ends the application with End.
    ''' The new files are therefore used only after a restart.
    ''' </summary>
    Private Sub radMenuSuaraImpor_Click(sender As Object, e As EventArgs) Handles radMenuSuaraImpor.Click
        Dim OpenFileExtract As New OpenFileDialog
        OpenFileExtract.Filter = "ZIP Archive (*.zip)|*.zip"
        OpenFileExtract.RestoreDirectory = True
        If OpenFileExtract.ShowDialog = Windows.Forms.DialogResult.OK Then
            DeleteAllVoice()
            UnZip(OpenFileExtract.FileName)
            MsgBox("Buka kembali aplikasi untuk menggunakan file suara yang baru saja diinstal", MsgBoxStyle.Information, CaptionApp)
            End
        End If

    End Sub

    ''' <summary>
    ''' Acts only when exactly one voice row is selected, CheckMicroSD returns False and the serial
    ''' port is open. The row's first column is the voice code, sent as SBM=code. The command buffer
    ''' is cleared and the expected reply "SBM OK" is set before sending.
    ''' </summary>
    Private Sub btnVoiceManual_Click(sender As Object, e As EventArgs) Handles btnVoiceManual.Click
        Dim TotalList As Integer = tbVoice.SelectedItems.Count
        If TotalList <> 1 Then
            Exit Sub
        End If
        If CheckMicroSD() = False And serial.IsOpen = True Then

            Dim kodeSuara As String

            kodeSuara = tbVoice.SelectedItems(0).SubItems(0).Text


            bufferSerialCommand = ""
            bufferSerialCompare = "SBM OK"
            SerialSendData("SBM=" + kodeSuara)


        End If
    End Sub

    Private Sub switchOnOff_Click(sender As Object, e As EventArgs) Handles switchOnOff.Click

    End Sub


    ''' <summary>
    ''' Rebuilds the 64 bell slots from today's schedule file whenever the switch changes. Monday to
    ''' Saturday map to files and day numbers 2 to 7; Sunday falls to the else branch as day 1.
    ''' telahBunyi is reset so that a bell can ring in the current second.
    ''' </summary>
    Private Sub switchOnOff_ValueChanged(sender As Object, e As EventArgs) Handles switchOnOff.ValueChanged
        Dim i As Integer
        Dim arr_waktu() As String
        Dim jadwal_temp As String = ""
        Dim hari_temp As Integer = 0

        telahBunyi = False
        If Now.DayOfWeek = System.DayOfWeek.Monday Then
            jadwal_temp = anString.OpenFilex(LocJadwal_2)
            hari_temp = 2
        ElseIf Now.DayOfWeek = System.DayOfWeek.Tuesday Then
            jadwal_temp = anString.OpenFilex(LocJadwal_3)
            hari_temp = 3
        ElseIf Now.DayOfWeek = System.DayOfWeek.Wednesday Then
            jadwal_temp = anString.OpenFilex(LocJadwal_4)
            hari_temp = 4
        ElseIf Now.DayOfWeek = System.DayOfWeek.Thursday Then
            jadwal_temp = anString.OpenFilex(LocJadwal_5)
            hari_temp = 5
        ElseIf Now.DayOfWeek = System.DayOfWeek.Friday Then
            jadwal_temp = anString.OpenFilex(LocJadwal_6)
            hari_temp = 6
        ElseIf Now.DayOfWeek = System.DayOfWeek.Saturday Then
            jadwal_temp = anString.OpenFilex(LocJadwal_7)
            hari_temp = 7
        Else
            jadwal_temp = anString.OpenFilex(LocJadwal_1)
            hari_temp = 1
        End If

        arr_waktu = Split(jadwal_temp, vbCrLf)
        ' The schedule file needs at least 64 lines. A line containing "-" is an empty slot: its
        ' time 70:70:70 can never equal a clock string, and its voice is 000. Otherwise the hour,
        ' minute and second come from characters 7-8, 10-11 and 13-14. The voice code is character
        ' 17 followed by characters 19-20.
        For i = 0 To 63
            If InStr(arr_waktu(i), "-") <> 0 Then
                bel_waktu(i) = "70:70:70"
                bel_suara(i) = "000"
            Else
                bel_waktu(i) = Mid(arr_waktu(i), 7, 2) + ":" + Mid(arr_waktu(i), 10, 2) + ":" + Mid(arr_waktu(i), 13, 2)
                bel_suara(i) = Mid(arr_waktu(i), 17, 1) + Mid(arr_waktu(i), 19, 2)
            End If
            Debug.Print(bel_waktu(i))
        Next i


        ' The alarm timer runs only while the switch is on. Turning it on also slides in the
        ' schedule editor loaded for today's day number.
        tmrAlarm.Enabled = switchOnOff.Value


        If switchOnOff.Value = True Then
            SetToLeft(pnlEditorJadwal)
            SlideRight(pnlHome)
            SlideFromLeftToCenter(pnlEditorJadwal)
            LoadJadwal(hari_temp)

        End If


    End Sub

    ''' <summary>
    ''' Both download items move the wait image to the form's top-left corner before sending the
    ''' schedule. This one sends with SendBseToHardware and the next with SendBseToHardware2.
    ''' </summary>
    Private Sub radDownloadJadwal1_Click(sender As Object, e As EventArgs) Handles radDownloadJadwal1.Click
        labCurrentMenu.Text = "Menu / Hardware / Set Jadwal Cepat"
        picWaitSchedule.Left = 0
        picWaitSchedule.Top = 0
        SendBseToHardware()

    End Sub

    Private Sub radDownloadJadwal2_Click(sender As Object, e As EventArgs) Handles radDownloadJadwal2.Click
        labCurrentMenu.Text = "Menu / Hardware / Set Jadwal Normal"
        picWaitSchedule.Left = 0
        picWaitSchedule.Top = 0
        SendBseToHardware2()
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: it raises timerDownload and stops itself, so the flag is set once
    ''' each time tmrDownload is enabled.
    ''' </summary>
    Private Sub tmrDownload_Tick(sender As Object, e As EventArgs) Handles tmrDownload.Tick
        timerDownload = True
        tmrDownload.Enabled = False

    End Sub

    Private Sub radMenuProduk_ItemClick(sender As Object, e As EventArgs) Handles radMenuProduk.ItemClick

    End Sub

    ''' <summary>
    ''' Each product item opens its page in the default browser, with ImeiProduk in the query
    ''' string.
    ''' </summary>
    Private Sub radMenuProdukDseries4_Click(sender As Object, e As EventArgs) Handles radMenuProdukDseries4.Click
        Dim LinkShortcutProduk As String = "http://www.vendor.example/index.php?p=dseriesv4&ref=gseries&imei=" + ImeiProduk

        Process.Start(LinkShortcutProduk)
    End Sub

    Private Sub radMenuProdukDseries3_Click(sender As Object, e As EventArgs) Handles radMenuProdukDseries3.Click
        Dim LinkShortcutProduk As String = "http://www.vendor.example/index.php?p=dseriesv3&ref=gseries&imei=" + ImeiProduk

        Process.Start(LinkShortcutProduk)
    End Sub

    Private Sub radMenuProdukSseries_Click(sender As Object, e As EventArgs) Handles radMenuProdukSseries.Click
        Dim LinkShortcutProduk As String = "http://www.vendor.example/index.php?p=sseries&ref=gseries&imei=" + ImeiProduk

        Process.Start(LinkShortcutProduk)
    End Sub

    Private Sub radMenuProdukDseries2_Click(sender As Object, e As EventArgs) Handles radMenuProdukDseries2.Click

        Dim LinkShortcutProduk As String = "http://www.vendor.example/index.php?p=dseriesv2&ref=gseries&imei=" + ImeiProduk

        Process.Start(LinkShortcutProduk)
    End Sub

    Private Sub tmrAlarm_Tick(sender As Object, e As EventArgs) Handles tmrAlarm.Tick

        ' hari_temp holds the DayOfWeek value last seen here. When the day changes, the handler
        ' reruns the switch logic to load the new day's schedule.
        If hari_temp <> Now.DayOfWeek Then
            hari_temp = Now.DayOfWeek
            switchOnOff_ValueChanged(sender, e)
        End If


        ' Builds the time as a zero-padded HH:mm:ss string, matching the format of the bel_waktu
        ' entries.
        Dim waktu_skrng As String = Format(Now.Hour, "00") + ":" + Format(Now.Minute, "00") + ":" + Format(Now.Second, "00")
        Dim alamat_suara As String
        Dim nama_suara() As String
        Dim daftar_suara As String

        Dim baris_suara As String
        Dim i As Integer

CekUlang:
        For i = 0 To 63
            ' telahBunyi keeps a bell from ringing again on later ticks within the same second.
            ' Once a bell has rung and the clock has moved on, the flag is cleared. The scan then
            ' restarts from slot 0 via CekUlang, so a bell due at the new time can still ring.
            If bel_waktu(i) = waktu_skrng And telahBunyi = False Then

                waktuCeknext = bel_waktu(i)
                telahBunyi = True
                daftar_suara = anString.OpenFilex(LocVoice)
                ' AntaraKata gets the voice code plus ";" and ".mp3" as markers, and ".mp3" is
                ' appended to its result. The third semicolon field of that line is the file
                ' played from LocDirVoice.
                baris_suara = anString.AntaraKata(daftar_suara, bel_suara(i) & ";", ".mp3") & ".mp3"


                nama_suara = Split(baris_suara, ";")
                Debug.Print("Bel nih")

                If UBound(nama_suara) >= 2 Then
                    Dim pos_loop As Integer
                    Dim pos_item As Integer
                    ' Turns orange the schedule rows whose second column equals the current time
                    ' and turns the rest white. pos_item keeps the last matching row, or 0 when
                    ' none match.
                    For pos_loop = 0 To tbSchedule.Items.Count - 1
                        If waktu_skrng = tbSchedule.Items(pos_loop).SubItems(1).Text Then
                            tbSchedule.Items(pos_loop).BackColor = Color.Orange
                            pos_item = pos_loop
                        Else
                            tbSchedule.Items(pos_loop).BackColor = Color.White
                        End If
                    Next

                    Notify.BalloonTipText = waktu_skrng & " telah tiba, waktunya " & nama_suara(2) & " bunyi !"
                    Notify.ShowBalloonTip(300)
                    alamat_suara = LocDirVoice & nama_suara(2)
                    playVoices.URL = alamat_suara
                    ' Blinks that row by rounding i2/1000 to an integer and checking whether it is
                    ' even or odd. For example, 1499 gives 1 (white) and 1500 gives 2 (orange).
                    ' The row is left orange at the end.
                    For i2 As Integer = 1 To 10000
                        Dim ax As Integer = CInt((i2 / 1000))
                        If ax Mod 2 = 0 Then
                            tbSchedule.Items(pos_item).BackColor = Color.Orange
                        Else
                            tbSchedule.Items(pos_item).BackColor = Color.White
                        End If
                    Next
                    tbSchedule.Items(pos_item).BackColor = Color.Orange
                End If

                Exit For
            Else
                If telahBunyi = True Then
                    If waktu_skrng <> waktuCeknext Then

                        telahBunyi = False
                        GoTo CekUlang
                    End If
                End If
            End If
        Next

    End Sub

    Private Sub wmp2_Enter(sender As Object, e As EventArgs) Handles wmp2.Enter

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Polls the switch on each tick: when on, listVoice is disabled and wmp2 is hidden, and
        ' when off, both are restored.
        If switchOnOff.Value Then
            listVoice.Enabled = False
            wmp2.Visible = False
        Else
            listVoice.Enabled = True
            wmp2.Visible = True

        End If
    End Sub

    Private Sub radMenuPengaturanAutorun_Click(sender As Object, e As EventArgs) Handles radMenuPengaturanAutorun.Click
        If MsgBox("Apakah anda yakin ingin mematikan fitur autorun aplikasi ini?", vbYesNo, "Konfirmasi Hapus Autorun") = vbYes Then
            DeleteAutoRun()
        End If
    End Sub

    Private Sub Notify_Click(sender As Object, e As EventArgs) Handles Notify.Click
        ' Clicking the tray icon toggles between normal and minimized. Minimizing also shows a
        ' balloon tip saying the application keeps running.
        If WindowState = FormWindowState.Normal Then
            WindowState = FormWindowState.Minimized
            Notify.BalloonTipText = "Cylano akan tetap berjalan walau tidak terlihat pada tampilan windows"
            Notify.ShowBalloonTip(300)
        Else
            WindowState = FormWindowState.Normal
            Me.Show()
            Me.Focus()
        End If
    End Sub

    Private Sub Notify_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Notify.MouseDoubleClick
        ' A double-click restores, shows and focuses the form whatever its current state.
        WindowState = FormWindowState.Normal
        Me.Show()
        Me.Focus()

    End Sub
End Class
