' Pengganti pustaka JoatsyFramework3_0 (pustaka luar, tidak tersedia di registri paket).
' Hanya anggota yang dipanggil program ini: baca/tulis file, potong teks dan sandi hex.
Imports System.IO
Imports System.Text

Namespace JoatsyFramework3_0

    Public Interface anString
        Function OpenFilex(ByVal path As String) As String
        Sub SaveFilex(ByVal path As String, ByVal text As String)
        Function AntaraKata(ByVal text As String, ByVal awal As String, ByVal akhir As String) As String
        Function GetStringBeforeChar(ByVal text As String, ByVal tanda As String) As String
        Function GetStringAfterChar(ByVal text As String, ByVal tanda As String) As String
    End Interface

    Public Interface anEncode
        Function EnHexMirror(ByVal text As String) As String
        Function DeHexMirror(ByVal hex As String) As String
        Function EnBinShiftPlus(ByVal text As String, ByVal n As Integer) As String
        Function EnPDU(ByVal text As String) As String
    End Interface

    Public Class anStringClass
        Implements anString

        ' Seluruh isi file; kosong bila file tidak ada.
        Public Function OpenFilex(ByVal path As String) As String Implements anString.OpenFilex
            If Not File.Exists(path) Then Return ""
            Return File.ReadAllText(path)
        End Function

        ' Menulis teks, menimpa file lama.
        Public Sub SaveFilex(ByVal path As String, ByVal text As String) Implements anString.SaveFilex
            File.WriteAllText(path, text)
        End Sub

        ' Teks antara awal pertama dan akhir berikutnya; sisa teks bila akhir tidak ada.
        Public Function AntaraKata(ByVal text As String, ByVal awal As String, ByVal akhir As String) As String Implements anString.AntaraKata
            If text Is Nothing Then Return ""
            Dim posAwal As Integer = text.IndexOf(awal, StringComparison.Ordinal)
            If posAwal < 0 Then Return ""
            posAwal += awal.Length
            Dim posAkhir As Integer = text.IndexOf(akhir, posAwal, StringComparison.Ordinal)
            If posAkhir < 0 Then Return text.Substring(posAwal)
            Return text.Substring(posAwal, posAkhir - posAwal)
        End Function

        Public Function GetStringBeforeChar(ByVal text As String, ByVal tanda As String) As String Implements anString.GetStringBeforeChar
            If text Is Nothing Then Return ""
            Dim pos As Integer = text.IndexOf(tanda, StringComparison.Ordinal)
            If pos < 0 Then Return text
            Return text.Substring(0, pos)
        End Function

        Public Function GetStringAfterChar(ByVal text As String, ByVal tanda As String) As String Implements anString.GetStringAfterChar
            If text Is Nothing Then Return ""
            Dim pos As Integer = text.IndexOf(tanda, StringComparison.Ordinal)
            If pos < 0 Then Return ""
            Return text.Substring(pos + tanda.Length)
        End Function
    End Class

    Public Class anEncodeClass
        Implements anEncode

        ' Teks dibalik, lalu tiap karakter menjadi dua digit hex huruf besar.
        Public Function EnHexMirror(ByVal text As String) As String Implements anEncode.EnHexMirror
            Dim sb As New StringBuilder()
            For i As Integer = text.Length - 1 To 0 Step -1
                sb.Append(AscW(text(i)).ToString("X2"))
            Next
            Return sb.ToString()
        End Function

        Public Function DeHexMirror(ByVal hex As String) As String Implements anEncode.DeHexMirror
            If hex Is Nothing OrElse hex.Length Mod 2 <> 0 Then Return ""
            Dim sb As New StringBuilder()
            For i As Integer = hex.Length - 2 To 0 Step -2
                Dim kode As Integer
                If Not Integer.TryParse(hex.Substring(i, 2), Globalization.NumberStyles.AllowHexSpecifier, Nothing, kode) Then Return ""
                sb.Append(ChrW(kode))
            Next
            Return sb.ToString()
        End Function

        Public Function EnBinShiftPlus(ByVal text As String, ByVal n As Integer) As String Implements anEncode.EnBinShiftPlus
            Dim sb As New StringBuilder()
            For Each c As Char In text
                sb.Append(ChrW(AscW(c) + n))
            Next
            Return sb.ToString()
        End Function

        ' Kode 7-bit tiap karakter dipadatkan sebagai septet SMS PDU, hex huruf besar.
        Public Function EnPDU(ByVal text As String) As String Implements anEncode.EnPDU
            Dim sb As New StringBuilder()
            Dim buffer As Integer = 0
            Dim bits As Integer = 0
            For Each c As Char In text
                buffer = buffer Or ((AscW(c) And &H7F) << bits)
                bits += 7
                While bits >= 8
                    sb.Append((buffer And &HFF).ToString("X2"))
                    buffer >>= 8
                    bits -= 8
                End While
            Next
            If bits > 0 Then sb.Append((buffer And &HFF).ToString("X2"))
            Return sb.ToString()
        End Function
    End Class

End Namespace
