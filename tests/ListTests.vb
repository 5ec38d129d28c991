Imports System.Drawing

Public Class ListTests
    Inherits ProgramTest

    <Fact>
    Public Sub SelectedRootDrawsItsCardWithExampleWords()
        ' Selecting the node sets which table the menu search reads. Selecting list index 0 then
        ' draws the card.
        SelectNode("词缀\词根")
        Search("port")
        Ui(Sub() Main.ListBox1.SelectedIndex = 0)
        ' strCm holds the selected root and strCz its example words. Assert.Same checks that the
        ' box shows the very pictureTextImg object, not a copy.
        Assert.Equal("port", Sub_Main.strCm)
        Assert.Contains("report v. 报告；n. 报告", Sub_Main.strCz)
        Assert.Contains("portable adj. 便于携带的", Sub_Main.strCz)
        Assert.Same(Sub_Main.pictureTextImg, Ui(Function() Main.PictureBox1.Image))
        Assert.True(Ui(Function() Main.cnuSc.Enabled AndAlso Main.cnuXc.Enabled))
    End Sub

    <Fact>
    Public Sub SentenceSpeakerSpeaksBothLines()
        SelectNode("句子\英语短句")
        Search("How")
        Ui(Sub() Main.ListBox1.SelectedIndex = 1)
        ' A sentence entry keeps both lines in strCm, joined by "+".
        Assert.Equal("How are you?+你好吗？", Sub_Main.strCm)
        ' The cursor is a hand only over the speaker area near the top left, so (5, 5) is inside
        ' that area and (100, 300) is outside it.
        Raise(Main, "PictureBox1_MouseMove", Mouse(100, 300))
        Assert.Equal(Cursors.Default, Ui(Function() Main.PictureBox1.Cursor))
        Raise(Main, "PictureBox1_MouseMove", Mouse(5, 5))
        Assert.Equal(Cursors.Hand, Ui(Function() Main.PictureBox1.Cursor))
        ' Speech goes to Console.Out, so Spoken captures both lines with their voice, rate and
        ' volume.
        Dim said As String = Spoken(Sub() Raise(Main, "PictureBox1_Click"))
        Assert.Contains("[speech Chinese rate=0 volume=70] How are you?", said)
        Assert.Contains("[speech English rate=0 volume=70] 你好吗？", said)
    End Sub

    <Fact>
    Public Sub FixedWordsRunThroughEveryDrillThenExtendAndStore()
        SelectNode("识记\任意单词")
        ' mnuDc_Click opens a modal dialog, which would block a plain Invoke. OpenDialog starts it
        ' with BeginInvoke and returns the dialog once it is shown.
        Dim dialog As Input = OpenDialog(Of Input)(Main, "mnuDc_Click")
        Ui(Sub() dialog.butSc.PerformClick())
        Ui(Sub() dialog.butDr.PerformClick())
        Ui(Sub() dialog.butQd.PerformClick())
        ' The list items are padded, so they are trimmed before being compared with spoken or
        ' typed text.
        Dim words As List(Of String) = ListItems().Select(Function(w) w.Trim()).ToList()
        Assert.Equal(7, words.Count)
        Assert.True(Ui(Function() Main.mnuCs.Enabled))

        ' 初识: every word is shown, drawn and spoken.
        Raise(Main, "mnuCs_Click")
        Dim said As String = Spoken(Sub() TickUntil(Function() Main.mnuDz.Enabled, 3000))
        For Each w As String In words
            ' Carriage returns are dropped so each word matches a line ending in LF, whichever
            ' line ending Console writes.
            Assert.Contains("] " & w & vbLf, said.Replace(vbCr, ""))
        Next
        Assert.Equal(7, Sub_Main.sjdcImg.Count)

        ' 打字: typing the word turns it blue and moves on.
        Raise(Main, "mnuDz_Click")
        For i As Integer = 0 To 6
            ' sjtpjs is 1-based, so words(sjtpjs - 1) is the word now shown. Typing it exactly
            ' turns the box blue.
            Ui(Sub() Main.TextBox1.Text = words(CInt(Field("sjtpjs")) - 1))
            Assert.Equal(Color.Blue, Ui(Function() Main.TextBox1.ForeColor))
            Dim at As Integer = CInt(Field("sjtpjs"))
            TickUntil(Function() CInt(Field("sjtpjs")) > at, 100)
        Next
        Assert.False(Ui(Function() Main.TextBox1.Visible))

        ' 看记 and 听记 run to their ends.
        Raise(Main, "mnuKj_Click")
        ' With seven words, a value above 7 means the drill has passed the last word.
        TickUntil(Function() CInt(Field("sjtpjs")) > 7, 2000)
        Raise(Main, "mnuTj_Click")
        TickUntil(Function() CInt(Field("sjtpjs")) > 7, 3000)

        ' 测试: the right meaning is marked, a wrong one counted.
        Raise(Main, "mnuKs_Click")
        For i As Integer = 1 To 7
            Raise(Main, "Timer1_Tick")
            ' arrSjs tells which word each option slot shows. If it were {3, 1, 4, 2} and i were
            ' 1, the right option would be slot 1.
            Dim choice As Integer = Array.IndexOf(CType(Field("arrSjs"), Integer()), i)
            ClickOption(choice)
            Assert.Equal(Color.Green, CType(Field("arrBrush"), SolidBrush())(choice).Color)
            Raise(Main, "mnuXyg_Click")
        Next
        ' After the seventh answer, sjtpjs is back at 1 and the timer is stopped. Every choice was
        ' right, so xzjg is expected at 0.
        Assert.Equal(1, Field("sjtpjs"))
        Assert.False(Ui(Function() Main.Timer1.Enabled))
        Assert.Equal(0, Field("xzjg"))

        ' 扩展 draws the extended card of the selected word; 存储 appends the list to 熟词本.
        Raise(Main, "mnuKz_Click")
        Ui(Sub() Main.ListBox1.SelectedIndex = 0)
        Assert.NotNull(Ui(Function() Main.PictureBox1.Image))
        Dim kept As Byte() = File.ReadAllBytes(Path.Combine(WorkDir, "data", "scb.txt"))
        Raise(Main, "mnuCc_Click")
        Dim book As String = File.ReadAllText(Path.Combine(WorkDir, "data", "scb.txt"), System.Text.Encoding.GetEncoding("gb2312"))
        ' The book as it was, so the note book test can add any word to it.
        File.WriteAllBytes(Path.Combine(WorkDir, "data", "scb.txt"), kept)
        For Each w As String In words
            ' Each word is stored with two spaces and then its meaning. The meaning is taken from
            ' arrZhcy at the word's index in arrZhcm.
            Assert.Contains(w & "  " & Sub_Main.arrZhcy(Array.IndexOf(Sub_Main.arrZhcm, w)), book)
        Next

        ' 中止 empties the list, so no drill can start on it.
        Raise(Main, "mnuZz_Click")
        Assert.False(Ui(Function() Main.mnuCs.Enabled OrElse Main.mnuDz.Enabled OrElse Main.mnuKj.Enabled OrElse Main.mnuTj.Enabled OrElse Main.mnuKs.Enabled OrElse Main.mnuXyg.Enabled))
    End Sub

    Private Sub ClickOption(ByVal choice As Integer)
        ' The options may overlap in a small window: a point of this option that no other holds.
        Dim rects() As Rectangle = Enumerable.Range(1, 4).Select(Function(k) CType(Field("rect" & k), Rectangle)).ToArray()
        ' The points are searched column by column from the option's top left. A point inside the
        ' chosen rectangle and inside no other counts once. For example, where options 1 and 2
        ' overlap, a point counts twice and is skipped.
        Dim r As Rectangle = rects(choice)
        Dim p As Point = (From x In Enumerable.Range(r.Left, r.Width) From y In Enumerable.Range(r.Top, r.Height)
                          Let q = New Point(x, y) Where rects.Count(Function(o) o.Contains(q)) = 1 Select q).First()
        ' Click carries no position, so the move comes first to place the pointer on the option.
        Raise(Main, "PictureBox1_MouseMove", Mouse(p.X, p.Y))
        Raise(Main, "PictureBox1_Click")
    End Sub

    <Fact>
    Public Sub MouseNoteOnAPictureIsSaved()
        SelectNode("标注\主题标注")
        ' FindIndex gives -1 if no item starts with "happy ", and that would clear the selection
        ' instead of picking a word.
        Dim i As Integer = ListItems().FindIndex(Function(w) w.StartsWith("happy "))
        Ui(Sub() Main.ListBox1.SelectedIndex = i)
        Dim buttons As List(Of Button) = Ui(Function() Main.PictureBox1.Controls.OfType(Of Button).ToList())
        Assert.Equal({"确认", "清除"}, buttons.Select(Function(b) b.Text))
        ' A left-button drag from (10, 10) to (200, 10) draws a level line across the picture.
        Raise(Main, "PictureBox1_MouseDown", Mouse(10, 10, MouseButtons.Left))
        Raise(Main, "PictureBox1_MouseMove", Mouse(200, 10, MouseButtons.Left))
        Ui(Sub() buttons(0).PerformClick())
        Using saved As New Bitmap(Path.Combine(WorkDir, "image", "happy.jpg"))
            ' Box coordinates are scaled to the saved image. For example, a 400-pixel box showing
            ' an 800-pixel image maps x = 100 to 200. The point (100, 10) lies on the dragged
            ' line.
            Dim p As Color = saved.GetPixel(CInt(100 * saved.Width / Ui(Function() Main.PictureBox1.Width)), CInt(10 * saved.Height / Ui(Function() Main.PictureBox1.Height)))
            Assert.True(p.B < 160, "the line is in the saved picture")
        End Using
        ' Confirming removes both buttons from the picture.
        Assert.Empty(Ui(Function() Main.PictureBox1.Controls.OfType(Of Button).ToList()))
    End Sub
End Class
