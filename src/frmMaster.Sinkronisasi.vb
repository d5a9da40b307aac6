' Loads and saves the user settings file, and maintains the seven per-day schedule files that the
' bell device is programmed from. Each schedule row begins with a two-digit day and a two-digit
' row number, followed by space-separated fields in which "--" marks an unset value.
' CreateDefaultJpo and EmptySchedule write blank days, and CheckJpo validates one day.
' ExtractBseFile splits a combined file into the day files, and CompileBse joins them back into
' one. The two SendBseToHardware methods load each day into tbSchedule through LoadJadwal and send
' one serial command per filled row. Every schedule loop reports its progress through
' UpdatePicProgress.
Imports System.Threading
Imports WMPLib.WindowsMediaPlayer
Imports DevComponents.DotNetBar.Controls.ProgressBarX

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

#Region " CONFIGURATION "
    'untuk setup
    'sound source
#End Region
#Region " DEKLARASI GLOBAL "
#End Region

    ''' <summary>
    ''' Fills the login, driver, sound and version fields from the config file. It reads the same
    ''' keys that SaveConfig writes, so the two methods must change together.
    ''' </summary>
    Private Sub LoadingConfig()
        Dim isiconfig As String
        Dim sBuff As String = ""
        isiconfig = anString.OpenFilex(LocConfig)
        ' Text without "id:" leaves every setting, including VersiAplikasi, at its current value.
        ' SaveConfig always writes this key, even when the id it stores is empty.
        If InStr(isiconfig, "id:") <> 0 Then '<--- biar sekalian menandakan hanya sekali
            ' Each value is read with its key and vbNewLine as its bounds. SaveConfig ends every
            ' line, the last one too, with vbNewLine, so every value has a closing bound.
            UserID = anString.AntaraKata(isiconfig, "id:", vbNewLine)
            ' Passwords are stored through EnHexMirror in SaveConfig and read back through
            ' DeHexMirror here, so the two calls must stay paired.
            UserPass = anEncode.DeHexMirror(anString.AntaraKata(isiconfig, "ps:", vbNewLine))
            UserPassSave = anEncode.DeHexMirror(anString.AntaraKata(isiconfig, "sp:", vbNewLine))
            DriverName = anString.AntaraKata(isiconfig, "dv:", vbNewLine)

            ' The sound settings are overwritten only when the stored text is non-empty, so an
            ' empty key keeps the value the field already holds.
            sBuff = anString.AntaraKata(isiconfig, "st:", vbNewLine)
            If sBuff <> "" Then SoundType = sBuff

            sBuff = anString.AntaraKata(isiconfig, "ss:", vbNewLine)
            If sBuff <> "" Then SoundSource = sBuff

            sBuff = anString.AntaraKata(isiconfig, "si:", vbNewLine)
            If sBuff <> "" Then SoundInfo = sBuff

            sBuff = anString.AntaraKata(isiconfig, "vf:", vbNewLine)
            ' Converting text to Double with CType uses the current culture and throws on text
            ' that is not numeric. SaveConfig writes the number with & under the same culture.
            If sBuff <> "" Then VersiFirmware = CType(sBuff, Double)

            labInfoVoice.Text = SoundInfo

            sBuff = anString.AntaraKata(isiconfig, "vs:", vbNewLine)
            ' VersiAplikasi always takes labVersion.Text. The file is rewritten only when the
            ' stored text differs, for example stored "1.0" with a label of "1.1" saves vs:1.1, so
            ' the next load finds the versions equal.
            If sBuff <> "" Then
                If sBuff <> labVersion.Text Then
                    VersiAplikasi = CType(labVersion.Text, Double)
                    SaveConfig()
                Else
                    VersiAplikasi = CType(labVersion.Text, Double)
                End If
            Else
                VersiAplikasi = CType(labVersion.Text, Double)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the whole config file from the current fields, one key:value pair per line, using
    ''' the same keys LoadingConfig looks for.
    ''' </summary>
    Public Sub SaveConfig()
        Dim isiConfig As String = ""
        Dim userSimpan As String

        userSimpan = UserID
        ' These two ids are stored as an empty id, so they are not restored on the next load.
        If UserID = "superhide" Or UserID = "superuser" Then userSimpan = ""
        isiConfig = "id:" & userSimpan & vbNewLine
        isiConfig &= "ps:" & anEncode.EnHexMirror(UserPass) & vbNewLine
        isiConfig &= "sp:" & anEncode.EnHexMirror(UserPassSave) & vbNewLine
        isiConfig &= "dv:" & DriverName & vbNewLine
        isiConfig &= "st:" & SoundType & vbNewLine
        isiConfig &= "ss:" & SoundSource & vbNewLine
        isiConfig &= "si:" & SoundInfo & vbNewLine
        ' Doubles joined with & are written using the current culture's decimal separator.
        isiConfig &= "vs:" & VersiAplikasi & vbNewLine
        isiConfig &= "vf:" & VersiFirmware & vbNewLine
        anString.SaveFilex(LocConfig, isiConfig)
    End Sub
#Region " Loading Progress "

    ''' <summary>
    ''' Shows step valnow of valmax on two indicators: picProgress as a pixel width scaled to the
    ''' form, and progbar as a value against its maximum. Callers pass their loop index as valnow.
    ''' </summary>
    Private Sub UpdatePicProgress(ByVal valnow As Long, ByVal valmax As Long, ByVal valwait As Long)
        ' A valmax below 1 (a list of one or two lines) counts as 1, because Me.Width / 0 is
        ' infinite and the Integer conversion throws. Example: a width of 800 and valmax 64 give
        ' 12.5, which rounds to 12, so the bar reaches 768 pixels at step 64.
        Dim pmax As Long = Math.Max(valmax, 1)
        Dim pscale As Integer = CType(Me.Width / pmax, Integer)
        picProgress.Width = CType(valnow * pscale, Integer)
        progbar.Maximum = CType(pmax, Integer)
        progbar.Value = CType(valnow, Integer)
        ' A positive valwait passes to TimerManual after every step. The schedule loops pass 5000,
        ' while CheckJpo passes 0 and skips the call.
        If valwait > 0 Then TimerManual(valwait)

        ' The pixel bar collapses on the final step. This compares against the unclamped valmax,
        ' not pmax.
        If valnow = valmax Then
            picProgress.Width = 0
        End If
    End Sub

#End Region
#Region " Sinkronisasi Data "
    ''' <summary>
    ''' Returns True only when day file hari has at least one row of six or more tokens and every
    ''' such row is either fully blank or fully filled. At the first partial row it shows a balloon
    ''' and returns False.
    ''' </summary>
    Private Function CheckJpo(ByVal hari As Integer) As Boolean
        Dim isipo As String = ""
        Dim isiperbaris As String()
        Dim isicheckchar As String()
        Dim BarisTername As Integer

        BarisTername = 0
        Dim Benar As Boolean = False

        ' A hari outside 1 to 7 loads nothing; the single empty line never qualifies, so the
        ' result is False with no balloon.
        If hari = 1 Then
            isipo = anString.OpenFilex(LocJadwal_1)
        ElseIf hari = 2 Then
            isipo = anString.OpenFilex(LocJadwal_2)
        ElseIf hari = 3 Then
            isipo = anString.OpenFilex(LocJadwal_3)
        ElseIf hari = 4 Then
            isipo = anString.OpenFilex(LocJadwal_4)
        ElseIf hari = 5 Then
            isipo = anString.OpenFilex(LocJadwal_5)
        ElseIf hari = 6 Then
            isipo = anString.OpenFilex(LocJadwal_6)
        ElseIf hari = 7 Then
            isipo = anString.OpenFilex(LocJadwal_7)
        End If


        isiperbaris = Split(isipo, vbNewLine)
        For k = 0 To UBound(isiperbaris)
            UpdatePicProgress(k, UBound(isiperbaris) - 1, 0)
            BarisTername = 0
            isicheckchar = Split(isiperbaris(k), " ")
            ' Lines with fewer than six tokens, such as blank lines, are skipped and count neither
            ' way.
            If UBound(isicheckchar) >= 5 Then

                If isicheckchar(0) = "--" Then
                    BarisTername = BarisTername + 1
                End If
                If isicheckchar(1) = "--" Then
                    BarisTername = BarisTername + 1
                End If
                If isicheckchar(2) = "--" Then
                    BarisTername = BarisTername + 1
                End If
                If isicheckchar(3) = "--" Then
                    BarisTername = BarisTername + 1
                End If
                If isicheckchar(4) = "--" Then
                    BarisTername = BarisTername + 1
                End If
                If isicheckchar(5) = "--" Then
                    BarisTername = BarisTername + 1
                End If
                If isicheckchar(6) = "--" Then
                    BarisTername = BarisTername + 1
                End If
                ' Counts "--" over tokens 0 to 6. A blank row like "01 05 -- -- -- -- --" gives 5,
                ' and a filled row gives 0. "01 05 06 30 -- -- --" gives 3, so that row is
                ' reported as incomplete.
                If BarisTername <> 0 And BarisTername <> 5 Then
                    If hari = 1 Then

                        ' The balloon names the row from token 1 and the day by hari, with 1 as
                        ' Sunday through 7 as Saturday.
                        Notify.BalloonTipText = "Pada jadwal ke " & isicheckchar(1) & " hari minggu belum selesai melengkapi data. Cek pilihan suara atau waktu dalam jadwal tersebut."
                        Notify.ShowBalloonTip(300)

                    ElseIf hari = 2 Then

                        Notify.BalloonTipText = "Pada jadwal ke " & isicheckchar(1) & " hari senin belum selesai melengkapi data. Cek pilihan suara atau waktu dalam jadwal tersebut."
                        Notify.ShowBalloonTip(300)

                    ElseIf hari = 3 Then

                        Notify.BalloonTipText = "Pada jadwal ke " & isicheckchar(1) & " hari selasa belum selesai melengkapi data. Cek pilihan suara atau waktu dalam jadwal tersebut."
                        Notify.ShowBalloonTip(300)

                    ElseIf hari = 4 Then

                        Notify.BalloonTipText = "Pada jadwal ke " & isicheckchar(1) & " hari rabu belum selesai melengkapi data. Cek pilihan suara atau waktu dalam jadwal tersebut."
                        Notify.ShowBalloonTip(300)

                    ElseIf hari = 5 Then

                        Notify.BalloonTipText = "Pada jadwal ke " & isicheckchar(1) & " hari kamis belum selesai melengkapi data. Cek pilihan suara atau waktu dalam jadwal tersebut."
                        Notify.ShowBalloonTip(300)

                    ElseIf hari = 6 Then

                        Notify.BalloonTipText = "Pada jadwal ke " & isicheckchar(1) & " hari jum'at belum selesai melengkapi data. Cek pilihan suara atau waktu dalam jadwal tersebut."
                        Notify.ShowBalloonTip(300)

                    ElseIf hari = 7 Then

                        Notify.BalloonTipText = "Pada jadwal ke " & isicheckchar(1) & " hari sabtu belum selesai melengkapi data. Cek pilihan suara atau waktu dalam jadwal tersebut."
                        Notify.ShowBalloonTip(300)

                    End If

                    ' Returning here leaves later rows unchecked, so only the first incomplete row
                    ' of a day is reported.
                    Return False
                Else
                    Benar = True
                End If
            End If
        Next

        Return Benar


    End Function


    ''' <summary>
    ''' Splits the combined schedule text in locfilebse into seven day strings, keyed by the day
    ''' number in characters 1-2 and ordered by the row number in characters 4-5. The day files are
    ''' written only if every day ends with exactly 64 rows.
    ''' </summary>
    Private Function ExtractBseFile(ByVal locfilebse As String) As Boolean

        Dim isiBse As String = ""
        Dim JadwalHari(6) As String
        Dim jhr() As String

        Dim rowbse(6) As Integer
        Dim indexrow As Integer
        Dim ekstraksi() As String

        indexrow = 0

        isiBse = anString.OpenFilex(locfilebse)
        ekstraksi = Split(isiBse, vbNewLine)
        For k = 0 To UBound(ekstraksi)
            UpdatePicProgress(k, UBound(ekstraksi) - 1, 5000)
            jhr = Split(ekstraksi(k), " ")

            ' Lines with fewer than seven tokens are ignored, which also skips the blank
            ' separators CompileBse can leave.
            If UBound(jhr) >= 6 Then
                'proses terjadi disini

                isiBse = Mid(ekstraksi(k), 1, 2)
                ' Day "01" to "07" maps to index 0 to 6. Any other day value falls outside the
                ' arrays and throws.
                indexrow = CType(Val(isiBse) - 1, Integer)

                ' Fills one skipped row number with a placeholder. Example: rowbse(0) is 2 and the
                ' line "01 04 ..." arrives, so "01 03 -- -- -- -- -- --" is added, rowbse(0)
                ' becomes 3, and row 04 follows as the fourth row.
                If Val(Mid(ekstraksi(k), 4, 2)) <> (rowbse(indexrow) + 1) Then
                    JadwalHari(indexrow) = JadwalHari(indexrow) & vbNewLine & Mid(ekstraksi(k), 1, 2) & " " & Format(rowbse(indexrow) + 1, "00") & " -- -- -- -- -- --"
                    Debug.Print(Mid(ekstraksi(k), 1, 2) & " " & Format(rowbse(indexrow) + 1, "00") & " -- -- -- -- -- --" & "+" & Format(rowbse(indexrow) + 1, "00"))
                    rowbse(indexrow) = rowbse(indexrow) + 1
                End If
                ' The first row of a day starts its string without a leading line break.
                If JadwalHari(indexrow) = "" Then
                    JadwalHari(indexrow) = ekstraksi(k)
                Else
                    JadwalHari(indexrow) = JadwalHari(indexrow) & vbNewLine & ekstraksi(k)
                End If

                ' rowbse counts every row stored for the day, placeholders included; the 64-row
                ' check below relies on it.
                rowbse(indexrow) = rowbse(indexrow) + 1
                Debug.Print(ekstraksi(k) & " --> " & rowbse(indexrow))
            End If
        Next

        ' Nothing is saved unless all seven days reached 64 rows. Otherwise the existing day files
        ' stay untouched and the counts go to the debug output.
        If rowbse(0) = 64 And rowbse(1) = 64 And rowbse(2) = 64 And rowbse(3) = 64 And rowbse(4) = 64 And rowbse(5) = 64 And rowbse(6) = 64 Then
            anString.SaveFilex(LocJadwal_1, JadwalHari(0))
            anString.SaveFilex(LocJadwal_2, JadwalHari(1))
            anString.SaveFilex(LocJadwal_3, JadwalHari(2))
            anString.SaveFilex(LocJadwal_4, JadwalHari(3))
            anString.SaveFilex(LocJadwal_5, JadwalHari(4))
            anString.SaveFilex(LocJadwal_6, JadwalHari(5))
            anString.SaveFilex(LocJadwal_7, JadwalHari(6))
            Return True
        Else
            Debug.Print("bserow(0) : " & rowbse(0))
            Debug.Print("bserow(1) : " & rowbse(1))
            Debug.Print("bserow(2) : " & rowbse(2))
            Debug.Print("bserow(3) : " & rowbse(3))
            Debug.Print("bserow(4) : " & rowbse(4))
            Debug.Print("bserow(5) : " & rowbse(5))
            Debug.Print("bserow(6) : " & rowbse(6))
            Return False
        End If

    End Function

    ''' <summary>
    ''' Overwrites the day selected in HariTerpilih with 64 rows of five "--" fields, which CheckJpo
    ''' treats as blank, then reloads that day.
    ''' </summary>
    Private Sub EmptySchedule()
        Dim indexrow As Integer
        Dim indexhari As Integer = HariTerpilih
        Dim stringrow As String
        Dim stringhasil As String

        stringhasil = ""

        For indexrow = 1 To 64
            UpdatePicProgress(indexrow, 64, 5000)
            stringrow = Format(indexhari, "00") & " " & Format(indexrow, "00") & " -- -- -- -- --"
            If stringhasil = "" Then
                stringhasil = stringrow
            Else
                stringhasil = stringhasil & vbNewLine & stringrow
            End If
        Next

        ' A HariTerpilih outside 1 to 7 saves nothing, but LoadJadwal below still runs.
        If indexhari = 1 Then
            anString.SaveFilex(LocJadwal_1, stringhasil)
        ElseIf indexhari = 2 Then
            anString.SaveFilex(LocJadwal_2, stringhasil)
        ElseIf indexhari = 3 Then
            anString.SaveFilex(LocJadwal_3, stringhasil)
        ElseIf indexhari = 4 Then
            anString.SaveFilex(LocJadwal_4, stringhasil)
        ElseIf indexhari = 5 Then
            anString.SaveFilex(LocJadwal_5, stringhasil)
        ElseIf indexhari = 6 Then
            anString.SaveFilex(LocJadwal_6, stringhasil)
        ElseIf indexhari = 7 Then
            anString.SaveFilex(LocJadwal_7, stringhasil)
        End If
        ' Reloading lets tbSchedule show the cleared day straight away.
        Call LoadJadwal(HariTerpilih)
    End Sub

    ''' <summary>
    ''' Writes 64 blank rows for each of the seven days. Unlike EmptySchedule, it reloads nothing
    ''' into tbSchedule.
    ''' </summary>
    Private Sub CreateDefaultJpo()
        Dim indexrow As Integer
        Dim indexhari As Integer

        Dim stringrow As String
        Dim stringhasil As String

        For indexhari = 1 To 7
            stringhasil = ""
            For indexrow = 1 To 64
                ' The progress bar restarts for each day because valnow is the row index; 7 days
                ' of 64 rows make 448 waiting steps.
                UpdatePicProgress(indexrow, 64, 5000)
                stringrow = Format(indexhari, "00") & " " & Format(indexrow, "00") & " -- -- -- -- --"
                If stringhasil = "" Then
                    stringhasil = stringrow
                Else
                    stringhasil = stringhasil & vbNewLine & stringrow
                End If
            Next

            If indexhari = 1 Then
                anString.SaveFilex(LocJadwal_1, stringhasil)
            ElseIf indexhari = 2 Then
                anString.SaveFilex(LocJadwal_2, stringhasil)
            ElseIf indexhari = 3 Then
                anString.SaveFilex(LocJadwal_3, stringhasil)
            ElseIf indexhari = 4 Then
                anString.SaveFilex(LocJadwal_4, stringhasil)
            ElseIf indexhari = 5 Then
                anString.SaveFilex(LocJadwal_5, stringhasil)
            ElseIf indexhari = 6 Then
                anString.SaveFilex(LocJadwal_6, stringhasil)
            ElseIf indexhari = 7 Then
                anString.SaveFilex(LocJadwal_7, stringhasil)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Joins the seven day files, in day order, into LocBse, with a line break after each day.
    ''' </summary>
    Private Sub CompileBse()

        Dim tempStr As String = ""
        Dim mergeAll As String = ""

        For indexhari = 1 To 7
            UpdatePicProgress(indexhari, 7, 5000)
            If indexhari = 1 Then
                tempStr = anString.OpenFilex(LocJadwal_1)
            ElseIf indexhari = 2 Then
                tempStr = anString.OpenFilex(LocJadwal_2)
            ElseIf indexhari = 3 Then
                tempStr = anString.OpenFilex(LocJadwal_3)
            ElseIf indexhari = 4 Then
                tempStr = anString.OpenFilex(LocJadwal_4)
            ElseIf indexhari = 5 Then
                tempStr = anString.OpenFilex(LocJadwal_5)
            ElseIf indexhari = 6 Then
                tempStr = anString.OpenFilex(LocJadwal_6)
            ElseIf indexhari = 7 Then
                tempStr = anString.OpenFilex(LocJadwal_7)
            End If
            If mergeAll = "" Then
                mergeAll = tempStr & vbNewLine
            Else
                ' Each day file ends with a line break here, so its last row stays apart from the
                ' next day's first row.
                mergeAll = mergeAll & tempStr & vbNewLine
            End If
        Next

        ' Drops the final vbNewLine, which is two characters (CR LF). Example: "A" CRLF "B" CRLF
        ' becomes "A" CRLF "B", so the file does not end with a line break.
        mergeAll = Mid(mergeAll, 1, Len(mergeAll) - 2)
        anString.SaveFilex(LocBse, mergeAll)

    End Sub


    ''' <summary>
    ''' For each day in turn, loads it into tbSchedule and sends one "SSC=" command per row with a
    ''' set time. After each send it waits a fixed number of DoEvents cycles.
    ''' </summary>
    Private Sub SendBseToHardware()

        Dim isiBse As String = ""
        Dim JadwalHari(6) As String
        Dim BseArray(6) As Integer

        Dim r_hari As Integer
        Dim r_baris As Integer

        Dim counter As Long
        Dim counterbantu As Integer
        Dim counterdowntime As Integer

        Dim ekstraksi() As String

        isiBse = anString.OpenFilex(LocBse)
        ekstraksi = Split(isiBse, vbNewLine)
        isiBse = ""

        r_hari = 1
        r_baris = 0
        counterbantu = 0

        Do While (r_hari < 8)

            ' HariTerpilih is shared with LoadJadwal and the command text, and stays at 7 when the
            ' loop ends.
            HariTerpilih = r_hari
            LoadJadwal(r_hari)

            For r_baris = 0 To tbSchedule.Items.Count - 1
                UpdatePicProgress(r_baris, tbSchedule.Items.Count - 1, 5000)
                ' Example: day 3, row "05", time "06:30" and sound "112" give "SSC=03 05 06 30 01
                ' 12" before the flag is added.
                isiBse = "SSC=0" & HariTerpilih & " " & tbSchedule.Items(r_baris).SubItems(0).Text & " " & Replace(tbSchedule.Items(r_baris).SubItems(1).Text, ":", " ") _
                    & " 0" & Mid(tbSchedule.Items(r_baris).SubItems(2).Text, 1, 1) & " " & Mid(tbSchedule.Items(r_baris).SubItems(2).Text, 2, 2)
                counterdowntime = 0
                ' Looks for the first row with the same row number whose time has no "--". A row
                ' whose own time contains "--" never matches, so blank rows send no command.
                For counterbantu = 0 To tbSchedule.Items.Count - 1
                    ' The search covers all 64 rows. The look-ahead at counterbantu + 1 runs only
                    ' for rows before index 63, so it stays inside a 64-row list.
                    If (counterbantu < 64) Then
                        '>> cek apakah di bawahnya ada garis ganda maka ada downtime ganda.
                        If tbSchedule.Items(r_baris).SubItems(0).Text = tbSchedule.Items(counterbantu).SubItems(0).Text And InStr("x" & tbSchedule.Items(counterbantu).SubItems(1).Text, "--") = 0 Then
                            If r_baris < 63 Then
                                ' Adds " 01" when the row after the match has no time, and " 00"
                                ' when it has one.
                                If InStr("x" & tbSchedule.Items(counterbantu + 1).SubItems(1).Text, "--") > 0 Then
                                    isiBse = isiBse & " 01"
                                    counterdowntime = 1
                                Else
                                    isiBse = isiBse & " 00"
                                    counterdowntime = 1
                                End If

                            Else
                                ' Row index 63, the last of 64, always gets " 01".
                                isiBse = isiBse & " 01"
                                counterdowntime = 1
                            End If
                            Exit For
                        End If
                    End If
                Next

                ' Only rows that matched in the search above are sent.
                If counterdowntime = 1 Then
                    bufferSerialCommand = ""
                    bufferSerialCompare = "SSC OK"
                    SerialSendData(isiBse)

                    counter = 0
                    ' A busy wait of 70000 DoEvents calls, so its length depends on the machine's
                    ' speed. Other events keep running while it waits.
                    Do While (counter <= 70000)
                        Application.DoEvents()
                        counter = counter + 1
                    Loop
                End If
            Next
            r_hari = r_hari + 1
        Loop
        ' Moving picWaitSchedule to -9999 takes it off screen.
        picWaitSchedule.Left = -9999
        picWaitSchedule.Top = 0
        Notify.BalloonTipText = "Jadwal telah tersimpan ke perangkat bel!" & vbNewLine _
            & "Silahkan verifikasi jadwal dengan cara klik kanan pada baris jadwal dan klik baca, jika warna biru maka berhasil jika warna merah maka tulislah kembali."
        Notify.ShowBalloonTip(300)
    End Sub

    ''' <summary>
    ''' Builds and sends the same commands as SendBseToHardware. After each send it waits for the
    ''' timerDownload flag instead of a fixed loop.
    ''' </summary>
    Private Sub SendBseToHardware2()    'khusus firmware version 111012

        Dim isiBse As String = ""
        Dim JadwalHari(6) As String
        Dim BseArray(6) As Integer

        Dim r_hari As Integer
        Dim r_baris As Integer

        Dim counter As Long
        Dim counterbantu As Integer
        Dim counterdowntime As Integer

        Dim ekstraksi() As String

        isiBse = anString.OpenFilex(LocBse)
        ekstraksi = Split(isiBse, vbNewLine)
        isiBse = ""

        r_hari = 1
        r_baris = 0
        counterbantu = 0

        Do While (r_hari < 8)

            HariTerpilih = r_hari
            LoadJadwal(r_hari)

            For r_baris = 0 To tbSchedule.Items.Count - 1
                UpdatePicProgress(r_baris, tbSchedule.Items.Count - 1, 5000)
                isiBse = "SSC=0" & HariTerpilih & " " & tbSchedule.Items(r_baris).SubItems(0).Text & " " & Replace(tbSchedule.Items(r_baris).SubItems(1).Text, ":", " ") _
                    & " 0" & Mid(tbSchedule.Items(r_baris).SubItems(2).Text, 1, 1) & " " & Mid(tbSchedule.Items(r_baris).SubItems(2).Text, 2, 2)
                counterdowntime = 0
                For counterbantu = 0 To tbSchedule.Items.Count - 1
                    If (counterbantu < 64) Then
                        '>> cek apakah di bawahnya ada garis ganda maka ada downtime ganda.
                        If tbSchedule.Items(r_baris).SubItems(0).Text = tbSchedule.Items(counterbantu).SubItems(0).Text And InStr("x" & tbSchedule.Items(counterbantu).SubItems(1).Text, "--") = 0 Then
                            If r_baris < 63 Then
                                If InStr("x" & tbSchedule.Items(counterbantu + 1).SubItems(1).Text, "--") > 0 Then
                                    isiBse = isiBse & " 01"
                                    counterdowntime = 1
                                Else
                                    isiBse = isiBse & " 00"
                                    counterdowntime = 1
                                End If

                            Else
                                isiBse = isiBse & " 01"
                                counterdowntime = 1
                            End If
                            Exit For
                        End If
                    End If
                Next

                If counterdowntime = 1 Then

                    bufferSerialCommand = ""
                    bufferSerialCompare = "SSC OK"
                    SerialSendData(isiBse)

                    ' The flag is cleared before the timer starts, so a True left from the
                    ' previous row cannot end this wait at once.
                    Me.timerDownload = False
                    Me.tmrDownload.Enabled = True
                    Application.DoEvents()
                    ' Nothing in this method sets timerDownload to True. The loop ends only when
                    ' code run during DoEvents sets it, and spins indefinitely otherwise.
                    Do While True
                        Application.DoEvents()
                        If Me.timerDownload Then Exit Do
                    Loop

                End If
            Next
            r_hari = r_hari + 1
        Loop
        ' Moving picWaitSchedule to -9999 takes it off screen before the completion balloon is
        ' shown.
        picWaitSchedule.Left = -9999
        picWaitSchedule.Top = 0
        Notify.BalloonTipText = "Jadwal telah tersimpan ke perangkat bel!" & vbNewLine _
            & "Silahkan verifikasi jadwal dengan cara klik kanan pada baris jadwal dan klik baca, jika warna biru maka berhasil jika warna merah maka tulislah kembali."
        Notify.ShowBalloonTip(300)
    End Sub


#End Region


End Class
