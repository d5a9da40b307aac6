Imports System.IO
Imports Xunit

' Protokol perangkat bel lewat kode program.
Public Class SerialTests

    Private Sub Balasan(ByVal m As frmMaster, ByVal teks As String, ByVal ditunggu As String)
        ' The text is placed in the receive buffer together with the reply it is waiting for, then
        ' parsed by translateSerial, so no port is opened.
        Isi(m, "bufferSerialCommand", teks)
        Isi(m, "bufferSerialCompare", ditunggu)
        Panggil(m, "translateSerial")
    End Sub

    <Fact>
    Public Sub VersiFirmwareDibacaSekali()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        Dim label As String = m.labInfoApp.Text
        ' The first GFW reply stores firmware 14 in VersiFirmware, the label and the config as
        ' "vf:14". A later reply with 15 must not change the label.
        Balasan(m, "GFW OK" & vbCrLf & "FIRMWARE=14" & vbCrLf, "GFW OK")
        Assert.Equal(14, m.VersiFirmware)
        Assert.Equal(label & " Firmware 14", m.labInfoApp.Text)
        Assert.Contains("vf:14", File.ReadAllText(m.LocConfig))
        Balasan(m, "GFW OK" & vbCrLf & "FIRMWARE=15" & vbCrLf, "GFW OK")
        Assert.Equal(label & " Firmware 14", m.labInfoApp.Text)
    End Sub

    <Fact>
    Public Sub SscOkDanE006()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' SSC OK sets the flag to 1. E006 sets it to 2, moves the send index to 10000, hides the
        ' wait picture at -9999 and raises a balloon.
        Balasan(m, "SSC OK" & vbCrLf, "SSC OK")
        Assert.Equal(1, Ambil(m, "bufferFlagSSC"))

        m.picWaitSchedule.Left = 0
        Balasan(m, "E006" & vbCrLf, "SSC OK")
        Assert.Equal(2, Ambil(m, "bufferFlagSSC"))
        Assert.Equal(10000, Ambil(m, "bufferIndexHexSchedule"))
        Assert.Equal(-9999, m.picWaitSchedule.Left)
        Assert.Contains("gagal tersimpan", m.Notify.BalloonTipText)

        ' Balasan ke-201 tetap dicocokkan.
        Isi(m, "bufferSerialFold", 200)
        Balasan(m, "SSC OK" & vbCrLf, "SSC OK")
        Assert.Equal(1, Ambil(m, "bufferFlagSSC"))
    End Sub

    <Fact>
    Public Sub ImeiLainUntukSuperuserHanyaDicatat()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' For superuser a different hardware IMEI only adds a warning to the log. The expected
        ' reply stays "GIM OK".
        m.ImeiProduk = ImeiUji
        m.UserID = "superuser"
        Balasan(m, "GIM OK 99999999999999999999" & vbCrLf, "GIM OK")
        Assert.Contains("Imei hardware anda tidak sesuai", m.SerialDataInput)
        Assert.Equal("GIM OK", Ambil(m, "bufferSerialCompare"))
    End Sub

    <Fact>
    Public Sub BalasanTerbaruDicatatPalingAtas()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        Balasan(m, "STM OK", "STM OK")
        Balasan(m, "SDT OK", "SDT OK")
        ' Newer replies are inserted before older ones in SerialDataInput.
        Assert.True(m.SerialDataInput.IndexOf("SDT OK") < m.SerialDataInput.IndexOf("STM OK"))
    End Sub

    <Fact>
    Public Sub VerifikasiJadwalBiruDanMerah()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        m.tbSchedule.Items.Add("01").SubItems.AddRange({"07:05:00", "012"})
        m.tbSchedule.Items.Add("02").SubItems.AddRange({"08:00:00", "001"})
        ' GSC lines carry unpadded hour, minute, second and voice. "7 5 0 12" matches row 01
        ' (07:05:00, 012), which turns blue, while row 02, absent from the reply, turns red.
        Balasan(m, "GSC OK" & vbCrLf & "7 5 0 12" & vbCrLf, "GSC OK")
        Assert.Equal(Drawing.Color.Blue, m.tbSchedule.Items(0).ForeColor)
        Assert.Equal(Drawing.Color.Red, m.tbSchedule.Items(1).ForeColor)
    End Sub

    <Fact>
    Public Sub PengirimJadwalHexMenungguSscOk()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        Isi(m, "bufferStrHexSchedule", "SSC=01 01 07 00 00 00 01 01" & vbCrLf & "SSC=01 02 08 00 00 00 02 01")
        m.picWaitSchedule.Left = 0
        m.tmrDownloadSchedule.Enabled = True
        ' Each tick sends the next line and waits for "SSC OK". A tick without that reply leaves
        ' the index at 1. After the reply to the last line, the timer stops and the wait picture
        ' is hidden.
        Panggil(m, "tmrDownloadSchedule_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(1, Ambil(m, "bufferIndexHexSchedule"))
        Assert.Equal("SSC OK", Ambil(m, "bufferSerialCompare"))
        Panggil(m, "tmrDownloadSchedule_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(1, Ambil(m, "bufferIndexHexSchedule"))

        Balasan(m, "SSC OK", "SSC OK")
        Panggil(m, "tmrDownloadSchedule_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(2, Ambil(m, "bufferIndexHexSchedule"))
        Balasan(m, "SSC OK", "SSC OK")
        Panggil(m, "tmrDownloadSchedule_Tick", Nothing, EventArgs.Empty)
        Assert.False(m.tmrDownloadSchedule.Enabled)
        Assert.Equal(-9999, m.picWaitSchedule.Left)
    End Sub

    <Fact>
    Public Sub PortBelTidakDitemukan()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        m.DriverName = "USB-SERIAL CH340"
        ' Port dari pencarian sebelumnya, perangkat sudah dicabut.
        m.PortNumber = 5
        Panggil(m, "PortChoise")
        Assert.Equal(0, m.PortNumber)
        Assert.StartsWith("Perangkat bel tidak ditemukan", m.Notify.BalloonTipText)
        m.PortNumber = 5
        Assert.False(Panggil(m, "PortCheck"))
    End Sub

    <Fact>
    Public Sub TulisBarisTerakhirDaftarPendek()
        Dim m As frmMaster = MasterBaru(FolderBaru())
        ' Reading Handle creates the ListView, so selecting the last row is recorded. Writing that
        ' row then waits for "SSC OK".
        Dim handle As IntPtr = m.tbSchedule.Handle
        m.tbSchedule.Items.Add("01").SubItems.AddRange({"07:05:00", "012"})
        m.tbSchedule.Items.Add("02").SubItems.AddRange({"08:00:00", "001"})
        m.tbSchedule.Items(1).Selected = True
        Panggil(m, "TulisToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal("SSC OK", Ambil(m, "bufferSerialCompare"))
    End Sub

    <Fact>
    Public Sub TerminalMembersihkanLog()
        ' frmTerminal reaches the master through the default instance, so that instance is the one
        ' redirected. Typing "xCLEARx" must empty its log.
        Dim m As frmMaster = MasterBawaan(FolderBaru())
        m.SerialDataInput = "GIM OK"
        Dim t As New frmTerminal()
        t.txSerialOut.Text = "xCLEARx"
        Assert.Equal("", m.SerialDataInput)
    End Sub

End Class
