' Starts the program and holds the state shared across its forms as public module fields, along
' with the startup routine main. main refuses a second running copy, sets DirPath, and checks the
' network, asking the user whether to carry on when it is down. When the network is up it starts
' GetUpInfo on a separate thread. It then deletes the .mdb files under the data folder, creates
' the five brushes in fshb and runs MeForm as the main form.
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Management
Imports System.Web
Imports ICSharpCode.SharpZipLib.Zip


Module Sub_Main
    Public Const ABC = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
    Public Const MYNET = "http://www.sample-site.example/"
    ''' <summary>
    ''' Both sizes are read once, when the module initializes, from the primary screen's working
    ''' area, so they do not follow later resolution or taskbar changes.
    ''' </summary>
    Public SW0 As Integer = Screen.PrimaryScreen.WorkingArea.Width
    Public SH0 As Integer = Screen.PrimaryScreen.WorkingArea.Height
    Public MyMm As String = "<password>"
    Public blnReg As Boolean = False
    Public Enum ckType
        dcfj = 0
        zhck = 1
        yyqz = 2
        yyhz = 3
        yycg = 4
        fldc = 5
        zhcz = 6
        yydj = 7
        yycy = 8
        cyyy = 9
        nock = 10
    End Enum
    Public ckLb As ckType
    Public mouseGraph As Graphics

    ''' <summary>
    ''' 识记教材
    ''' </summary>
    Public SjSb As String
    ''' <summary>
    ''' 标注颜色
    ''' </summary>
    Public bzColor As Color = Color.Black
    ''' <summary>
    ''' 找码数字背景颜色
    ''' </summary>
    Public zmwzBjColor As Color = Color.Black
    ''' <summary>
    ''' 存放网盘有关码和对应图片的集合
    ''' </summary>
    Public collCmIdImg As New Collection
    ''' <summary>
    ''' 查询结果，每行为单词、词义等列
    ''' </summary>
    Public arrCk(,) As String
    Public DirPath, BaiduTpID, BaiduTpArr, BdBbh, NetBbh As String
    ''' <summary>
    ''' 查询方式，当前单词
    ''' </summary>
    Public CxFs, strCm As String
    ''' <summary>
    ''' 单词各部分的词义串与单词分解串，各部分以"+"相连
    ''' </summary>
    Public strCz, strFj As String
    Public blnSeekStart As Boolean
    Public blnGameShow As Boolean
    Public blnSeekStartBtn As Boolean
    ''' <summary>
    ''' 网络连接状态
    ''' </summary>
    Public netLink As Boolean
    Public SeekRun As Boolean
    Public MyVoice As New SpeechLib.SpVoice
    Public sjfs As String
    ''' <summary>
    ''' Both forms are built when the module initializes, before main runs; MeForm is the instance
    ''' handed to Application.Run.
    ''' </summary>
    Public MeForm As New Form1
    Public BzForm As New ForKzbz
    ''' <summary>
    ''' The upper bound 4 gives five brushes, indices 0 to 4, which are only filled in main before
    ''' the form runs.
    ''' </summary>
    Public fshb(4) As SolidBrush
    Public sjdcImg As New Collection
    Public arrQzcm(), arrQzcy(), arrHzcm(), arrHzcy(), arrCgcm(), arrCgcy(), arrZhcm(), arrZhcy() As String
    ''' <summary>
    ''' 上传者
    ''' </summary>
    Public upUser As String
    ''' <summary>
    ''' 上传计器码
    ''' </summary>
    Public jqm As String
    Public backImg As Bitmap
    Public pictureTextImg As Bitmap
    Public BackImgUrl As String
    Public BackImgUrlChange As String
    Public imgDownloadOk As Boolean
    Public MdbRow As System.Data.DataRow
    Public MdbTable As System.Data.DataTable
    Public Sub main()
        ' The current process is counted too, so a second launch sees 2 and stops; processes are
        ' matched by name only, so any process with the same name also counts.
        If (Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)).Length > 1 Then
            MessageBox.Show("不允许重复启动！", "禁止运行", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End
        End If
        ' The trailing backslash lets later code append names such as "data\" directly; this is
        ' the working directory, not necessarily the executable's folder.
        DirPath = Directory.GetCurrentDirectory & "\"
        '检查网络是否连通
        If My.Computer.Network.IsAvailable = True Then
            netLink = NetLinked()
        End If
        If netLink = False Then
            Dim messageRs As MsgBoxResult
            messageRs = MsgBox("网络可能不通，是否继续？", MsgBoxStyle.YesNo, "友情提示")
            If messageRs = MsgBoxResult.No Then
                End
            End If
        End If
        blnReg = False
        ' Because of the colon, both the Dim and the Start belong to the single-line If; a new
        ' Thread is a foreground thread by default, so it can keep the process alive after the
        ' form closes.
        If netLink = True Then Dim upInfoThread As New Thread(AddressOf GetUpInfo) : upInfoThread.Start()
        Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        ' Every .mdb under the data folder, subfolders included, is removed on each start. Without
        ' the folder there is nothing to remove, and the missing settings end the start.
        If Directory.Exists(DirPath & "data\") Then
            files = My.Computer.FileSystem.GetFiles(DirPath & "data\", FileIO.SearchOption.SearchAllSubDirectories, "*.mdb")
            ' An empty collection makes the upper bound -1, so the loop does not run.
            For i = 0 To files.Count - 1
                Try
                    File.Delete(files(i))
                Catch ex As Exception

                End Try
            Next
        End If
        fshb(0) = New SolidBrush(Color.Red)
        fshb(1) = New SolidBrush(Color.LightGreen)
        fshb(2) = New SolidBrush(Color.Aqua)
        fshb(3) = New SolidBrush(Color.White)
        fshb(4) = New SolidBrush(Color.Yellow)

        ' Blocks until MeForm closes, and main returns after that.
        Application.Run(MeForm)
    End Sub
End Module
