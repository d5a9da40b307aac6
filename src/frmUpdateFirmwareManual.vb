''' <summary>
''' Lets the user pick a firmware version, see its info lines and, for some entries, download it. On
''' selection, a semicolon-separated string from frmMaster.GetInfoFirmware is split, stripped of
''' carriage returns, line feeds and tabs, and listed. The download button appears only for entries
''' containing "down" or matching frmMaster.VersiFirmware. Clicking it closes the form and hands
''' frmMaster.DownloadNewFirmware a URL built from AppSeries and the version.
''' </summary>
Public Class frmUpdateFirmwareManual

    Private Sub frmUpdateFirmwareManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        labVersi.Text = frmMaster.VersiFirmware
    End Sub

    Private Sub listVersi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listVersi.SelectedIndexChanged
        Dim checkVersi As String = listVersi.SelectedItem.ToString
        ' For entries containing "down", only the text before " -" is used as the version.
        If InStr(checkVersi, "down") <> 0 Then
            checkVersi = frmMaster.anString.GetStringBeforeChar(checkVersi, " -")
        End If
        Dim daftarInfo As String = frmMaster.GetInfoFirmware(checkVersi)

        ' An empty info string leaves listInfoVersi empty.
        If daftarInfo <> "" Then
            Dim info() As String = Split(daftarInfo, ";")
            listInfoVersi.Items.Clear()
            For i = 0 To UBound(info)
                info(i) = Replace(info(i), vbCr, "")
                info(i) = Replace(info(i), Chr(10), "")
                info(i) = Replace(info(i), Chr(9), "")
                Try
                    listInfoVersi.Items.Add(info(i))
                Catch ex As Exception

                End Try

            Next
        Else
            listInfoVersi.Items.Clear()
        End If

        ' Tests the untrimmed entry, since checkVersi may already be cut at " -".
        If InStr(listVersi.SelectedItem.ToString, "down") <> 0 Or checkVersi = frmMaster.VersiFirmware Then
            btnDownload.Visible = True
        Else
            btnDownload.Visible = False
        End If

    End Sub


    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        'Updating update code online
        Dim strVersi As String = listVersi.SelectedItem.ToString
        If InStr(strVersi, "down") <> 0 Then
            strVersi = frmMaster.anString.GetStringBeforeChar(strVersi, " -")
        End If

        Me.Close()
        Dim url As String = "https://updates.example/download.php?s=" & frmMaster.AppSeries & "&f=" & strVersi
        ' VersiFirmware is overwritten before the download call.
        frmMaster.VersiFirmware = strVersi
        frmMaster.DownloadNewFirmware(url)

    End Sub


End Class
