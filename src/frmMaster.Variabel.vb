' Holds the form's constructor and disposal and a large set of instance fields that the other
' parts of this partial class share. The fields cover file and folder paths built from the
' application base directory or the Windows system directory, login and driver state, version
' numbers, sound settings, micro SD details, serial buffer counters, layout values and two
' fixed-size arrays. All field initializers run when a form instance is created, before
' InitializeComponent is called. The path values then stay fixed for that instance unless other
' code reassigns them. Dispose releases the designer's component container and then hands off to
' the base form.
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if releasing the component
        ' container throws.
        Try
            ' components is Nothing when the designer added no components, and disposing is False
            ' on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on every path, so the form's own window and resources are released whether
            ' or not the branch above ran.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#Region " GLOBAL VARIABLE "
    'LOC
    Public LocFeed As String = System.AppDomain.CurrentDomain.BaseDirectory & "app_gseries_feed.dll"
    ''' <summary>
    ''' BaseDirectory normally ends with a path separator, so these file names are appended directly
    ''' with no backslash added.
    ''' </summary>
    Public LocRate As String = System.AppDomain.CurrentDomain.BaseDirectory & "app_gseries_rate.dll"
    Public LocCount As String = System.AppDomain.CurrentDomain.BaseDirectory & "app_gseries_count.dll"
    ''' <summary>
    ''' Environment.SystemDirectory has no trailing separator, which is why this path and the next
    ''' one add the backslash themselves.
    ''' </summary>
    Public LocImei As String = System.Environment.SystemDirectory & "\bseimeigs.dll"
    Public LocImeiOff As String = System.Environment.SystemDirectory & "\bseimeigsoff.dll"
    ''' <summary>
    ''' Holds only a file name with no folder, unlike most Loc fields. Any code that uses it has to
    ''' supply the directory.
    ''' </summary>
    Public LocUnikMicroSD As String = "microsdbse.dll"
    Public LocConfig As String = System.AppDomain.CurrentDomain.BaseDirectory & "config.ini"
    Public LocAd4Converter As String = System.AppDomain.CurrentDomain.BaseDirectory & "AD4CONVERTER.EXE"
    ''' <summary>
    ''' Like LocUnikMicroSD, this field and the next one are bare file names rather than full paths.
    ''' </summary>
    Public LocAd4ConverterBat As String = "convert.bat"
    Public LocAd4ConverterRes As String = "convert.temp"
    Public LocBat As String = System.AppDomain.CurrentDomain.BaseDirectory & "extract_app.bat"
    Public LocExe As String = System.AppDomain.CurrentDomain.BaseDirectory & "Cylano G-Series.exe"
    ''' <summary>
    ''' This is the bare base directory, trailing separator included, so other names can be appended
    ''' to it.
    ''' </summary>
    Public LocAppPath As String = System.AppDomain.CurrentDomain.BaseDirectory
    Public LocBse As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_all.bse"
    Public LocHex As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_all.hex"
    Public LocJadwal_1 As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_su.jpo.temp"
    Public LocJadwal_2 As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_mo.jpo.temp"
    Public LocJadwal_3 As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_tu.jpo.temp"
    Public LocJadwal_4 As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_we.jpo.temp"
    Public LocJadwal_5 As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_th.jpo.temp"
    Public LocJadwal_6 As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_fr.jpo.temp"
    Public LocJadwal_7 As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_sa.jpo.temp"
    Public LocVoice As String = System.AppDomain.CurrentDomain.BaseDirectory & "schedule_vo.jpo.temp"
    Public LocHelp_Jadwal As String = System.AppDomain.CurrentDomain.BaseDirectory & "help_sc.ini"
    Public LocHelp_Suara As String = System.AppDomain.CurrentDomain.BaseDirectory & "help_vo.ini"
    Public LocHelp_Hardware As String = System.AppDomain.CurrentDomain.BaseDirectory & "help_hw.ini"
    Public LocHelp_Other As String = System.AppDomain.CurrentDomain.BaseDirectory & "help_ot.ini"
    ''' <summary>
    ''' Folder paths end with a backslash so that a file name can be appended straight after them.
    ''' </summary>
    Public LocDirHelp As String = System.AppDomain.CurrentDomain.BaseDirectory & "help\"
    Public LocDirVoice As String = System.AppDomain.CurrentDomain.BaseDirectory & "voice\"
    Public LocDirVoiceTemp As String = System.AppDomain.CurrentDomain.BaseDirectory & "voicetemp\"
    ''' <summary>
    ''' This path lies inside the folder held by LocDirVoice.
    ''' </summary>
    Public LocSilentVoice As String = System.AppDomain.CurrentDomain.BaseDirectory & "voice\silent.wav"
    Public LocBgInfoHardware As String = System.AppDomain.CurrentDomain.BaseDirectory & "bghardware.dll"
    Public LocBgInfoVersi As String = System.AppDomain.CurrentDomain.BaseDirectory & "bgversion.dll"
    Public LocBgInfoVoice As String = System.AppDomain.CurrentDomain.BaseDirectory & "bgvoice.dll"
    Public LocSetApp As String = System.AppDomain.CurrentDomain.BaseDirectory & "setapp.dll"
    Public LocBgInfoAuthor As String = System.AppDomain.CurrentDomain.BaseDirectory & "bgauthor.dll"
    Public LocUpdater As String = System.AppDomain.CurrentDomain.BaseDirectory & "CylanoUpdater.exe"
    Public LocUpdater2 As String = System.AppDomain.CurrentDomain.BaseDirectory & "CylanoUpdater2.exe"
    Public LocUpdater3 As String = System.AppDomain.CurrentDomain.BaseDirectory & "CylanoUpdaterb.exe"
    Public LocTempVoiceConvert As String = System.AppDomain.CurrentDomain.BaseDirectory & "voiceconverter.temp"
    Public LocFileVoicePack As String = System.AppDomain.CurrentDomain.BaseDirectory & "bsevoicepack.zip"
    Public LocConverterMp3 As String = System.AppDomain.CurrentDomain.BaseDirectory & "converter\Mp3ToWav\MHAudioConverter.exe"
    Public LocConverterMidi As String = System.AppDomain.CurrentDomain.BaseDirectory & "converter\MidiToWav\MidiToWav.exe"
    ''' <summary>
    ''' These three firmware paths share the firmware subfolder under the base directory.
    ''' </summary>
    Public avrdudeHex As String = System.AppDomain.CurrentDomain.BaseDirectory & "firmware\firmware.hex"
    Public avrdudeHexx As String = System.AppDomain.CurrentDomain.BaseDirectory & "firmware\firmwarex.hex"
    Public avrdudePort As String = System.AppDomain.CurrentDomain.BaseDirectory & "firmware\comport.dll"

#End Region

    'UPDATE APLIKASI
    Public LocFileManualUpdate As String = System.AppDomain.CurrentDomain.BaseDirectory & "NewApp.exe"
    Public LocFileUpdate As String = System.AppDomain.CurrentDomain.BaseDirectory & "bseupdateappm.zip"
    Public LocFileUpdatex As String = System.AppDomain.CurrentDomain.BaseDirectory & "xbseupdateappm.zip"
    Public LocFileUpdateSetup As String = System.AppDomain.CurrentDomain.BaseDirectory & "setup.exe"
    Public LocFileUpdateSetupMSI As String = System.AppDomain.CurrentDomain.BaseDirectory & "SetupCylano.msi"
    Public AppSeries As String = "s"
    ''' <summary>
    ''' Starts empty. Nothing in this file assigns it.
    ''' </summary>
    Public LinkAppUpdate As String = ""
    Public SuperHideAdmin As Boolean = False

#Region " GLOBAL AUTOLOGIN VARIABLE "

    ''' <summary>
    ''' Login state starts empty and logged out for each new form instance.
    ''' </summary>
    Public UserPass As String = ""
    Public UserID As String = ""
    Public UserPassSave As String = ""
    Public IsLogin As Boolean = False
#End Region

#Region " GLOBAL DRIVER Variable "
    Public DriverName As String = ""
    ''' <summary>
    ''' Zero is only the starting value. Nothing here sets a real port.
    ''' </summary>
    Public PortNumber As Integer = 0
#End Region

#Region " GLOBAL APPLICATION Variable "
    ''' <summary>
    ''' Stored as a Double, so trailing zeros carry no meaning: 1.10 and 1.1 are the same value.
    ''' </summary>
    Public VersiAplikasi As Double = 1.8322
    Public VersiFirmware As Double = 13
    Public CaptionApp As String = "Cylano G-Series"
#End Region


#Region " GLOBAL SOUND VARIABLE "
    Public SoundType As String = "ad4"
    Public SoundSource As String = "wav"
    Public SoundInfo As String = "*) sumber suara format wav"
    Public ImeiProduk As String = ""

#End Region

#Region " GLOBAL VARIABLE - Micro SD Configuration "
    ''' <summary>
    ''' These are Private, so only code inside frmMaster can read them. Sizes and space are held as
    ''' strings rather than numbers.
    ''' </summary>
    Private microsdType As String = ""
    Private microsdFormat As String = ""
    Private microsdAviable As String = ""
    Private microsdTotal As String = ""
    Private microsdDrive As String = ""
    Private microsdFileUnik As String = ""
    Private microsdAutoDelete As Boolean = False
    Private microsdTempDrive As String = ""
#End Region

#Region " 3RD LIBRARY CLASS DECLARATION "
    ''' <summary>
    ''' Each field is typed as the interface and created through its matching Class type, as in COM
    ''' interop assemblies.
    ''' </summary>
    Public anString As JoatsyFramework3_0.anString = New JoatsyFramework3_0.anStringClass
    Public anEncode As JoatsyFramework3_0.anEncode = New JoatsyFramework3_0.anEncodeClass
#End Region

    Public SerialDataInput As String = ""

#Region " GLOBAL SETTING OBJEK "
    Public PositionObjekTop As Integer = 87
    Public PositionObjekLeft As Integer = 9
    Public WidthObjek As Integer = 645
    Public HeightObjek As Integer = 347

    ''' <summary>
    ''' Private counters and flags start at zero, False or empty for each form instance.
    ''' </summary>
    Private cProgVal As Integer = 0
    Private CheckImeiFirst As Boolean = False

    Private bufferSerialCommand As String = ""
    Private bufferSerialCompare As String = ""
    Private bufferSerialTemp As String = ""
    Private bufferFlagSSC As Integer = 0
    Private bufferTimeOutSSC As Integer = 0

    ''' <summary>
    ''' The string buffer and the index next to it both start empty or zero, at the start of the
    ''' text.
    ''' </summary>
    Private bufferStrHexSchedule As String = ""
    Private bufferIndexHexSchedule As Integer = 0
    Private bufferSerialKosong As Integer = 0

    Private silentLoadingMicroSD As Boolean = False

    Public telahKlikInstalDriver As Boolean = False
    Private tempVersionFirmware As Integer = 0
    Private timerDownload As Boolean = False

    ''' <summary>
    ''' In VB the bound is the last index, so 63 gives 64 elements, numbered 0 to 63.
    ''' </summary>
    Private bel_waktu(63) As String
    ''' <summary>
    ''' Declared with the same bound as bel_waktu, so both arrays hold 64 entries at matching
    ''' indexes.
    ''' </summary>
    Private bel_suara(63) As String

#End Region

End Class
