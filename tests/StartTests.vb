''' <summary>
''' Checks what the one shared program instance has done by the time it has started: the network
''' question it asked and the tables it loaded. It also checks database lookups through DataSeek and
''' menu searches.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartAsksAboutTheNetworkAndLoadsTheFourTables()
        Assert.Contains("网络可能不通，是否继续？", Messages)
        Assert.Contains("port", Sub_Main.arrCgcm)
        Assert.Contains("re", Sub_Main.arrQzcm)
        Assert.Contains("tion", Sub_Main.arrHzcm)
        Assert.Equal("n. 国家，民族", Sub_Main.arrZhcy(Array.IndexOf(Sub_Main.arrZhcm, "nation")))
    End Sub

    <Fact>
    Public Sub DataSeekFindsARowAndReturnsFalseWhenNothingMatches()
        ' On a match, DataSeek returns True and fills MdbRow; MdbRow(1) is the CY column.
        Assert.True(Ui(Function() ModSub.DataSeek(Sub_Main.DirPath & "data\yycg.mdb", "yycg", "select CM,CY from yycg where (CM like 'spe%')")))
        Assert.Equal("看", Sub_Main.MdbRow(1))
        Assert.False(Ui(Function() ModSub.DataSeek(Sub_Main.DirPath & "data\yycg.mdb", "yycg", "select CM,CY from yycg where (CM like 'zzz%')")))
        ' The lookup must not leave the database file in the data folder.
        Assert.False(File.Exists(Path.Combine(WorkDir, "data", "yycg.mdb")))
    End Sub

    <Fact>
    Public Sub RootTypedInTheMenuBoxListsTheMatchingRoots()
        SelectNode("词缀\词根")
        Search("p")
        Assert.Equal({"port  拿，运", "press  压", "pos  放置"}, ListItems())
    End Sub

    <Fact>
    Public Sub HiddenBeepButtonIgnoresMenuTextThatIsNoNumber()
        Ui(Sub() Main.mnuText.Text = "")
        ' Any exception the handler throws is recorded and fails the test when it is disposed.
        Raise(Main, "Button1_Click")
    End Sub

    <Fact>
    Public Sub ProgressBarLeavesTheMenuItemsFreeAfterTheMenuLaysOutAgain()
        SelectNode("识记\任意单词")
        Assert.True(Ui(Function() Main.ProgressBar1.Left >= Main.mnuXyg.Bounds.Right))
    End Sub
End Class
