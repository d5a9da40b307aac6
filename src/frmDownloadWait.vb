''' <summary>
''' Runs a looping progress animation. Each timer tick moves the bar up by one until it reaches
''' mProg (10), then resets it to 0, so the bar keeps cycling from 0 to 10.
''' </summary>
Public Class frmDownloadWait

    Private nProg As Integer
    Private mProg As Integer = 10

    Private Sub frmDownloadWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ProgressBar1.Maximum = mProg
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If nProg >= mProg Then
            nProg = 0
        Else
            nProg += 1
        End If
        ProgressBar1.Value = nProg
    End Sub
End Class
