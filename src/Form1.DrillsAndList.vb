' Runs the word drills of Form1. Menu items pick a mode in sjfs, ListBox1 selection loads a word's
' data and picture, and Timer1_Tick animates the current mode into PictureBox1. The tick and the
' menu handlers share a 1-based word position in sjtpjs, the counters psX, psY, psX0, psY2 and
' tptljs, and the skipNext flag that mnuXyg_Click sets to jump ahead. They also share sjdcImg and
' sjdclb, which are read at that position. In "cs" mode the tick only moves the list selection;
' each selection adds the word's meaning to sjdclb, speaks it, and enables the other drill menus
' once the last item is reached. TextBox1 serves both the "dz" typing check and captions drawn
' into a word's picture, and three combo boxes set speech rate, volume and SjSb, saving each
' choice to data\config.xml.
Imports System.Drawing.Bitmap
Imports SpeechLib
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Text
Imports System.Xml
Imports Microsoft.Win32
Imports ICSharpCode.SharpZipLib.Zip
Imports dcyy.ModFunction
Imports dcyy.ModSub
Imports dcyy.Sub_Main
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing
Imports System.Net.Mime.MediaTypeNames
Imports System.Web


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "---------------------------------主菜单项；图片放大缩小；单词列表双击事件-----------------------------------------"
    ''' <summary>
    ''' Switches to "kz" mode so that the next list selection goes to DrawKzt. The timer stops, the
    ''' web view collapses to zero width, and the picture returns to the plain background resource.
    ''' </summary>
    Private Sub mnuKz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKz.Click
        sjfs = "kz"
        ChangeLamp(sender)
        TextBox1.Visible = False
        ListBox1.Enabled = True
        ' Setting -1 raises ListBox1_SelectedIndexChanged, which returns at once for -1, and lets
        ' a click on the same row register as a new selection.
        ListBox1.SelectedIndex = -1
        Timer1.Enabled = False
        WebBrowser2.Width = 0
        SeekRun = False
        PictureBox1.Image = Nothing
        PictureBox1.BackgroundImage = My.Resources.dcyyBj

        PictureBox1.Refresh()
        PlaySx(My.Resources.tick)
    End Sub

    ''' <summary>
    ''' Saves the current word list as lines of "word  meaning" taken from arrCk columns 0 and 1. It
    ''' is refused while xzjg, the wrong-answer count shown by the "ks" drill, is above zero.
    ''' </summary>
    Private Sub mnuCc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCc.Click
        ' 用于存储识记集，程序编者可调用此模块存储自己制作的识记集
        If xzjg > 0 Then
            MsgBox("本组单词在测试中选错数目过多，不宜存储！", vbInformation, "提示")
            PlaySx(My.Resources.扑的一声)
            Exit Sub
        End If
        Dim zhujiaci As String = DirPath & "data\scb.txt"
        ' True appends, so every save adds lines to scb.txt, in the GB2312 that ReadFileToArray
        ' reads.
        Dim MyFile As New StreamWriter(zhujiaci, True, System.Text.Encoding.GetEncoding("gb2312"))
        ' arrCk rows are read by list position, so row n-1 is expected to match list item n-1.
        For n = 1 To ListBox1.Items.Count
            MyFile.WriteLine(arrCk(n - 1, 0) & "  " & arrCk(n - 1, 1))
        Next
        MyFile.Close()
        mnuText.Text = "存储成功！"
        PlaySx(My.Resources.咚咚咚)

    End Sub


    ''' <summary>
    ''' Stops any running drill and empties the word list. A later 定词 has to refill both ListBox1
    ''' and the drill data.
    ''' </summary>
    Private Sub mnuZz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZz.Click
        Timer1.Enabled = False
        mnuText.Text = ""
        TextBox1.Visible = False
        Me.Refresh()
        ListBox1.Items.Clear()
        ListBox1.Enabled = True
        ' With the list gone the drills have no words until the next 定词.
        mnuCs.Enabled = False : mnuDz.Enabled = False : mnuKj.Enabled = False : mnuTj.Enabled = False : mnuKs.Enabled = False : mnuCc.Enabled = False : mnuKz.Enabled = False : mnuXyg.Enabled = False
        PlaySx(My.Resources.tick)
    End Sub

    ''' <summary>
    ''' Handles 下一个 in three ways. In "ks" mode it may move the test on. In "cs" mode it selects the
    ''' next word directly. In the other modes it raises skipNext, which the "kj", "tj" and "dz"
    ''' branches of Timer1_Tick read to cut the current word short.
    ''' </summary>
    Private Sub mnuXyg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXyg.Click
        ' 菜单中的下一个或选中，三种测试时均可点击该菜单项，跳至下一个单词
        If sjfs = "ks" Then
            ' Each old brush is disposed before it is replaced, so repeated clicks do not pile up
            ' GDI brushes; all four options go back to green.
            For k = 0 To 3 Step 1
                If arrBrush(k) IsNot Nothing Then arrBrush(k).Dispose()
                arrBrush(k) = New SolidBrush(Color.Green)
            Next
            mnuText.Text = ""
            ' The position moves only when sfxd is True. Resetting sfxd afterwards means a second
            ' click does nothing until sfxd is raised again.
            If sfxd = True Then

                sjtpjs = sjtpjs + 1
                Dim ck_count As Integer = ListBox1.Items.Count
                ' Past the last item the position wraps to 1 and the test ends. Otherwise GetSjs
                ' refills arrSjs, whose four entries the tick uses as 1-based indexes into sjdclb
                ' for the option boxes.
                If sjtpjs > ck_count Then
                    sjtpjs = 1
                    mnuKs.Image = Nothing
                    mnuKz.Image = My.Resources.dcyydp ' 先打开前次打开菜单项再关闭菜单项
                    Timer1.Enabled = False
                    mnuText.Text = "测试完成，可查看""扩展""菜单项！"
                Else
                    GetSjs(sjtpjs, ck_count, 4, arrSjs)
                End If
            End If
            sfxd = False
        ElseIf sjfs = "cs" Then
            ' This selection triggers ListBox1_SelectedIndexChanged, which does the per-word work
            ' (meaning, speech, dictionary page) for "cs" mode.
            ListBox1.SelectedIndex = sjtpjs - 1
            sjtpjs = sjtpjs + 1
            If sjtpjs > ListBox1.Items.Count Then

                Timer1.Enabled = False
                mnuXyg.Enabled = False
                Exit Sub
            End If
            ' psX restarts the tick's per-word count at 5, past the value 4 at which the tick
            ' itself would select a word, so the word is not selected twice.
            psX = 5
        Else
            skipNext = True
        End If

        PlaySx(My.Resources.tick)
    End Sub

    ''' <summary>
    ''' Draws one animation frame per tick into an off-screen bitmap the size of PictureBox1 and
    ''' then copies it to the screen in one DrawImage, which avoids flicker. The branch taken
    ''' depends on sjfs, and in "cs" mode nothing is drawn.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim mX As Integer
        Dim mW As Integer
        Dim rect0 As Rectangle ' 矩形
        Dim myBitmapImg As Bitmap
        Dim gp As Graphics
        Dim gpg As Graphics
        Dim rectHide As Rectangle
        Dim mHeight As Integer, msWidth As Integer
        Dim f0 As Font, fsize As SizeF
        Dim sright As String
        msWidth = PictureBox1.Width
        mHeight = PictureBox1.Height
        ' 即时控件与画布的操作均不能立即完成，须等待系统刷新，用一个变量如计数累加时，如
        If msWidth = 0 Then Exit Sub
        myBitmapImg = New Bitmap(msWidth, mHeight)
        ' What a tick draws with is released when it ends, whichever way it leaves.
        Try
            If sjfs <> "cs" Then
                ' Outside "cs" mode, sjdcImg is read 1-based at sjtpjs, so once the position
                ' passes its count the tick does nothing. mW and mX become the source rectangle
                ' used by the "kj" branch.
                If sjtpjs > sjdcImg.Count Then Exit Sub
                mW = CInt(sjdcImg.Item(sjtpjs).width) ' 图片集中条目宽度
                mX = CInt(sjdcImg.Item(sjtpjs).height) ' 图片集中条目高度
            End If

            gp = Graphics.FromImage(myBitmapImg)
            gpg = PictureBox1.CreateGraphics
            rectHide = New Rectangle(0, 0, mW, mX)
            Dim st1 As String = Nothing
            f0 = New Font("宋体", 24, FontStyle.Bold)
            '----(1)-自动听写，将图片放在右上角，下面写英文与汉字，再读这个英文-----
            If sjfs = "cs" Then
                ' 完全自动，10秒一轮，绘过程分三个阶段用30秒
                psX = psX + 1
                ' psX counts ticks for the current word. With imgDownloadOk True, a word advances
                ' at every multiple of 200. If the picture is still loading, those steps are
                ' skipped and the check at 600 moves on anyway, so a word waits at most about 600
                ' ticks.
                If psX > 100000 Then psX = 5
                ' This block runs only when psX has just become 4, which happens when it starts
                ' this tick below 4.
                If psX = 4 Then
                    ListBox1.SelectedIndex = sjtpjs - 1
                    sjtpjs = sjtpjs + 1
                    mnuXyg.Enabled = True
                End If
                '-------------------
                If (psX Mod 200 = 0) And imgDownloadOk = True Then ' 至少保证完成所有单词
                    ' 每个单词处理时间看情况再定为多少秒，默认为20秒
                    ListBox1.SelectedIndex = sjtpjs - 1
                    sjtpjs = sjtpjs + 1
                    If sjtpjs > ListBox1.Items.Count Then

                        Timer1.Enabled = False
                        mnuXyg.Enabled = False
                        PlaySx(My.Resources.咚咚咚)
                        Exit Sub
                    End If

                    PlaySx(My.Resources.tick)
                    Exit Sub
                End If

                If psX > 600 Then
                    psX = 4
                    ' 切换这个识记单词的图片没有在此处处理，放在绘图模块的起始处
                    ListBox1.SelectedIndex = sjtpjs - 1
                    sjtpjs = sjtpjs + 1

                    If sjtpjs > ListBox1.Items.Count Then

                        Timer1.Enabled = False
                        mnuXyg.Enabled = False
                        PlaySx(My.Resources.咚咚咚)

                    Else

                        PlaySx(My.Resources.tick)
                    End If
                    Exit Sub
                End If

                '----(2)-浮空听记，图片不断上升，直到上部空白区的上方消失，然后再写英文与汉字-----
            ElseIf sjfs = "kj" Then

                ' psX grows by 10 per tick as the half-width of the rising picture until it
                ' reaches psX0/2. Then the text line psY2 climbs 20 per tick to mid-height, and
                ' tptljs holds the finished frame for 50 more ticks. The GoTo qjk jumps skip the
                ' reset while any phase is still running.
                psX = psX + 10
                If skipNext = True Then  ' 下一个

                Else

                    If psX < psX0 / 2 Then GoTo qjk
                    psX = psX0 / 2
                    psY2 = psY2 - 20
                    If psY2 > mHeight / 2 Then GoTo qjk
                    psY2 = mHeight / 2
                    tptljs = tptljs + 1
                    If tptljs <= 50 Then GoTo qjk
                End If
                '下一个停顿计数时间
                skipNext = False '下一个处理结束
                ' The reset sizes the next word's animation from the current box. For example,
                ' with an 800 by 600 box, psX0 is 400 and psY0 is 150, psX stops at 200 after 20
                ' ticks, and psY2 falls from 600 to 300 in 15 ticks.
                tptljs = 0
                psX0 = PictureBox1.Width / 2
                psY0 = PictureBox1.Height / 4
                psX = 0
                psY2 = PictureBox1.Height
                sjtpjs = sjtpjs + 1
                ' After the last word, "kj" ends and lights the 听记 menu as the next step.
                If sjtpjs > ListBox1.Items.Count Then
                    mnuTj.Enabled = True
                    mnuKj.Image = Nothing
                    mnuTj.Image = My.Resources.dcyydp
                    mnuText.Text = "请单击""听记""菜单进行听记识记！"
                    Timer1.Enabled = False
                    PlaySx(My.Resources.咚咚咚)
                    Exit Sub
                Else
                    PlaySx(My.Resources.tick)
                End If

' The word's picture is reloaded from image\<word>.jpg on every tick. Files of 10 bytes or less
' count as missing and fall back to the background resource.
qjk:            strCm = Trim(ListBox1.Items(sjtpjs - 1))
                Dim strPicFile As String = DirPath + "image\" & strCm & ".jpg"
                If File.Exists(strPicFile) Then
                    Dim fi As FileInfo = New FileInfo(strPicFile)
                    If fi.Length > 10 Then
                        backImg = GetImgForArray(strPicFile)
                    Else
                        backImg = My.Resources.dcyyBj
                    End If
                Else
                    backImg = My.Resources.dcyyBj
                End If

                gp.DrawImage(backImg, 0, 0, msWidth, mHeight)
                ' The picture grows from the point (psX0, psY0) while its top edge rises. With
                ' psX0 400, psY0 150 and psX 200, psY is 75 and the rectangle is (200, 75, 400,
                ' 150), still centred on that point.
                psY = psY0 - psX / psX0 * psY0
                rect0 = New Rectangle(psX0 - psX, psY, psX * 2, (psY0 - psY) * 2)
                gp.DrawImage(sjdcImg.Item(sjtpjs), rect0, rectHide, GraphicsUnit.Pixel)
                ' The meaning appears only once psY2 has left the bottom edge. It is centred using
                ' its measured width and drawn 50 px above psY2.
                If psY2 < mHeight Then
                    sright = sjdclb.Item(sjtpjs)
                    fsize = GetWordSize(sright, f0)
                    mX = CInt((msWidth - fsize.Width) / 2)
                    gp.DrawString(sjdclb.Item(sjtpjs), f0, Brushes.Yellow, mX, psY2 - 50)
                End If

                gpg.DrawImage(myBitmapImg, 0, 0)
                '----(2)-手写听记，没有图片，根据真实手的动作，写少量几个字后，再画到整个英文字-----
            ElseIf sjfs = "tj" Then

                ' 自动切字，在画板上一个一个显现当前的英文字，显现完毕最后出现图片
                ' 计数停留时间也放在此处，内部设一个可能的跳出标识，有按下过，在此处可查看
                psX = psX + 6
                ' psX is the revealed width of the word image and grows by 6 per tick up to the
                ' image width. Then psY grows by 3 per tick to 255, and tptljs holds for 30 more
                ' ticks before moving to the next word.
                If skipNext = True Then ' 下一个
                Else
                    If psX <= sjdcImg.Item(sjtpjs).width Then GoTo Q0
                    psX = sjdcImg.Item(sjtpjs).width
                    psY = psY + 3
                    If psY <= 255 Then GoTo Q0
                    psY = 255
                    tptljs = tptljs + 1
                    If tptljs <= 30 Then GoTo Q0
                End If
                skipNext = False ' 下一个结束
                tptljs = 0
                psX = 0
                psY = 0
                sjtpjs = sjtpjs + 1
                If sjtpjs > sjdcImg.Count Then
                    mnuTj.Image = Nothing
                    mnuKs.Image = My.Resources.dcyydp
                    mnuText.Text = "请单击""测试""菜单进行测试识记"
                    Timer1.Enabled = False
                    PlaySx(My.Resources.咚咚咚)
                    Exit Sub
                End If
Q0:             gp.DrawImage(My.Resources.dcyyBj, 0, 0, msWidth, mHeight) ' 每一轮切换时，重新设置背景，清空
                ' The image is centred by its full width, and only its left psX pixels are drawn.
                ' The target height is fixed at 100 px whatever the source height.
                psX0 = (msWidth - sjdcImg.Item(sjtpjs).width) / 2
                rect0 = New Rectangle(psX0, 100, psX, 100)
                rectHide = New Rectangle(0, 0, psX, sjdcImg.Item(sjtpjs).height)

                gp.DrawImage(sjdcImg.Item(sjtpjs), rect0, rectHide, GraphicsUnit.Pixel)

                ' psY is 0 while the word is being revealed and reaches 6 on the second tick
                ' after. The meaning first appears then.
                If psY > 3 Then
                    sright = sjdclb.Item(sjtpjs)
                    fsize = GetWordSize(sright, f0)
                    mX = CInt((msWidth - fsize.Width) / 2)

                    gp.DrawString(sright, f0, New SolidBrush(Color.FromArgb(255, Color.Yellow)), mX, 250)
                End If

                gpg.DrawImage(myBitmapImg, 0, 0)
                ' psX is 6 only on the first tick of a word, so the spelling is spoken once. A
                ' word such as "cat" is read as "c,a,t,cat".
                If psX = 6 Then
                    ' 有点BUG,无论是YL空还是非空，点机切换时都出现刷新问题，没有停顿时间，
                    ' 速度快时问题在视觉上更明显，其它两个模块则刷新没有造成问题，只考虑落下的时间，故采用在切换点处处理停顿，其它模块则真正落下时处理停顿
                    ' 因前面有个判断调整条件是>，即超过5字符时才不进入，所以字数是从6开始累加的
                    st1 = ""
                    strCm = ListBox1.Items(sjtpjs - 1)
                    For mX = 0 To strCm.Length - 1
                        st1 = st1 & strCm(mX) & ","
                    Next
                    MyVoice.Speak(st1 & strCm, SpeechVoiceSpeakFlags.SVSFlagsAsync)
                End If

                '停止，才读这个图片下方已经出现的英文字
                If psY = 9 Then
                    ' psY reaches 9 on the third tick after the reveal, so the meaning is spoken
                    ' once at that point.
                    sright = sjdclb.Item(sjtpjs)
                    MyVoice.Speak(sright, SpeechVoiceSpeakFlags.SVSFlagsAsync)

                    Exit Sub
                End If

                '----(3)-听写，不画图片，只画英文字，在画板上一个一个显现英文字，笔画完后，读这个单词，再看这个单词-----
            ElseIf sjfs = "dz" Then
                ' 除了图片不在画板上显现，其它流程与手写模块尽量类同
                ' 输入一字显一字，输完后检测是否与当设计的结果相同，相同则自动生成正确发音
                ' 正确后延时2秒再下一个
                '----(4)-看词默写，先读单词，再显现，默写后核对，若一致自动发音，否则不发音-----

                If skipNext = True Then ' 下一个
                Else
                    ' While the typed text does not match, the word bounces across the top (A0).
                    ' Once TextBox1_TextChanged has turned the text blue, the word and its meaning
                    ' stand still. They are spoken at tptljs 5, and after 50 ticks the tick falls
                    ' through to the next word.
                    f0 = New Font("宋体", 50, FontStyle.Bold)

                    strCm = Trim(ListBox1.Items.Item(sjtpjs - 1))
                    fsize = GetWordSize(strCm, f0)

                    gp.DrawImage(My.Resources.dcyyBj, 0, 0, msWidth, mHeight) ' 每一轮切换时，重新设置背景，清空

                    If TextBox1.ForeColor = Color.Blue Then
                        psX0 = (msWidth - fsize.Width) / 2
                        gp.DrawString(strCm, f0, Brushes.White, psX0, 50)
                        sright = sjdclb.Item(sjtpjs)
                        f0 = New Font("宋体", 24, FontStyle.Bold)

                        fsize = GetWordSize(sright, f0)
                        psX0 = (msWidth - fsize.Width) / 2
                        gp.DrawString(sright, f0, Brushes.Yellow, psX0, 250)
                        tptljs = tptljs + 1
                        If tptljs = 5 Then
                            MyVoice.Speak(strCm, SpeechVoiceSpeakFlags.SVSFlagsAsync)
                            GoTo A1
                        End If
                        If tptljs <= 50 Then GoTo A1
                    Else
                        GoTo A0
                    End If
                End If

                skipNext = False '下一个处理结束
                sjtpjs = sjtpjs + 1
                tptljs = 0
                psX = 0
                ' Clearing the text raises TextChanged, which returns on an empty string.
                ' Resetting the colour to black stops the new word from counting as already
                ' answered.
                TextBox1.ForeColor = Color.Black
                TextBox1.Text = ""
                gp.DrawImage(My.Resources.dcyyBj, 0, 0, msWidth, mHeight) ' 每一轮切换时，重新设置背景，清空
                If sjtpjs > sjdcImg.Count Then

                    mnuDz.Image = Nothing
                    mnuKj.Image = My.Resources.dcyydp
                    TextBox1.Visible = False
                    mnuText.Text = "请单击""看记""菜单进行识记！"
                    gpg.DrawImage(myBitmapImg, 0, 0)
                    Timer1.Enabled = False
                    PictureBox1.Refresh()
                    PlaySx(My.Resources.咚咚咚)
                Else
                    PlaySx(My.Resources.tick)
                End If
                GoTo A1
                '----(4)-看词默写，先读单词，再显现，默写后核对，若一致自动发音，否则不发音-----
A0:             psX = psX + psY
                ' psY is the per-tick step here, and its sign is the direction. The step flips
                ' when the word's left edge leaves the range 0 to (box width − word width), so the
                ' word bounces between the two sides.
                If psX > msWidth - fsize.Width Or psX < 0 Then psY = -psY
                gp.DrawString(strCm, f0, Brushes.White, psX, 50)
A1:             gpg.DrawImage(myBitmapImg, 0, 0)
                '----(5)-抢答--可随机测试是否在听，谁先按键后会显示提示---
                ' 以听记为主，根据按回答按键的声音作为记忆扣人心弦为目标
            ElseIf sjfs = "ks" Then

                ' psY counts ticks, and every 30th tick GetSjs refills arrSjs2. Each part of the
                ' split word takes the brush fshb(arrSjs2(ii) − 1) at its own position, so the
                ' part colours change about every 30 ticks.
                psY = psY + 1
                If psY > 10000 Then psY = 1
                If psY Mod 30 = 1 Then Call GetSjs(1, 4, 4, arrSjs2)
                gp.DrawImage(backImg, 0, 0, msWidth, mHeight)
                rect0 = New Rectangle(msWidth / 2 - 150, mHeight / 2 - 100, 300, 120) ' 作圆框绘制使用
                gp.DrawEllipse(New Pen(Brushes.Red, 2), rect0)
                strCm = Trim(ListBox1.Items(sjtpjs - 1))
                f0 = New Font("Arial", 30)
                fsize = GetWordSize(strCm, f0)
                psX = msWidth / 2 - 140 + (300 - fsize.Width) / 2 ' 单词总字符宽度
                ' Column 2 of arrCk holds the word split by "+". Each part starts 15 px before the
                ' previous part's end, so the parts run together as one word.
                strFj = arrCk(sjtpjs - 1, 2)
                Dim fj() As String = strFj.Split("+"c)
                fsize = New SizeF(0, 0)
                For ii = 0 To UBound(fj)
                    st1 = fj(ii)

                    psX = psX + fsize.Width - 15 ' 字与字之间的差距不能太大，15为可能是WEB上行间距没有设置好，所以才会应该是10的还要大
                    gp.DrawString(st1, f0, fshb(arrSjs2(ii) - 1), psX, mHeight / 2 - 70)
                    fsize = GetWordSize(st1, f0)
                Next
                f0 = New Font("宋体", 14)
                gp.DrawString("答错数：" & xzjg.ToString, f0, Brushes.Yellow, 0, 0)
                '-----------------------
                rect0 = New Rectangle(200, 60, msWidth - 400, mHeight - 200) ' 四个选项所包来的边框
                gp.DrawEllipse(New Pen(Brushes.Blue, 4), rect0)
                ' 文本位置格式
                Dim textFormat As StringFormat = New StringFormat
                textFormat.Alignment = StringAlignment.Near
                '------边1------
                rect0 = New Rectangle(100, mHeight / 2 - 90, 200, 100)
                gp.FillRectangle(arrBrush(0), rect0)
                rect1 = rect0 ' 保存在模块级变量中，在鼠标处判断是否捕获触点
                rect0.Offset(10, 10)
                gp.DrawString(sjdclb.Item(arrSjs(0)), f0, Brushes.White, rect0, textFormat)
                '------边2------
                rect0 = New Rectangle(msWidth / 2 - 100, 10, 200, 100)
                gp.FillRectangle(arrBrush(1), rect0)
                rect2 = rect0
                rect0.Offset(10, 10)
                gp.DrawString(sjdclb.Item(arrSjs(1)), f0, Brushes.White, rect0, textFormat)
                '------边3------
                rect0 = New Rectangle(msWidth - 300, mHeight / 2 - 90, 200, 100)
                gp.FillRectangle(arrBrush(2), rect0)
                rect3 = rect0
                rect0.Offset(10, 10)
                gp.DrawString(sjdclb.Item(arrSjs(2)), f0, Brushes.White, rect0, textFormat)
                '------边4------
                rect0 = New Rectangle(msWidth / 2 - 100, mHeight - 200, 200, 100)
                gp.FillRectangle(arrBrush(3), rect0)
                rect4 = rect0 ' 保存在模块级变量中，在鼠标处判断是否捕获触点
                rect0.Offset(10, 10)
                gp.DrawString(sjdclb.Item(arrSjs(3)), f0, Brushes.White, rect0, textFormat)
                gpg.DrawImage(myBitmapImg, 0, 0)

                ' 不同于其它情况，每次只显示一个单词，这种情况下是一次性显示4个单词
                '---选择困难是一个有趣话题，给人无限的想象空间，为什么在众多的选择中会出现拿不定主意的情况呢?摸摸脑袋瓜子想想...

                If sjtpjs > ListBox1.Items.Count Then ' 自动跳转下一条时，加入测试过的条目显示

                    mnuKs.Image = Nothing
                    mnuKz.Image = My.Resources.dcyydp
                    Timer1.Enabled = False
                    mnuText.Text = "测试完成，可查看""扩展""菜单项！"
                Else
                    mnuXyg.Enabled = True
                End If
            End If
        Finally
            ' All of these are released here because the tick can leave early by Exit Sub. gp and
            ' gpg are still Nothing when it leaves at the image-count check, hence the checks.
            myBitmapImg.Dispose()
            If gp IsNot Nothing Then gp.Dispose()
            If gpg IsNot Nothing Then gpg.Dispose()
            If f0 IsNot Nothing Then f0.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing until Form1Show is True, so setting the combo text before that neither changes
    ''' the voice nor rewrites config.xml. The rate runs from −10 to 10 in SAPI. Any other text
    ''' leaves the rate unchanged but is still saved.
    ''' </summary>
    Private Sub mnuCobSd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCobSd.SelectedIndexChanged
        If Form1Show = False Then Exit Sub
        ' ——————发音特快速度
        Dim st As String = mnuCobSd.Text
        Select Case st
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
        ' ——————保存到XML文件中
        ModifyXml(DirPath & "data\config.xml", "读音速度", "title", st)

    End Sub

    ''' <summary>
    ''' Uses the same Form1Show guard as the rate combo. The three choices map onto SAPI's 0 to 100
    ''' volume scale, and unmatched text keeps the current volume but is still saved.
    ''' </summary>
    Private Sub mnuCobYl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCobYl.SelectedIndexChanged
        If Form1Show = False Then Exit Sub
        ' ——————发音音量分三个等级
        Dim st As String = mnuCobYl.Text
        Select Case st
            Case "小声"
                MyVoice.Volume = 40
            Case "中声"
                MyVoice.Volume = 70
            Case "大声"
                MyVoice.Volume = 100
        End Select
        ' ——————保存到XML文件中
        ModifyXml(DirPath & "data\config.xml", "读音音量", "title", st)
    End Sub

    ''' <summary>
    ''' SjSb is set in memory and in config.xml together, so the choice persists across runs.
    ''' </summary>
    Private Sub mnuCobSjsb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCobSjsb.SelectedIndexChanged
        ' 测试教材选择
        If Form1Show = False Then Exit Sub

        ' ---设置模块变量
        SjSb = mnuCobSjsb.Text

        ' ---- 修改配置XML文件
        ModifyXml(DirPath + "data\config.xml", "识记教材", "title", SjSb)
    End Sub
    ''' <summary>
    ''' Clears and hides the input box without drawing anything on the picture.
    ''' </summary>
    Private Sub TextBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.DoubleClick
        TextBox1.Text = ""
        TextBox1.Visible = False
    End Sub

    ''' <summary>
    ''' On Enter outside "dz" mode, the typed line is drawn in blue onto a copy of PictureBox1.Image
    ''' at the text box's position. The copy is saved as image\&lt;strCm&gt;.jpg, the file that list
    ''' selection and the "kj" drill load for that word. This needs PictureBox1.Image to be set,
    ''' because DrawImage rejects Nothing.
    ''' </summary>
    Private Sub TextBox1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' 汉字渲染到图片中，实现文字永远在图片上
        If e.KeyCode = Keys.Enter Then
            ' ---- 回车键处理
            If sjfs = "dz" Then Exit Sub
            Dim strMyLine As String = Trim(TextBox1.Text)
            Dim w As Integer, h As Integer
            w = MeForm.PictureBox1.Width
            h = MeForm.PictureBox1.Height
            pictureTextImg = New Bitmap(w, h)
            Dim img As Graphics = Graphics.FromImage(pictureTextImg)
            img.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias ' 不用AntiAlias的话，图形边会出现锯齿状
            img.DrawImage(PictureBox1.Image, 0, 0, w, h)

            img.DrawString(strMyLine, New Font("宋体", 14), Brushes.Blue, TextBox1.Left, TextBox1.Top)

            ' 主界面上一直保持一个选中的单词，对单词的鼠标事件处理更改其全局变量 strCm
            '--- 创建图片目录下的此文件名
            ' 取到strImageFile全路径文件名
            Dim strImageFile As String = DirPath + "image\" & strCm & ".jpg"
            SaveImageFile(pictureTextImg, strImageFile, Imaging.ImageFormat.Jpeg)
            PictureBox1.Image = pictureTextImg
            TextBox1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Checks the typed word on every keystroke. A match turns the text blue, which Timer1_Tick's
    ''' "dz" branch reads as answered, and speaks the word.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If sjfs = "dz" Then
            Dim st As String = Trim(TextBox1.Text)
            If st = "" Then Exit Sub
            strCm = Trim(ListBox1.Items(sjtpjs - 1))
            If st = strCm Then ' 与原单词相同自动发音
                ' 音色： 2：NPUwsj; 1:NPUwsm;0: usmc (美国)；第一个索引为 0
                MyVoice.Voice = MyVoice.GetVoices.Item(1) ' word男声，读起来比美音清楚
                MyVoice.Speak(strCm, SpeechVoiceSpeakFlags.SVSFlagsAsync)
                TextBox1.ForeColor = Color.Blue
                TextBox1.Refresh()
            Else
                TextBox1.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the selected word into the shared state. Depending on sjfs and ckLb, it draws a
    ''' sentence card, a "kz" view, an editable picture for "bz", or the normal word card with its
    ''' picture. In "cs" mode it also records the meaning and speaks it.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim idx As Integer = ListBox1.SelectedIndex
        If idx = -1 Then Exit Sub
        cnuSc.Enabled = True : cnuXc.Enabled = True
        ' For the sentence list types, outside "kz" and "bz", the view switches to "yyjz". Later
        ' selections therefore take this branch again, and MouseMove shows the speaker-icon
        ' cursor. For example, list item 5 reads arrCk row 2.
        If sjfs <> "kz" And sjfs <> "bz" And (ckLb = ckType.yydj Or ckLb = ckType.yycy Or ckLb = ckType.cyyy) Then
            ' Each sentence row fills two list items, so the row is index \ 2.
            strCm = arrCk(idx \ 2, 0) & "+" & arrCk(idx \ 2, 1)
            DrawPyCmCy()
            PictureBox1.Image = pictureTextImg
            sjfs = "yyjz"
            Exit Sub
        End If
        strCm = Trim(arrCk(idx, 0))
        Dim DirImg As String = DirPath & "image\" & strCm & ".jpg"
        If sjfs = "kz" Then
            DrawKzt(idx)
            Exit Sub
        ElseIf sjfs = "bz" Then
            ClearEnter()
            ' The word's picture is stretched to the box and kept in pictureTextImg. Mouse strokes
            ' are drawn onto it through mouseGraph. In 鼠标拖写 mode, confirm and clear buttons are
            ' added at the bottom right.
            pictureTextImg = New Bitmap(GetImgForArray(DirImg), PictureBox1.Width, PictureBox1.Height)
            PictureBox1.Image = pictureTextImg
            mouseGraph = Graphics.FromImage(pictureTextImg)
            If mnuCobBzfs.Text = "鼠标拖写" Then
                Dim butQr As New Button With {.Text = "确认", .BackColor = Color.White}
                Dim butQc As New Button With {.Text = "清除", .BackColor = Color.White}
                butQr.Location = New Point(PictureBox1.Width - 2 * butQr.Width - 20, PictureBox1.Height - butQr.Height - 10)
                butQc.Location = New Point(PictureBox1.Width - butQc.Width - 10, butQr.Top)
                AddHandler butQr.Click, AddressOf butQr_Click
                AddHandler butQc.Click, AddressOf butQc_Click
                PictureBox1.Controls.Add(butQr) : PictureBox1.Controls.Add(butQc)
            End If
            Exit Sub
        End If
        Select Case ckLb
            Case ckType.dcfj
                strFj = arrCk(idx, 3)
                GetFjczy()
            ' arrZhcm and arrZhcy are read in pairs by index. With strCm "pre", yyqz collects
            ' "prepare" but not "compress", while yycg collects both.
            Case ckType.yyqz, ckType.yyhz, ckType.yycg
                ' Example words from the loaded word list that begin with the prefix, end with
                ' the suffix or contain the root.
                strFj = Nothing : strCz = Nothing
                For i As Integer = 0 To UBound(arrZhcm)
                    If (ckLb = ckType.yyqz AndAlso arrZhcm(i).StartsWith(strCm)) OrElse (ckLb = ckType.yyhz AndAlso arrZhcm(i).EndsWith(strCm)) OrElse (ckLb = ckType.yycg AndAlso InStr(arrZhcm(i), strCm) > 0) Then
                        strCz &= arrZhcm(i) & " " & arrZhcy(i) & vbCrLf
                    End If
                Next
            Case Else
                Dczdfj(strCm)
                GetFjczy()
        End Select
        backImg = Nothing
        DrawPyCmCy()
        PictureBox1.Image = pictureTextImg
        If File.Exists(DirImg) Then
            PictureBox1.BackgroundImage = GetImgForArray(DirImg)
            imgDownloadOk = True
        ElseIf netLink Then
            imgDownloadOk = False
            WebBrowser3.Navigate(ImgSearchUrl(idx))
        Else
            imgDownloadOk = True
        End If
        If sjfs = "cs" Then
            ' Timer1_Tick and PictureBox1_Click read the meanings 1-based, in list order.
            sjdclb.Add(arrCk(idx, 1))
            MyVoice.Speak(strCm, SpeechVoiceSpeakFlags.SVSFlagsAsync)
            If netLink Then WebBrowser2.Navigate(DictUrl(strCm))
            ' Selecting the last item ends the "cs" pass, enables the other drills and lights the
            ' 默写 menu as the next step.
            If idx = ListBox1.Items.Count - 1 Then
                mnuDz.Enabled = True : mnuKj.Enabled = True : mnuTj.Enabled = True : mnuKs.Enabled = True
                mnuKz.Enabled = True : mnuCc.Enabled = True : mnuZz.Enabled = True
                mnuCs.Image = Nothing : mnuDz.Image = My.Resources.dcyydp
            End If
        End If
    End Sub

    ''' <summary>
    ''' In "ks" mode, selectXx becomes 0 to 3 for the option box under the pointer, or −1 when the
    ''' pointer is over none, as Array.FindIndex returns. In "bz" mode it draws a line from the last
    ''' point while the left button is held. In "yyjz" mode it shows a hand over the speaker icon's
    ''' area at the top left.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        mousePos = e.Location
        If sjfs = "ks" Then
            Dim rects() As Rectangle = {rect1, rect2, rect3, rect4}
            selectXx = Array.FindIndex(rects, Function(r) r.Contains(e.Location))
        ElseIf sjfs = "bz" AndAlso mnuCobBzfs.Text = "鼠标拖写" AndAlso e.Button = Windows.Forms.MouseButtons.Left AndAlso mouseGraph IsNot Nothing Then
            mouseGraph.DrawLine(New Pen(bzColor, 2), drawX, drawY, e.X, e.Y)
            drawX = e.X : drawY = e.Y
            PictureBox1.Image = pictureTextImg
            PictureBox1.Refresh()
        ElseIf sjfs = "yyjz" Then
            Dim icon As New Rectangle(Point.Empty, My.Resources.喇叭图标.Size)
            PictureBox1.Cursor = If(icon.Contains(e.Location), Cursors.Hand, Cursors.Default)
        End If
    End Sub

    ''' <summary>
    ''' Records the press point so that the first stroke segment in MouseMove starts where the
    ''' button went down.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        drawX = e.X
        drawY = e.Y
    End Sub


#End Region


End Class
