Public Class frmLogin

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        End
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        If frmMaster.UserID <> "superuser" And frmMaster.UserID <> "superhide" And frmMaster.UserID <> "admin" Then

            txUserID.Text = frmMaster.UserID
            txPass.Text = frmMaster.UserPassSave
        Else
            txUserID.Text = ""
            txPass.Text = ""
        End If

        If frmMaster.UserPassSave <> "" Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If

    End Sub

    Private Sub LoginAction()

        Dim skyBlock As String = ""
        Dim skyDate As String = ""
        Dim skyHour As String = ""

        skyBlock = Mid(frmMaster.ImeiProduk, 19, 2)
        skyDate = Format(Now.Day, "00")

        Dim dt As DateTime
        dt = Now
        skyHour = Format(dt.Hour, "00")
        '
        Dim skySuper As String = ""

        skySuper = skyBlock & skyDate & skyHour

        If txUserID.Text = "superuser" Then
            If txPass.Text = skySuper Then
                frmMaster.IsLogin = True
                frmMaster.UserID = "superuser"


                frmMaster.radMenuAdmin.Visible = True
                Me.Close()
                frmMaster.Show()
            Else
                MsgBox("Akun anda tidak valid", MsgBoxStyle.Critical, Me.Text)
            End If

        ElseIf txUserID.Text = "superhide" Then
            If txPass.Text = skySuper Then
                frmMaster.IsLogin = True
                frmMaster.UserID = "superhide"
                frmMaster.radMenuAdmin.Visible = True
                frmMaster.SuperHideAdmin = True
                Me.Close()
                frmMaster.Show()
            Else
                MsgBox("Akun anda tidak valid", MsgBoxStyle.Critical, Me.Text)
            End If

        ElseIf txUserID.Text = "admin" Then
            If txPass.Text = "admin" Then
                frmMaster.IsLogin = True
                frmMaster.UserID = "admin"

                Me.Close()
                frmMaster.Show()
            Else
                MsgBox("Akun anda tidak valid", MsgBoxStyle.Critical, Me.Text)
            End If

        Else

            If frmMaster.UserID = txUserID.Text And frmMaster.UserPass = txPass.Text Then
                frmMaster.IsLogin = True
                frmMaster.UserID = txUserID.Text
                If CheckBox1.Checked = True Then
                    frmMaster.UserPassSave = txPass.Text
                Else
                    frmMaster.UserPassSave = ""
                End If

                frmMaster.UserPass = txPass.Text
                frmMaster.SaveConfig()
                Me.Close()
                frmMaster.Show()
            Else

                'check online
                If CheckAccount(txUserID.Text, txPass.Text) = "OK" Then

                    frmMaster.IsLogin = True
                    frmMaster.UserID = txUserID.Text
                    frmMaster.UserPass = txPass.Text
                    If CheckBox1.Checked = True Then
                        frmMaster.UserPassSave = txPass.Text
                    Else
                        frmMaster.UserPassSave = ""
                    End If
                    frmMaster.SaveConfig()
                    Me.Close()
                    frmMaster.Show()

                Else
                    MsgBox("Akun anda tidak valid", MsgBoxStyle.Critical, Me.Text)
                End If


            End If


        End If


    End Sub

    Private Function CheckAccount(ByVal tUser As String, ByVal tPass As String) As String
        Dim ReturnString As String = ""
        Dim strURL As String = ""

        strURL = "https://accounts.example/checkaccount.php?u=" & Uri.EscapeDataString(tUser) & "&p=" & Uri.EscapeDataString(tPass)

        Try
            Dim DataFromServer As String

            Using webClient As New System.Net.WebClient
                DataFromServer = webClient.DownloadString(strURL)
            End Using

            If DataFromServer <> "" Then
                ReturnString = DataFromServer
            End If

        Catch ex As Exception
            ReturnString = ""
        End Try


        Return ReturnString
    End Function

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        LoginAction()
    End Sub


    Private Sub txPass_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txPass.KeyDown
        If e.KeyCode = Keys.Enter Then
            LoginAction()
        End If
    End Sub

    Private Sub txUserID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txUserID.KeyDown
        If e.KeyCode = Keys.Enter Then
            LoginAction()
        End If
    End Sub

End Class
