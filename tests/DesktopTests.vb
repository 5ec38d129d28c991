Imports System.Drawing
Imports Microsoft.Win32

Public Class DesktopTests
    Inherits ProgramTest

    ''' <summary>
    ''' Walks the registration form through each input check in turn, then submits well-formed input
    ''' and expects the form to ask for a retry without writing any file.
    ''' </summary>
    <Fact>
    Public Sub RegistrationShowsTheMachineCodeChecksTheFormAndIsRefused()
        Raise(Main, "mnuReg_Click")
        Dim form As FormUp = Ui(Function() Application.OpenForms.OfType(Of FormUp).First())
        Ui(Sub() Application.DoEvents())
        Dim code As String = Ui(Function() form.TextBox2.Text)
        Assert.Matches("^[0-9]+$", code)
        Assert.Equal(code, ModFunction.GetMachineId())
        ' Returns the last message box shown by this one click, or Nothing when the click shows
        ' none, by skipping the messages counted before it; region -1 leaves the list with no
        ' selection.
        Dim submit = Function(mail As String, region As Integer) As String
                         Dim before As Integer = Messages.Count
                         Ui(Sub()
                                form.TextBox1.Text = mail
                                form.ListBox1.SelectedIndex = region
                                form.Button1.PerformClick()
                            End Sub)
                         Return Messages.Skip(before).LastOrDefault()
                     End Function
        ' The checks are met in this order: an empty address first, then its shape (both a missing
        ' @ and a domain without a dot are refused), and the region last.
        Assert.Equal("请写上你的邮箱名称！", submit("", 0))
        Assert.Equal("邮箱地址格式不对！", submit("user.example.org", 0))
        Assert.Equal("邮箱地址格式不对！", submit("user@example", 0))
        Assert.Equal("请选择用户所在地区！", submit("user@example.org", -1))
        ' A valid address and region pass every check, so no message appears and the outcome is
        ' read from TextBox2 instead.
        Assert.Null(submit("user@example.org", 0))
        Assert.EndsWith("以后重试！", Ui(Function() form.TextBox2.Text))
        Assert.True(Ui(Function() form.Button1.Enabled), "the user can try again")
        Assert.True(Ui(Function() Main.mnuReg.Enabled))
        ' No file named after the machine code may appear in the work folder after the refusal.
        Assert.False(File.Exists(Path.Combine(WorkDir, code & ".txt")))
        Ui(Sub() form.Close())
    End Sub

    ''' <summary>
    ''' Serves one small JPEG without a length, runs GetImgForUrl on its own thread after setting
    ''' the word, address and SeekRun, then checks that image\report.jpg now has the served 30 by 20
    ''' size.
    ''' </summary>
    <Fact>
    Public Sub PictureDownloadReplacesTheWordsPictureEvenWithoutALength()
        Dim picture As New MemoryStream
        Using small As New Bitmap(30, 20)
            small.Save(picture, Imaging.ImageFormat.Jpeg)
        End Using
        ' One picture, sent in chunks, so the response has no length.
        Serve(picture.ToArray(), True, Sub(url)
                                           ' report has a picture already: the download replaces it.
                                           Sub_Main.strCm = "report"
                                           Sub_Main.BackImgUrl = url & "report.jpg"
                                           Sub_Main.SeekRun = True
                                           Dim download As New Threading.Thread(AddressOf Main.GetImgForUrl)
                                           download.Start()
                                           ' Join waits at most 30 seconds, so a stuck download
                                           ' fails the test instead of hanging it.
                                           Assert.True(download.Join(30000), "the download did not end")
                                       End Sub)
        Using saved As New Bitmap(Path.Combine(WorkDir, "image", "report.jpg"))
            Assert.Equal(New Size(30, 20), saved.Size)
        End Using
        ' 重取背景图 searches for the selected row's word, and there is none.
        Ui(Sub() Main.ListBox1.Items.Clear())
        ' The test ends here, so it passes as long as raising the handler on an empty list does
        ' not fail.
        Raise(Main, "mnuCqbjt_Click")
    End Sub

    ''' <summary>
    ''' Reads back the Wallpaper value under HKCU Control Panel\Desktop, where the desktop tests
    ''' both set and check the wallpaper path.
    ''' </summary>
    Private Function Wallpaper() As String
        Using desktop As RegistryKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
            Return CStr(desktop.GetValue("Wallpaper"))
        End Using
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key or creates it when it is missing, so a wallpaper can be set on a
    ''' fresh profile.
    ''' </summary>
    Private Sub SetWallpaper(ByVal file As String)
        Using desktop As RegistryKey = Registry.CurrentUser.CreateSubKey("Control Panel\Desktop")
            desktop.SetValue("Wallpaper", file)
        End Using
    End Sub

    ''' <summary>
    ''' Uses a white 400 by 300 JPEG as the wallpaper, raises the word board, and expects the
    ''' wallpaper to point at wallpaper_new.bmp in the same folder.
    ''' </summary>
    <Fact>
    Public Sub DesktopWordBoardDrawsTheNoteBookOntoTheWallpaper()
        Dim paper As String = Path.Combine(WorkDir, "wallpaper.jpg")
        Using blank As New Bitmap(400, 300)
            Graphics.FromImage(blank).Clear(Color.White)
            blank.Save(paper, Imaging.ImageFormat.Jpeg)
        End Using
        SetWallpaper(paper)
        Raise(Main, "mnuZmdc_Click")
        Dim board As String = Path.Combine(WorkDir, "wallpaper_new.bmp")
        Assert.Equal(board, Wallpaper())
        Ui(Sub() Main.WindowState = FormWindowState.Normal)
        Dim lines() As String = Nothing
        ModFunction.ReadFileToArray(Path.Combine(WorkDir, "data", "xcb.txt"), lines)
        ' The five header lines are no words.
        Dim height As Integer = 30 * Math.Min(20, lines.Length - 5)
        Using drawn As New Bitmap(board)
            ' The blue panel at the right edge holds one line of the book for every 30 pixels.
            Dim panel As Color = drawn.GetPixel(Sub_Main.SW0 - 20, height - 20)
            Assert.True(panel.B > panel.R + 50, "blue panel")
            Dim below As Color = drawn.GetPixel(Sub_Main.SW0 - 20, height + 20)
            Assert.Equal(below.R, below.B)
        End Using
        ' With no wallpaper there is no place for the board, and the desktop is left as it is.
        SetWallpaper("")
        ' mnuText is cleared first, so the failure text checked below can only come from this
        ' second raise.
        Ui(Sub() Main.mnuText.Text = "")
        Raise(Main, "mnuZmdc_Click")
        Assert.Equal("", Wallpaper())
        Assert.Equal("设置桌面背景失败！", Ui(Function() Main.mnuText.Text))
    End Sub

    ''' <summary>
    ''' Sets a one-byte paper.bmp as the wallpaper and raises mnuSetBz_Click, first for a word with
    ''' a picture and then for one without.
    ''' </summary>
    <Fact>
    Public Sub CurrentPictureBecomesTheWallpaperOnlyWhenTheWordHasOne()
        Dim paper As String = Path.Combine(WorkDir, "paper.bmp")
        File.WriteAllBytes(paper, {0})
        SetWallpaper(paper)
        Sub_Main.strCm = "apple"
        Raise(Main, "mnuSetBz_Click")
        ' The word's picture goes beside the user's wallpaper, which is kept.
        Assert.Equal(Path.Combine(WorkDir, "paper_new.bmp"), Wallpaper())
        Using wall As New Bitmap(Wallpaper())
            Assert.Equal(640, wall.Width)
        End Using
        ' The user's file still holds its single byte, so the 640-pixel result went to
        ' paper_new.bmp rather than over it.
        Assert.Equal({CByte(0)}, File.ReadAllBytes(paper))
        Assert.NotEqual("设置桌面背景失败！", Ui(Function() Main.mnuText.Text))
        ' mnuText is not cleared here; the assert above showed it lacked the failure text, so a
        ' match below comes from this raise.
        Sub_Main.strCm = "nopicture"
        Raise(Main, "mnuSetBz_Click")
        Assert.Equal("设置桌面背景失败！", Ui(Function() Main.mnuText.Text))
    End Sub
End Class
