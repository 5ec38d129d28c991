Imports System.Xml

Public Class SettingsTests
    Inherits ProgramTest

    ''' <summary>
    ''' The value is read from the work copy of config.xml, so each check sees what the combo box
    ''' changes wrote to disk.
    ''' </summary>
    Private Function Config(ByVal genre As String) As String
        Return ModFunction.ReadXml(Path.Combine(WorkDir, "data", "config.xml"), genre, "title")
    End Function

    <Fact>
    Public Sub SpeedVolumeAndTextbookAreSavedToTheConfigFile()
        ' Setting SelectedItem on the UI thread runs each change handler before Ui returns.
        Ui(Sub() Main.mnuCobSd.SelectedItem = "快速")
        Ui(Sub() Main.mnuCobYl.SelectedItem = "大声")
        Ui(Sub() Main.mnuCobSjsb.SelectedItem = "初中英语")
        Assert.Equal("快速", Config("读音速度"))
        Assert.Equal("大声", Config("读音音量"))
        Assert.Equal("初中英语", Config("识记教材"))
        Assert.Equal("初中英语", Sub_Main.SjSb)
        ' The speed "快速" is expected to give MyVoice a rate of 5.
        Assert.Equal(5, Sub_Main.MyVoice.Rate)
        ' Every test shares one running program, so the settings are put back for the tests that
        ' follow.
        Ui(Sub() Main.mnuCobSd.SelectedItem = "中速")
        Ui(Sub() Main.mnuCobYl.SelectedItem = "中声")
        Ui(Sub() Main.mnuCobSjsb.SelectedItem = "小学英语")
    End Sub

    <Fact>
    Public Sub LetterLimitAndReverseOrderTakeEffectInTheNextSearch()
        SelectNode("词汇\单词\综合单词\全部")
        Ui(Sub() Main.mnuCobSx.SelectedItem = "逆序")
        Search("tion")
        ' Sorting ordinally makes the check ignore the list's order. The reverse setting therefore
        ' must not add or drop any match.
        Assert.Equal({"action", "collection", "construction", "formation", "information", "inspection", "instruction", "nation", "position", "production", "station", "transportation"},
                     ListItems().Select(Function(i) i.Split(" "c)(0)).OrderBy(Function(w) w, StringComparer.Ordinal))
        Ui(Sub() Main.mnuCobSx.SelectedItem = "顺序")
        Ui(Sub() Main.mnuCobXd.SelectedItem = "3字母")
        Search("c")
        ' With the three-letter limit, only three-letter words starting with c remain.
        Assert.Equal({"car", "cat", "cut"}, ListItems().Select(Function(i) i.Split(" "c)(0)).OrderBy(Function(w) w, StringComparer.Ordinal))
        Ui(Sub() Main.mnuCobXd.SelectedItem = "不限")
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        ' A separate process runs in the same work folder. The first prompt is answered with
        ' Return before the menus are clicked.
        Using program As New ProgramRun(WorkDir)
            program.Answer("友情提示", "Return")
            ' These points of the main window are the menu and then its exit item.
            program.ClickMenu(28, 16)
            program.ClickMenu(63, 164)
            Assert.True(program.Exited(30), "the program is still running")
        End Using
    End Sub

    <Fact>
    Public Sub MissingConfigFileEndsTheStartWithAMessage()
        Dim dir As String = Path.Combine(WorkDir, "noconfig")
        My.Computer.FileSystem.CopyDirectory(Path.Combine(WorkDir, "data"), Path.Combine(dir, "data"), True)
        ' The settings file is missing, then the whole data folder: the start ends the same way.
        For Each remove As Action In {Sub() File.Delete(Path.Combine(dir, "data", "config.xml")), Sub() Directory.Delete(Path.Combine(dir, "data"), True)}
            remove()
            Using program As New ProgramRun(dir)
                program.Answer("友情提示", "Return")
                ' After the start prompt, the second box reports the missing settings, and
                ' pressing Return must end the process.
                program.Answer("提示", "Return")
                Assert.True(program.Exited(30), "the program is still running")
            End Using
        Next
    End Sub
End Class
