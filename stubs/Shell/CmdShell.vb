' Pengganti cmd.exe untuk Shell: Shell milik Mono tidak dapat menjalankan file .bat.
' Modul ini dikompilasi ke dalam program, sehingga panggilan Shell(...) tanpa awalan sampai di sini.
' File .bat dijalankan seperti oleh cmd.exe di folder aktif: teksnya dengan \ sebagai pemisah folder,
' lewat /bin/sh; kata pertama yang menamai KATA.EXE di folder aktif menjalankan program itu
' (program .NET lewat mono). Shell menunggu .bat selesai. Jalur lain diteruskan ke Shell run-time VB.
Imports System.IO

Module CmdShell

    Public Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim jalur As String = Trim(Replace(PathName, """", ""))
        If Not LCase(jalur).EndsWith(".bat") Then
            Return Microsoft.VisualBasic.Interaction.Shell(PathName, Style, Wait, Timeout)
        End If

        Dim baris As New List(Of String)
        For Each isi As String In Split(Replace(File.ReadAllText(jalur), vbCrLf, vbLf), vbLf)
            If Trim(isi) <> "" Then baris.Add(ProgramDiFolderAktif(Replace(isi, "\", "/")))
        Next

        Dim info As New ProcessStartInfo("/bin/sh")
        info.WorkingDirectory = Directory.GetCurrentDirectory()
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        Dim proses As Process = Process.Start(info)
        proses.StandardInput.Write(String.Join(vbLf, baris) & vbLf)
        proses.StandardInput.Close()
        proses.WaitForExit()
        Return proses.Id
    End Function

    ' Kata pertama yang menamai program .exe di folder aktif diganti dengan jalur lengkapnya.
    Private Function ProgramDiFolderAktif(ByVal baris As String) As String
        Dim kata As String = baris.TrimStart().Split(" "c)(0)
        Dim nama As String = If(LCase(kata).EndsWith(".exe"), kata, kata & ".exe")
        For Each file As String In Directory.GetFiles(Directory.GetCurrentDirectory())
            If String.Equals(Path.GetFileName(file), nama, StringComparison.OrdinalIgnoreCase) Then
                Dim perintah As String = """" & file & """"
                Try
                    Reflection.AssemblyName.GetAssemblyName(file)
                    perintah = "mono " & perintah
                Catch ex As BadImageFormatException
                End Try
                Return perintah & baris.TrimStart().Substring(kata.Length)
            End If
        Next
        Return baris
    End Function

End Module
