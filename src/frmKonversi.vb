Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports JoatsyFramework3_0

''' <summary>
''' Declares a form with no members of its own.
''' </summary>
Public Class frmKonversi
End Class
