Public Class frmConfig

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nString As String = frmMaster.anString.OpenFilex(frmMaster.LocConfig)
        txConfig.Text = nString
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        Dim nString As String = frmMaster.anString.OpenFilex(frmMaster.LocConfig)
        txConfig.Text = nString
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        frmMaster.anString.SaveFilex(frmMaster.LocConfig, txConfig.Text)
        Me.Close()
    End Sub
End Class
