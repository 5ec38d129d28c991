Public Class JobTests
    Public Sub New()
        Harness.Start()
    End Sub

    Private ReadOnly Property Main As Form1
        Get
            Return Sub_Main.MeForm
        End Get
    End Property

    Private Function Words() As List(Of String)
        Return ListItems().Select(Function(i) i.Split({"  "}, StringSplitOptions.None)(0)).ToList()
    End Function

    <Fact>
    Public Sub TreeListsWordsAffixesPhrasesAndSentences()
        SelectNode("词缀\前缀")
        Search("re")
        Assert.Equal({"re  再，又；回"}, ListItems())
        SelectNode("词缀\后缀")
        Search("l")
        Assert.Equal({"less", "ly"}, Words())
        SelectNode("词汇\单词\析分单词")
        Search("re")
        Assert.Equal({"report  报告", "reform  改革", "reject  拒绝"}, ListItems())
        SelectNode("词汇\单词\综合单词\小学英语")
        Search("c")
        Assert.Equal({"car", "care", "careful", "cat", "cold", "cook", "cut"}, Words().OrderBy(Function(w) w))
        SelectNode("词汇\单词\分类单词\生物类\动物\家畜")
        Assert.Equal({"cow", "pig", "horse"}, Words())
        SelectNode("句子\成语英译\五画")
        Assert.Equal({"in all directions", "四面八方", "full of vitality", "生机勃勃"}, ListItems())
        SelectNode("句子\英语成语\颜色类")
        Assert.Equal({"in the red", "亏损", "once in a blue moon", "千载难逢"}, ListItems())
        SelectNode("识记\词组\同根词组")
        Assert.Equal({"take", "look", "give", "get", "make", "put", "turn"}, Ui(Function() Main.TreeView1.SelectedNode.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToList()))
        SelectNode("识记\词组\同根词组\take")
        Assert.Equal({"take off", "take care", "take part in", "take place"}, Words())
        SelectNode("词汇\词组\小学英语词组")
        Search("look")
        Assert.Equal({"look after", "look for"}, Words())
    End Sub

    <Fact>
    Public Sub QueriesAnalyseAndFindWords()
        SelectNode("查询\综析")
        Search("big")
        Assert.Contains("bag  n. 包，袋", ListItems())
        Assert.Contains("beg  v. 乞求", ListItems())
        Assert.Equal(" big - small ", Sub_Main.MdbRow(0))
        Assert.Same(Sub_Main.pictureTextImg, Ui(Function() Main.PictureBox1.Image))
        SelectNode("查询\意义")
        Search("运输")
        Assert.Equal({"transport", "transportation"}, Words())
        SelectNode("查询\相似")
        Search("cat")
        Assert.Equal({"hat", "car", "cut"}, Words().OrderBy(Function(w) w.Length).ToList().Take(3).OrderBy(Function(w) w <> "hat").ThenBy(Function(w) w <> "car"))
        SelectNode("查询\组分")
        Search("struct")
        Assert.Equal({"construct", "construction", "instruct", "instruction", "structure"}, Words())
    End Sub

    <Fact>
    Public Sub NoteBooksListAddAndRefuseDuplicates()
        SelectNode("词汇\单词\综合单词\全部")
        Search("kind")
        Ui(Sub() Main.ListBox1.SelectedIndex = 0)
        Raise(Main, "cnuSc_Click")
        Assert.Equal("熟词加入成功！", Ui(Function() Main.mnuText.Text))
        Raise(Main, "cnuSc_Click")
        Assert.Equal("熟词本中已有此词！", Ui(Function() Main.mnuText.Text))
        Raise(Main, "cnuXc_Click")
        Assert.Equal("生词加入成功！", Ui(Function() Main.mnuText.Text))
        SelectNode("查询\熟词本")
        Assert.Contains("kind  adj. 善良的；n. 种类", ListItems())
        SelectNode("查询\生词本")
        Assert.Contains("kind  adj. 善良的；n. 种类", ListItems())
        Dim book As String = Path.Combine(WorkDir, "data", "scb.txt")
        Dim kept As Byte() = File.ReadAllBytes(book)
        File.WriteAllLines(book, File.ReadAllLines(book).Take(5))
        SelectNode("查询\熟词本")
        Assert.Equal("熟词本中还无内容！", Ui(Function() Main.mnuText.Text))
        File.WriteAllBytes(book, kept)
    End Sub

    <Fact>
    Public Sub FixWordsDialogGeneratesImportsAndChecksTheCount()
        SelectNode("识记\近义单词")
        Dim dialog As Input = OpenDialog(Of Input)(Main, "mnuDc_Click")
        Dim generate = Function(key As String) As List(Of String)
                           Return Ui(Function()
                                         dialog.TextBox1.Text = key
                                         dialog.butSc.PerformClick()
                                         Return dialog.ListBox1.Items.Cast(Of String).Select(Function(i) i.Split(" "c)(0)).OrderBy(Function(w) w).ToList()
                                     End Function)
                       End Function
        generate("一二三四五六七八九十一二三四五六")
        Assert.Equal("此处先要输入中文关键词！", Ui(Function() dialog.TextBox1.Text))
        Assert.Equal({"transport", "transportation"}, generate("运输"))
        SelectNode("识记\同根单词")
        Assert.Equal({"construct", "construction", "instruct", "instruction", "structure"}, generate("struct"))
        SelectNode("识记\相似单词")
        Assert.Contains("hat", generate("cat"))
        SelectNode("识记\任意单词")
        Ui(Sub() dialog.cobCx.SelectedItem = "音序方式")
        Ui(Sub() dialog.cobABC.SelectedItem = "B")
        Assert.Equal({"bad", "bag", "bed", "begin", "big", "book"}, generate(""))
        Ui(Sub()
               dialog.ListBox1.SelectedIndex = 0
               dialog.butDr.PerformClick()
           End Sub)
        Assert.Equal(dialog.ListBox1.Items(0) & vbCrLf, Ui(Function() dialog.TextBox1.Text))
        Ui(Sub() dialog.butQd.PerformClick())
        Assert.Equal("单词数目过少！", Ui(Function() dialog.TextBox1.Text))
        Ui(Sub()
               dialog.TextBox1.Text = String.Join(vbCrLf, {"big", "bag", "bed", "book", "bad", "begin"})
               dialog.cobSjfs.SelectedItem = "滚动识记"
               dialog.butQd.PerformClick()
           End Sub)
        Dim strip As ForZmsj = Ui(Function() Application.OpenForms.OfType(Of ForZmsj).First())
        Assert.Equal("zmsj", Sub_Main.sjfs)
        Assert.Equal(Sub_Main.SW0, Ui(Function() strip.Width))
        Assert.True(Ui(Function() strip.Timer1.Enabled))
        Raise(strip, "ForZmsj_DoubleClick")
        Assert.Empty(Ui(Function() Application.OpenForms.OfType(Of ForZmsj).ToList()))
    End Sub
End Class
