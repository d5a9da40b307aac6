' Pengganti System.Management (WMI hanya ada di Windows; milik Mono melempar NotImplementedException).
' Win32_PnPEntity: satu objek per port serial mesin ini; Win32_OperatingSystem: OSArchitecture.
Imports System.IO.Ports

Namespace System.Management

    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal pesan As String)
            MyBase.New(pesan)
        End Sub
    End Class

    Public Class ManagementObject
        Private ReadOnly nilai As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal nama As String) As Object
            Get
                If Not nilai.ContainsKey(nama) Then Throw New ManagementException("Not found: " & nama)
                Return nilai(nama)
            End Get
        End Property

        Friend Sub Isi(ByVal nama As String, ByVal isiNilai As Object)
            nilai(nama) = isiNilai
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementPath
        Public Property RelativePath As String = ""
    End Class

    Public Class ManagementClass
        Public ReadOnly Property Path As New ManagementPath

        Public Function GetInstances() As ManagementObjectCollection
            Return DaftarKelas.Ambil(Path.RelativePath)
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly kelas As String

        ''' <summary>
        ''' The scope argument is ignored and only the word after FROM picks the class, so a WHERE
        ''' clause or property list in the query filters nothing, whereas the real
        ''' ManagementObjectSearcher applies them.
        ''' </summary>
        Public Sub New(ByVal scope As String, ByVal query As String)
            Dim kata() As String = query.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To kata.Length - 2
                If String.Equals(kata(i), "FROM", StringComparison.OrdinalIgnoreCase) Then kelas = kata(i + 1)
            Next
            If kelas Is Nothing Then Throw New ManagementException("Invalid query")
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return DaftarKelas.Ambil(kelas)
        End Function
    End Class

    Friend Module DaftarKelas
        Function Ambil(ByVal kelas As String) As ManagementObjectCollection
            Dim hasil As New ManagementObjectCollection
            If String.Equals(kelas, "Win32_PnPEntity", StringComparison.OrdinalIgnoreCase) Then
                For Each port As String In SerialPort.GetPortNames()
                    Dim obj As New ManagementObject
                    obj.Isi("Name", "Communications Port (" & port & ")")
                    hasil.Add(obj)
                Next
            ElseIf String.Equals(kelas, "Win32_OperatingSystem", StringComparison.OrdinalIgnoreCase) Then
                Dim obj As New ManagementObject
                obj.Isi("OSArchitecture", If(Environment.Is64BitOperatingSystem, "64-bit", "32-bit"))
                hasil.Add(obj)
            Else
                Throw New ManagementException("Invalid class")
            End If
            Return hasil
        End Function
    End Module

End Namespace
