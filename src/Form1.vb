' Holds the main window's declarations: its designer controls, the shared and per-instance fields
' that its handlers use as working state, Win32 wallpaper constants and a GetDC import. The
' constructor builds the controls through InitializeComponent. Dispose releases the designer's
' component container before the base form is torn down.
Imports System.Threading
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler with a Handles clause on one of
    ''' them attaches when the field is assigned. Assigning a new object moves those handlers to it.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents mnuWj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuText As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents mnuReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBjtxz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents WebBrowser3 As System.Windows.Forms.WebBrowser
    Friend WithEvents mnuCqbjt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents mnuZmdc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 单词字母限定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCobXd As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents 顺序还是逆序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCobSx As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents 网络字典选择ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCobcd As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuTj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuKz As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a Windows Forms timer, so its Tick runs on the UI thread and can touch the controls
    ''' directly without Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents 读音音量设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCobYl As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents 读音速度设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCobSd As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents mnuZz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXyg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBzys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetBz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 标注方式选择ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCobBzfs As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents 识记书本选择ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCobSjsb As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cnuSc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cnuXc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTply As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This starts False for each new instance.
    ''' </summary>
    Dim Form1Show As Boolean = False
    ''' <summary>
    ''' These Shared coordinates belong to the class rather than to one window, so every Form1
    ''' instance, and any code reading Form1.psX and the others, sees the same values.
    ''' </summary>
    Public Shared psX0 As Single
    Public Shared psY0 As Single
    Public Shared psX As Single
    Public Shared psY As Single
    Public Shared psY2 As Single
    Public Shared clickPos As Point
    Dim sjdclb As New Collection
    Dim tpjs As Integer
    Dim sjtpjs As Integer
    Dim tptljs As Integer
    Dim oldStr As String
    Dim speakStart As Boolean
    Dim xzjg As Integer
    Dim sfxd As Boolean
    ''' <summary>
    ''' Both arrays start as Nothing, so code must allocate them before indexing or it throws
    ''' NullReferenceException.
    ''' </summary>
    Dim arrSjs() As Integer = Nothing
    Dim arrSjs2() As Integer = Nothing
    ''' <summary>
    ''' In VB the bound 3 gives four brushes, indexes 0 to 3, the same count as the four rectangles
    ''' declared next. Each slot is Nothing until a brush is assigned.
    ''' </summary>
    Dim arrBrush(3) As SolidBrush
    Dim rect1, rect2, rect3, rect4 As Rectangle
    Dim selectXx As Integer
    Dim mousePos As Point
    Dim drawX, drawY As Integer
    Dim skipNext As Boolean

    ''' <summary>
    ''' These are the standard SystemParametersInfo action and flag values. The flags are separate
    ''' bits, 1 and 2, so 1 Or 2 gives 3, which both writes the user profile and broadcasts the
    ''' change.
    ''' </summary>
    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = 1
    Private Const SPIF_SENDWININICHANGE As Integer = 2

    ''' <summary>
    ''' A device context obtained from GetDC must be given back with ReleaseDC when drawing is done.
    ''' </summary>
    Public Declare Auto Function GetDC Lib "user32 " Alias "GetDC" (ByVal hwnd As Integer) As IntPtr

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls, because until then every
    ''' WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, as on the finalizer path, managed components are left
            ' alone. The container is also skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
