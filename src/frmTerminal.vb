''' <summary>
''' Shows and sends serial traffic held by frmMaster: Enter sends the output box's text through
''' frmMaster.SerialSendData, and a timer mirrors frmMaster.SerialDataInput into the input box.
''' Typing xCOPYx or xCLEARx copies or empties that shared buffer instead of sending it.
''' </summary>
Public Class frmTerminal

    Private Sub txSerialOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txSerialOut.KeyDown
        If e.KeyCode = Keys.Return Then
            ' The box is not cleared after sending, so pressing Enter again resends the same text.
            frmMaster.SerialSendData(txSerialOut.Text)
        End If
    End Sub

    Private Sub frmTerminal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If frmMaster.SuperHideAdmin = True Then
            txSerialOut.PasswordChar = "*"
            txSerialIn.PasswordChar = "*"
        End If
    End Sub

    Public Sub RefreshSerialInput(ByVal nData As String)

        ' Text appended here is replaced on the next timer tick by frmMaster.SerialDataInput.
        txSerialIn.Text = txSerialIn.Text & vbNewLine & nData
    End Sub

    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick

        txSerialIn.Text = frmMaster.SerialDataInput
        txSerialIn.ScrollToCaret()
    End Sub

    Private Sub txSerialOut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txSerialOut.TextChanged
        ' Runs on every keystroke, so the command fires as soon as the whole word is typed,
        ' without Enter.
        If txSerialOut.Text = "xCOPYx" Then
            Clipboard.SetText(frmMaster.SerialDataInput)
            txSerialOut.Text = ""
        ElseIf txSerialOut.Text = "xCLEARx" Then
            frmMaster.SerialDataInput = ""
            txSerialOut.Text = ""
        End If
    End Sub
End Class
