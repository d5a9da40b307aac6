''' <summary>
''' Takes the user's feedback. When the text box holds more than whitespace, a click saves the text
''' to frmMaster.LocFeed and the rating value to frmMaster.LocRate, thanks the user and closes the
''' form.
''' </summary>
Public Class frmFeed

    Private Sub btnKirim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKirim.Click
        If Trim(txFeed.Text) = "" Then
            MsgBox("Isikan saran dan kritik anda terlebih dahulu", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        frmMaster.anString.SaveFilex(frmMaster.LocFeed, txFeed.Text)
        frmMaster.anString.SaveFilex(frmMaster.LocRate, txRate.Value)
        MsgBox("Terima kasih atas penilaian anda, silahkan buka aplikasi kembali", MsgBoxStyle.Information, Me.Text)
        Me.Close()
    End Sub

End Class
