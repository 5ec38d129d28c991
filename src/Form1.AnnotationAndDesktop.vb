' Handles clicks on the main picture, the two wallpaper menu commands and the two word-book menu
' commands. A click on PictureBox1 is routed by the sjfs mode string: "ks" checks the chosen
' option against arrCk, "bz" places a text box or a ForKzbz form at the click point, and "yyjz"
' speaks a pair of list items with two SAPI voices. Both wallpaper commands read the current
' Wallpaper value under HKEY_CURRENT_USER, write a *_new.bmp beside it and apply it through
' SystemParametersInfo. The word-book commands append the selected list line to data\scb.txt or
' data\xcb.txt unless its leading word is already there. xcb.txt also supplies the words drawn on
' the desktop picture.
Imports System.IO
Imports System.Drawing.Imaging
Imports SpeechLib
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' In "ks" mode selectXx is the clicked option index, and -1 means none. The option's value
    ''' sjdclb(arrSjs(selectXx)) is compared with column 1 of row sjtpjs-1 of arrCk, where sjtpjs is
    ''' one past the list index of the current item.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If sjfs = "ks" Then
            If selectXx > -1 Then
                Dim sjdc As String, sjdc1 As String
                sjdc = sjdclb(arrSjs(selectXx))
                sjdc1 = arrCk(sjtpjs - 1, 1)
                Dim i As Integer
                ' All four option brushes are disposed and rebuilt black first, so a green mark
                ' from the last question is cleared before the new result is drawn.
                For i = 0 To 3
                    If arrBrush(i) IsNot Nothing Then arrBrush(i).Dispose()
                    arrBrush(i) = New SolidBrush(Color.Black)
                Next
                ' On a match sfxd is set, the picture for the item is loaded and only the clicked
                ' option's brush turns green. On a miss the dcyyBj picture is used and the xzjg
                ' counter grows by one.
                If sjdc = sjdc1 Then
                    sfxd = True
                    PlaySx(My.Resources.咚咚咚)
                    Dim itemText As String, DirImg As String
                    itemText = ListBox1.Items.Item(sjtpjs - 1)
                    DirImg = DirPath & "image\" & Trim(itemText) & ".jpg"
                    ' The picture path is image\ plus the trimmed item text plus .jpg. If that
                    ' file is absent, backImg keeps whatever it held, and dcyyBj is used only when
                    ' backImg is still Nothing.
                    If System.IO.File.Exists(DirImg) Then backImg = GetImgForArray(DirImg)
                    If backImg Is Nothing Then backImg = My.Resources.dcyyBj
                    arrBrush(selectXx).Dispose()
                    arrBrush(selectXx) = New SolidBrush(Color.Green)
                Else
                    sfxd = False
                    PlaySx(My.Resources.扑的一声)
                    backImg = My.Resources.dcyyBj
                    xzjg += 1
                End If
                mnuText.Text = "单击""下一个""菜单项做下一题!"
            End If
        ElseIf sjfs = "bz" Then
            ' "bz" mode needs a selected list item. The click point is taken from mousePos, and
            ' the selected tree node's text picks between 主题标注 and 扩展标注.
            If ListBox1.SelectedIndex = -1 Then Exit Sub
            clickPos = mousePos
            Dim style As String, zbfs As String
            style = TreeView1.SelectedNode.Text
            If style = "主题标注" Then
                zbfs = mnuCobBzfs.Text
                If zbfs = "键盘输入" Then
                    ' The text box is set up only when it first appears. If it is already showing,
                    ' it is just moved to the new click point, keeping any text typed so far.
                    If TextBox1.Visible = False Then
                        With TextBox1
                            .Text = ""
                            .Visible = True
                            .Width = 200
                            .Focus()
                            .Font = New Font("宋体", 14)
                            .BackColor = Color.White
                            .ForeColor = Color.Blue
                            .TextAlign = System.Windows.Forms.HorizontalAlignment.Left
                        End With
                    End If
                    TextBox1.Location = clickPos
                    mnuText.Text = "在框内输入主题名称后回车即可！"
                End If
            ElseIf style = "扩展标注" Then
                ' A hidden ForKzbz is replaced by a new instance, while a visible one is moved and
                ' activated instead. Either way it sits ListBox1.Width to the right of the click
                ' point and 65 pixels below it.
                If BzForm.Visible = False Then
                    BzForm = New ForKzbz
                    BzForm.Show()
                    BzForm.Left = clickPos.X + ListBox1.Width
                    BzForm.Top = clickPos.Y + 65
                Else
                    BzForm.Left = clickPos.X + ListBox1.Width
                    BzForm.Top = clickPos.Y + 65
                    BzForm.Activate()
                End If
            End If
        ElseIf sjfs = "yyjz" AndAlso (PictureBox1.Cursor = Cursors.Hand) Then
            ' List items are taken in pairs starting at an even index: from index 4 the items 4
            ' and 5 are spoken, and from index 5 the same two. The first of a pair gets voice 1
            ' and the second voice 0, both queued asynchronously. Nothing is spoken when zwyysc
            ' returns False.
            Dim selIdx As Integer
            selIdx = ListBox1.SelectedIndex
            If zwyysc() = False Then Exit Sub
            If selIdx Mod 2 = 0 Then
                MyVoice.Voice = MyVoice.GetVoices(String.Empty, String.Empty).Item(1)
                MyVoice.Speak(ListBox1.Items.Item(selIdx), SpeechVoiceSpeakFlags.SVSFlagsAsync)
                MyVoice.Voice = MyVoice.GetVoices(String.Empty, String.Empty).Item(0)
                MyVoice.Speak(ListBox1.Items.Item(selIdx + 1), SpeechVoiceSpeakFlags.SVSFlagsAsync)
            Else
                MyVoice.Voice = MyVoice.GetVoices(String.Empty, String.Empty).Item(1)
                MyVoice.Speak(ListBox1.Items.Item(selIdx - 1), SpeechVoiceSpeakFlags.SVSFlagsAsync)
                MyVoice.Voice = MyVoice.GetVoices(String.Empty, String.Empty).Item(0)
                MyVoice.Speak(ListBox1.Items.Item(selIdx), SpeechVoiceSpeakFlags.SVSFlagsAsync)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves pictureTextImg over image\&lt;strCm&gt;.jpg, shows it in PictureBox1 and then calls
    ''' ClearEnter.
    ''' </summary>
    Private Sub butQr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Dim DirImg As String
        DirImg = DirPath & "image\" & strCm & ".jpg"
        SaveImageFile(pictureTextImg, DirImg, System.Drawing.Imaging.ImageFormat.Jpeg)
        PictureBox1.Image = pictureTextImg
        PictureBox1.Refresh()
        ClearEnter()
    End Sub

    ''' <summary>
    ''' Reloads image\&lt;strCm&gt;.jpg, scales it to the current PictureBox1 size and draws it
    ''' through mouseGraph. It then paints pictureTextImg straight onto the control with a temporary
    ''' Graphics that is disposed at once.
    ''' </summary>
    Private Sub butQc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Dim DirImg As String, W As Integer, H As Integer, gh As Graphics
        DirImg = DirPath & "image\" & strCm & ".jpg"
        backImg = GetImgForArray(DirImg)
        W = PictureBox1.Width : H = PictureBox1.Height
        backImg = New System.Drawing.Bitmap(backImg, W, H)
        mouseGraph.DrawImage(backImg, 0, 0, W, H)
        PictureBox1.Image = pictureTextImg
        gh = PictureBox1.CreateGraphics()
        gh.DrawImage(pictureTextImg, 0, 0, W, H)
        gh.Dispose()
    End Sub

    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub mnuSetBz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSetBz.Click
        '修改 HKEY_CURRENT_USER\Control Panel\Desktop 下Strings "Wallpaper"   对应值为桌面背景图片路径 .bmp
        Dim wallpaperPath As String = Nothing
        ' success turns False if either the registry read or the save-and-apply step throws, or if
        ' the picture for strCm does not exist. The result is reported with a sound and, on
        ' failure, a status message.
        Dim success As Boolean = True
        Try
            Dim regkey As RegistryKey
            regkey = Registry.CurrentUser      '指定HKEY_CURRENT_USER
            regkey = regkey.OpenSubKey("Control Panel\Desktop\", True)
            '获取访问CurrentUser下相应项的权限
            If Not regkey Is Nothing Then      '检察子项存在
                ' "nothing" is returned when the Wallpaper value is absent.
                wallpaperPath = regkey.GetValue("Wallpaper", "nothing") '获取壁纸背景图片的文件名
            End If
            regkey.Close()
        Catch ex As Exception
            success = False
        End Try
        Try
            Dim DirImg As String = DirPath & "image\" & strCm & ".jpg"
            If System.IO.File.Exists(DirImg) Then
                Using bmp As Bitmap = GetImgForArray(DirImg)
                    ' The chosen picture is written as BMP beside the current wallpaper, named as
                    ' 桌面单词板 names its pictures (*_new.bmp), so the user's own file is kept;
                    ' then it is applied from that path.
                    If InStr(wallpaperPath, "_new") = 0 Then wallpaperPath = Mid(wallpaperPath, 1, Len(wallpaperPath) - 4) & "_new.bmp"
                    bmp.Save(wallpaperPath, Imaging.ImageFormat.Bmp)
                    ' The two update flags both write the setting to the user profile and
                    ' broadcasts the change.
                    SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, wallpaperPath, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
                End Using
            Else
                success = False
            End If
        Catch ex As Exception
            success = False
        End Try
        If success = False Then
            mnuText.Text = "设置桌面背景失败！" : PlaySx(My.Resources.扑的一声)
        Else
            PlaySx(My.Resources.咚咚咚)
        End If
    End Sub

    ''' <summary>
    ''' Builds a SW0 by SH0 picture from the current wallpaper and overlays up to 20 random lines
    ''' from the new-word book. It then saves the result as a *_new.bmp, applies it and minimizes
    ''' the form.
    ''' </summary>
    Private Sub mnuZmdc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZmdc.Click
        Dim RecNo As Integer
        Dim scRegkey As RegistryKey
        scRegkey = Registry.CurrentUser      '指定HKEY_CURRENT_USER
        scRegkey = scRegkey.OpenSubKey("Control Panel\Desktop\", True)
        '获取访问CurrentUser下相应项的权限
        Dim Wallpaper As String = Nothing
        If Not scRegkey Is Nothing Then      '检察子项存在
            Wallpaper = scRegkey.GetValue("Wallpaper", "nothing") '获取壁纸背景图片的文件名
        End If
        scRegkey.Close()
        Dim bmp As Drawing.Bitmap = New Bitmap(SW0, SH0)
        Dim gpc As Graphics = Graphics.FromImage(bmp)
        ' With no Wallpaper value or no such file, the resource picture dcyyBj fills the bitmap
        ' instead.
        If (Wallpaper = "nothing") Or (Not System.IO.File.Exists(Wallpaper)) Then
            gpc.DrawImage(My.Resources.dcyyBj, 0, 0, SW0, SH0)
        ElseIf InStr(Wallpaper, "_new") > 0 Then
            ' When the wallpaper is a generated *_new file, the picture is drawn from the name
            ' without "_new", trying .bmp and then .jpg. Wallpaper is set to that name so the
            ' output name is built from it again: sea_new.bmp gives sea.bmp or sea.jpg, and the
            ' output is again sea_new.bmp.
            Dim s2 As String
            s2 = Replace(Wallpaper, "_new", "", 1)
            If Not System.IO.File.Exists(s2) Then s2 = Replace(s2, ".bmp", ".jpg")
            Try
                Using wallImg As New Bitmap(s2)
                    gpc.DrawImage(wallImg, 0, 0, SW0, SH0)
                End Using
                Wallpaper = s2
            Catch ex As Exception
                MsgBox("出现错误！", MsgBoxStyle.Information, "提示")
                Return
            End Try
        Else
            Using wallImg As New Bitmap(Wallpaper)
                gpc.DrawImage(wallImg, 0, 0, SW0, SH0)
            End Using
        End If
        Dim zmdcstr As String = Nothing
        Dim arrStr() As String = Nothing
        Dim sysFile As String = DirPath & "data\xcb.txt"        '默认文件
        If System.IO.File.Exists(sysFile) Then
            ReadFileToArray(sysFile, arrStr)

            ' The first five lines are header. With exactly six lines, sum-5 is 1, so index 5, the
            ' only content line, is the one drawn.
            If arrStr Is Nothing = False AndAlso arrStr.Length > 5 Then '取出的文件第六行起才是实质内容
                Dim scjh As New Microsoft.VisualBasic.Collection
                Dim sum As Integer, Idx1 As Integer
                sum = arrStr.Length
                RecNo = 0
                ' Randomize seeds Rnd from the system timer, so each run draws a different
                ' selection.
                Randomize()
                For i = 5 To sum - 1
' Draws random indexes below the five header lines until an unused one turns up; scjh is keyed
' by the index text, so no line is picked twice. Each pass adds one new line, so the loop ends
' after all the words or 20 of them.
SCLOOP:                 Idx1 = 5 + Int(Rnd() * (sum - 5))
                    If scjh.Contains(Idx1.ToString) = False Then
                        scjh.Add(i, Idx1.ToString)
                        zmdcstr = zmdcstr & arrStr(Idx1) & vbCrLf
                        RecNo = RecNo + 1
                    Else
                        GoTo SCLOOP
                    End If
                    If RecNo >= 20 Then Exit For
                Next
            Else
                mnuText.Text = "单词本中还无内容！" : PlaySx(My.Resources.tick)
            End If
        Else
            mnuText.Text = "单词本文件丢失！" : PlaySx(My.Resources.扑的一声)
        End If
        ' The panel is 300 pixels wide at the right edge and 30 pixels tall per word, so 20 words
        ' give a 600-pixel panel, and with no words its height is zero. Alpha 80 lets the
        ' wallpaper show through the blue.
        Dim panelRect As New Drawing.Rectangle(SW0 - 300, 0, 300, RecNo * 30)
        gpc.FillRectangle(New Drawing.SolidBrush(Drawing.Color.FromArgb(80, Drawing.Color.Blue)), panelRect)
        panelRect.Offset(5, 5)
        gpc.DrawString(zmdcstr, New Font("宋体", 10), Drawing.Brushes.Black, panelRect)
        Dim newPath As String = Nothing
        Try
            ' The output name is built the same way as in mnuSetBz_Click: the last four characters
            ' are replaced by "_new.bmp".
            newPath = Mid(Wallpaper, 1, Len(Wallpaper) - 4) & "_new.bmp"
            bmp.Save(newPath, Imaging.ImageFormat.Bmp)
        Catch ex As Exception
            ' Without a saved picture the wallpaper is left as it is.
            gpc.Dispose()
            mnuText.Text = "设置桌面背景失败！" : PlaySx(My.Resources.扑的一声)
            Exit Sub
        End Try
        gpc.Dispose()
        bmp = Nothing
        SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, newPath, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Does nothing until Form1Show is set. Switching to 键盘输入 restores the saved picture via
    ''' butQc_Click and removes any buttons captioned 确认 or 清除 from PictureBox1. Switching to 鼠标拖写
    ''' hides the input box.
    ''' </summary>
    Private Sub mnuCobBzfs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCobBzfs.SelectedIndexChanged
        If Form1Show = False Then Exit Sub
        Dim item As String : item = mnuCobBzfs.Text
        If item = "键盘输入" Then
            butQc_Click(sender, Nothing)
            For i = 1 To 2
                For Each ct As Control In PictureBox1.Controls
                    If ct.Text = "确认" Or ct.Text = "清除" Then
                        PictureBox1.Controls.Remove(ct)
                    End If
                Next
            Next i
        ElseIf item = "鼠标拖写" Then
            TextBox1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Requires a selected list item, and the colour picked in the dialog becomes bzColor for later
    ''' annotations.
    ''' </summary>
    Private Sub mnuBzys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBzys.Click
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Dim pal As New ColorDialog
        pal.ShowDialog()
        bzColor = pal.Color
        If bzColor = Nothing Then bzColor = Color.Black
    End Sub

    Private Sub mnuReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReg.Click
        '注册
        Dim frmUp As New FormUp : frmUp.Show()
    End Sub

    ''' <summary>
    ''' Any resize sets sjfs to "zmsjzz", a mode PictureBox1_Click has no branch for, so clicks on
    ''' the picture do nothing until another mode is set.
    ''' </summary>
    Private Sub Form1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        sjfs = "zmsjzz"
    End Sub

    Private Sub mnuCobYl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCobYl.Click
    End Sub

    Private Sub cnuSc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnuSc.Click
        '将该项加入熟词
        If ListBox1.SelectedIndex = -1 Then Exit Sub '无选中的词
        If ListBox1.Enabled = False Then Exit Sub    '听写时的禁用状态
        Dim sstr As String, hzPos As Integer, sysFile As String, arrStr() As String
        Dim xsjb As String
        xsjb = ListBox1.Items.Item(ListBox1.SelectedIndex)
        If xsjb = Nothing Then Exit Sub
        If InStr(xsjb, " ") = 0 Then Exit Sub   '该项的"单词 回车 汉语外"的格式有误
        arrStr = Nothing : sysFile = DirPath & "data\scb.txt"
        ReadFileToArray(sysFile, arrStr)
        ' The duplicate test compares only the text before the first space: for "apple 苹果" the key
        ' is "apple". Book lines whose first space is missing or at position 1 are skipped.
        For i = 0 To UBound(arrStr)
            sstr = arrStr(i)
            hzPos = InStr(sstr, " ")
            If hzPos > 1 Then
                sstr = Mid(sstr, 1, InStr(sstr, " ") - 1)
                If sstr <> Mid(xsjb, 1, InStr(xsjb, " ") - 1) Then
                Else
                    mnuText.Text = "熟词本中已有此词！"
                    PlaySx(My.Resources.tick)
                    Exit Sub
                End If
            End If
        Next
        ' Appends in GB2312, the encoding ReadFileToArray reads the book with.
        Dim strm As New System.IO.StreamWriter(sysFile, True, System.Text.Encoding.GetEncoding("gb2312"))
        strm.WriteLine(xsjb)
        strm.Close()
        mnuText.Text = "熟词加入成功！" : PlaySx(My.Resources.咚咚咚)
    End Sub

    ''' <summary>
    ''' Works like cnuSc_Click but for the new-word book data\xcb.txt, which mnuZmdc_Click draws its
    ''' words from.
    ''' </summary>
    Private Sub cnuXc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnuXc.Click
        '将该项加入生词
        If ListBox1.SelectedIndex = -1 Then Exit Sub '无选中的词
        If ListBox1.Enabled = False Then Exit Sub    '听写时的禁用状态
        Dim sstr As String, hzPos As Integer, sysFile As String, arrStr() As String
        Dim xsjb As String
        xsjb = ListBox1.Items.Item(ListBox1.SelectedIndex)
        If xsjb = Nothing Then Exit Sub
        If InStr(xsjb, " ") = 0 Then Exit Sub   '该项的"单词 回车  汉语外"的格式有误
        arrStr = Nothing : sysFile = DirPath & "data\xcb.txt"
        ReadFileToArray(sysFile, arrStr)
        For i = 0 To UBound(arrStr)
            sstr = arrStr(i)
            hzPos = InStr(sstr, " ")
            If hzPos > 1 Then
                sstr = Mid(sstr, 1, InStr(sstr, " ") - 1)
                If sstr <> Mid(xsjb, 1, InStr(xsjb, " ") - 1) Then
                Else
                    mnuText.Text = "生词本中已有此词！"
                    PlaySx(My.Resources.tick)
                    Exit Sub
                End If
            End If
        Next
        ' Appends in GB2312, like the known-word list.
        Dim strm As New System.IO.StreamWriter(sysFile, True, System.Text.Encoding.GetEncoding("gb2312"))
        strm.WriteLine(xsjb)
        strm.Close()
        mnuText.Text = "生词加入成功！" : PlaySx(My.Resources.咚咚咚)
    End Sub

    Private Sub mnuTply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTply.Click
        '图片来源
        If BackImgUrl <> Nothing Then
            System.Diagnostics.Process.Start(BackImgUrl)
        Else
            mnuText.Text = "无!"
        End If
    End Sub

    Private Sub mnuCobSd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCobSd.Click
    End Sub
End Class
