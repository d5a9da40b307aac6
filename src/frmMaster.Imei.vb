Imports System.Management
Imports System.Threading
Imports System.Net.Mail
Imports System.Media
Imports System.Net.Sockets
Imports System.Net.Mime.MediaTypeNames
Imports System.Security
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Threading.Thread


Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the network is down or when Ping throws. The error jump lands on Exit
    ''' Function before any assignment, so the default False is returned.
    ''' </summary>
    Private Function CheckInet() As Boolean

        ' Failures from Ping, such as an unresolvable host or a timeout, jump to Err instead of
        ' reaching the caller.
        On Error GoTo Err

        If My.Computer.Network.IsAvailable Then

            'ini kita pake nama url supaya ping nya ada ngaruhnya ke memory accses mode
            CheckInet = My.Computer.Network.Ping("status-server.example")
        Else

            CheckInet = False

        End If
Err:
        Exit Function

    End Function

    ''' <summary>
    ''' NamePC needs at least 4 characters, because Asc of an empty Mid$ result throws. Each
    ''' character contributes the first digit of its character code, e.g. "DESK" (68,69,83,75) gives
    ''' "6687".
    ''' </summary>
    Private Function NamePCtoID(ByVal NamePC As String) As String

        Dim vAsc As Integer
        Dim i As Integer
        For i = 1 To 4
            vAsc = Asc(Mid$(NamePC, i, 1))
            ' Str puts a leading space before positive numbers, so position 2 is the first digit.
            ' Any code from 100 up, such as lowercase letters, gives "1".
            vAsc = Mid$(Str(vAsc), 2, 1)
            NamePCtoID = NamePCtoID & vAsc
        Next i

        If NamePCtoID.Length < 4 Then
            For i = NamePCtoID.Length To 4
                NamePCtoID = NamePCtoID & "0"
            Next
        End If
    End Function

    ''' <summary>
    ''' The code is 20 characters: a fixed prefix, then MMYY, "64", four name digits and the current
    ''' minute. For example, "DESK" in March 2024 at minute 07 gives "01018322032464668707". Calls
    ''' made in different minutes return different codes.
    ''' </summary>
    Public Function ImeiBuilder() As String
        Dim n1 As String
        Dim n2 As String


        n1 = Mid(My.Computer.Name, 1, 4)

        ' Month and two-digit year, e.g. March 2024 gives "0324".
        n2 = Format(Now.Month, "00") & Mid(Now.Year, 3, 2)


        ImeiBuilder = "01018322" & n2 & "64" & NamePCtoID(n1) & Format(Now.Minute, "00")
    End Function
End Class
