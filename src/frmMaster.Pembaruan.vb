Imports JoatsyFramework3_0
Imports DevComponents.DotNetBar
Imports System.Net
Imports System.IO
Imports System.Drawing.Image
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the server for a newer application version by sending AppSeries and VersiAplikasi. If
    ''' a different version comes back, it downloads that version's notes, fills lstVersion, stores
    ''' the download link and offers to download it automatically. The firmware check runs only when
    ''' the application query returns an empty reply. An exception whose message contains "null" is
    ''' ignored, and any other exception message is shown to the user.
    ''' </summary>
    Private Sub CekLastVersion()
        Dim versLink As String = ""
        Dim infoversLink As String = ""
        Dim statInfoVersi As String
        Dim currentLine() As String
        versLink = "http://updates.example/getversion.php?s=" & AppSeries & "&v=" & VersiAplikasi

        Dim lastVersion As String
        Try

            ' DownloadString blocks the UI thread until the server answers. A network error here
            ' jumps straight to the outer Catch, so the firmware check is skipped.
            lastVersion = New System.Net.WebClient().DownloadString(versLink)
            If lastVersion <> "" Then
                ' Val reads only the leading number, so "12.5abc" gives 12.5 and "abc" gives 0. A
                ' reply with no number is treated as no update. Any value that differs from
                ' VersiAplikasi triggers the update path, including a smaller one.
                If Val(lastVersion) > 0 Then
                    If Val(lastVersion) <> VersiAplikasi Then

                        ' The notes query passes the server's version text exactly as received,
                        ' not the Val result.
                        infoversLink = "http://updates.example/infoversion.php?s=" & AppSeries & "&v=" & lastVersion
                        statInfoVersi = New System.Net.WebClient().DownloadString(infoversLink)
                        'Update

                        MsgBox("Terdapat versi baru besekotis, update aplikasi anda", MsgBoxStyle.Information, CaptionApp)

                        'Download update
                        versLink = "https://updates.example/download.php?s=" & AppSeries & "&v=" & lastVersion
                        ' LinkAppUpdate is form state that btnUpdateManual_Click reads later.
                        ' Storing it here is what lets the manual button download the same package
                        ' after the user declines the automatic download.
                        LinkAppUpdate = versLink

                        If statInfoVersi <> "" Then
                            ' Each ";"-separated segment becomes one list line. Segments of three
                            ' characters or fewer, such as the empty one after a trailing ";", are
                            ' skipped. The length is checked before tabs, CR and LF are removed,
                            ' so a segment like vbCrLf & " ab" passes and is added as " ab".
                            currentLine = Split(statInfoVersi, ";")
                            lstVersion.Items.Clear()
                            For i = 0 To UBound(currentLine)
                                If currentLine(i).Length > 3 Then
                                    currentLine(i) = Replace(currentLine(i), Chr(9), "")
                                    currentLine(i) = Replace(currentLine(i), Chr(13), "")
                                    currentLine(i) = Replace(currentLine(i), Chr(10), "")
                                    lstVersion.Items.Add(currentLine(i))
                                End If
                            Next
                            lstVersion.Visible = True
                        Else
                            lstVersion.Visible = False
                        End If


                        ' Yes starts DownloadNewVersion at once, which can end the process. No
                        ' only reveals btnUpdateManual for later use.
                        If MsgBox("Apakah anda akan mengupdate secara otomatis?", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                            btnUpdateManual.Visible = False
                            DownloadNewVersion(LinkAppUpdate)
                        Else
                            btnUpdateManual.Visible = True
                        End If

                        ' The panel sequence runs for both answers, so the notes panel is shown
                        ' whether or not the download was started.
                        picInfoVersi.ImageLocation = LocBgInfoVersi
                        SetToLeft(pnlInfoVersi)
                        SlideRight(pnlHome)

                        SlideFromLeftToCenter(pnlInfoVersi)

                    Else
                        btnUpdateManual.Visible = False
                    End If
                Else
                    btnUpdateManual.Visible = False
                End If
            Else
                ' An equal or non-numeric application reply never reaches this branch. Only an
                ' empty reply leads on to the firmware query, which is built from VersiFirmware.
                btnUpdateManual.Visible = False

                'Get last version Firmware
                versLink = "http://updates.example/getversion.php?s=" & AppSeries & "&f=" & VersiFirmware
                Debug.Print(versLink)
                ' The firmware check has its own Try, so a failure here is reported without
                ' touching the application branch.
                Try

                    Dim lastVerFirmware = New System.Net.WebClient().DownloadString(versLink)
                    If lastVerFirmware <> "" Then
                        If Val(lastVerFirmware) > 0 Then
                            If Val(lastVerFirmware) <> VersiFirmware Then

                                infoversLink = "http://updates.example/infoversion.php?s=" & AppSeries & "&f=" & lastVerFirmware
                                Dim infoFirmw As String = ""
                                ' A failure to fetch the firmware notes is swallowed. infoFirmw
                                ' stays "", and lstVersion is hidden further down.
                                Try
                                    infoFirmw = New System.Net.WebClient().DownloadString(infoversLink)
                                Catch ex As Exception

                                End Try


                                'Update

                                MsgBox("Terdapat firmware baru, update firmware anda ke versi " & lastVerFirmware, MsgBoxStyle.Information, CaptionApp)

                                'Download update
                                versLink = "https://updates.example/download.php?s=" & AppSeries & "&f=" & lastVerFirmware
                                LinkAppUpdate = versLink

                                ' The candidate version is held here and only copied into
                                ' VersiFirmware by DownloadNewFirmware once a port is chosen. CInt
                                ' rounds "2.5" to 2, and it throws on text such as "3a" even
                                ' though Val accepted it; the inner Catch then reports that
                                ' exception.
                                tempVersionFirmware = CInt(lastVerFirmware)
                                If MsgBox("Apakah anda akan mengupdate secara otomatis?", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                                    btnUpdateFirmware.Visible = False
                                    DownloadNewFirmware(LinkAppUpdate)
                                Else
                                    ' Unlike the application branch, the firmware notes are listed
                                    ' only when the user declines the automatic update.
                                    If infoFirmw <> "" Then
                                        currentLine = Split(infoFirmw, ";")
                                        lstVersion.Items.Clear()
                                        For i = 0 To UBound(currentLine)
                                            If currentLine(i).Length > 3 Then
                                                currentLine(i) = Replace(currentLine(i), Chr(9), "")
                                                currentLine(i) = Replace(currentLine(i), Chr(13), "")
                                                currentLine(i) = Replace(currentLine(i), Chr(10), "")
                                                lstVersion.Items.Add(currentLine(i))
                                            End If
                                        Next
                                        lstVersion.Visible = True
                                    Else
                                        lstVersion.Visible = False
                                    End If
                                    btnUpdateFirmware.Visible = True
                                End If


                                picInfoVersi.ImageLocation = LocBgInfoVersi
                                SetToLeft(pnlInfoVersi)
                                SlideRight(pnlHome)

                                SlideFromLeftToCenter(pnlInfoVersi)
                            Else
                                btnUpdateFirmware.Visible = False
                            End If
                        Else
                            btnUpdateFirmware.Visible = False
                        End If
                    End If
                Catch ex As Exception
                    ' A non-zero InStr result counts as True, so any message containing the
                    ' lowercase text "null" is silently dropped. The comparison is case-sensitive.
                    If InStr(Err.Description, "null") Then

                    Else
                        MsgBox(Err.Description, MsgBoxStyle.Information, CaptionApp)
                    End If
                End Try


            End If
        Catch ex As Exception
            If InStr(Err.Description, "null") Then

            Else
                MsgBox(Err.Description, MsgBoxStyle.Information, CaptionApp)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Runs the same application version query as CekLastVersion but without prompts, the firmware
    ''' check or panel animation. It fills lstVersion, stores the download link and shows
    ''' btnUpdateManual only when the server returns a different positive version. Every exception
    ''' message is shown to the user.
    ''' </summary>
    Private Sub GetLastVersion()
        Dim versLink As String = ""
        Dim infoversLink As String = ""
        Dim statInfoVersi As String
        Dim currentLine() As String
        versLink = "http://updates.example/getversion.php?s=" & AppSeries & "&v=" & VersiAplikasi
        Dim lastVersion As String
        Try

            lastVersion = New System.Net.WebClient().DownloadString(versLink)
            If lastVersion <> "" Then
                If Val(lastVersion) > 0 Then
                    If Val(lastVersion) <> VersiAplikasi Then

                        infoversLink = "http://updates.example/infoversion.php?s=" & AppSeries & "&v=" & lastVersion
                        Debug.Print(infoversLink)
                        statInfoVersi = New System.Net.WebClient().DownloadString(infoversLink)
                        'Update


                        'Download update
                        versLink = "https://updates.example/download.php?s=" & AppSeries & "&v=" & lastVersion
                        ' An empty notes reply splits into a single empty segment, which the
                        ' length filter drops, leaving the list empty.
                        currentLine = Split(statInfoVersi, ";")
                        lstVersion.Items.Clear()
                        For i = 0 To UBound(currentLine)
                            If currentLine(i).Length > 3 Then
                                currentLine(i) = Replace(currentLine(i), Chr(9), "")
                                currentLine(i) = Replace(currentLine(i), Chr(13), "")
                                currentLine(i) = Replace(currentLine(i), Chr(10), "")
                                lstVersion.Items.Add(currentLine(i))
                            End If
                        Next
                        ' The link is stored only after the notes have loaded. If the notes
                        ' download throws, LinkAppUpdate keeps its previous value.
                        LinkAppUpdate = versLink

                        btnUpdateManual.Visible = True

                    Else
                        btnUpdateManual.Visible = False
                    End If
                Else
                    btnUpdateManual.Visible = False

                End If
            Else
                btnUpdateManual.Visible = False
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, CaptionApp)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the raw notes text for the given application version. There is no Try, so network
    ''' exceptions propagate to the caller. VB string comparison treats Nothing as equal to "", so a
    ''' Nothing reply is returned as "".
    ''' </summary>
    Public Function GetInfoVersion(VersiApp As String) As String
        Dim versLink As String = ""
        Dim infoversLink As String = ""
        Dim statInfoVersi As String
        infoversLink = "http://updates.example/infoversion.php?s=" & AppSeries & "&v=" & VersiApp
        Debug.Print(versLink)
        statInfoVersi = New System.Net.WebClient().DownloadString(infoversLink)
        If statInfoVersi <> "" Then
            Return statInfoVersi
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Works the same way as GetInfoVersion but uses the f parameter, so it returns firmware notes.
    ''' </summary>
    Public Function GetInfoFirmware(VersiFirm As String) As String
        Dim versLink As String = ""
        Dim infoversLink = ""
        Dim statInfoVersi As String
        infoversLink = "http://updates.example/infoversion.php?s=" & AppSeries & "&f=" & VersiFirm
        Debug.Print(versLink)
        statInfoVersi = New System.Net.WebClient().DownloadString(infoversLink)
        If statInfoVersi <> "" Then
            Return statInfoVersi
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Fetches the ";"-separated list of all application versions, fills frmUpdateManual.listVersi
    ''' and shows that form modally. Versions numerically above VersiAplikasi get " - download"
    ''' appended. listInfoVersi is cleared but not filled here. The download is outside any Try, so
    ''' network errors reach the caller, and an empty reply shows no dialog at all.
    ''' </summary>
    Private Sub GetListVersion()
        Dim lVersLink = ""
        Dim lInfoVerLink = ""

        lVersLink = "http://updates.example/getversion.php?s=" & AppSeries & "&a=list"
        Debug.Print(lVersLink)
        Dim statVers As String = New System.Net.WebClient().DownloadString(lVersLink)
        If statVers <> "" Then
            Dim currVersi() = Split(statVers, ";")
            frmUpdateManual.listVersi.Items.Clear()
            frmUpdateManual.listInfoVersi.Items.Clear()
            ' Tabs, CR and LF are stripped before the length test, the reverse of the order in
            ' CekLastVersion. Only entries longer than four characters are kept: "10.25" stays,
            ' while an empty trailing segment is dropped.
            For i = 0 To UBound(currVersi)
                currVersi(i) = Replace(currVersi(i), Chr(9), "")
                currVersi(i) = Replace(currVersi(i), Chr(13), "")
                currVersi(i) = Replace(currVersi(i), Chr(10), "")
                Try
                    If currVersi(i).Length > 4 Then

                        ' The comparison is numeric, so "10.3" ranks above 9.8. The suffix becomes
                        ' part of the item text, so code that reads the selection gets "10.3 -
                        ' download" rather than the bare version.
                        If Val(currVersi(i)) > VersiAplikasi Then
                            frmUpdateManual.listVersi.Items.Add(currVersi(i) & " - " & "download")
                        Else
                            frmUpdateManual.listVersi.Items.Add(currVersi(i))
                        End If

                    End If
                Catch ex As Exception

                End Try


            Next
            frmUpdateManual.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors GetListVersion with the a=firm list and frmUpdateFirmwareManual, comparing against
    ''' VersiFirmware. The length threshold here is above one character, so "12" is kept and a
    ''' single digit such as "7" is skipped.
    ''' </summary>
    Private Sub GetListFirmware()
        Dim lVersLink = ""
        Dim lInfoVerLink = ""


        lVersLink = "http://updates.example/getversion.php?s=" & AppSeries & "&a=firm"
        Debug.Print(lVersLink)
        Dim statVers As String = New System.Net.WebClient().DownloadString(lVersLink)
        If statVers <> "" Then
            Dim currVersi() = Split(statVers, ";")
            frmUpdateFirmwareManual.listVersi.Items.Clear()
            frmUpdateFirmwareManual.listInfoVersi.Items.Clear()
            For i = 0 To UBound(currVersi)
                currVersi(i) = Replace(currVersi(i), Chr(9), "")
                currVersi(i) = Replace(currVersi(i), Chr(13), "")
                currVersi(i) = Replace(currVersi(i), Chr(10), "")

                Try
                    If currVersi(i).Length > 1 Then
                        If Val(currVersi(i)) > VersiFirmware Then
                            frmUpdateFirmwareManual.listVersi.Items.Add(currVersi(i) & " - " & "download")
                        Else
                            frmUpdateFirmwareManual.listVersi.Items.Add(currVersi(i))
                        End If

                    End If
                Catch ex As Exception

                End Try


            Next
            frmUpdateFirmwareManual.ShowDialog()

        End If
    End Sub
    ''' <summary>
    ''' Returns the text after the last backslash. A path with no backslash comes back whole, and a
    ''' trailing backslash yields "".
    ''' </summary>
    Private Function GetFileNameFromPath(pathFile As String) As String
        Dim finame() As String
        finame = Split(pathFile, "\")
        Return finame(UBound(finame))
    End Function
    ''' <summary>
    ''' Writes a one-line batch file that runs 7z with x (extract with full paths) and -y (answer
    ''' yes to all prompts) on the quoted path, then runs it and waits for it to finish. If both
    ''' setup files exist afterwards, Yes launches the setup and End stops the application
    ''' immediately without raising form closing events. No deletes both setup files instead.
    ''' </summary>
    Public Sub UnZip(ByVal filePath As String)
        Dim batchCommand As String = "7z x -y """ & filePath & """"
        ' Removing the old batch file first means the wait loop below can only end once the new
        ' file has been written.
        If File.Exists(LocBat) Then
            File.Delete(LocBat)
        End If
        anString.SaveFilex(LocBat, batchCommand)
        While Not File.Exists(LocBat)

        End While
        TimerManual(dutyCycle1s)

        ' Passing True for Wait blocks until the batch exits, with no timeout. This is why the
        ' existence checks that follow see the extracted files.
        Call Shell("""" & LocBat & """", vbNormalFocus, True)
        If File.Exists(LocFileUpdateSetup) And File.Exists(LocFileUpdateSetupMSI) Then
            If MsgBox("Terdapat aplikasi yang baru, klik YES untuk instal aplikasi dan klik NO untuk mengabaikan instalasi", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                Call Shell("""" & LocFileUpdateSetup & """")
                End
            Else
                File.Delete(LocFileUpdateSetup)
                File.Delete(LocFileUpdateSetupMSI)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Downloads firmware to avrdudeHexx, then replaces avrdudeHex with it. On Yes with the serial
    ''' port closed, it asks for a port and, if one is chosen, commits tempVersionFirmware, saves
    ''' the configuration and shows frmFirmware. A download error closes the wait form, shows the
    ''' message and returns.
    ''' </summary>
    Sub DownloadNewFirmware(ByVal sURL As String)
        frmDownloadWait.Show()
        Dim clsClient As New WebClient
        Try
            clsClient.DownloadFile(sURL, avrdudeHexx)
        Catch ex As Exception
            frmDownloadWait.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information, CaptionApp)
            Return
        End Try

        Application.DoEvents()

        If File.Exists(avrdudeHexx) Then
            ' The target is deleted, the temp file is copied over with overwrite, and the temp
            ' file is removed. That leaves only avrdudeHex for the next download.
            File.Delete(avrdudeHex)
            File.Copy(avrdudeHexx, avrdudeHex, True)
            File.Delete(avrdudeHexx)
            frmDownloadWait.Close()
            If MsgBox("Berhasil mengunduh firmware baru, klik YES jika ingin menyimpannya. Untuk instal firmware, aplikasi utama akan menutup secara otomatis dan akan masuk otomatis pada mode instal firmware.", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                If Not serial.IsOpen Then


                    PortChoise()
                    If PortNumber > 0 Then
                        ' The version is committed only after a port number above zero is chosen.
                        ' Declining, an open port or no port leaves VersiFirmware unchanged, so
                        ' CekLastVersion will offer the same firmware again.
                        VersiFirmware = tempVersionFirmware
                        SaveConfig()
                        frmFirmware.Show()
                    End If

                End If

            Else
                File.Delete(LocFileUpdateSetup)
                File.Delete(LocFileUpdateSetupMSI)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Downloads the update package to LocFileUpdate and asks the user to close and reopen the
    ''' application to install it. Yes saves the configuration and ends the process. No deletes both
    ''' setup files but keeps LocFileUpdate. The wait form is closed at the end for every path that
    ''' does not end the process.
    ''' </summary>
    Sub DownloadNewVersion(ByVal sURL As String)
        frmDownloadWait.Show()
        Dim clsClient As New WebClient
        Try
            clsClient.DownloadFile(sURL, LocFileUpdate)
        Catch ex As Exception
            frmDownloadWait.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information, CaptionApp)
            Exit Sub
        End Try

        Application.DoEvents()

        If File.Exists(LocFileUpdate) Then
            If MsgBox("Terdapat aplikasi yang baru, klik YES untuk menutup aplikasi sekarang dan bukalah aplikasi kembali untuk instalasi update terbaru.", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                ' End skips the form closing events, so SaveConfig has to run first or the current
                ' settings would be lost.
                SaveConfig()
                End
            Else
                File.Delete(LocFileUpdateSetup)
                File.Delete(LocFileUpdateSetupMSI)
            End If
        End If
        frmDownloadWait.Close()
    End Sub

    ''' <summary>
    ''' Kills every running process whose name, which excludes the .exe extension, matches the
    ''' literal case-insensitively; the third argument True makes String.Compare ignore case. An
    ''' exception from Kill is not caught here.
    ''' </summary>
    Private Sub KillBesekotisOld()
        Dim p As System.Diagnostics.Process
        For Each p In System.Diagnostics.Process.GetProcesses
            If (String.Compare(p.ProcessName, "Besekotis G-Series", True) = 0) Then
                p.Kill()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works the same way as KillBesekotisOld, but matches the updater process name instead.
    ''' </summary>
    Private Sub KillBesekotisUpdater()
        Dim p As System.Diagnostics.Process
        For Each p In System.Diagnostics.Process.GetProcesses
            If (String.Compare(p.ProcessName, "Besekotis Updater", True) = 0) Then
                p.Kill()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Kills the updater process first, then downloads from LinkAppUpdate as set by CekLastVersion
    ''' or GetLastVersion. If neither has set the link, the download fails and DownloadNewVersion
    ''' shows the exception message.
    ''' </summary>
    Private Sub btnUpdateManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        KillBesekotisUpdater()
        DownloadNewVersion(LinkAppUpdate)
    End Sub

    ''' <summary>
    ''' Overwrites the selected day's schedule with 64 empty slots, then reloads it. Day 3, slot 7
    ''' produces "03 07 -- -- -- -- --", and the lines are joined with CRLF. A HariTerpilih value
    ''' outside 1 to 7 writes no file but still calls LoadJadwal.
    ''' </summary>
    Private Sub tmsKosongkan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tmsKosongkan.Click
        Dim perjam As Integer = HariTerpilih
        Dim listDurasi = ""
        Dim I As Integer, t As String
        For I = 1 To 64
            UpdatePicProgress(I, 64, 5000)
            t = Format(perjam, "00") & " " & Format(I, "00") & " -- " & "-- -- -- --"
            If listDurasi = "" Then
                listDurasi = t
            Else
                listDurasi = listDurasi & vbCrLf & t
            End If
        Next
        Select Case HariTerpilih
            Case 1
                anString.SaveFilex(LocJadwal_1, listDurasi)
            Case 2
                anString.SaveFilex(LocJadwal_2, listDurasi)
            Case 3
                anString.SaveFilex(LocJadwal_3, listDurasi)
            Case 4
                anString.SaveFilex(LocJadwal_4, listDurasi)
            Case 5
                anString.SaveFilex(LocJadwal_5, listDurasi)
            Case 6
                anString.SaveFilex(LocJadwal_6, listDurasi)
            Case 7
                anString.SaveFilex(LocJadwal_7, listDurasi)
        End Select
        LoadJadwal(HariTerpilih)
    End Sub
    ''' <summary>
    ''' Acts only when exactly one row is selected. The file name comes from the fourth column and
    ''' is joined to LocDirVoice by plain concatenation, so LocDirVoice must end with a path
    ''' separator.
    ''' </summary>
    Private Sub tbVoice_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbVoice.MouseDoubleClick
        Dim jumlahTerpilih As Integer
        Dim fileVoice As String
        jumlahTerpilih = tbVoice.SelectedItems.Count
        If jumlahTerpilih = 1 Then
            fileVoice = LocDirVoice & tbVoice.SelectedItems(0).SubItems(3).Text
            wmp.URL = fileVoice
        End If
    End Sub

    Private Sub BerhentiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub tbKonversi_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tbKonversi.MouseClick
        If e.Button = MouseButtons.Right Then
            ' MousePosition is in screen coordinates, which is what this Show overload expects, so
            ' the menu opens at the cursor.
            cmsEditorKonversi.Show(MousePosition)
        End If
    End Sub

    Private Sub tbKonversi_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbKonversi.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' Converts the selected row's WAV file with ConvertWav2Ad4 and treats an empty first line of
    ''' the result as success. The converter output is copied to an address-named .ad4 file and the
    ''' original output is deleted. The row's status and size are updated, then the code checks for
    ''' the microSD card. For address "12", sAddrStr is "012" and the target is LocDirVoice &amp;
    ''' "012.ad4", while the status and size setters are keyed by the unprefixed "12".
    ''' </summary>
    Private Sub KonversiFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KonversiFileToolStripMenuItem.Click
        Dim jumlahTerpilih As Integer
        Dim sAddrStr As String = ""
        Dim sAddr As String
        Dim sFileName As String
        jumlahTerpilih = tbKonversi.SelectedItems.Count
        If jumlahTerpilih = 1 Then
            silentLoadingMicroSD = True
            sAddrStr = "0" & tbKonversi.SelectedItems(0).SubItems(0).Text
            sAddr = tbKonversi.SelectedItems(0).SubItems(0).Text
            sFileName = tbKonversi.SelectedItems(0).SubItems(3).Text
            Dim fileHasilKonversi As String, fileAD4 As String
            ' The name is lowercased before the ".wav" argument is applied, so an upper-case
            ' extension such as "Bell.WAV" also matches.
            fileHasilKonversi = LocDirVoice & anString.GetStringBeforeChar(LCase(tbKonversi.SelectedItems(0).SubItems(3).Text), ".wav") & ".AD4"
            fileAD4 = LocDirVoice & sAddrStr & ".ad4"
            Dim hasil As String
            hasil = ConvertWav2Ad4(sAddrStr, sFileName)
            hasil = anString.GetStringBeforeChar(hasil, vbCrLf)
            Application.DoEvents()
            If hasil = "" Then
                ' Any stale address file is removed first, so the copy loop cannot keep an earlier
                ' conversion.
                If File.Exists(fileAD4) Then
                    File.Delete(fileAD4)
                End If

                If File.Exists(fileHasilKonversi) Then
                    SetStatusFromAddr(sAddr, "Telah Dikonversi")
                    Dim t As Int64
                    ' Copies when the target is missing, and deletes and recopies when it exists
                    ' with zero length. The loop exits once the target has a non-zero size. After
                    ' 30,000,000 passes the row is marked unconverted and the handler exits.
                    While True
                        If Not File.Exists(fileAD4) Then
                            File.Copy(fileHasilKonversi, fileAD4)
                            Application.DoEvents()
                        Else
                            Dim copiedFile As New FileInfo(fileAD4)
                            Dim copiedBytes As Int64 = copiedFile.Length
                            If copiedBytes <= 0 Then
                                File.Delete(fileAD4)
                                File.Copy(fileHasilKonversi, fileAD4)
                                Application.DoEvents()
                            Else
                                Exit While
                            End If
                        End If
                        t += 1
                        If t = 30000000 Then
                            SetStatusFromAddr(sAddr, "Belum Dikonversi")
                            MsgBox("Gagal mengkonversi file (" & fileHasilKonversi & ")", MsgBoxStyle.Critical, CaptionApp)
                            Exit Sub
                        End If
                    End While
                    t = 0
                    ' File.Delete does not throw when the file is already gone, so the existence
                    ' check ends the loop. Only thrown attempts, such as those on a still-locked
                    ' file, are counted, and 10,000 failures abort the handler.
                    While True
                        Try
                            File.Delete(fileHasilKonversi)
                        Catch ex As Exception
                            t += 1
                            If t >= 10000 Then
                                SetStatusFromAddr(sAddr, "Belum Dikonversi")
                                MsgBox("Gagal menghapus file (" & fileHasilKonversi & ")", MsgBoxStyle.Critical, CaptionApp)
                                Exit Sub
                            End If

                        End Try
                        If Not File.Exists(fileHasilKonversi) Then
                            Exit While
                        End If

                    End While
                    Dim f As New FileInfo(fileAD4)

                    Dim bytes As Int64
                    bytes = f.Length
                    SetSizeAd4FromAddr(sAddr, bytes)
                Else
                    ' The converter reported success but the expected output is missing, so the
                    ' row's status shows the path it looked for.
                    SetStatusFromAddr(sAddr, fileHasilKonversi)
                End If
            Else
                SetStatusFromAddr(sAddr, hasil)
            End If

            ' The card check runs whatever the conversion outcome. Verification and
            ' remaining-space calculation happen only when the user answers Yes.
            If LoadingMicroSD() Then


                If MsgBox("Konversi suara nomor " & sAddrStr & " telah selesai. " & vbCrLf & "Apakah ingin verifikasi konversi sekarang?" & vbCrLf & "Klik YES jika ingin verifikasi" & vbCrLf & "atau klik NO jika ingin melanjutkan konversi suara lainnya", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                    UpdateSoundListKonversi()
                    HitungSisaMemoriMicroSD()
                End If
            Else
                btnKonversiSimpan.Enabled = False
                MsgBox("Silahkan pasang microSD terlebih dahulu." & vbCrLf & "Buka tutup bel bagian belakang menggunakan obeng." & vbCrLf & "Kemudian ambil microSD dengan cara menekan ke arah tulisan dan pasang ke cardReader di komputer.", MsgBoxStyle.Information, CaptionApp)
            End If
            silentLoadingMicroSD = False
        End If
    End Sub

End Class
