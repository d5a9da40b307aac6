' Pengganti pengubah WAV ke AD4 milik vendor (tidak ada padanan di registri paket).
' AD4CONVERTER -E4 <wav> menulis <folder>/<nama huruf kecil>.AD4: sampel 4-bit dari PCM WAV,
' dua sampel per byte, tanpa keluaran; WAV yang tidak ada atau rusak mencetak satu baris galat.
Imports System.IO

Module Program

    Function Main(ByVal args() As String) As Integer
        ' Baris keluaran diakhiri CrLf, seperti program konsol Windows yang digantikannya.
        Console.Out.NewLine = vbCrLf
        If args.Length < 2 OrElse args(0) <> "-E4" Then
            Console.WriteLine("Usage: AD4CONVERTER -E4 <file.wav>")
            Return 1
        End If
        Dim wav As String = Replace(args(1), "\", "/")
        If Not File.Exists(wav) Then
            Console.WriteLine("Error: file not found " & args(1))
            Return 1
        End If
        Dim data() As Byte = File.ReadAllBytes(wav)
        If data.Length < 12 OrElse Text.Encoding.ASCII.GetString(data, 0, 4) <> "RIFF" OrElse Text.Encoding.ASCII.GetString(data, 8, 4) <> "WAVE" Then
            Console.WriteLine("Error: not a wav file " & args(1))
            Return 1
        End If

        Dim channels As Integer = 1
        Dim bits As Integer = 16
        Dim pos As Integer = 12
        While pos + 8 <= data.Length
            Dim nama As String = Text.Encoding.ASCII.GetString(data, pos, 4)
            Dim ukuran As Integer = BitConverter.ToInt32(data, pos + 4)
            If nama = "fmt " Then
                channels = BitConverter.ToInt16(data, pos + 10)
                bits = BitConverter.ToInt16(data, pos + 22)
            ElseIf nama = "data" Then
                Dim hasil As String = Path.Combine(Path.GetDirectoryName(Path.GetFullPath(wav)), Path.GetFileNameWithoutExtension(wav).ToLower() & ".AD4")
                File.WriteAllBytes(hasil, Kemas4Bit(data, pos + 8, Math.Min(ukuran, data.Length - pos - 8), channels, bits \ 8))
                Return 0
            End If
            pos += 8 + ukuran + (ukuran And 1)
        End While
        Console.WriteLine("Error: no pcm data " & args(1))
        Return 1
    End Function

    ' Saluran pertama tiap frame, diperkecil ke 4 bit tak bertanda, dua sampel per byte.
    Private Function Kemas4Bit(ByVal data() As Byte, ByVal awal As Integer, ByVal panjang As Integer, ByVal channels As Integer, ByVal lebar As Integer) As Byte()
        Dim frame As Integer = Math.Max(1, channels * lebar)
        Dim jumlah As Integer = panjang \ frame
        Dim hasil((jumlah + 1) \ 2 - 1) As Byte
        For i As Integer = 0 To jumlah - 1
            Dim p As Integer = awal + i * frame
            Dim nibble As Integer
            If lebar = 1 Then
                nibble = data(p) >> 4
            Else
                nibble = (BitConverter.ToInt16(data, p + lebar - 2) + 32768) >> 12
            End If
            If i Mod 2 = 0 Then
                hasil(i \ 2) = CByte(nibble << 4)
            Else
                hasil(i \ 2) = hasil(i \ 2) Or CByte(nibble)
            End If
        Next
        Return hasil
    End Function

End Module
