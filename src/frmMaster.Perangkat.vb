Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports System.IO.FileStream
Imports System.Media
Imports NAudio.Wave

Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Round-trips the voice list through the LocVoice file. When tbVoice has rows, each row
    ''' becomes one semicolon-separated line: its five columns, then a sixth size field from
    ''' GetSizeAd4FromAddr on column 0. After that, both lists are cleared and rebuilt from the
    ''' file. With an empty tbVoice nothing is written, and the lists are simply reloaded from
    ''' whatever the file already holds.
    ''' </summary>
    Private Sub UpdateSoundList()
        Dim sv As Integer = 0
        Dim lns() As String
        Dim lnv() As String

        Dim sdata1 As String = ""

        If tbVoice.Items.Count > 0 Then
            For sv = 0 To tbVoice.Items.Count - 1
                ' The first row gets no leading break and later rows are joined by vbCrLf, so
                ' splitting on vbCrLf below yields the same lines. Example: columns A, B, C, D, E
                ' and size S give "A;B;C;D;E;S".
                If sdata1 = "" Then
                    sdata1 = tbVoice.Items(sv).SubItems(0).Text + ";" + tbVoice.Items(sv).SubItems(1).Text + ";" + tbVoice.Items(sv).SubItems(2).Text + ";" + tbVoice.Items(sv).SubItems(3).Text + ";" + tbVoice.Items(sv).SubItems(4).Text + ";" + GetSizeAd4FromAddr(tbVoice.Items(sv).SubItems(0).Text)
                Else
                    sdata1 = sdata1 + vbCrLf + tbVoice.Items(sv).SubItems(0).Text + ";" + tbVoice.Items(sv).SubItems(1).Text + ";" + tbVoice.Items(sv).SubItems(2).Text + ";" + tbVoice.Items(sv).SubItems(3).Text + ";" + tbVoice.Items(sv).SubItems(4).Text + ";" + GetSizeAd4FromAddr(tbVoice.Items(sv).SubItems(0).Text)
                End If
            Next

            If tbVoice.Items.Count >= 0 Then
                anString.SaveFilex(LocVoice, sdata1)

            End If
        End If

        tbVoice.Items.Clear()

        listVoice.Items.Clear()


        sdata1 = anString.OpenFilex(LocVoice)

        ' These three replacements turn every case form of MP3 anywhere in the text into lowercase
        ' "mp3", in any field and not only in file names.
        sdata1 = Replace(sdata1, "MP3", "mp3")
        sdata1 = Replace(sdata1, "Mp3", "mp3")
        sdata1 = Replace(sdata1, "mP3", "mp3")
        ' A trailing vbCrLf in the file leaves an empty last element, which the field-count check
        ' below skips.
        lns = Split(sdata1, vbCrLf)

        For sv = 0 To UBound(lns)
            lnv = Split(lns(sv), ";")
            ' A line needs at least six fields to be loaded. Only the first five go into tbVoice,
            ' so the stored size is read but not shown. listVoice shows field 0 and field 3, for
            ' example "07 - Bell" for the line "07;x;y;Bell;z;S".
            If UBound(lnv) >= 5 Then
                tbVoice.Items.Add(lnv(0))
                tbVoice.Items(tbVoice.Items.Count - 1).SubItems.Add(lnv(1))
                tbVoice.Items(tbVoice.Items.Count - 1).SubItems.Add(lnv(2))
                tbVoice.Items(tbVoice.Items.Count - 1).SubItems.Add(lnv(3))
                tbVoice.Items(tbVoice.Items.Count - 1).SubItems.Add(lnv(4))

                listVoice.Items.Add(lnv(0) + " - " + lnv(3))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the length in seconds from the WAV data read by NAudio's WaveFileReader. The Using
    ''' block disposes the reader even though the Return is inside it. A file that WaveFileReader
    ''' cannot parse throws to the caller.
    ''' </summary>
    Private Function GetDuration(filename As String) As Double
        Using reader As NAudio.Wave.WaveFileReader = New NAudio.Wave.WaveFileReader(filename)
            Return reader.TotalTime.TotalSeconds
        End Using
    End Function

    ''' <summary>
    ''' Sends the PC clock time as "STM=hh mm ss", so 07:05:09 becomes "STM=07 05 09". The reply
    ''' buffer is cleared and "STM OK" is set as the expected reply before the send. Nothing is sent
    ''' while the port is closed.
    ''' </summary>
    Public Sub HardwareSetTime()
        Dim sdata1 As String

        If serial.IsOpen = True Then
            bufferSerialCommand = ""
            bufferSerialCompare = "STM OK"
            sdata1 = "STM=" + Format(Now.Hour, "00") + " " + Format(Now.Minute, "00") + " " + Format(Now.Second, "00")
            SerialSendData(sdata1)
        End If
    End Sub

    Public Sub HardwareSetDate()
        Dim sdata1 As String

        If serial.IsOpen = True Then
            bufferSerialCommand = ""
            bufferSerialCompare = "SDT OK"
            ' The year is written as a plain number, while month and day are padded to two digits,
            ' so month 3 and day 5 follow the year as "03 05".
            sdata1 = "SDT=" & Now.Year & " " & Format(Now.Month, "00") & " " & Format(Now.Day, "00")
            SerialSendData(sdata1)
        End If
    End Sub

    Public Sub HardwareSetWeek()
        Dim sdata1 As String
        Dim nhariminggu As Integer

        If serial.IsOpen = True Then
            bufferSerialCommand = ""
            bufferSerialCompare = "SWD OK"
            ' DayOfWeek counts Sunday as 0, so the device receives 1 for Sunday through 7 for
            ' Saturday. This matches CheckJpo, where day 1 is Sunday.
            nhariminggu = Now.DayOfWeek + 1
            sdata1 = "SWD=" & nhariminggu
            SerialSendData(sdata1)

        End If
    End Sub

    ''' <summary>
    ''' Opens COM&lt;PortNumber&gt; at 9600 baud. If the port is already open, the loop closes it
    ''' and goes around again, so every call ends with a fresh open using the current PortNumber. If
    ''' the open fails, a message is shown and the method returns with the port closed.
    ''' </summary>
    Public Sub SerialOpenNow()
        Do
            If serial.IsOpen = False Then
                serial.PortName = "COM" & PortNumber
                serial.BaudRate = 9600
                Try
                    serial.Open()
                Catch exc As Exception
                    MsgBox("Gagal membuka port perangkat bel, mungkin ada aplikasi sebelumnya/aplikasi serial port yang belum ditutup", MsgBoxStyle.Critical, CaptionApp)
                    Exit Sub
                End Try
                ' Runs only after the first successful open in the session. It discards any
                ' pending input with ReadExisting, then queries the device with "GIM=?" and sets
                ' "GIM OK" as the expected reply. CheckImeiFirst stays True afterwards, so later
                ' reopenings skip this query.
                If CheckImeiFirst = False Then
                    CheckImeiFirst = True
                    serial.ReadExisting()
                    bufferSerialCommand = ""
                    bufferSerialCompare = "GIM OK"
                    SerialSendData("GIM=?")
                End If
                Exit Do
            Else
                serial.Close()
            End If
        Loop
    End Sub

    Public Sub SerialCloseNow()
        If serial.IsOpen = True Then
            serial.Close()
            ' cProgress is turned grey only when a port was actually closed. Calling this method
            ' on a closed port changes nothing.
            cProgress.ProgressColor = Color.Gray
        End If
    End Sub

    Public Sub SerialSendData(ByVal sdata As String)
        If serial.IsOpen Then
            ' Every command gets its vbCrLf terminator here, so callers pass only the bare command
            ' text. While the port is closed the data is silently dropped.
            Me.serial.Write(sdata + vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Finds the device's COM number through WMI by listing Win32_PnPEntity devices that report no
    ''' configuration error. The first pass takes the first device whose name contains DriverName
    ''' and carries a COM number. If none matches, the second pass compares the name text before "("
    ''' against the comma-separated pname list. PortNumber is reset to 0 first, so it stays 0 when
    ''' nothing matches or the query fails.
    ''' </summary>
    Private Sub PortChoise()
        Dim i As Integer, k As Integer
        Dim pname As String = "Cylano,Cylano U-Series,Cylano Useries,USB-SERIAL CH340,USB Serial Port,"
        Dim sName As String
        Dim searcher As ManagementObjectSearcher
        Dim sport As ManagementObject, proc As ManagementObject
        Dim ex As ManagementException

        Dim sdata1 As String

        PortNumber = 0
        Try
            searcher = New ManagementObjectSearcher("root\cimv2", "SELECT * FROM Win32_PnPEntity WHERE ConfigManagerErrorCode = 0")
            Dim find1 As Boolean
            find1 = False
            i = 0
            For Each sport In searcher.[Get]()
                sName = sport("Name")
                ' Val of the text between "(COM" and ")" gives the port number, so "Device (COM4)"
                ' gives 4. Names without that pattern give 0 and are skipped.
                k = Val(anString.AntaraKata(sport("Name"), "(COM", ")"))
                If (k > 0) And InStr(sport("Name"), DriverName) <> 0 Then
                    PortNumber = k
                    find1 = True
                    Exit For
                End If
            Next

            If find1 = False Then
                i = 0
                For Each proc In searcher.[Get]()
                    sName = anString.GetStringBeforeChar(proc("Name"), "(")
                    sName = Trim(sName)
                    k = Val(anString.AntaraKata(proc("Name"), "(COM", ")"))
                    If k > 0 Then

                        Debug.Print(sName)

                        ' InStr searches the whole comma list, so any device name that appears as
                        ' part of an entry matches, not only an exact entry.
                        If InStr(pname, sName) <> 0 Then
                            PortNumber = k
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex
            MessageBox.Show("An error occurred while querying for WMI data: " & ex.Message)
        End Try

        ' A found port number is saved as text to the avrdudePort file, a balloon reports it, and
        ' the port is opened if it is not open already.
        If PortNumber > 0 Then
            sdata1 = PortNumber
            anString.SaveFilex(avrdudePort, sdata1)

            Notify.BalloonTipText = "Perangkat bel ditemukan pada , port (" & PortNumber & ")" & vbCrLf & "Silahkan buat atau buka jadwal yang sudah dibuat, kemudian simpan kedalam memori perangkat bel"
            Notify.ShowBalloonTip(300)
            If serial.IsOpen = False Then
                SerialOpenNow()
            End If
        Else
            Notify.BalloonTipText = "Perangkat bel tidak ditemukan, ini dapat disebabkan karena beberapa faktor diantaranya : " + vbCrLf + "1. Driver usb belum terinstal dengan baik." + vbCrLf + "2. Kabel usb rusak atau putus." + vbCrLf + "3. Nomor port digunakan oleh hardware lainnya." + vbCrLf
            Notify.ShowBalloonTip(300)
        End If
    End Sub

    ''' <summary>
    ''' Runs the same two-pass search as PortChoise but silently. WMI errors are swallowed, and no
    ''' file is saved and no port is opened. It still overwrites PortNumber, leaving 0 when nothing
    ''' is found, and returns whether a port was found.
    ''' </summary>
    Private Function PortCheck() As Boolean
        Dim i As Integer, k As Integer
        Dim pname As String = "Cylano,Cylano U-Series,Cylano Useries,USB-SERIAL CH340,USB Serial Port,"
        Dim sName As String
        Dim searcher As ManagementObjectSearcher
        Dim sport As ManagementObject, proc As ManagementObject
        Dim ex As ManagementException

        PortNumber = 0
        Try
            searcher = New ManagementObjectSearcher("root\cimv2", "SELECT * FROM Win32_PnPEntity WHERE ConfigManagerErrorCode = 0")
            Dim find1 As Boolean
            find1 = False
            i = 0
            For Each sport In searcher.[Get]()
                sName = sport("Name")
                k = Val(anString.AntaraKata(sport("Name"), "(COM", ")"))
                If (k > 0) And InStr(sport("Name"), DriverName) <> 0 Then
                    PortNumber = k
                    find1 = True
                    Exit For
                End If
            Next

            If find1 = False Then
                i = 0
                For Each proc In searcher.[Get]()
                    sName = anString.GetStringBeforeChar(proc("Name"), "(")
                    sName = Trim(sName)
                    k = Val(anString.AntaraKata(proc("Name"), "(COM", ")"))
                    If k > 0 Then

                        Debug.Print(sName)

                        If InStr(pname, sName) <> 0 Then
                            PortNumber = k
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex
        End Try

        If PortNumber > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads microsdFileUnik, decodes it with DeHexMirror, takes the text between "imei:" and the
    ''' next line break, and passes that through EnBinShiftPlus with 10. CheckMicroSD compares the
    ''' result with ImeiProduk. microsdFileUnik must already point at the card's marker file, which
    ''' both drive scans set before calling this.
    ''' </summary>
    Public Function GetImeiMicroSD() As String
        Dim rImei As String = ""
        Dim sdata As String
        Dim sdata1 As String
        sdata = anString.OpenFilex(microsdFileUnik)
        sdata1 = ""
        sdata = anEncode.DeHexMirror(sdata)
        sdata1 = anString.AntaraKata(sdata, "imei:", vbCrLf)
        rImei = anEncode.EnBinShiftPlus(sdata1, 10)
        Return rImei
    End Function

    ''' <summary>
    ''' Reads the same decoded marker file as GetImeiMicroSD and returns the "size:" value as raw
    ''' text, which is empty when the tag is absent.
    ''' </summary>
    Public Function GetSizeMicroSD() As String
        Dim rSize As String = ""
        Dim sdata As String

        sdata = anString.OpenFilex(microsdFileUnik)
        sdata = anEncode.DeHexMirror(sdata)
        rSize = anString.AntaraKata(sdata, "size:", vbCrLf)

        Return rSize
    End Function

    ''' <summary>
    ''' Scans ready drives for the first removable drive whose format is exactly "FAT" and that
    ''' holds the LocUnikMicroSD marker file; a drive reporting "FAT32" does not match. The microsd
    ''' fields are filled for each ready drive examined, so when no drive matches they keep the last
    ''' ready drive's values. A matching IMEI returns True and sets microsdAutoDelete to False. A
    ''' different IMEI records the drive in microsdTempDrive, clears the fields and returns False.
    ''' The scan stops at the first drive with the marker either way.
    ''' </summary>
    Private Function CheckMicroSD() As Boolean
        Dim ddata As String = ""
        Dim i As Integer = 0

        Dim listdrive() As System.IO.DriveInfo
        Dim d As System.IO.DriveInfo
        Dim rValue As Boolean
        Dim sdata1 As String
        Dim sdata2 As String
        listdrive = System.IO.DriveInfo.GetDrives
        rValue = False
        microsdFileUnik = ""
        microsdType = ""
        microsdFormat = ""
        microsdAviable = ""
        microsdTotal = ""
        microsdDrive = ""
        For Each d In listdrive
            If d.IsReady Then
                microsdType = d.DriveType.ToString
                microsdFormat = d.DriveFormat
                ' TotalFreeSpace and TotalSize are numbers and are stored in these fields through
                ' implicit conversion to text.
                microsdAviable = d.TotalFreeSpace
                microsdTotal = d.TotalSize
                microsdDrive = d.Name
                microsdFileUnik = microsdDrive + LocUnikMicroSD

                If microsdFormat = "FAT" And microsdType = "Removable" And File.Exists(microsdFileUnik) = True Then
                    sdata1 = GetImeiMicroSD()
                    sdata2 = GetSizeMicroSD()
                    If ImeiProduk <> sdata1 Then
                        microsdTempDrive = microsdDrive
                        microsdFileUnik = ""
                        microsdType = ""
                        microsdFormat = ""
                        microsdAviable = ""
                        microsdTotal = ""
                        microsdDrive = ""
                        rValue = False
                        Exit For
                    Else
                        microsdAutoDelete = False
                        rValue = True
                    End If
                    Exit For
                End If
            End If
        Next
        Return rValue
    End Function

    ''' <summary>
    ''' Performs the same scan as CheckMicroSD and adds balloons unless silentLoadingMicroSD is set.
    ''' On an IMEI match it returns True at once. Both an IMEI mismatch and no matching drive fall
    ''' through to the end, so both show the not-found balloon, set microsdAutoDelete to True and
    ''' return False.
    ''' </summary>
    Private Function LoadingMicroSD() As Boolean
        Dim ddata As String = ""
        Dim i As Integer = 0

        Dim listdrive() As System.IO.DriveInfo
        Dim d As System.IO.DriveInfo
        Dim rValue As Boolean
        Dim sdata1 As String
        Dim sdata2 As String
        listdrive = System.IO.DriveInfo.GetDrives
        rValue = False
        microsdFileUnik = ""
        microsdType = ""
        microsdFormat = ""
        microsdAviable = ""
        microsdTotal = ""
        microsdDrive = ""
        For Each d In listdrive
            If d.IsReady Then
                microsdType = d.DriveType.ToString
                microsdFormat = d.DriveFormat
                microsdAviable = d.TotalFreeSpace
                microsdTotal = d.TotalSize
                microsdDrive = d.Name
                microsdFileUnik = microsdDrive + LocUnikMicroSD

                If microsdFormat = "FAT" And microsdType = "Removable" And File.Exists(microsdFileUnik) = True Then
                    sdata1 = GetImeiMicroSD()
                    sdata2 = GetSizeMicroSD()
                    If ImeiProduk <> sdata1 Then
                        microsdTempDrive = microsdDrive
                        microsdFileUnik = ""
                        microsdType = ""
                        microsdFormat = ""
                        microsdAviable = ""
                        microsdTotal = ""
                        microsdDrive = ""
                        rValue = False
                        Exit For
                    Else
                        microsdAutoDelete = False
                        rValue = True
                        If silentLoadingMicroSD = True Then

                        Else
                            Notify.BalloonTipText = "MicroSD ditemukan pada , drive (" + microsdDrive + ")" + vbCrLf + "Size : " + sdata2 + " bytes" + vbCrLf + "Silahkan klik konversi, kemudian lihat apakah memori cukup untuk menyimpan suara" + vbCrLf + "Jika cukup klik simpan maka semua suara akan disimpan ke microSD dan siap digunakan."
                            Notify.ShowBalloonTip(300)
                        End If
                        Return rValue
                    End If
                End If
            End If
        Next

        If silentLoadingMicroSD = True Then

        Else
            Notify.BalloonTipText = "MicroSD tidak ditemukan!" + vbCrLf + "Coba colokkan kembali microSD ke card reader dan colokkan kembali ke USB komputer." + vbCrLf + "Jika pemberitahuan ini tetap muncul, mungkin karena kerusakan microSD." + vbCrLf + "Hal tersebut dapat disebabkan oleh virus atau yang lainnya." + vbCrLf + "Segera hubungi kami untuk melakukan service ataupun membeli microSD yang baru dari kami."
            Notify.ShowBalloonTip(300)
        End If
        microsdAutoDelete = True
        Return rValue
    End Function

    ''' <summary>
    ''' Sets ImeiProduk from LocImei by decoding each nonblank line with DeHexMirror; when there are
    ''' several, the last nonblank line wins. If the file is missing, the registration dialog opens
    ''' when CheckInet succeeds. Otherwise a message is shown and End terminates the whole
    ''' application.
    ''' </summary>
    Private Sub LoadingImei()
        Dim sdata1 As String = ""
        Dim itmn() As String
        Dim i As Integer = 0
        Dim sdata2 As String


        If File.Exists(LocImei) Then
            sdata1 = anString.OpenFilex(LocImei)

            If sdata1 <> "" Then
                itmn = Split(sdata1, vbCrLf)
                For i = 0 To UBound(itmn)
                    If itmn(i) <> "" Then
                        sdata2 = anEncode.DeHexMirror(itmn(i))
                        ImeiProduk = sdata2
                        Debug.Print(sdata2)
                    End If
                Next

            End If
        Else
            If CheckInet() Then
                frmRegister.ShowDialog()
            ElseIf CheckInet() = False Then
                MsgBox("Tidak ada koneksi internet, imei tidak dapat didaftarkan", MsgBoxStyle.Critical, CaptionApp)
                End
            Else

                MsgBox("Tidak ada koneksi internet, imei tidak dapat didaftarkan", MsgBoxStyle.Critical, CaptionApp)
                End
            End If


        End If

    End Sub

    ''' <summary>
    ''' Sends nImei to the activation service with a WebClient GET. Any nonempty reply is returned,
    ''' LocImeiOff is deleted and a success message is shown. Any exception, from the request or
    ''' from the delete, makes the result an empty string.
    ''' </summary>
    Private Function EntriImei(nImei As String) As String
        Dim rValue As String = ""

        Dim sUrl As String = ""
        sUrl = "http://activation.example/activationimei.php?i=" + nImei

        Try
            Dim client As New Net.WebClient
            Dim rHTML As String = client.DownloadString(sUrl)
            If rHTML <> "" Then
                rValue = rHTML
                File.Delete(LocImeiOff)
                MsgBox("Aktifasi berhasil", MsgBoxStyle.Information, CaptionApp)
            End If
        Catch ex As Exception
            rValue = ""
        End Try

        Return rValue
    End Function

    ''' <summary>
    ''' Applies branding from LocSetApp only when that file contains a "labInfoApp:" tag. The tag
    ''' values replace the product text in labInfoApp and set CaptionApp, the balloon title and the
    ''' form caption. Each image in the setapp folder under LocAppPath is used when it exists. The
    ''' four info pictures otherwise fall back to their Loc defaults, while the home picture and the
    ''' icon change only when their own file exists.
    ''' </summary>
    Private Sub LoadingSetApp()
        Dim sdata1 As String
        Dim sdata2 As String
        Dim sLocBgInfoHardware As String
        Dim sLocBgInfoAuthor As String
        Dim sLocBgInfoVersi As String
        Dim sLocBgInfoVoice As String
        Dim sLocIconApp As String
        Dim sLocHomeApp As String

        If File.Exists(LocSetApp) Then
            sdata1 = anString.OpenFilex(LocSetApp)
            sdata2 = ""

            If InStr(sdata1, "labInfoApp:") <> 0 Then
                ' Replace changes labInfoApp only where its current text contains the default
                ' product string, so a label already customised is left as it is.
                labInfoApp.Text = Replace(labInfoApp.Text, "Cylano G-Series", anString.AntaraKata(sdata1, "labInfoApp:", vbCrLf))

                CaptionApp = anString.AntaraKata(sdata1, "CaptionApp:", vbCrLf)
                Notify.BalloonTipTitle = anString.AntaraKata(sdata1, "BalloonTipTitle:", vbCrLf)
                Text = CaptionApp
                sLocHomeApp = LocAppPath + "setapp\home.png"
                If File.Exists(sLocHomeApp) = True Then
                    PictureBox1.ImageLocation = sLocHomeApp
                End If

                sLocBgInfoHardware = LocAppPath + "setapp\bghardware.dll"
                If File.Exists(sLocBgInfoHardware) = True Then
                    picInfoHardware.ImageLocation = sLocBgInfoHardware
                Else
                    picInfoHardware.ImageLocation = LocBgInfoHardware
                End If

                sLocBgInfoAuthor = LocAppPath + "setapp\bgpembuat.dll"
                If File.Exists(sLocBgInfoAuthor) = True Then
                    picInfoAuthor.ImageLocation = sLocBgInfoAuthor
                Else
                    picInfoAuthor.ImageLocation = LocBgInfoAuthor
                End If

                sLocBgInfoVersi = LocAppPath + "setapp\bgversion.dll"
                If File.Exists(sLocBgInfoVersi) = True Then
                    picInfoVersi.ImageLocation = sLocBgInfoVersi
                Else
                    picInfoVersi.ImageLocation = LocBgInfoVersi
                End If

                sLocBgInfoVoice = LocAppPath + "setapp\bgvoice.dll"
                If File.Exists(sLocBgInfoVoice) = True Then
                    picInfoVoice.ImageLocation = sLocBgInfoVoice
                Else
                    picInfoVoice.ImageLocation = LocBgInfoVoice
                End If

                sLocIconApp = LocAppPath + "setapp\icon.ico"
                If File.Exists(sLocIconApp) = True Then
                    PictureBox3.ImageLocation = sLocIconApp
                    ' The same icon file is shown in PictureBox3 and loaded as the tray icon for
                    ' Notify.
                    Notify.Icon = New System.Drawing.Icon(sLocIconApp)
                End If
            End If
        End If
    End Sub
End Class
