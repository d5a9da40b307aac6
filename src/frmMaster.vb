' Declares the fields of a Windows Forms main window. They are references to menu items, buttons,
' labels, timers, radial menu and switch controls, and embedded Windows Media Player controls,
' plus a few private flags and counters. Each control field is WithEvents, so any method with a
' Handles clause on it is bound automatically, and assigning a new object to the field moves those
' bindings to that object. The class is Partial and inherits Form, so these declarations join the
' rest of the same class. The non-control fields start at their type defaults and keep their
' values between calls on the form instance.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports ScheduleMakerFast.clsFormatDriveNEW
Imports System.ComponentModel
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMaster
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach each control, not only this form.
    ''' </summary>
    Friend WithEvents tsmMinggu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSemua As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmsHapus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmsKosongkan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents progbar As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BacaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TulisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsEditorKonversi As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents KonversiFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These are ActiveX-hosted Windows Media Player wrappers, and wmp, wmp2 and playVoices are
    ''' separate instances, so each keeps its own playback state.
    ''' </summary>
    Friend WithEvents wmp As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents wmp2 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents lstVersion As System.Windows.Forms.ListBox
    Friend WithEvents btnUpdateManual As System.Windows.Forms.Button
    Friend WithEvents btnUpdateFirmware As System.Windows.Forms.Button
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents picWaitSchedule As System.Windows.Forms.PictureBox
    Friend WithEvents radMenuSuaraEkspor As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents radMenuSuaraImpor As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents btnVoiceManual As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents switchOnOff As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents radDownloadJadwal1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents radDownloadJadwal2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents labLog As System.Windows.Forms.Label
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch these controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents tmrDownload As System.Windows.Forms.Timer
    Friend WithEvents radMenuInfo As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents radMenuProdukSseries As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents radMenuProdukDseries2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents radMenuProdukDseries3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents radMenuProdukDseries4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents tmrAlarm As System.Windows.Forms.Timer
    Friend WithEvents playVoices As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents radMenuPengaturanAutorun As DevComponents.DotNetBar.RadialMenuItem

#Region "Directory"

    'Default preferences
#End Region

#Region "Variabel Options"

    '    'default serial preferences

    ''variabel microsd 

    '    'variabel untuk list voice

    ''Variabel untuk serial receiver
#End Region

#Region "Variabel Schedule Design"
    ''variabel export schedule 

#End Region

    Private HariTerpilih As Integer

#Region "variabel lain"
    Private bufferSerialFold As Integer

#End Region

    '    'variabel komunikasi system & serial

    '    'variabel tambahan untuk schedule
    Dim telahBunyi As Boolean
    ''' <summary>
    ''' A class-level Dim is Private, and this String starts as Nothing until something assigns it.
    ''' </summary>
    Dim waktuCeknext As String

    '    'variabel jumlah dan index suara(voice)
    Dim aksi_tambah_mp3 As Boolean
    ''' <summary>
    ''' Each Boolean flag here is paired with an Integer count, and both start at False and 0 for
    ''' every new form instance.
    ''' </summary>
    Dim jml_tambah_mp3 As Integer
    Dim aksi_ubah_mp3 As Boolean
    Dim jml_ubah_mp3 As Integer
    Dim aksi_hapus_mp3 As Boolean
    Dim jml_hapus_mp3 As Integer

    ''' <summary>
    ''' Long is 64-bit, so this field can hold values beyond the Integer range.
    ''' </summary>
    Dim dutyCycle1s As Long

    Private hari_temp As Integer

End Class
