Imports System.IO

Public Class frmFirmware

    ''' <summary>
    ''' Mode instal firmware: port serial aplikasi utama ditutup, lalu avrdude menulis avrdudeHex
    ''' ke port yang tersimpan di avrdudePort dan keluarannya ditampilkan.
    ''' </summary>
    Private Sub frmFirmware_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The application's own serial connection is closed first, which leaves the port free for
        ' avrdude to open.
        frmMaster.SerialCloseNow()
        ' The stored port number is trimmed and given a COM prefix, so a file holding " 3 " gives
        ' COM3.
        Dim port As String = "COM" & Trim(frmMaster.anString.OpenFilex(frmMaster.avrdudePort))
        Dim info As New ProcessStartInfo("avrdude", "-p m328p -c arduino -b 115200 -P " & port & " -U flash:w:""" & frmMaster.avrdudeHex & """:i")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        txLog.Text = "Menginstal firmware ke port " & port & " . . ." & vbCrLf
        ' Lets the form paint the start message before the install blocks the UI thread.
        Application.DoEvents()
        Try
            Dim proses As Process = Process.Start(info)
            ' Both redirected streams are read to the end before WaitForExit, and the error text
            ' is written to the log before the standard output.
            Dim keluaran As String = proses.StandardError.ReadToEnd() & proses.StandardOutput.ReadToEnd()
            proses.WaitForExit()
            txLog.Text &= keluaran
            ' Only exit code 0 is reported as success.
            If proses.ExitCode = 0 Then
                txLog.Text &= vbCrLf & "Firmware berhasil diinstal"
            Else
                txLog.Text &= vbCrLf & "Gagal menginstal firmware"
            End If
        Catch ex As Exception
            ' Reached when the process cannot be started or its output cannot be read.
            txLog.Text &= "Gagal menjalankan avrdude : " & ex.Message
        End Try
    End Sub

End Class
