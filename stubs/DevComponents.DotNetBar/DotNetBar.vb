' Pengganti kontrol DevComponents.DotNetBar (pustaka komersial, tidak tersedia di registri paket).
' Kontrol WinForms sederhana di atas kontrol bawaan framework, hanya anggota yang dipakai program.
Imports System.Drawing
Imports System.Windows.Forms

Namespace DevComponents.DotNetBar

    Public Enum eCornerType
        [Default]
        Square
        Rounded
        Diagonal
    End Enum

    Public Enum eShortcut
        None
        F2
    End Enum

    Public Enum eCircularProgressType
        Line
        Dot
        Donut
        Spoke
        Pie
    End Enum

    Public Enum eDotNetBarStyle
        OfficeXP
        Office2003
        VS2005
        Metro
        StyleManagerControlled
    End Enum

    ' Gaya latar yang diisi designer; tidak mengubah tampilan.
    Public Class ElementStyle
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType = eCornerType.Default
    End Class

    Public Class InputButtonSettings
        Public Property Shortcut As eShortcut = eShortcut.None
    End Class

    Public Class BaseItem
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Checked As Boolean
        Public Property Tooltip As String = ""
        Public Property Symbol As String = ""
        Public Property CircularBackColor As Color
        Public Property CircularBorderColor As Color
        Public Property CircularForeColor As Color

        Public Event Click As EventHandler

        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RadialMenuItem
        Inherits BaseItem
    End Class

    ' Tombol bundar; klik memunculkan daftar item yang terlihat.
    Public Class RadialMenu
        Inherits Control

        Private ReadOnly daftarItem As New List(Of BaseItem)
        ''' <summary>
        ''' Diameter, Symbol and SymbolSize are stored but never read here, unlike DotNetBar, where
        ''' they set the size of the open menu and the symbol shown on the button.
        ''' </summary>
        Public Property Diameter As Integer = 200
        Public Property Symbol As String = ""
        Public Property SymbolSize As Single = 0
        Public ReadOnly Property Items As List(Of BaseItem)
            Get
                Return daftarItem
            End Get
        End Property

        Public Event ItemClick As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ' Menu pilihan dari item yang terlihat; memilih satu menjalankan Click item dan ItemClick menu.
        Public Function BuatMenu() As ContextMenuStrip
            Dim menu As New ContextMenuStrip()
            For Each item As BaseItem In daftarItem
                If item.Visible Then
                    Dim pilihan As New ToolStripMenuItem(item.Text)
                    pilihan.Enabled = item.Enabled
                    pilihan.Checked = item.Checked
                    pilihan.ToolTipText = item.Tooltip
                    Dim itemTerpilih As BaseItem = item
                    AddHandler pilihan.Click, Sub(s, ev)
                                                  itemTerpilih.RaiseClick()
                                                  RaiseEvent ItemClick(itemTerpilih, EventArgs.Empty)
                                              End Sub
                    menu.Items.Add(pilihan)
                End If
            Next
            Return menu
        End Function

        ''' <summary>
        ''' A click opens a plain ContextMenuStrip of the visible items at the control's centre,
        ''' whereas DotNetBar's RadialMenu lays its items out in a circle around the button.
        ''' </summary>
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            If Not Visible Then Exit Sub
            Dim menu As ContextMenuStrip = BuatMenu()
            If menu.Items.Count > 0 Then menu.Show(Me, New Point(Width \ 2, Height \ 2))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim ukuran As Integer = Math.Min(Width, Height) - 2
            Using kuas As New SolidBrush(BackColor), pena As New Pen(Color.SteelBlue, 2)
                e.Graphics.FillEllipse(kuas, 1, 1, ukuran, ukuran)
                e.Graphics.DrawEllipse(pena, 1, 1, ukuran, ukuran)
            End Using
            TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(0, 0, ukuran, ukuran), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Public Class SwitchButton
        Inherits Control

        Private nilai As Boolean
        Public Property OnText As String = "ON"
        Public Property OffText As String = "OFF"
        Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle

        Public Event ValueChanged As EventHandler

        Public Property Value As Boolean
            Get
                Return nilai
            End Get
            Set(ByVal v As Boolean)
                If v = nilai Then Exit Property
                nilai = v
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Value = Not Value
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim warna As Color = If(nilai, Color.SeaGreen, Color.Gray)
            Using kuas As New SolidBrush(warna)
                e.Graphics.FillRectangle(kuas, ClientRectangle)
            End Using
            TextRenderer.DrawText(e.Graphics, If(nilai, OnText, OffText), Font, ClientRectangle, Color.White, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    ' Batang kemajuan; nilai di luar Minimum..Maximum dipotong ke batasnya.
    Public Class ProgressBarX
        Inherits Control

        Private nilai As Integer
        Private maks As Integer = 100
        Public Property Minimum As Integer = 0
        Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle

        Public Property Maximum As Integer
            Get
                Return maks
            End Get
            Set(ByVal v As Integer)
                maks = v
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return nilai
            End Get
            Set(ByVal v As Integer)
                nilai = Math.Max(Minimum, Math.Min(v, maks))
                Invalidate()
            End Set
        End Property

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            If maks > Minimum Then
                Dim lebar As Integer = CInt(CLng(Width) * (nilai - Minimum) \ (maks - Minimum))
                e.Graphics.FillRectangle(Brushes.SteelBlue, 0, 0, lebar, Height)
            End If
        End Sub
    End Class

    Public Class CircularProgress
        Inherits Control

        Private nilai As Integer
        Private warna As Color = Color.SteelBlue
        ''' <summary>
        ''' ProgressBarType is stored but never read, so every type draws the same arc, whereas
        ''' DotNetBar draws the chosen line, dot, donut, spoke or pie style.
        ''' </summary>
        Public Property ProgressBarType As DevComponents.DotNetBar.eCircularProgressType
        Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle
        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle

        Public Property Value As Integer
            Get
                Return nilai
            End Get
            Set(ByVal v As Integer)
                ' The range is fixed at 0 to 100 here, while DotNetBar's CircularProgress takes
                ' its range from its Minimum and Maximum properties.
                nilai = Math.Max(0, Math.Min(v, 100))
                Invalidate()
            End Set
        End Property

        Public Property ProgressColor As Color
            Get
                Return warna
            End Get
            Set(ByVal v As Color)
                warna = v
                Invalidate()
            End Set
        End Property

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim ukuran As Integer = Math.Min(Width, Height) - 8
            Using pena As New Pen(warna, 6)
                e.Graphics.DrawArc(pena, 4, 4, ukuran, ukuran, -90, CSng(nilai * 3.6))
            End Using
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors

    ' Isian bilangan bulat dengan tombol naik/turun, di atas NumericUpDown.
    Public Class IntegerInput
        Inherits NumericUpDown

        Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
        Public ReadOnly Property ButtonFreeText As New DevComponents.DotNetBar.InputButtonSettings
        ''' <summary>
        ''' ShowUpDown is stored but never read, so the up and down buttons always stay shown,
        ''' whereas DotNetBar hides them when it is False.
        ''' </summary>
        Public Property ShowUpDown As Boolean = True

        ' Klik pada kotak isian atau tombol naik/turun adalah klik pada kontrol ini.
        Public Sub New()
            For Each bagian As Control In Controls
                AddHandler bagian.Click, Sub(s, e) OnClick(e)
            Next
        End Sub

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(ByVal v As Integer)
                Minimum = v
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(ByVal v As Integer)
                Maximum = v
            End Set
        End Property

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(ByVal v As Integer)
                MyBase.Value = Math.Max(Minimum, Math.Min(CDec(v), Maximum))
            End Set
        End Property
    End Class

End Namespace
