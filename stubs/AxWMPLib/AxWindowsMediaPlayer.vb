' Pengganti kontrol ActiveX Windows Media Player (tidak ada COM di sini).
' Mengisi URL "memutar" file: kontrol menampilkan nama file dan menulis satu baris ke keluaran standar.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private alamat As String = ""
        Public Property OcxState As AxHost.State

        Public Property URL As String
            Get
                Return alamat
            End Get
            Set(ByVal v As String)
                alamat = v
                Text = System.IO.Path.GetFileName(Replace(v, "\", "/"))
                Console.WriteLine("AxWindowsMediaPlayer " & Name & ": play " & v)
                Invalidate()
            End Set
        End Property

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Drawing.Color.Black)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Drawing.Color.White, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
