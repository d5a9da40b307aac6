Imports System
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports JoatsyFramework3_0

''' <summary>
''' Edits the text file at frmMaster.LocBse. The text is loaded into txJadwal on open and on reload,
''' and Save writes the box's contents back over the file before closing.
''' </summary>
Public Class frmJadwal

    Private Sub btnReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReload.Click
        With frmMaster
            txJadwal.Text = .anString.OpenFilex(.LocBse)
        End With
    End Sub

    Private Sub frmJadwal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With frmMaster
            txJadwal.Text = .anString.OpenFilex(.LocBse)
        End With
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        With frmMaster
            ' The save replaces the file with the box's text, so unsaved edits are lost on Reload.
            .anString.SaveFilex(.LocBse, txJadwal.Text)
        End With
        Me.Close()

    End Sub
End Class
