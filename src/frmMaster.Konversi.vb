' Converts the WAV entries listed in the LocVoice record file into AD4 files with an external
' converter, writes each outcome back into the records, and copies the results to the microSD
' drive under sequential four-digit names. A record is a line of at least six semicolon-separated
' fields: field 0 is the number used in file names, field 3 is the WAV name, field 4 is the status
' and field 5 is the size. KonversiAllFiles runs ConvertWav2Ad4 for each record, then stores the
' outcome with SetStatusFromAddr and SetSizeAd4FromAddr, which reread and rewrite the whole record
' file on every call. UpdateSoundListKonversi refills the tbKonversi list from that file.
' SaveAllKonversiFiles copies the numbered AD4 files that conversion leaves in LocDirVoice onto
' the card.
Imports JoatsyFramework3_0
Imports System.Management
Imports System.IO

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts every qualifying record and leaves a numbered copy "0" &amp; field0 &amp; ".ad4" of
    ''' each result in LocDirVoice. A record's status ends up as "Telah Dikonversi", as the
    ''' converter's first output line, or as the name of the expected AD4 file when the converter
    ''' produced none.
    ''' </summary>
    Private Sub KonversiAllFiles()
        Dim i As Integer = 0
        Dim indexMulai As Integer = 0
        Dim AddrVoice As String = ""
        Dim AddrVoiceToSaved As String
        Dim addrAd4AfterConverted As String
        Dim vSize As Long
        Dim rSizeFileAD4 As Long
        Dim lSizeFileAD4 As Long
        Dim statusKonfirmasi As MsgBoxResult
        Dim KonfirmKonversiUlang As Boolean
        Dim hasilKonversi As String
        Dim du As Long

        AddrVoiceToSaved = ""
        addrAd4AfterConverted = ""
        vSize = 0
        rSizeFileAD4 = 0
        lSizeFileAD4 = 0
        KonfirmKonversiUlang = False

        ' The records are read once here, and later status writes go to the file rather than to
        ' this array, so each record is handled with the values it had when the loop began.
        AddrVoice = anString.OpenFilex(LocVoice)
        '0;19vox_120.wav~Subuh~15:30~Unmute;Telah Dikonversi;369835_0019vox_120.ad4
        Dim lineVoiceArray = Split(AddrVoice, vbNewLine)

        ' Yes reprocesses every record, while No limits the work to records whose status is not
        ' "Telah Dikonversi".
        statusKonfirmasi = MsgBox("Apakah anda ingin mengkonversi ulang semuanya? Klik YES jika setuju atau klik NO jika ingin mengkonversi yang baru saja", MsgBoxStyle.YesNo, CaptionApp)
        If statusKonfirmasi = MsgBoxResult.Yes Then
            KonfirmKonversiUlang = True
        End If

        For i = indexMulai To UBound(lineVoiceArray)
            Dim baseLineVoiceArray = Split(lineVoiceArray(i), ";")

            'konversi hanya jika file konversi lebih dari 5 komponen
            If UBound(baseLineVoiceArray) >= 5 Then

                ' Example with 11 lines (UBound 10) and i = 3: 3 / 9 * 100 = 33.333..., and Mid
                ' keeps the first four characters, so the label shows "33.3 %".
                UpdatePicProgress(i, UBound(lineVoiceArray) - 1, 0)
                Dim hitungBarProgress = CStr(i / (UBound(lineVoiceArray) - 1) * 100)
                Label5.Text = "Konversi : " & Mid(hitungBarProgress, 1, 4) & " %"

                ' The converter's own output, for example field 3 "Song.WAV" gives LocDirVoice &
                ' "song.AD4", since the name is lowercased and cut before ".wav".
                AddrVoiceToSaved = LocDirVoice & anString.GetStringBeforeChar(LCase(baseLineVoiceArray(3)), ".wav") & ".AD4"
                ' The numbered copy, for example field 0 "012" gives LocDirVoice & "0012.ad4".
                addrAd4AfterConverted = LocDirVoice & "0" & baseLineVoiceArray(0) & ".ad4"

                If baseLineVoiceArray(4) <> "Telah Dikonversi" Or KonfirmKonversiUlang = True Then
                    ' When the converter's output already exists, nothing is converted, and the
                    ' existing file only replaces an empty numbered copy.
                    If File.Exists(AddrVoiceToSaved) Then

                        Dim infofileAD4 As New FileInfo(AddrVoiceToSaved)
                        lSizeFileAD4 = infofileAD4.Length
                        If lSizeFileAD4 > 0 Then

                        End If

                        '------------------------CHECK IF AD4 FILE EXIST--------------------
                        If File.Exists(addrAd4AfterConverted) Then
                            Dim infoFileAd4AfterConve As New FileInfo(addrAd4AfterConverted)
                            Dim sizeAd4AfterConverted As Long = infoFileAd4AfterConve.Length
                            ' A missing numbered copy, or one with content, leaves the record
                            ' untouched.
                            If sizeAd4AfterConverted <= 0 Then

                                ' File.Copy without overwrite throws if the target exists, so the
                                ' empty copy is deleted first.
                                File.Delete(addrAd4AfterConverted)
                                Application.DoEvents()

                                File.Copy(AddrVoiceToSaved, addrAd4AfterConverted)
                                SetStatusFromAddr(baseLineVoiceArray(0), "Telah Dikonversi")
                                SetSizeAd4FromAddr(baseLineVoiceArray(0), CStr(lSizeFileAD4))
                            End If
                        End If
                    Else

                        ' Runs the converter, and keeps only the first line of its output, where
                        ' empty means success.
                        hasilKonversi = ConvertWav2Ad4(baseLineVoiceArray(0), baseLineVoiceArray(3))
                        hasilKonversi = anString.GetStringBeforeChar(hasilKonversi, vbNewLine)
                        Application.DoEvents()
                        If hasilKonversi = "" Then

                            ' Removes any older numbered copy, so that the copy loop below starts
                            ' without a target and File.Copy without overwrite can succeed.
                            If File.Exists(addrAd4AfterConverted) Then
                                File.Delete(addrAd4AfterConverted)
                            End If

                            If File.Exists(AddrVoiceToSaved) Then

                                ' Adds the record's stored size, field 5, before that field is
                                ' replaced with the real size further down.
                                vSize = CLng(vSize + Val(baseLineVoiceArray(5)))
                                SetStatusFromAddr(baseLineVoiceArray(0), "Telah Dikonversi")
                                Application.DoEvents()

                                'copy ad4 file
                                Do
                                    ' Repeats the copy until the numbered file exists with a
                                    ' nonzero length, deleting and recopying an empty result, and
                                    ' calls DoEvents on each pass so the form keeps responding.
                                    If File.Exists(addrAd4AfterConverted) Then
                                        Dim infofileAD4 As New FileInfo(addrAd4AfterConverted)
                                        Dim sizeAd4Copied As Long = infofileAD4.Length
                                        If sizeAd4Copied > 0 Then
                                            Exit Do
                                        ElseIf sizeAd4Copied <= 0 Then
                                            File.Delete(addrAd4AfterConverted)
                                            File.Copy(AddrVoiceToSaved, addrAd4AfterConverted)
                                        End If
                                    Else
                                        File.Copy(AddrVoiceToSaved, addrAd4AfterConverted)
                                    End If
                                    Application.DoEvents()
                                    du += 1
                                    ' On reaching the limit, the record is marked "Belum
                                    ' Dikonversi" and the whole method ends, so the remaining
                                    ' records, the list refresh and the notification are all
                                    ' skipped.
                                    If du = 30000000 Then
                                        MsgBox("Gagal mengkonversi file (" & AddrVoiceToSaved & ")", MsgBoxStyle.Critical, CaptionApp)
                                        SetStatusFromAddr(baseLineVoiceArray(0), "Belum Dikonversi")
                                        Exit Sub
                                    End If
                                Loop
                                du = 0
                                Do
                                    Try

                                        ' The converter's output is removed once the numbered copy
                                        ' exists. Failed deletes are retried, and the loop gives
                                        ' up after 100 failures.
                                        File.Delete(AddrVoiceToSaved)
                                    Catch ex As Exception
                                        du += 1
                                        If du >= 100 Then
                                            Exit Do
                                        End If
                                    End Try

                                Loop Until File.Exists(AddrVoiceToSaved) = False

                                ' The size saved in field 5 is the actual length of the numbered
                                ' copy.
                                Dim infofileAD4Converted As New FileInfo(addrAd4AfterConverted)
                                rSizeFileAD4 = infofileAD4Converted.Length
                                SetSizeAd4FromAddr(baseLineVoiceArray(0), CStr(rSizeFileAD4))

                            Else
                                ' SetStatusFromAddr keeps only the text after the last backslash,
                                ' so for example "C:\v\song.AD4" is stored as the status
                                ' "song.AD4".
                                SetStatusFromAddr(baseLineVoiceArray(0), AddrVoiceToSaved)
                            End If

                        Else
                            Debug.Print(baseLineVoiceArray(0) & " - " & hasilKonversi)
                            ' A non-empty first output line becomes the record's status, which
                            ' also keeps the record from counting as converted in
                            ' UpdateSoundListKonversi.
                            SetStatusFromAddr(baseLineVoiceArray(0), hasilKonversi)
                        End If
                    End If

                End If
            End If

        Next

        ' The flag stays False only while the list is refreshed and the remaining card memory is
        ' computed.
        silentLoadingMicroSD = False

        ' The balloon appears only when every listed record has the status "Telah Dikonversi".
        If UpdateSoundListKonversi() Then
            HitungSisaMemoriMicroSD()

            Notify.BalloonTipText = "Semua file suara siap untuk disimpan ke dalam microSD!" & vbNewLine & _
                                    "Voice Size : " & pbKonversi.Value & " bytes"

            Notify.ShowBalloonTip(300)
        End If

        silentLoadingMicroSD = True

    End Sub

    ''' <summary>
    ''' Converts every record with six or more fields regardless of its status, using KonversiFile,
    ''' and fills pbKonversi with the running total of the AD4 sizes.
    ''' </summary>
    Private Sub KonversiAllFiles_old()
        Dim i As Integer = 0
        Dim indexMulai As Integer = 0
        Dim AddrVoice As String = ""
        Dim AddrVoiceToSaved As String
        Dim addrAd4AfterConverted As String
        Dim vSize As Long
        Dim rSizeFileAD4 As Long
        Dim lSizeFileAD4 As Long
        Dim du As Long
        Dim hasilKonversi As String

        AddrVoiceToSaved = ""
        addrAd4AfterConverted = ""
        vSize = 0
        rSizeFileAD4 = 0
        lSizeFileAD4 = 0

        AddrVoice = anString.OpenFilex(LocVoice)
        '0;19vox_120.wav~Subuh~15:30~Unmute;Telah Dikonversi;369835_0019vox_120.ad4
        Dim lineVoiceArray = Split(AddrVoice, vbNewLine)

        For i = indexMulai To UBound(lineVoiceArray)
            Dim baseLineVoiceArray = Split(lineVoiceArray(i), ";")

            'konversi hanya jika file konversi lebih dari 5 komponen
            If UBound(baseLineVoiceArray) >= 5 Then

                UpdatePicProgress(i, UBound(lineVoiceArray) - 1, 0)
                ' An empty first output line counts as success.
                hasilKonversi = KonversiFile(baseLineVoiceArray(0), baseLineVoiceArray(3))
                hasilKonversi = anString.GetStringBeforeChar(hasilKonversi, vbNewLine)
                Application.DoEvents()
                If hasilKonversi = "" Then

                    '------------------------CHECK IF AD4 FILE EXIST--------------------
                    AddrVoiceToSaved = LocDirVoice & anString.GetStringBeforeChar(LCase(baseLineVoiceArray(3)), ".wav") & ".AD4"
                    addrAd4AfterConverted = LocDirVoice & "0" & baseLineVoiceArray(0) & ".ad4"

                    If File.Exists(addrAd4AfterConverted) Then
                        File.Delete(addrAd4AfterConverted)
                    End If

                    If File.Exists(AddrVoiceToSaved) Then
                        vSize = CLng(vSize + Val(baseLineVoiceArray(5)))
                        SetStatusFromAddr(baseLineVoiceArray(0), "Telah Dikonversi")

                        'copy ad4 file
                        File.Copy(AddrVoiceToSaved, addrAd4AfterConverted)
                        Application.DoEvents()
                        ' After the single copy, this waits only for the file to exist, not for it
                        ' to reach a nonzero size.
                        Do While Not File.Exists(addrAd4AfterConverted)
                            Application.DoEvents()
                            du += 1
                            If du = 30000000 Then
                                MsgBox("Gagal mengkonversi file (" & AddrVoiceToSaved & ")", MsgBoxStyle.Critical, CaptionApp)
                                Exit Sub
                            End If
                        Loop
                        File.Delete(AddrVoiceToSaved)
                        Dim sizeFile As New FileInfo(addrAd4AfterConverted)
                        rSizeFileAD4 = sizeFile.Length
                        ' Example: Value 900 plus a 200-byte file gives 1100, which with a Maximum
                        ' of 1000 shows the capacity message and stops the method.
                        lSizeFileAD4 = pbKonversi.Value + rSizeFileAD4
                        Application.DoEvents()
                        If lSizeFileAD4 <= pbKonversi.Maximum Then
                            pbKonversi.Value = CInt(lSizeFileAD4)
                        Else
                            MsgBox("MicroSD tidak dapat memuat semua daftar suara yang dibuat", MsgBoxStyle.Critical, CaptionApp)
                            Exit Sub
                        End If

                        SetSizeAd4FromAddr(baseLineVoiceArray(0), CStr(rSizeFileAD4))

                    Else
                        SetStatusFromAddr(baseLineVoiceArray(0), AddrVoiceToSaved)
                    End If

                Else
                    SetStatusFromAddr(baseLineVoiceArray(0), hasilKonversi)
                End If
            End If

        Next

        ' Unlike KonversiAllFiles, the balloon here reports vSize, the sum of the stored field 5
        ' sizes of the records converted in this run.
        If UpdateSoundListKonversi() Then
            Notify.BalloonTipText = "Semua file suara siap untuk disimpan ke dalam microSD!" & vbNewLine & _
                                    "Voice Size : " & vSize & " bytes"

            Notify.ShowBalloonTip(300)
        End If

    End Sub

    ''' <summary>
    ''' Removes every file on microsdTempDrive whose lowercased name contains ".ad4" anywhere, not
    ''' only as its extension.
    ''' </summary>
    Private Sub DeleteAllAd4()
        ' Any failing step is skipped, so a missing drive or a locked file does not stop the
        ' method or raise an error.
        On Error Resume Next
        If microsdTempDrive = "" Then
            Exit Sub
        End If
        Dim di As New DirectoryInfo(microsdTempDrive)
        Dim aryFi As FileInfo() = di.GetFiles()
        Dim fi As FileInfo

        For Each fi In aryFi
            If InStr(LCase(fi.Name), ".ad4") Then
                Debug.Print(fi.Name)

                ' The path is built by concatenation, so microsdTempDrive must already end with a
                ' separator.
                File.Delete(microsdTempDrive & fi.Name)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Replaces every AD4 file on microsdDrive with the numbered copies from LocDirVoice, renames
    ''' them to four-digit names, and reports the card's sizes.
    ''' </summary>
    Private Sub SaveAllKonversiFiles()
        Dim i As Integer = 0
        Dim totalSizeMicroSD As Long
        Dim spaceMemoriMicroSD As Long
        Dim addrAd4AfterConverted As String = ""
        Dim addrSaved As String = ""
        Dim vSize As Long = 0
        Dim dirInfo As New IO.DirectoryInfo(microsdDrive)
        Dim fi As IO.FileInfo
        Dim aryFi As IO.FileInfo() = dirInfo.GetFiles()

        ' Clearing the card first ensures that only this run's files take part in the
        ' temporary-name and rename steps below.
        For Each fi In aryFi
            If InStr(LCase(fi.Name), ".ad4") Then
                File.Delete(microsdDrive & fi.Name)
            End If
        Next

        Dim AddrVoice As String = ""

        AddrVoice = anString.OpenFilex(LocVoice)
        '0;19vox_120.wav~Subuh~15:30~Unmute;Telah Dikonversi;369835_0019vox_120.ad4
        Dim lineVoiceArray = Split(AddrVoice, vbNewLine)

        'copy semua ad4 ke microsd
        For i = 0 To UBound(lineVoiceArray)
            UpdatePicProgress(i, UBound(lineVoiceArray) - 1, 0)

            Dim baseLineVoiceArray = Split(lineVoiceArray(i), ";")
            'konversi hanya jika file konversi lebih dari 5 komponen
            If UBound(baseLineVoiceArray) >= 5 Then

                ' Example: field 0 "012" copies LocDirVoice & "0012.ad4" to microsdDrive &
                ' "temp_0012.ad4".
                addrAd4AfterConverted = LocDirVoice & "0" & baseLineVoiceArray(0) & ".ad4"
                addrSaved = microsdDrive & "temp_0" & baseLineVoiceArray(0) & ".ad4"
                If File.Exists(addrAd4AfterConverted) Then
                    File.Copy(addrAd4AfterConverted, addrSaved, True)
                    ' The total uses the stored field 5 values, not the sizes of the copied files.
                    vSize = CLng(vSize + Val(baseLineVoiceArray(5)))
                Else
                    Debug.Print("not exist : " & addrAd4AfterConverted & "--" & i)
                End If

            Else
                Debug.Print("<5 " & lineVoiceArray(i) & "--" & i)

            End If

        Next


        ' Second pass: copies again any entry whose temp file is not on the card and whose
        ' numbered file exists.
        For i = 0 To UBound(lineVoiceArray)
            UpdatePicProgress(i, UBound(lineVoiceArray) - 1, 0)

            Dim baseLineVoiceArray = Split(lineVoiceArray(i), ";")
            'konversi hanya jika file konversi lebih dari 5 komponen
            If UBound(baseLineVoiceArray) >= 5 Then
                addrAd4AfterConverted = LocDirVoice & "0" & baseLineVoiceArray(0) & ".ad4"
                addrSaved = microsdDrive & "temp_0" & baseLineVoiceArray(0) & ".ad4"
                If Not File.Exists(addrSaved) And File.Exists(addrAd4AfterConverted) Then

                    Debug.Print("not exist : " & addrAd4AfterConverted & "--" & i)
                    File.Copy(addrAd4AfterConverted, addrSaved, True)
                Else
                End If
            Else
                Debug.Print("<5 " & lineVoiceArray(i) & "--" & i)
            End If
        Next
        'RENAME
        For i = 1 To 1000

            UpdatePicProgress(i, UBound(lineVoiceArray) - 1, 0)
            ' Example: i = 12 looks for "temp_0012.ad4" and renames it to "0012.ad4". Only names
            ' where "0" & field0 equals the four-digit form are found, and the first missing
            ' number ends the renaming, so numbers must run from 1 without gaps.
            addrAd4AfterConverted = microsdDrive & "temp_" & Format(i, "0000") & ".ad4"
            If File.Exists(addrAd4AfterConverted) Then
                addrSaved = Format(i, "0000") & ".ad4"
                My.Computer.FileSystem.RenameFile(addrAd4AfterConverted, addrSaved)
            Else
                Exit For
            End If
        Next

        ' The space shown is the card's total size minus vSize, which is the stored record sizes
        ' rather than the measured free space.
        totalSizeMicroSD = GetSizeMicroSD()
        spaceMemoriMicroSD = totalSizeMicroSD - vSize

        Notify.BalloonTipText = "MicroSD siap digunakan, pasang kembali ke perangkat bel!" & vbNewLine & _
                                "Total Size : " & totalSizeMicroSD & " bytes" & vbNewLine & _
                                "Voice Size : " & vSize & " bytes" & vbNewLine & _
                                "Space Size : " & spaceMemoriMicroSD & " bytes"
        Notify.ShowBalloonTip(300)

    End Sub


    ''' <summary>
    ''' Builds and runs a batch file that calls AD4CONVERTER on voice\nameVoice and redirects
    ''' its output to LocAd4ConverterRes, then waits until the batch has ended. It returns that
    ''' output text, and the caller treats an empty first line as success.
    ''' </summary>
    Public Function ConvertWav2Ad4(ByVal addrVoice As String, ByVal nameVoice As String) As String
        ' Example: nameVoice "a b.wav" gives the batch line AD4CONVERTER -E4 "voice\a b.wav" >
        ' "<LocAd4ConverterRes>", with both paths quoted through QuoteConverterArgument.
        Dim nameVoiceToSaved As String = "voice\" & nameVoice
        Dim txt As String = "AD4CONVERTER -E4 " & QuoteConverterArgument(nameVoiceToSaved, True) & " > " & QuoteConverterArgument(LocAd4ConverterRes, True)
        Dim addrAd4AfterConverted = LocDirVoice & nameVoice
        Dim AddrVoiceSavedAfterConverted As String = LocDirVoice & anString.GetStringBeforeChar(LCase(nameVoice), ".wav") & ".AD4"
        Dim i As Long

        '-----------------------CREATE BAT FILE FOR CONVERT------------------
        For i = 0 To 100
            ' Saving the batch file is tried up to 101 times with 100 ms pauses in between, and
            ' after the last failure the method carries on anyway.
            Try
                anString.SaveFilex(LocAd4ConverterBat, txt)
                Exit For
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
        '-----------------------DELETE FIRST BEFORE CONVERTED------------------
        If File.Exists(LocAd4ConverterRes) = True Then
            ' Removes the previous result file, so that the text returned later comes from this
            ' run.
            For i = 0 To 100
                Try
                    File.Delete(LocAd4ConverterRes)
                    Exit For
                Catch ex As Exception
                    Threading.Thread.Sleep(100)
                End Try
            Next
        End If


        '-----------------------CHECKING ALL FILE READY------------------
        While Not File.Exists(LocAd4ConverterBat)
        End While

        ' The empty loop counting to 50000000 serves only as a busy delay before the result file
        ' is checked once more.
        For i = 0 To 50000000
        Next
        If File.Exists(LocAd4ConverterRes) = True Then
            For i = 0 To 100
                Try
                    File.Delete(LocAd4ConverterRes)
                    Exit For
                Catch ex As Exception
                    Threading.Thread.Sleep(100)
                End Try
            Next
        End If
        '-----------------------EXECUTE BAT FILE FOR CONVERT------------------
        Dim idKonversi As Integer = Shell(LocAd4ConverterBat, AppWinStyle.Hide)


        '------------------------CHECKING FILE RESULT------------------
        ' The result and AD4 files are complete once the batch has ended. A batch that has already
        ' ended is no longer listed.
        Try
            Process.GetProcessById(idKonversi).WaitForExit()
        Catch ex As ArgumentException
        End Try

        '------------------------CHECK IF FILE AD4 EXIST--------------------
        If File.Exists(AddrVoiceSavedAfterConverted) Then
            Dim sizeFile As New FileInfo(AddrVoiceSavedAfterConverted)
            Dim lSizeFileAd4 As Long = sizeFile.Length
            ' Output of 0 or 1 bytes counts as empty. The size is read up to 101 more times,
            ' and the file is deleted if it has not grown by the last read.
            If lSizeFileAd4 > 1 Then

            Else
                ' i is reused here, first as the counter for the size rereads and then as the
                ' failure count for the delete loop below.
                i = 0
                For i = 0 To 100
                    Dim sizeFile1 As New FileInfo(AddrVoiceSavedAfterConverted)
                    lSizeFileAd4 = sizeFile1.Length
                    If lSizeFileAd4 > 1 Then
                        Exit For
                    End If
                Next

                If lSizeFileAd4 <= 1 Then
                    Do
                        Try
                            File.Delete(AddrVoiceSavedAfterConverted)
                        Catch ex As Exception
                            i += 1
                            If i >= 100 Then
                                Exit Do
                            End If
                        End Try
                    Loop Until Not File.Exists(AddrVoiceSavedAfterConverted)
                End If
            End If
        End If

        Return anString.OpenFilex(LocAd4ConverterRes)

    End Function

    ''' <summary>
    ''' Runs LocAd4Converter directly and returns its standard output, or "File not exist" when
    ''' either the WAV file in LocDirVoice or the converter is missing.
    ''' </summary>
    Private Function KonversiFile(ByVal addrVoice As String, ByVal nameVoice As String) As String
        Dim pro As New Process
        Dim AddrVoiceToSaved As String = LocDirVoice & nameVoice
        Dim AddrVoiceSavedAfterConverted As String = LocDirVoice & anString.GetStringBeforeChar(LCase(nameVoice), ".wav") & ".AD4"
        ' The argument is not meant for a batch file, so "%" is kept as it is, for example "-E4
        ' "voice\song.wav"".
        Dim proGram As String = "-E4 " & QuoteConverterArgument("voice\" & nameVoice, False)

        If File.Exists(AddrVoiceToSaved) = True And File.Exists(LocAd4Converter) = True Then
            Dim ar As New ProcessStartInfo(LocAd4Converter, proGram)
            ' The "voice\" prefix in the argument resolves against this working directory.
            ar.WorkingDirectory = LocAppPath
            ar.UseShellExecute = False
            ar.RedirectStandardOutput = True
            ar.CreateNoWindow = True

            pro.StartInfo = ar
            pro.Start()

            Dim OutPut As String
            ' Standard output is read to the end before WaitForExit, so the child cannot block on
            ' a full output pipe while this thread waits for it to exit.
            Using stream As StreamReader = pro.StandardOutput
                OutPut = stream.ReadToEnd()
            End Using
            pro.WaitForExit()
            pro.Dispose()
            KonversiFile = OutPut

            If File.Exists(AddrVoiceSavedAfterConverted) Then
                Dim sizeFile As New FileInfo(AddrVoiceSavedAfterConverted)
                ' Output of 0 or 1 bytes is deleted, so that callers treat the conversion as
                ' having produced no file.
                If sizeFile.Length > 1 Then

                Else
                    File.Delete(AddrVoiceSavedAfterConverted)
                End If
            End If
        Else
            KonversiFile = "File not exist"

        End If

    End Function

    ''' <summary>
    ''' Example: the value 50%"x becomes "50%%x" for a batch file and "50%x" otherwise. Quotes, CR
    ''' and LF are dropped so that the value cannot end the quoting early or split the command line,
    ''' and "%" is doubled because a batch file reads "%%" as a literal percent sign.
    ''' </summary>
    Private Shared Function QuoteConverterArgument(ByVal value As String, ByVal forBatch As Boolean) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            If c = """"c OrElse c = ControlChars.Cr OrElse c = ControlChars.Lf Then
                Continue For
            End If
            If forBatch AndAlso c = "%"c Then
                sb.Append("%%")
            Else
                sb.Append(c)
            End If
        Next
        Return """" & sb.ToString() & """"
    End Function

    'UPDATE SOUND LIST----------------------------
    Private Function UpdateSoundListKonversi() As Boolean
        ' Returns True only when every record with six or more fields has the status "Telah
        ' Dikonversi", which includes the case where there are no such records at all.
        Dim i As Integer = 0
        Dim AddrVoice As String = ""
        Dim statusFilled As Boolean = True

        ' The list is rebuilt from scratch on every call.
        tbKonversi.Items.Clear()
        AddrVoice = anString.OpenFilex(LocVoice)
        Dim lineVoiceArray = Split(AddrVoice, vbNewLine)

        For i = 0 To UBound(lineVoiceArray)
            Dim directoryVoiceArray = Split(lineVoiceArray(i), ";")
            If UBound(directoryVoiceArray) >= 5 Then

                ' Only the part of the status after the last backslash is shown, for example
                ' "C:\v\song.AD4" appears as "song.AD4".
                If InStr(directoryVoiceArray(4), "\") <> 0 Then
                    Dim arrayOfDirectoryPathVoice = Split(directoryVoiceArray(4), "\")
                    directoryVoiceArray(4) = arrayOfDirectoryPathVoice(UBound(arrayOfDirectoryPathVoice))

                End If

                ' The columns are, in order, field 0, field 1, field 5, field 3 and field 4.
                tbKonversi.Items.Add(directoryVoiceArray(0))

                tbKonversi.Items(tbKonversi.Items.Count - 1).SubItems.Add(directoryVoiceArray(1))
                tbKonversi.Items(tbKonversi.Items.Count - 1).SubItems.Add(directoryVoiceArray(5))
                tbKonversi.Items(tbKonversi.Items.Count - 1).SubItems.Add(directoryVoiceArray(3))
                tbKonversi.Items(tbKonversi.Items.Count - 1).SubItems.Add(directoryVoiceArray(4))

                If directoryVoiceArray(4) <> "Telah Dikonversi" Then
                    statusFilled = False
                End If
            End If

        Next
        tbKonversi.ForeColor = Drawing.Color.Black
        Return statusFilled
    End Function
    'END UPDATE SOUND LIST----------------------------
    'GET IN/OUT FUNCTION----------------------------
    Private Function GetSizeAd4FromAddr(ByVal addrVoice As String) As String
        ' Returns field 5 of the first record whose field 0 equals addrVoice, or " -- " when no
        ' record matches.
        Dim i As Integer
        Dim dataVoice As String = ""


        dataVoice = anString.OpenFilex(LocVoice)
        GetSizeAd4FromAddr = " -- "
        '0;19vox_120.wav~Subuh~15:30~Unmute;Telah Dikonversi;369835_0019vox_120.ad4
        Dim lineVoiceArray = Split(dataVoice, vbNewLine)
        For i = 0 To UBound(lineVoiceArray)
            Dim baseLineVoiceArray = Split(lineVoiceArray(i), ";")
            If UBound(baseLineVoiceArray) >= 5 Then

                If baseLineVoiceArray(0) = addrVoice Then
                    GetSizeAd4FromAddr = baseLineVoiceArray(5)
                    Exit For

                End If
            End If

        Next
    End Function

    ''' <summary>
    ''' Sets field 4 of each record whose field 0 equals addrVoice to nStatus, and then rewrites the
    ''' whole record file.
    ''' </summary>
    Private Sub SetStatusFromAddr(ByVal addrVoice As String, ByVal nStatus As String)
        Dim i As Integer
        Dim textTemp As String
        Dim arrayLineVoiceArray As String()
        Dim dataVoice As String = ""

        dataVoice = anString.OpenFilex(LocVoice)
        arrayLineVoiceArray = Split(dataVoice, vbNewLine)
        textTemp = ""
        For i = 0 To UBound(arrayLineVoiceArray)
            Dim baseLineVoiceArray = Split(arrayLineVoiceArray(i), ";")
            ' Lines with fewer than six fields, blank lines included, are not written back, so
            ' they disappear from the file on every call.
            If UBound(baseLineVoiceArray) >= 5 Then

                ' Every record with a matching field 0 is changed, not just the first one.
                If baseLineVoiceArray(0) = addrVoice Then
                    baseLineVoiceArray(4) = nStatus
                Else

                End If

                ' The backslash trimming applies to every record, so any full path in a status is
                ' shortened on each call.
                If InStr(baseLineVoiceArray(4), "\") <> 0 Then
                    Dim arrayOfDirectoryPathVoice = Split(baseLineVoiceArray(4), "\")
                    baseLineVoiceArray(4) = arrayOfDirectoryPathVoice(UBound(arrayOfDirectoryPathVoice))

                End If


                ' The line is rebuilt from fields 0 to 5 only, so any seventh or later field is
                ' dropped.
                arrayLineVoiceArray(i) = baseLineVoiceArray(0) & ";" & baseLineVoiceArray(1) & ";" & baseLineVoiceArray(2) & ";" & baseLineVoiceArray(3) & ";" & baseLineVoiceArray(4) & ";" & baseLineVoiceArray(5)
                If textTemp = "" Then
                    textTemp = arrayLineVoiceArray(i)
                Else
                    textTemp = textTemp & vbNewLine & arrayLineVoiceArray(i)
                End If
            End If

        Next

        ' Lines are joined with vbNewLine and no trailing line break, which keeps the format that
        ' the Split calls in the other methods expect.
        anString.SaveFilex(LocVoice, textTemp)

    End Sub

    'SET SIZE AD4 FROM ADDRESS
    Private Sub SetSizeAd4FromAddr(ByVal addrVoice As String, ByVal nSizeFile As String)
        ' Sets field 5 of each record whose field 0 equals addrVoice to nSizeFile, and rewrites
        ' the file the same way SetStatusFromAddr does, so shorter lines and extra fields are
        ' dropped here as well.
        Dim i As Integer
        Dim arrayLineVoiceArray As String()
        Dim dataVoice As String = ""
        Dim textTemp As String

        dataVoice = anString.OpenFilex(LocVoice)
        arrayLineVoiceArray = Split(dataVoice, vbNewLine)
        textTemp = ""
        For i = 0 To UBound(arrayLineVoiceArray)
            Dim baseLineVoiceArray = Split(arrayLineVoiceArray(i), ";")
            If UBound(baseLineVoiceArray) >= 5 Then
                If baseLineVoiceArray(0) = addrVoice Then
                    baseLineVoiceArray(5) = nSizeFile

                End If

                arrayLineVoiceArray(i) = baseLineVoiceArray(0) & ";" & baseLineVoiceArray(1) & ";" & baseLineVoiceArray(2) & ";" & baseLineVoiceArray(3) & ";" & baseLineVoiceArray(4) & ";" & baseLineVoiceArray(5)
                If textTemp = "" Then
                    textTemp = arrayLineVoiceArray(i)
                Else
                    textTemp = textTemp & vbNewLine & arrayLineVoiceArray(i)
                End If
            End If

        Next

        ' Replaces the whole record file with the rebuilt text, so any change made to the file
        ' since it was read at the top of this method is lost.
        anString.SaveFilex(LocVoice, textTemp)

    End Sub


End Class
