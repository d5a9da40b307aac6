' Handles the schedule editor's menu actions and the serial link to the bell device, as part of
' the main form. Weekday buttons load one day into the editor and slide it into view, the file
' menu reads and writes .bse files through ExtractBseFile and CompileBse, and the hardware buttons
' send the time, date and day. RadialMenu1_Click opens the port and, after every day passes
' CheckJpo, enables schedule download. Timer ticks append serial text to bufferSerialCommand;
' translateSerial matches it against bufferSerialCompare, set elsewhere, and reacts to "GIM OK",
' "GSC OK" or "SSC OK", using cProgress's colour as the link status.
Imports System.IO
Imports JoatsyFramework3_0
Imports Microsoft.Win32

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Changes only the seconds part of the selected row's time and keeps hour and minute, then
    ''' writes the table back to the schedule for HariTerpilih. For example, "07:15:03" with the
    ''' spinner at 9 becomes "07:15:09". The text is expected to have at least two ':' separators.
    ''' </summary>
    Private Sub txWaktuDetik_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txWaktuDetik.Click, txWaktuDetik.ValueChanged
        ' While switchOnOff is True, editing the spinners does not change the table.
        If switchOnOff.Value = True Then Exit Sub

        If tbSchedule.SelectedItems.Count > 0 Then
            Dim tkv() As String = Split(tbSchedule.SelectedItems(0).SubItems(1).Text, ":")
            tbSchedule.SelectedItems(0).SubItems(1).Text = tkv(0) & ":" & tkv(1) & ":" & Format(txWaktuDetik.Value, "00")
            TabelToJadwal(HariTerpilih)
        End If
    End Sub

    Private Sub radMenuInfoJadwal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub listHelp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listHelp.SelectedIndexChanged
        If listHelp.SelectedIndex < 0 Then Exit Sub
        ' listHelp and listLink are read as parallel lists: the same index gives the page name
        ' that is appended to LocDirHelp.
        webHelp.Navigate(LocDirHelp & listLink.Items(listHelp.SelectedIndex))
    End Sub

    Private Sub radMenuJadwalBaru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuJadwalBaru.Click
        ' Builds a default schedule, marks the caption as a new file and reuses the
        ' radMenuSenin_Click handler to open the editor.
        CreateDefaultJpo()
        Me.Text = CaptionApp & " -- New File"
        Call radMenuSenin_Click(sender, e)
    End Sub

    Private Sub radMenuJadwalBuka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuJadwalBuka.Click
        Dim OpenFD As New OpenFileDialog
        OpenFD.Filter = "Kavoro New Besekotis File (*.bse)|*.bse"
        OpenFD.RestoreDirectory = True

        If OpenFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The caption and menu label change only when ExtractBseFile reports success;
            ' otherwise a message is shown and the current state is left as it was.
            If ExtractBseFile(OpenFD.FileName) = True Then
                Me.labCurrentMenu.Text = "Menu / Jadwal / Buka File Jadwal"
                Dim shwn() As String

                ' The caption shows the text after the last "\"; "C:\data\week.bse" shows as
                ' "week.bse".
                shwn = Split(OpenFD.FileName, "\")
                Me.Text = CaptionApp & " -- " & shwn(UBound(shwn))

            Else
                MsgBox("Gagal membuka file", vbInformation, CaptionApp)
            End If

        End If
    End Sub

    Private Sub radJadwalSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radJadwalSimpan.Click
        Dim SaveFD As New SaveFileDialog
        SaveFD.Filter = "Kavoro New Besekotis File (*.bse)|*.bse"
        SaveFD.RestoreDirectory = True
        If SaveFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.labCurrentMenu.Text = "Menu / Jadwal / Simpan File Jadwal"
            ' CompileBse must run before the copy, because the file copied from LocBse is the one
            ' it writes; copying first would save the previous contents. The copy overwrites an
            ' existing target.
            Call CompileBse()
            MsgBox(SaveFD.FileName, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, CaptionApp)
            System.IO.File.Copy(LocBse, SaveFD.FileName, True)
            Dim shwn() As String
            shwn = Split(SaveFD.FileName, "\")
            Me.Text = CaptionApp & " -- " & shwn(UBound(shwn))
        End If
    End Sub

    Private Sub tbSchedule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSchedule.SelectedIndexChanged
        If switchOnOff.Value = True Then Exit Sub
        If tbSchedule.SelectedItems.Count > 0 Then
            ' Loads the selected row's time into the three spinners. A "--" part leaves that
            ' spinner unchanged, so "08:--:30" sets hour 8 and second 30. Text with fewer than
            ' three parts is ignored.
            Dim tkv() As String = Split(tbSchedule.SelectedItems(0).SubItems(1).Text, ":")
            If UBound(tkv) >= 2 Then
                If tkv(0) <> "--" Then txWaktuJam.Value = tkv(0)
                If tkv(1) <> "--" Then txWaktuMenit.Value = tkv(1)
                If tkv(2) <> "--" Then txWaktuDetik.Value = tkv(2)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Each weekday handler passes its day number to LoadJadwal (Selasa 3, Rabu 4, Kamis 5, Jumat
    ''' 6, Sabtu 7, Minggu 1). It then puts the editor panel at the left before sliding the home
    ''' panel out and the editor to the centre, so the editor always enters from the same side.
    ''' </summary>
    Private Sub radMenuSelasa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuSelasa.Click
        Call LoadJadwal(3)
        Call SetToLeft(pnlEditorJadwal)
        Call SlideRight(pnlHome)
        Call SlideFromLeftToCenter(pnlEditorJadwal)
    End Sub

    Private Sub radMenuRabu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuRabu.Click
        Call LoadJadwal(4)
        Call SetToLeft(pnlEditorJadwal)
        Call SlideRight(pnlHome)
        Call SlideFromLeftToCenter(pnlEditorJadwal)
    End Sub

    Private Sub radMenuKamis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuKamis.Click
        Call LoadJadwal(5)
        Call SetToLeft(pnlEditorJadwal)
        Call SlideRight(pnlHome)
        Call SlideFromLeftToCenter(pnlEditorJadwal)
    End Sub

    Private Sub radMenuJumat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuJumat.Click
        Call LoadJadwal(6)
        Call SetToLeft(pnlEditorJadwal)
        Call SlideRight(pnlHome)
        Call SlideFromLeftToCenter(pnlEditorJadwal)
    End Sub

    Private Sub radMenuSabtu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuSabtu.Click
        Call LoadJadwal(7)
        Call SetToLeft(pnlEditorJadwal)
        Call SlideRight(pnlHome)
        Call SlideFromLeftToCenter(pnlEditorJadwal)
    End Sub

    Private Sub radMenuMinggu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuMinggu.Click
        Call LoadJadwal(1)
        Call SetToLeft(pnlEditorJadwal)
        Call SlideRight(pnlHome)
        Call SlideFromLeftToCenter(pnlEditorJadwal)
    End Sub

    ''' <summary>
    ''' Connects to the bell device. With no driver name, only a notice is shown. With no port
    ''' number, PortChoise searches for one, and if none is found the handler exits. With a known
    ''' port, the port is opened if needed and all download options are enabled.
    ''' </summary>
    Private Sub RadialMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadialMenu1.Click


        Dim icnt As Integer = 0
        Dim serror As Integer = 0
        ' This branch does not exit, so the CheckJpo loop below still runs when the driver name is
        ' empty.
        If DriverName = "" Then
            Notify.BalloonTipText = "Konfigurasi rusak, tidak dapat membaca nama driver perangkat bel" & vbCrLf & "Silahkan hubungi vendor atau kunjungi http://support.vendor.example"
            Notify.ShowBalloonTip(300)
        ElseIf PortNumber = 0 And DriverName <> "" Then
            Call PortChoise()
            Call TimerManual(900000)

            ' While the port is being found, every download option is disabled and checked. When a
            ' port is found, time, date and day are re-enabled, and the two schedule options stay
            ' disabled until the loop below decides.
            Me.radDownloadJadwal1.Enabled = False : Me.radDownloadJadwal1.Checked = True
            Me.radDownloadJadwal2.Enabled = False : Me.radDownloadJadwal2.Checked = True
            Me.radDownloadWaktu.Enabled = False : Me.radDownloadWaktu.Checked = True
            Me.radDownloadTanggal.Enabled = False : Me.radDownloadTanggal.Checked = True
            Me.radDownloadHari.Enabled = False : Me.radDownloadHari.Checked = True

            If PortNumber <> 0 Then
                Me.radDownloadJadwal1.Checked = False
                Me.radDownloadJadwal2.Checked = False
                Me.radDownloadWaktu.Enabled = True : Me.radDownloadWaktu.Checked = False
                Me.radDownloadTanggal.Enabled = True : Me.radDownloadTanggal.Checked = False
                Me.radDownloadHari.Enabled = True : Me.radDownloadHari.Checked = False

                Call SerialOpenNow()
            Else
                Notify.BalloonTipText = "Koneksi bermasalah, tidak dapat membaca perangkat bel" & vbCrLf & "Silahkan hubungi vendor atau kunjungi http://support.vendor.example"
                Notify.ShowBalloonTip(300)
                Exit Sub
            End If
        Else
            If serial.IsOpen = False Then Call SerialOpenNow()

            Me.radDownloadJadwal1.Enabled = True : Me.radDownloadJadwal1.Checked = False
            Me.radDownloadJadwal2.Enabled = True : Me.radDownloadJadwal2.Checked = False
            Me.radDownloadWaktu.Enabled = True : Me.radDownloadWaktu.Checked = False
            Me.radDownloadTanggal.Enabled = True : Me.radDownloadTanggal.Checked = False
            Me.radDownloadHari.Enabled = True : Me.radDownloadHari.Checked = False
        End If


        ' Checks days 1 to 7 with CheckJpo. Because serror is above zero right after any
        ' increment, the first failing day ends the loop. Any failure keeps schedule download
        ' disabled. With no failure, CompileBse runs and both schedule options are enabled.
        For icnt = 1 To 7
            If CheckJpo(icnt) = False Then
                serror += 1
                If serror > 0 Then Exit For
            End If

            ' TimerManual is called between day checks and is also called after the last day.
            Call TimerManual(600000)
        Next
        If serror > 0 Then
            Me.radDownloadJadwal1.Enabled = False : Me.radDownloadJadwal1.Checked = True
            Me.radDownloadJadwal2.Enabled = False : Me.radDownloadJadwal2.Checked = True
        Else
            Call CompileBse()
            Me.radDownloadJadwal1.Enabled = True : Me.radDownloadJadwal1.Checked = False
            Me.radDownloadJadwal2.Enabled = True : Me.radDownloadJadwal2.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Animates cProgress by cycling cProgVal; at 99 it becomes 100 and is reset to 0. When the
    ''' port is open, the colour turns SteelBlue only if no reply is buffered and no "SSC OK" is
    ''' awaited; otherwise the SeaGreen or Crimson set by translateSerial stays. A closed port shows
    ''' LightGray.
    ''' </summary>
    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        cProgVal += 1
        If cProgVal >= 100 Then cProgVal = 0
        cProgress.Value = cProgVal
        If serial.IsOpen = True Then
            If bufferSerialCommand = "" And bufferSerialCompare <> "SSC OK" Then cProgress.ProgressColor = Color.FromName("SteelBlue")
        Else
            cProgress.ProgressColor = Color.FromName("LightGray")
        End If

        ' While microsdAutoDelete is True, DeleteAllAd4 runs on every tick.
        If microsdAutoDelete = True Then Call DeleteAllAd4()
    End Sub

    Private Sub RadialMenu1_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadialMenu1.ItemClick

    End Sub

    Private Sub radMenuAdminTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuAdminTerminal.Click
        ' Tries to connect through RadialMenu1_Click first; the terminal window opens only if a
        ' port number is known afterwards.
        If serial.IsOpen = False Then Call RadialMenu1_Click(sender, e)
        If PortNumber <> 0 Then
            frmTerminal.Show()
        End If
    End Sub

    Private Sub radMenuAdminWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuAdminWeb.Click
        frmWeb.Show()
    End Sub

    Private Sub radMenuAdminConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuAdminConfig.Click
        frmConfig.Show()
    End Sub

    Private Sub serial_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles serial.DataReceived

    End Sub

    Private Sub radDownloadHari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDownloadHari.Click
        Me.labCurrentMenu.Text = "Menu / Hardware / Set Hari"
        Call HardwareSetWeek()
    End Sub

    Private Sub radDownloadWaktu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDownloadWaktu.Click
        Me.labCurrentMenu.Text = "Menu / Hardware / Set Waktu"
        Call HardwareSetTime()
    End Sub

    Private Sub radDownloadTanggal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDownloadTanggal.Click
        Me.labCurrentMenu.Text = "Menu / Hardware / Set Tanggal"

        Call HardwareSetDate()
    End Sub

    ''' <summary>
    ''' Polls the port once per tmrSerial tick. When the port is closed and CheckImeiFirst is set,
    ''' End terminates the program at once; otherwise the tick does nothing. A read that throws is
    ''' treated like an empty read.
    ''' </summary>
    Private Sub tmrSerialTick()
        If serial.IsOpen = False Then
            If CheckImeiFirst = True Then End
            Exit Sub
        End If
        Dim incEntry As String = ""

        incEntry = ""
        Try
            incEntry = serial.ReadExisting()
        Catch ex As Exception

        End Try

        ' Replies can arrive in several pieces, so each non-empty read is appended rather than
        ' processed right away.
        If incEntry <> "" Then bufferSerialCommand = bufferSerialCommand & incEntry

        If incEntry = "" Then
            bufferSerialKosong += 1
            ' The counter is reset by a translation and by a non-empty read. A reply is therefore
            ' processed on the tenth consecutive empty tick after its last data.
            If bufferSerialKosong >= 10 Then Call translateSerial() : bufferSerialKosong = 0


        Else
            bufferSerialKosong = 0
        End If

    End Sub
    ''' <summary>
    ''' Processes one complete reply. It copies the buffer to bufferSerialTemp first, because
    ''' VerifyScheduleToday reads that copy. It then puts the reply with a timestamp at the top of
    ''' SerialDataInput, so the log reads newest first.
    ''' </summary>
    Private Sub translateSerial()
        bufferSerialTemp = bufferSerialCommand
        If bufferSerialCommand = "" Then Exit Sub
        Me.SerialDataInput = FormatDateTime(Now, DateFormat.LongTime) & vbCrLf & "-----------------------------" & vbCrLf & bufferSerialCommand & vbCrLf & "-----------------------------" & vbCrLf & vbCrLf & Me.SerialDataInput
        ' On every 201st translation the count starts again at zero. The reply itself is still
        ' matched below.
        If bufferSerialFold < 200 Then
            bufferSerialFold += 1
        Else
            bufferSerialFold = 0
        End If

        If bufferSerialCompare = "SSC OK" Then
            ' Counts each translated reply while "SSC OK" is awaited.
            bufferTimeOutSSC = bufferTimeOutSSC + 1
        End If

        If InStr(bufferSerialCommand, "FIRMWARE=") <> 0 Then
            ' Takes the first two characters after "FIRMWARE=" as a number, so "FIRMWARE=12abc"
            ' gives 12. The label is extended and SaveConfig runs only the first time, when "
            ' Firmware " is not yet in the label.
            VersiFirmware = Val(Mid(anString.GetStringAfterChar(bufferSerialCommand, "FIRMWARE="), 1, 2))


            If InStr(labInfoApp.Text, " Firmware ") = 0 Then
                labInfoApp.Text = labInfoApp.Text & " Firmware " & VersiFirmware
                Call SaveConfig()
            End If

        End If

        ' A reply matches when the awaited text appears anywhere in the buffer; the branches below
        ' depend on which reply was awaited.
        If InStr(bufferSerialCommand, bufferSerialCompare) <> 0 Then

            If bufferSerialCompare = "GIM OK" Then
                ' If the reply does not contain ImeiProduk, the "superuser" and "superhide"
                ' accounts only get a log entry. Any other user sees a message, and End then
                ' closes the program after the serial timer is stopped. On a match, the next query
                ' is chained: "GFW=?" is sent and "GFW OK" becomes the awaited reply.
                If InStr("xxx" & bufferSerialCommand, ImeiProduk) = 0 Then
                    If UserID = "superuser" Or UserID = "superhide" Then
                        SerialDataInput = Now & vbCrLf & "-----------------------------" & vbCrLf & "Imei hardware anda tidak sesuai dengan imei terdaftar (" & bufferSerialCommand & " <> " & ImeiProduk & ")" & vbCrLf & "-----------------------------" & vbCrLf & vbCrLf & SerialDataInput
                    Else
                        tmrSerial.Enabled = False
                        MsgBox("Imei hardware anda tidak sesuai dengan imei terdaftar (" & ImeiProduk & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, CaptionApp)
                        End
                    End If
                Else
                    bufferSerialCommand = ""
                    bufferSerialCompare = "GFW OK"
                    SerialSendData("GFW=?")
                End If
                bufferSerialCommand = ""

            ElseIf bufferSerialCompare = "GSC OK" Then
                ' Colours today's table rows against the reply saved in bufferSerialTemp.
                Call VerifyScheduleToday()

                bufferSerialCommand = ""
            ElseIf bufferSerialCompare = "SSC OK" Then
                ' bufferFlagSSC is 1 after a confirmed save and 2 after an E006 reply.
                bufferFlagSSC = 1
                Me.cProgress.ProgressColor = Color.FromName("SeaGreen")

            End If

            bufferSerialCommand = ""
            Me.cProgress.ProgressColor = Color.FromName("SeaGreen")
        Else
            If bufferSerialCompare = "SSC OK" Then
                ' An E006 reply to a save moves picWaitSchedule off-screen, sets the flag to 2,
                ' turns the indicator Crimson, shows a balloon and sets bufferIndexHexSchedule to
                ' 10000. Any other non-matching text during a save is dropped and changes neither
                ' the flag nor the colour.
                If InStr("xxx" & bufferSerialCommand, "E006") <> 0 Then
                    picWaitSchedule.Left = -9999
                    picWaitSchedule.Top = 0
                    bufferFlagSSC = 2
                    Me.cProgress.ProgressColor = Color.FromName("Crimson")
                    Notify.BalloonTipText = "Jadwal gagal tersimpan ke perangkat bel!" & vbCrLf & "Silahkan ulangi penyimpanan jadwal ke hardware, pastikan koneksi dalam keadaan tersambung"
                    Notify.ShowBalloonTip(300)
                    bufferIndexHexSchedule = 10000

                End If
            Else
                ' For any other awaited reply, a non-matching answer turns the indicator Crimson.
                Me.cProgress.ProgressColor = Color.FromName("Crimson")
            End If
            bufferSerialCommand = ""
        End If
    End Sub
    ''' <summary>
    ''' Reads the port 6 × 101 = 606 times in one call and then handles the gathered text like
    ''' translateSerial. On a "GIM OK" match it sends no follow-up query, and it copies the buffer
    ''' to bufferSerialTemp only after the matching step.
    ''' </summary>
    Private Sub tmrSerialTicks()
        Dim readIndex As Integer
        Dim tmpindex As Integer

        If serial.IsOpen = False Then
            If CheckImeiFirst = True Then End
            Exit Sub
        End If
        Dim incEntry As String = ""

        readIndex = 0
        tmpindex = 0


        For tmpindex = 0 To 5
            For readIndex = 0 To 100
                incEntry = ""
                Try
                    incEntry = serial.ReadExisting()
                    System.Diagnostics.Debug.Print(incEntry)
                Catch ex As Exception
                    System.Diagnostics.Debug.Print("TELAS")
                End Try

                If incEntry <> "" Then
                    bufferSerialCommand = bufferSerialCommand & incEntry
                Else
                    ' An empty read while text is buffered appends the whole buffer to the end of
                    ' SerialDataInput, instead of adding it at the top as translateSerial does.
                    If bufferSerialCommand <> "" Then SerialDataInput = SerialDataInput & bufferSerialCommand
                End If
            Next
        Next

        If bufferSerialCommand <> "" Then

            If bufferSerialFold < 200 Then
                bufferSerialFold += 1
            Else
                bufferSerialFold = 0
            End If

            If bufferSerialCompare = "SSC OK" Then
                bufferTimeOutSSC = bufferTimeOutSSC + 1
            End If

            If InStr(bufferSerialCommand, bufferSerialCompare) <> 0 Then

                If bufferSerialCompare = "GIM OK" Then
                    If InStr("xxx" & bufferSerialCommand, ImeiProduk) = 0 Then
                        If UserID = "superuser" Or UserID = "superhide" Then
                            SerialDataInput = Now & vbCrLf & "-----------------------------" & vbCrLf & "Imei hardware anda tidak sesuai dengan imei terdaftar (" & bufferSerialCommand & " <> " & ImeiProduk & ")" & vbCrLf & "-----------------------------" & vbCrLf & vbCrLf & SerialDataInput
                        Else
                            tmrSerial.Enabled = False
                            MsgBox("Imei hardware anda tidak sesuai dengan imei terdaftar (" & ImeiProduk & ")", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, CaptionApp)
                            End
                        End If

                    End If

                ElseIf bufferSerialCompare = "GSC OK" Then
                    Call VerifyScheduleToday()
                ElseIf bufferSerialCompare = "SSC OK" Then
                    bufferFlagSSC = 1
                    Me.cProgress.ProgressColor = Color.FromName("SeaGreen")

                End If

                bufferSerialCommand = ""
                Me.cProgress.ProgressColor = Color.FromName("SeaGreen")
            Else
                If bufferSerialCompare = "SSC OK" Then
                    If InStr("xxx" & bufferSerialCommand, "E006") <> 0 Then
                        bufferFlagSSC = 2
                        picWaitSchedule.Left = -9999
                        picWaitSchedule.Top = 0
                        Me.cProgress.ProgressColor = Color.FromName("Crimson")
                        Notify.BalloonTipText = "Jadwal gagal tersimpan ke hardware perangkat bel!" & vbCrLf & "Silahkan ulangi penyimpanan jadwal ke hardware, pastikan koneksi dalam keadaan tersambung"
                        Notify.ShowBalloonTip(300)
                        bufferIndexHexSchedule = 10000

                    End If
                Else
                    Me.cProgress.ProgressColor = Color.FromName("Crimson")
                End If
            End If
            bufferSerialTemp = bufferSerialCommand
            bufferSerialCommand = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds "hour minute second value" for each row from fixed positions in its text. Val drops
    ''' leading zeros, so "07:05:30" with "012" in the second column gives "7 5 30 12". A row turns
    ''' Blue when that text occurs anywhere in bufferSerialTemp and Red otherwise.
    ''' </summary>
    Private Sub VerifyScheduleToday()
        Dim rdCode As String = ""
        Dim splitCode() As String
        Dim indexCode As Integer

        splitCode = Split(bufferSerialTemp, vbCrLf)
        System.Diagnostics.Debug.Print("+++++")
        System.Diagnostics.Debug.Print(bufferSerialTemp)
        System.Diagnostics.Debug.Print("+++++")
        For indexCode = 0 To Me.tbSchedule.Items.Count - 1
            rdCode = Val(Mid(Me.tbSchedule.Items(indexCode).SubItems(1).Text, 1, 2)) & " " & _
                     Val(Mid(Me.tbSchedule.Items(indexCode).SubItems(1).Text, 4, 2)) & " " & _
                     Val(Mid(Me.tbSchedule.Items(indexCode).SubItems(1).Text, 7, 2)) & " " & _
                     Val(Mid(Me.tbSchedule.Items(indexCode).SubItems(2).Text, 1, 3))

            If InStr(bufferSerialTemp, rdCode) <> 0 Then
                Me.tbSchedule.Items(indexCode).ForeColor = Color.Blue
            Else
                Me.tbSchedule.Items(indexCode).ForeColor = Color.Red
            End If

            System.Diagnostics.Debug.Print(rdCode)
        Next

        ' Clears the pending buffer so the same reply is not processed again.
        bufferSerialCommand = ""

    End Sub

    Private Sub tmrSerial_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSerial.Tick
        ' Delegates each tick to tmrSerialTick, which gathers pieces of a reply and passes the
        ' whole reply to translateSerial.
        Call tmrSerialTick()
    End Sub

    Private Sub radMenuAdminJadwal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMenuAdminJadwal.Click
        frmJadwal.Show()
    End Sub
End Class
