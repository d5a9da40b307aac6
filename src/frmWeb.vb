''' <summary>
''' Opens a browser form that navigates to the LocWebServer address on load.
''' </summary>
Public Class frmWeb

    Public LocWebServer As String = "http://www.vendor.example/"

    Private Sub frmWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate(LocWebServer)
    End Sub

End Class
