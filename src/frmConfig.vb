''' <summary>
''' Shows the configuration file as editable raw text. The text box is filled from
''' frmMaster.LocConfig on load and on Reload, and Save &amp; Exit writes the edited text back to
''' that path before closing the form.
''' </summary>
Public Class frmConfig

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txConfig.Text = frmMaster.anString.OpenFilex(frmMaster.LocConfig)
    End Sub

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        txConfig.Text = frmMaster.anString.OpenFilex(frmMaster.LocConfig)
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        frmMaster.anString.SaveFilex(frmMaster.LocConfig, txConfig.Text)
        Me.Close()
    End Sub
End Class
