Imports System.Net

Public Class frmEntriImei

    ''' <summary>
    ''' When True, btnSend_Click skips the web request, uses the typed IMEI itself as the activation
    ''' reply and also records the entry in LocImeiOff.
    ''' </summary>
    Public modeoff As Boolean = False

    Private Sub frmEntriImei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    'Versi online
    Private Function EntriImei(ByVal nImei As String) As String
        ' Returns the server's reply text; an empty reply or any exception leaves the empty
        ' string, which then fails the 20-character check in btnSend_Click.
        Dim str As String = ""

        Dim pUrl As String = "http://activation.example/activationimei.php?g=" & nImei & "&n=" & Me.TextBox2.Text & "&e=" & TextBox3.Text

        Debug.Print(pUrl)

        Try
            Dim wc As New WebClient
            Dim ws As String = wc.DownloadString(pUrl)

            If Not ws = "" Then
                str = ws
            End If

        Catch ex As Exception
            str = ""
        End Try
        Return str
    End Function

    'Versi offline
    Private Function EntriImeiOff(ByVal nImei As String) As String
        Return nImei
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        End
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim linf As String = ""
        ' Both fields need at least three characters before anything is sent or saved.
        If Me.TextBox2.Text.Length < 3 Or TextBox3.Text.Length < 3 Then
            MsgBox("Isikan formulir dengan benar dan lengkap", MsgBoxStyle.Information)
            Exit Sub
        End If

        If modeoff Then
            'simpan di disk
            linf = EntriImeiOff(Me.TextBox1.Text)

            ' Stored as one semicolon-separated line: reply;TextBox2;TextBox3.
            frmMaster.anString.SaveFilex(frmMaster.LocImeiOff, linf & ";" & Me.TextBox2.Text & ";" & Me.TextBox3.Text)

        Else
            linf = EntriImei(Me.TextBox1.Text)
        End If

        ' Only a 20-character reply counts as valid: it is decoded with DeHexMirror and saved to
        ' LocImei, and the IMEI is saved through SaveConfig; any other length shows the reply with
        ' its length and ends the program.
        If linf.Length = 20 Then
            frmMaster.ImeiProduk = Me.TextBox1.Text
            linf = frmMaster.anEncode.DeHexMirror(linf)
            frmMaster.anString.SaveFilex(frmMaster.LocImei, linf)
            frmMaster.SaveConfig()
            Me.Close()
            MsgBox("Berhasil mengaktifkan imei, silahkan buka aplikasi cylano kembali", MsgBoxStyle.Information, Me.Text)
        Else
            MsgBox(linf & " " & linf.Length)
            MsgBox("Imei tidak valid, silahkan hubungi vendor", MsgBoxStyle.Critical, Me.Text)
            End
        End If

    End Sub

End Class
