Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Pembantu uji: frmMaster dengan semua jalur Loc* di folder sementara, pemanggil anggota Private,
' dan penutup kotak pesan yang mencatat teksnya.
Public Module Bantu

    ''' <summary>
    ''' Written encoded into the activation file by SiapkanMulai and FileAktivasiDibaca, and used as
    ''' the product IMEI in the serial tests, so the decoded value can be compared back to this
    ''' exact string.
    ''' </summary>
    Public Const ImeiUji As String = "12345678901234567890"

    Public Function FolderBaru() As String
        ' A GUID in "N" form gives each call its own folder. The trailing separator lets callers
        ' append file names directly, as the next lines do with "voice".
        Dim folder As String = Path.Combine(Path.GetTempPath(), "smf_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        Directory.CreateDirectory(folder & "voice")
        Return folder
    End Function

    ' Mengarahkan setiap field String Loc*/avrdude* yang ada di folder program ke folder uji.
    Public Sub ArahkanJalur(ByVal form As Object, ByVal folder As String)
        ' Each public instance String field whose value starts with the output folder keeps its
        ' tail but is re-rooted in the test folder, with backslashes turned into slashes. For
        ' example, base & "x\y.dll" becomes folder & "x/y.dll". Null fields and paths outside the
        ' output folder are left as they are.
        Dim dasar As String = AppDomain.CurrentDomain.BaseDirectory
        For Each f As FieldInfo In form.GetType().GetFields(BindingFlags.Public Or BindingFlags.Instance)
            If f.FieldType Is GetType(String) Then
                Dim nilai As String = CStr(f.GetValue(form))
                If nilai IsNot Nothing AndAlso nilai.StartsWith(dasar) Then f.SetValue(form, folder & nilai.Substring(dasar.Length).Replace("\", "/"))
            End If
        Next
        ' For frmMaster the two activation-file paths are set outright inside the test folder,
        ' whatever the loop left in them.
        If TypeOf form Is frmMaster Then
            form.LocImei = folder & "bseimeigs.dll"
            form.LocImeiOff = folder & "bseimeigsoff.dll"
        End If
    End Sub

    Public Function MasterBaru(ByVal folder As String) As frmMaster
        ' Paths are redirected before the form is returned, so no test method can touch files in
        ' the output folder through this instance.
        Dim m As New frmMaster()
        ArahkanJalur(m, folder)
        Return m
    End Function

    ' Folder siap mulai: file aktivasi, daftar suara, config dengan nama driver, file hari bawaan, kunci Run Mono.
    Public Sub SiapkanMulai(ByVal m As frmMaster)
        ' The IMEI is stored with the same EnHexMirror encoding that LoadingImei decodes;
        ' FileAktivasiDibaca relies on that round trip.
        File.WriteAllText(m.LocImei, m.anEncode.EnHexMirror(ImeiUji))
        For hari As Integer = 1 To 7
            ' The LocJadwal_1 to LocJadwal_7 fields are read by name, and the same-named day file
            ' shipped in the output folder is copied over them. Overwrite is True, so calling this
            ' twice on one folder does not fail.
            Dim lokasi As String = CStr(Ambil(m, "LocJadwal_" & hari))
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(lokasi)), lokasi, True)
        Next
        File.WriteAllText(m.LocVoice, "001;1;16044;bel1.wav;Belum Dikonversi; -- ")
        ' The config holds an empty id and a dv entry with the driver name, the same text
        ' PortBelTidakDitemukan sets through DriverName.
        File.WriteAllText(m.LocConfig, "id:" & vbCrLf & "dv:USB-SERIAL CH340" & vbCrLf)
        Directory.CreateDirectory(KunciRun)
    End Sub

    Public Const KunciRun As String = "/etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/run"

    ' Instans bawaan My.Forms.frmMaster yang dipakai form lain.
    Public Function MasterBawaan(ByVal folder As String) As frmMaster
        ' My.MyProject.Forms is non-public and static, so it is reached through reflection.
        ' Setting its frmMaster property to Nothing drops the default instance, and the next read
        ' creates a fresh one. That fresh instance is the one other forms reach through My.Forms,
        ' and it gets the test paths here.
        Dim myProject As Type = GetType(frmMaster).Assembly.GetType("ScheduleMakerFast.My.MyProject")
        Dim forms As Object = myProject.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim prop As PropertyInfo = forms.GetType().GetProperty("frmMaster")
        prop.SetValue(forms, Nothing)
        Dim m As frmMaster = prop.GetValue(forms)
        ArahkanJalur(m, folder)
        Return m
    End Function

    Public Function Panggil(ByVal obj As Object, ByVal nama As String, ParamArray args() As Object) As Object
        ' GetMethod finds public and private instance methods by name. An overloaded name raises
        ' AmbiguousMatchException, and an unknown name leaves mi Nothing, so Invoke fails with
        ' NullReferenceException.
        Dim mi As MethodInfo = obj.GetType().GetMethod(nama, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Try
            Return mi.Invoke(obj, args)
        Catch ex As TargetInvocationException
            ' Unwrapping TargetInvocationException makes a test see the called method's own
            ' exception type.
            Throw ex.InnerException
        End Try
    End Function

    Public Function Ambil(ByVal obj As Object, ByVal nama As String) As Object
        ' Only fields are found, not properties. An unknown name fails with NullReferenceException
        ' before GetValue runs.
        Return obj.GetType().GetField(nama, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(obj)
    End Function

    Public Sub Isi(ByVal obj As Object, ByVal nama As String, ByVal nilai As Object)
        obj.GetType().GetField(nama, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(obj, nilai)
    End Sub

    ' Menjalankan aksi; setiap kotak pesan yang muncul dijawab dengan tombol jawaban dan teksnya dicatat.
    Public Function DenganPesan(ByVal aksi As Action, Optional ByVal jawaban As DialogResult = DialogResult.OK) As List(Of String)
        Dim pesan As New List(Of String)
        ' This is a Windows Forms timer, so it ticks on the UI thread, and only while a message
        ' loop runs. That loop is the modal loop of a message box opened inside aksi. Every 50 ms,
        ' each open Mono MessageBoxForm is read and answered.
        Dim t As New Timer()
        t.Interval = 50
        AddHandler t.Tick, Sub()
                               ' The open forms are copied first, because setting DialogResult
                               ' closes the box and changes Application.OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       Dim teks As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       ' The private msgbox_text field holds the body text. If the
                                       ' field is absent, the window caption is recorded instead.
                                       pesan.Add(If(teks Is Nothing, f.Text, CStr(teks.GetValue(f))))
                                       f.DialogResult = jawaban
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            aksi()
        Finally
            ' The timer is stopped and disposed even when aksi throws, so it cannot answer message
            ' boxes in later tests.
            t.Stop()
            t.Dispose()
        End Try
        Return pesan
    End Function

End Module
