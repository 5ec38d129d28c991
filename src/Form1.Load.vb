' On load, maximizes the window, places the progress bar, optionally opens a web page, then reads
' textbook, speech speed and volume settings from data\config.xml into the menus and the MyVoice
' speaker; without the file it shows a message and ends the program.
Imports System.IO
Imports SpeechLib
Imports System.Runtime.InteropServices.Marshal
Imports System.Xml
Imports System.Windows.Forms.Form


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Shared ystUrl As New Collection

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim configFile As String
        ' Turning off cross-thread checks lets other threads touch controls without raising an
        ' exception.
        Control.CheckForIllegalCrossThreadCalls = False
        Me.WindowState = FormWindowState.Maximized
        Dim i As Integer
        ' The bar starts after twelve items each two pixels wider than mnuWj, plus mnuText: widths
        ' 40 and 60 give 42*12+60=564, and it fills the rest of the strip.
        i = (mnuWj.Width + 2) * 12 + mnuText.Width
        ProgressBar1.Left = i
        ProgressBar1.Width = MenuStrip1.Width - i
        If netLink Then
            Dim strWeb As String = "http://www.vocab-site.example/dcyy/main_dcyy.htm"
            WebBrowser1.Navigate(strWeb)
        End If
        WebBrowser2.Width = 0
        configFile = DirPath & "data\config.xml"
        If File.Exists(configFile) Then
            Dim setting As String = ReadXml(configFile, "识记教材", "title")
            mnuCobSjsb.Text = setting
            Sub_Main.SjSb = setting

            setting = ReadXml(configFile, "读音速度", "title")
            mnuCobSd.Text = setting

            ' A label matching no case leaves the rate unchanged, as with volume below.
            Select Case mnuCobSd.Text
                Case "特快"
                    MyVoice.Rate = 10
                Case "快速"
                    MyVoice.Rate = 5
                Case "中速"
                    MyVoice.Rate = 0
                Case "慢速"
                    MyVoice.Rate = -5
                Case "特慢"
                    MyVoice.Rate = -10
            End Select

            setting = ReadXml(configFile, "读音音量", "title")
            mnuCobYl.Text = setting
            Select Case mnuCobYl.Text
                Case "小声"
                    MyVoice.Volume = 40
                Case "中声"
                    MyVoice.Volume = 70
                Case "大声"
                    MyVoice.Volume = 100
            End Select
        Else
            '没找到配置文件
            MsgBox("配置文件丢失，请重新安装！", MsgBoxStyle.Information, "提示")
            End
        End If
        WebBrowser3.ScriptErrorsSuppressed = True
    End Sub

End Class
