''' <summary>
''' Lets the user pick an application version, read its notes and download it. Both handlers cut the
''' text after " -" from items marked down and look the version up through frmMaster. The button
''' closes this form before it passes a URL built from the series and the version to
''' frmMaster.DownloadNewVersion.
''' </summary>
Public Class frmUpdateManual

    Private Sub frmUpdateManual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        labVersi.Text = frmMaster.VersiAplikasi
    End Sub

    Private Sub listVersi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listVersi.SelectedIndexChanged
        Dim checkVersi As String = listVersi.SelectedItem.ToString
        ' An item such as "1.84 - download" becomes "1.84" before the lookup, while an item
        ' without "down" is looked up whole.
        If InStr(checkVersi, "down") <> 0 Then
            checkVersi = frmMaster.anString.GetStringBeforeChar(checkVersi, " -")
        End If
        Dim daftarInfo As String = frmMaster.GetInfoVersion(checkVersi)

        listInfoVersi.Items.Clear()
        If daftarInfo <> "" Then
            ' The notes are separated by semicolons, and CR, LF and tab are removed so that each
            ' note fits on one row.
            Dim info() As String = Split(daftarInfo, ";")
            For i = 0 To UBound(info)
                info(i) = Replace(info(i), vbCr, "")
                info(i) = Replace(info(i), Chr(10), "")
                info(i) = Replace(info(i), Chr(9), "")
                listInfoVersi.Items.Add(info(i))
            Next
        End If

        If InStr(listVersi.SelectedItem.ToString, "down") <> 0 Or checkVersi = frmMaster.VersiAplikasi Then
            btnDownload.Visible = True
        Else
            btnDownload.Visible = False
        End If
    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim strVersi As String = listVersi.SelectedItem.ToString
        If InStr(strVersi, "down") <> 0 Then
            strVersi = frmMaster.anString.GetStringBeforeChar(strVersi, " -")
        End If

        Me.Close()
        Dim url As String = "https://updates.example/download.php?s=" & frmMaster.AppSeries & "&v=" & strVersi
        frmMaster.DownloadNewVersion(url)
    End Sub

End Class
