Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.HtmlElement
Imports System.Windows.Forms.HtmlDocument
Imports DevComponents.DotNetBar
Imports JoatsyFramework3_0
Imports System.IO
Imports System.Threading
Imports System.Security.AccessControl
Imports System.Management


''' <summary>
''' Sets up and runs a serial-adapter driver install in a small form that opens in the bottom-right
''' corner. On load it reads the OS architecture through WMI and uses it to choose an installer, a
''' driver .inf file and the key prefix to search for in that file. The install button first stores
''' a driver name from the .inf into frmMaster's config. It then launches the installer. On 32-bit
''' systems it waits while known installer processes are running. It always finishes by setting
''' frmMaster.telahKlikInstalDriver and closing the form.
''' </summary>
Public Class frmInstalDriver
    Public LocAppPath As String = System.AppDomain.CurrentDomain.BaseDirectory
    Public LocInstaller As String = System.AppDomain.CurrentDomain.BaseDirectory & "driver\dp-chooser.exe"
    Public LocInstaller64 As String = System.AppDomain.CurrentDomain.BaseDirectory & "driver\DRVSETUP64.exe"
    Public LocInstaller32 As String = System.AppDomain.CurrentDomain.BaseDirectory & "driver\SETUP.EXE"
    Public LocGIFHTML As String = System.AppDomain.CurrentDomain.BaseDirectory & "help\instal_driver.html"
    Public LocSignature As String = System.AppDomain.CurrentDomain.BaseDirectory & "driver\ftdiport.inf"
    Public LocSignatureFTDI As String = System.AppDomain.CurrentDomain.BaseDirectory & "driver\ftdiport.inf"
    Public LocSignatureCH40 As String = System.AppDomain.CurrentDomain.BaseDirectory & "driver\CH341SER.INF"
    Public LocSignatureCH4064 As String = System.AppDomain.CurrentDomain.BaseDirectory & "driver\CH341SER.INF"
    Public UniqChar As String = ""

    ''' <summary>
    ''' Returns the named property of the first instance of the given WMI class as text, or
    ''' "Nothing!" if the class has no instances. Callers only test the result for the substring
    ''' "32-bit".
    ''' </summary>
    Public Function getWMIInfo(ByVal wmiObjectInfo As String, ByVal wmiRelativePath As String) As String
        Try
            getWMIInfo = "Nothing!"
            Dim oClass As ManagementClass = New ManagementClass()
            Dim oObject As ManagementObject = New ManagementObject()

            oClass.Path.RelativePath = wmiRelativePath
            For Each oObject In oClass.GetInstances()
                getWMIInfo = CStr(oObject(wmiObjectInfo))
                Return getWMIInfo
            Next
        Catch ex As Exception
            ' Without WMI the framework tells the OS architecture.
            getWMIInfo = If(Environment.Is64BitOperatingSystem, "64-bit", "32-bit")
        End Try
    End Function


    ''' <summary>
    ''' Scans the process list until none of the four installer process names is running. Counter
    ''' counts scans, not time, and there is no pause between scans. After 500 scans that find an
    ''' installer, it shows a message and returns anyway.
    ''' </summary>
    Private Sub WaitUntilDriverOK()
        Dim isDriverRunning As Boolean = False
        Dim Counter As Long = 0
        While True
            isDriverRunning = False
            Dim p As Process
            For Each p In Process.GetProcesses()


                If String.Compare(p.ProcessName, "dpinst-amd64", True) = 0 Or _
                    String.Compare(p.ProcessName, "dpinst-x86", True) = 0 Or _
                    String.Compare(p.ProcessName, "DRVSETUP64", True) = 0 Or _
                    String.Compare(p.ProcessName, "SETUP", True) = 0 Then
                    isDriverRunning = True
                End If
            Next
            If isDriverRunning Then
                Counter += 1
                If Counter >= 500 Then
                    MsgBox("Silahkan selesaikan instalasi driver terlebih dahulu", MsgBoxStyle.Information, Me.Text)
                    Exit While
                End If
            Else
                Exit While
            End If
        End While
    End Sub
    Private Sub SetFolderPermission()
        Dim dirPath As String = LocAppPath
        Dim userAccount As String = Environment.UserDomainName & "\" & Environment.UserName
        Dim owner As New DirectoryInfo(dirPath)

        Dim ds As DirectorySecurity = New DirectorySecurity()
        ' Grants the current user Modify on the application folder, inherited by its subfolders
        ' and files.
        ds.AddAccessRule(New FileSystemAccessRule(userAccount, FileSystemRights.Modify, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow))

        owner.SetAccessControl(ds)
    End Sub
    Private Sub frmInstalDriver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If MsgBox("Apakah anda mengijinkan aplikasi dalam mode administrator?", MsgBoxStyle.YesNo, "Instal Driver") = MsgBoxResult.Yes Then
            SetFolderPermission()
        End If
        Label1.Text = "Komputer anda dengan OS " & getWMIInfo("OSArchitecture", "Win32_OperatingSystem")
        ' Both the install path and btnInstal_Click branch on whether the architecture text
        ' contains "32-bit".
        If InStr(Label1.Text, "32-bit") <> 0 Then
            ''pake FTDI
            If File.Exists(LocSignatureFTDI) Then
                LocSignature = LocSignatureFTDI
                UniqChar = "VID_0403&PID_6001.DeviceDesc="
            Else
                LocSignature = LocSignatureCH40
                UniqChar = "CH341SER.DeviceDesc = "
            End If
            If (Not File.Exists(LocSignature)) And File.Exists(LocInstaller32) Then
                LocSignature = LocInstaller32
            End If
        Else
            Label1.Text = Label1.Text & ". " & vbCrLf & "Jika terjadi kegagalan instalasi pada proses ini, silahkan instal manual via device manager." & vbCrLf & "Klik kanan pada nama driver pada device manager, dan cari di folder instalasi\driver\CH340WIN8\"
            ' On 64-bit systems the installer, the .inf and the key prefix are all switched to the
            ' 64-bit set.
            LocInstaller = LocInstaller64
            LocSignature = LocSignatureCH4064
            UniqChar = "CH341SER.DeviceDesc = "
        End If
        ' Places the form against the bottom-right of the working area. For example, with an area
        ' 1040 high and a form 300 high, Top is 740.
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        WebBrowser1.Navigate(LocGIFHTML)
    End Sub

    Private Sub InstallSignature()
        Dim isi As String = ""
        Dim hasil As String = ""
        With frmMaster
            ' UniqChar and a newline are passed to AntaraKata as bounds on the text of the file at
            ' LocSignature. The result, with all double quotes removed, is saved as
            ' frmMaster.DriverName.
            isi = .anString.OpenFilex(LocSignature)
            hasil = .anString.AntaraKata(isi, UniqChar, vbNewLine)
            hasil = Replace(hasil, """", "")
            .DriverName = hasil
            .SaveConfig()
        End With
    End Sub

    Private Sub btnInstal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstal.Click

        ' Any runtime error jumps to Selesai, so the flag is still set and the form still closes.
        On Error GoTo Selesai
        InstallSignature()

        If Not File.Exists(LocInstaller) Then
            GoTo Selesai
        End If
        ' Shell starts the installer without waiting for it. On 32-bit systems the 2.5 s sleep
        ' gives its process time to appear before polling begins.
        Shell(LocInstaller, AppWinStyle.NormalFocus)
        If InStr(Label1.Text, "32-bit") <> 0 Then
            Thread.Sleep(2500)
            WaitUntilDriverOK()
        Else
            MsgBox("Silahkan instal manual Driver 64-bit", MsgBoxStyle.Information, "Instaling driver")
        End If
Selesai:
        frmMaster.telahKlikInstalDriver = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same install sequence as btnInstal.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        btnInstal_Click(sender, e)
    End Sub


End Class
