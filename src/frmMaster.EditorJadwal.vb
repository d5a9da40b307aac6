Imports System.IO
Imports System.Data.OleDb
Imports DevComponents.DotNetBar

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the schedule lines of day hari either to day tujuan or, when tujuan is 0, to every
    ''' other day from 1 to 7. Each line keeps fields 1 to 6 and gets "0" followed by the target day
    ''' as field 0. Lines with fewer than seven space-separated fields are dropped. Example: "03 05
    ''' 04 30 01 00 01" copied to day 5 becomes "05 05 04 30 01 00 01". Each target file is
    ''' overwritten, not merged.
    ''' </summary>
    Private Sub CopyJadwal(ByVal hari As Integer, ByVal tujuan As Integer)
        Dim data As String = ""

        ' A hari outside 1 to 7 leaves data empty, so every target file is then saved empty.
        If hari = 1 Then
            data = anString.OpenFilex(LocJadwal_1)
        ElseIf hari = 2 Then
            data = anString.OpenFilex(LocJadwal_2)
        ElseIf hari = 3 Then
            data = anString.OpenFilex(LocJadwal_3)
        ElseIf hari = 4 Then
            data = anString.OpenFilex(LocJadwal_4)
        ElseIf hari = 5 Then
            data = anString.OpenFilex(LocJadwal_5)
        ElseIf hari = 6 Then
            data = anString.OpenFilex(LocJadwal_6)
        ElseIf hari = 7 Then
            data = anString.OpenFilex(LocJadwal_7)
        End If


        Dim dlines() As String = Split(data, vbCrLf)
        Dim splines() As String

        Dim DontCopy As String = ""

        If tujuan <> 0 Then ' copy ke satu hari
            data = ""
            For i = 0 To UBound(dlines, 1)
                ' Progress is reported against the last line index minus one.
                UpdatePicProgress(i, UBound(dlines, 1) - 1, 500)
                If dlines(i) <> "" Then
                    splines = Split(dlines(i), " ")

                    If UBound(splines, 1) >= 6 Then
                        If data = "" Then
                            ' The "0" prefix gives a two-digit day for 1 to 7. Example: tujuan 4
                            ' gives "04".
                            data = "0" & tujuan & " " & splines(1) & " " & splines(2) & " " & splines(3) & " " & splines(4) & " " & splines(5) & " " & splines(6)
                        Else
                            data = data & vbCrLf & "0" & tujuan & " " & splines(1) & " " & splines(2) & " " & splines(3) & " " & splines(4) & " " & splines(5) & " " & splines(6)
                        End If
                    End If
                End If

            Next
            ' A tujuan above 7 builds the lines but saves nothing.
            If tujuan = 1 Then
                anString.SaveFilex(LocJadwal_1, data)
            ElseIf tujuan = 2 Then
                anString.SaveFilex(LocJadwal_2, data)
            ElseIf tujuan = 3 Then
                anString.SaveFilex(LocJadwal_3, data)
            ElseIf tujuan = 4 Then
                anString.SaveFilex(LocJadwal_4, data)
            ElseIf tujuan = 5 Then
                anString.SaveFilex(LocJadwal_5, data)
            ElseIf tujuan = 6 Then
                anString.SaveFilex(LocJadwal_6, data)
            ElseIf tujuan = 7 Then
                anString.SaveFilex(LocJadwal_7, data)
            End If

        Else ' copy ke semua hari kecuali dirinya sendiri
            For j = 1 To 7
                If j <> hari Then
                    data = ""
                    ' Reset for each target day, so the duplicate check below starts fresh for
                    ' every file.
                    DontCopy = ""
                    For i = 0 To UBound(dlines, 1)
                        UpdatePicProgress(i, UBound(dlines, 1) - 1, 500)
                        If dlines(i) <> "" Then
                            splines = Split(dlines(i), " ")

                            If UBound(splines, 1) >= 6 Then
                                ' A line whose field 1 equals that of the line just before it is
                                ' skipped, so consecutive duplicates of a number are copied only
                                ' once. This check exists only when copying to all days.
                                If DontCopy <> splines(1) Then
                                    DontCopy = splines(1)
                                    If data = "" Then
                                        data = "0" & j & " " & splines(1) & " " & splines(2) & " " & splines(3) & " " & splines(4) & " " & splines(5) & " " & splines(6)
                                    Else
                                        data = data & vbCrLf & "0" & j & " " & splines(1) & " " & splines(2) & " " & splines(3) & " " & splines(4) & " " & splines(5) & " " & splines(6)
                                    End If

                                End If
                            End If
                        End If
                    Next
                    If j = 1 Then
                        anString.SaveFilex(LocJadwal_1, data)
                    ElseIf j = 2 Then
                        anString.SaveFilex(LocJadwal_2, data)
                    ElseIf j = 3 Then
                        anString.SaveFilex(LocJadwal_3, data)
                    ElseIf j = 4 Then
                        anString.SaveFilex(LocJadwal_4, data)
                    ElseIf j = 5 Then
                        anString.SaveFilex(LocJadwal_5, data)
                    ElseIf j = 6 Then
                        anString.SaveFilex(LocJadwal_6, data)
                    ElseIf j = 7 Then
                        anString.SaveFilex(LocJadwal_7, data)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' A right click opens the editor menu. The read and write items show only while the serial
    ''' port is open, because both send commands over it.
    ''' </summary>
    Private Sub tbSchedule_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbSchedule.MouseClick
        If e.Button = MouseButtons.Right Then
            If serial.IsOpen Then
                BacaToolStripMenuItem.Visible = True
                TulisToolStripMenuItem.Visible = True
            Else
                BacaToolStripMenuItem.Visible = False
                TulisToolStripMenuItem.Visible = False
            End If
            cmsEditorJadwal.Show(MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' The day numbers follow the menu items: 1 is minggu, 2 is senin, and so on up to 7 for sabtu.
    ''' </summary>
    Private Sub tsmSenin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSenin.Click
        CopyJadwal(HariTerpilih, 2)
        MsgBox("Jadwal berhasil digandakan ke hari senin", MsgBoxStyle.Information, CaptionApp)
    End Sub

    Private Sub tsmSelasa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSelasa.Click
        CopyJadwal(HariTerpilih, 3)
        MsgBox("Jadwal berhasil digandakan ke hari selasa", MsgBoxStyle.Information, CaptionApp)
    End Sub

    Private Sub tsmRabu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRabu.Click
        CopyJadwal(HariTerpilih, 4)
        MsgBox("Jadwal berhasil digandakan ke hari rabu", MsgBoxStyle.Information, CaptionApp)
    End Sub

    Private Sub tsmKamis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmKamis.Click
        CopyJadwal(HariTerpilih, 5)
        MsgBox("Jadwal berhasil digandakan ke hari kamis", MsgBoxStyle.Information, CaptionApp)
    End Sub

    Private Sub tsmJumat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmJumat.Click
        CopyJadwal(HariTerpilih, 6)
        MsgBox("Jadwal berhasil digandakan ke hari jum'at", MsgBoxStyle.Information, CaptionApp)
    End Sub

    Private Sub tsmSabtu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSabtu.Click
        CopyJadwal(HariTerpilih, 7)
        MsgBox("Jadwal berhasil digandakan ke hari sabtu", MsgBoxStyle.Information, CaptionApp)
    End Sub

    Private Sub tsmMinggu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinggu.Click
        CopyJadwal(HariTerpilih, 1)
        MsgBox("Jadwal berhasil digandakan ke hari minggu", MsgBoxStyle.Information, CaptionApp)
    End Sub

    ''' <summary>
    ''' Passing 0 copies to every day except the selected one.
    ''' </summary>
    Private Sub tsmSemua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSemua.Click
        CopyJadwal(HariTerpilih, 0)
        MsgBox("Jadwal berhasil digandakan ke semua hari", MsgBoxStyle.Information, CaptionApp)
    End Sub

    ''' <summary>
    ''' Removes the selected rows from the shown day and saves a 64-slot list. Kept rows are
    ''' renumbered from 01 in their order, and every remaining slot gets a "-- -- -- -- --"
    ''' placeholder numbered by its slot. sinkron walks the table rows, while i walks the slots.
    ''' </summary>
    Private Sub tmsHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmsHapus.Click
        Dim z1, buferRaw, nomor As String
        Dim Index, sinkron As Integer
        z1 = ""
        buferRaw = ""
        nomor = ""
        Index = 0
        sinkron = 0
        For i = 1 To 64
            If i > tbSchedule.Items.Count Then
                z1 = Format(HariTerpilih, "00") & " " & Format(i, "00") & " -- -- -- -- --"
                buferRaw = buferRaw & vbCrLf & z1
                Debug.Print(buferRaw)
            Else
                If sinkron >= tbSchedule.Items.Count Then
                    z1 = Format(HariTerpilih, "00") & " " & Format(i, "00") & " -- -- -- -- --"
                    buferRaw = buferRaw & vbCrLf & z1
                    Debug.Print(buferRaw)
                Else
                    If tbSchedule.Items(sinkron).Selected = True Then
                        ' Stepping i back reuses the slot for the next row, so removed rows leave
                        ' no gap. Example with three rows where the second is selected: rows 1 and
                        ' 3 become 01 and 02, and slots 03 to 64 become placeholders.
                        i = i - 1
                    Else
                        Index = Index + 1
                        If Index < 10 Then
                            nomor = "0" & Index
                        Else
                            nomor = Index
                        End If
                        If buferRaw = "" Then
                            ' When column 3 contains "-", its two fields are written as "-- --".
                            ' Otherwise its first character becomes "0x" and the next two
                            ' characters become the last field, so "105" gives "01 05".
                            If InStr("x" & tbSchedule.Items(sinkron).SubItems(2).Text, "-") <> 0 Then
                                z1 = nomor & " " & tbSchedule.Items(sinkron).SubItems(1).Text & " -- --"
                            Else
                                z1 = nomor & " " & tbSchedule.Items(sinkron).SubItems(1).Text & " 0" & Mid(tbSchedule.Items(sinkron).SubItems(2).Text, 1, 1) & " " & Mid(tbSchedule.Items(sinkron).SubItems(2).Text, 2, 2)
                            End If
                            ' The colon in the time becomes a space, so "04:30" turns into two
                            ' fields, and the two-digit day is put in front.
                            z1 = Format(HariTerpilih, "00") & " " & Replace(z1, ":", " ")
                            buferRaw = z1
                        Else
                            If InStr("x" & tbSchedule.Items(sinkron).SubItems(2).Text, "-") <> 0 Then
                                z1 = nomor & " " & tbSchedule.Items(sinkron).SubItems(1).Text & " -- --"
                            Else
                                z1 = nomor & " " & tbSchedule.Items(sinkron).SubItems(1).Text & " 0" & Mid(tbSchedule.Items(sinkron).SubItems(2).Text, 1, 1) & " " & Mid(tbSchedule.Items(sinkron).SubItems(2).Text, 2, 2)
                            End If
                            z1 = Format(HariTerpilih, "00") & " " & Replace(z1, ":", " ")
                            buferRaw = buferRaw & vbCrLf & z1
                        End If
                    End If
                    sinkron = sinkron + 1
                End If
            End If
        Next
        ' When HariTerpilih is outside 1 to 7, nothing is saved, but LoadJadwal still runs.
        If HariTerpilih = 1 Then
            anString.SaveFilex(LocJadwal_1, buferRaw)
        ElseIf HariTerpilih = 2 Then
            anString.SaveFilex(LocJadwal_2, buferRaw)
        ElseIf HariTerpilih = 3 Then
            anString.SaveFilex(LocJadwal_3, buferRaw)
        ElseIf HariTerpilih = 4 Then
            anString.SaveFilex(LocJadwal_4, buferRaw)
        ElseIf HariTerpilih = 5 Then
            anString.SaveFilex(LocJadwal_5, buferRaw)
        ElseIf HariTerpilih = 6 Then
            anString.SaveFilex(LocJadwal_6, buferRaw)
        ElseIf HariTerpilih = 7 Then
            anString.SaveFilex(LocJadwal_7, buferRaw)
        End If
        LoadJadwal(HariTerpilih)
    End Sub


    ''' <summary>
    ''' Sends an SSC command only when exactly one row is selected. With none or several selected,
    ''' nothing is sent.
    ''' </summary>
    Private Sub TulisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TulisToolStripMenuItem.Click
        Dim CommandString As String = ""
        Dim indexer, indexedSelected As Integer
        indexedSelected = tbSchedule.SelectedItems.Count

        If indexedSelected = 1 Then ' tulis jadwal per item

            'SSC=0xx HH MM M EE 


            CommandString = "SSC=0" & HariTerpilih & " " & tbSchedule.SelectedItems(0).SubItems(0).Text & " " & Replace(tbSchedule.SelectedItems(0).SubItems(1).Text, ":", " ") & " 0" & Mid(tbSchedule.SelectedItems(0).SubItems(2).Text, 1, 1) & " " & Mid(tbSchedule.SelectedItems(0).SubItems(2).Text, 2, 2)

            ' ------ next index ------

            For indexer = 0 To tbSchedule.Items.Count - 1
                ' Finds the selected row by its number in column 1, then appends a last field
                ' taken from the row after it: 01 when that row's time holds "--" and 00
                ' otherwise. Example: day 3, row 05, time 04:30, column 3 "100", followed by a
                ' filled row, gives "SSC=03 05 04 30 01 00 00".
                If tbSchedule.Items(indexer).SubItems(0).Text = tbSchedule.SelectedItems(0).SubItems(0).Text Then
                    If indexer < tbSchedule.Items.Count - 1 Then
                        If InStr("x" & tbSchedule.Items(indexer + 1).SubItems(1).Text, "--") > 0 Then
                            CommandString = CommandString & " " & "01"
                        Else
                            CommandString = CommandString & " " & "00"
                        End If

                    Else
                        CommandString = CommandString & " " & "01" ' jadwal terakhir dipaksa On
                    End If
                    Exit For
                End If
            Next

            ' -------------------
            bufferSerialCommand = ""
            ' Both buffers are set before SerialSendData, so they are already in place when a
            ' reply comes in.
            bufferSerialCompare = "SSC OK"
            SerialSendData(CommandString)
        End If
    End Sub

    Private Sub BacaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BacaToolStripMenuItem.Click
        Dim CommandString As String = ""
        Dim indexedSelected As Integer
        indexedSelected = tbSchedule.SelectedItems.Count


        ' Needs exactly one selected row, but the command always asks for slot 00 of the day,
        ' whichever row is selected.
        If indexedSelected = 1 Then ' baca jadwal per item

            'GSC=0xx HH 

            CommandString = "GSC=0" & HariTerpilih & " 00"
            bufferSerialCommand = ""
            bufferSerialCompare = "GSC OK"
            SerialSendData(CommandString)
        End If
    End Sub

    ''' <summary>
    ''' Asks the update service for the latest firmware version. When the reply is a positive number
    ''' that differs from VersiFirmware, it fetches the version notes, fills lstVersion, offers an
    ''' automatic download and slides the version panel in.
    ''' </summary>
    Private Sub CekLastVersionFirm()
        Dim tmp, tmp2, z1 As String
        Dim vers() As String
        tmp = ""
        tmp2 = ""
        tmp = "http://updates.example/getfirmware.php?s=" & AppSeries & "&f=" & VersiFirmware
        Try
            z1 = New System.Net.WebClient().DownloadString(tmp)
            If z1 <> "" Then
                ' Val reads only a leading number, so a non-numeric reply gives 0 and hides the
                ' manual-update button.
                If Val(z1) > 0 Then
                    If Val(z1) <> VersiFirmware Then
                        ' download file ini versioning
                        tmp2 = "http://updates.example/infofirmware.php?s=" & AppSeries & "&f=" & VersiFirmware

                        Dim tz As String
                        tz = New System.Net.WebClient().DownloadString(tmp2)

                        MsgBox("Terdapat firmware baru cylano, update firmware anda", MsgBoxStyle.Information, CaptionApp)
                        ' The download link is built with the returned version z1, not the current
                        ' one.
                        tmp = "https://updates.example/download.php?s=" & AppSeries & "&f=" & z1
                        LinkAppUpdate = tmp

                        ' The notes are split on ";", and an entry is listed only when it converts
                        ' to a number above 3. CDbl raises an error on text that is not a number,
                        ' which ends in the Catch below.
                        vers = Split(tz, ";")
                        lstVersion.Items.Clear()
                        For i = 0 To UBound(vers)
                            If CDbl(vers(i)) > 3 Then
                                vers(i) = Replace(vers(i), vbTab, "")
                                vers(i) = Replace(vers(i), vbCr, "")
                                vers(i) = Replace(vers(i), vbLf, "")
                                lstVersion.Items.Add(vers(i))
                            End If
                        Next
                        ' Yes hides the manual button and starts DownloadNewVersion. No leaves the
                        ' button visible so the update can be started later.
                        If MsgBox("Apakah anda akan mengupdate secara otomatis?", MsgBoxStyle.YesNo, CaptionApp) = MsgBoxResult.Yes Then
                            ' download file exe terbaru
                            btnUpdateManual.Visible = False
                            DownloadNewVersion(LinkAppUpdate)
                        Else
                            btnUpdateManual.Visible = True
                        End If
                        ' pnlInfoVersi is placed by SetToLeft before either slide starts, and
                        ' pnlHome slides out before the info panel slides to the centre.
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
            End If
        Catch ex As Exception
            ' Any download or conversion error is shown only in a message box, and the button
            ' states stay as they were.
            MsgBox(Err.Description, MsgBoxStyle.Information, CaptionApp)
        End Try
    End Sub


End Class
