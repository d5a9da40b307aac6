''' <summary>
''' Collects registration details, sends them in a web request, and passes a numeric IMEI value from
''' the reply, with the entered name and email, to frmEntriImei. A timer enables the submit button
''' only while every field meets a minimum length. The click handler joins the fields, encodes them
''' with frmMaster.anEncode.EnPDU and issues a GET request whose reply decides the outcome. A failed
''' request or an empty reply shows an error and ends the application.
''' </summary>
Public Class frmRegister
    Private Sub frmRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMaster.Icon
    End Sub

    Private Sub btnDaftar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaftar.Click
        ' Chr(2) separates the five fields, so a field that contains that character would shift
        ' every field after it.
        Dim plainString As String = txNama.Text & Chr(2) & txKota.Text & Chr(2) & txHp.Text & Chr(2) & txEmail.Text & Chr(2) & txInstansi.Text
        Dim encryptString As String = frmMaster.anEncode.EnPDU(plainString)
        Dim Result As String
        Dim strReturn As String = ""
        Result = ""
        Result = "http://registration.example/gseries.php?a=register&q=" & encryptString
        Try
            Dim Web = New System.Net.WebClient
            ' The request blocks the form until it completes; an exception is caught below and
            ' treated like an empty reply.
            Dim Respon As String = Web.DownloadString(Result)
            If Respon <> "" Then strReturn = Respon
        Catch ex As Exception
            strReturn = ""
        End Try

        If InStr(strReturn, "IMEI=") Then
            Dim imeiRec As String = frmMaster.anString.GetStringAfterChar(strReturn, "IMEI=")
            ' Keeps at most 20 characters, so IsNumeric fails when non-digits fall inside them,
            ' e.g. 15 digits followed by '&x'.
            imeiRec = Mid(imeiRec, 1, 20)
            If IsNumeric(imeiRec) Then
                frmEntriImei.TextBox1.Text = imeiRec
                frmEntriImei.TextBox2.Text = txNama.Text
                frmEntriImei.TextBox3.Text = txEmail.Text
                frmEntriImei.TextBox2.Enabled = False
                frmEntriImei.TextBox3.Enabled = False
                frmEntriImei.ShowDialog()
                Me.Close()
            Else
                MsgBox("Imei anda tidak valid, silahkan cek email dan masukan secara manual", MsgBoxStyle.Critical, "Kesalahan Imei")
                End
            End If
        Else
            MsgBox("Pendaftaran gagal silahkan ulangi proses registrasi, pastikan internet anda berfungsi dengan baik", MsgBoxStyle.Critical, "Kesalahan Koneksi")
            End
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Required lengths: name 3 or more, city and institution 4 or more, phone 10 or more,
        ' email 11 or more characters.
        If txNama.Text.Length <= 2 Or txKota.Text.Length <= 3 Or txHp.Text.Length < 10 Or txInstansi.Text.Length <= 3 Or txEmail.Text.Length <= 10 Then
            btnDaftar.Enabled = False
        Else
            btnDaftar.Enabled = True
        End If
    End Sub
End Class
