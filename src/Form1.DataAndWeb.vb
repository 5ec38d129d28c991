' Loads four two-column word tables into paired arrays when the form first shows, and drives
' embedded browsers for a picture search page and an online dictionary page. When a picture
' results page finishes loading, its HTML is split into pieces. Each picture's address, page
' number and size value are pulled out into the ystUrl collection, and a small picture is then
' picked, either automatically or by a click on a result. The picked address and position reach
' GetImgForUrl on a background thread through BackImgUrl and tpjs. That thread downloads the
' picture into a temp folder, shrinks it when it is large, copies it to the word's picture file
' and shows it. SeekRun is shared between the page handlers and that thread: each new results page
' clears it so a running download stops, and it is set again just before a new thread starts.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports ICSharpCode.SharpZipLib.Zip

Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32
Imports System.Math


Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Runs once when the form first appears. ModSub.DataSeek reads each of the four tables and
    ''' leaves its rows in the shared Sub_Main.MdbTable. Column 0 (CM) goes to the *cm array and
    ''' column 1 (CY) to the matching *cy array at the same index, so arrQzcm(k) and arrQzcy(k) are
    ''' one pair. A failed or empty table shows a message and ends the program, so every array holds
    ''' at least one entry once this handler finishes.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '初始化标准词库到内存数据表
        Dim tableName, sql As String
        Dim rowsNumber As Short
        Dim IsOk As Boolean

        mnuText.Text = "正在加载数据，请稍候！"
        ProgressBar1.Value = 10
        '读取前缀参考词库
        tableName = "yyqz"
        sql = "select CM,CY from " & tableName
        IsOk = ModSub.DataSeek(DirPath & "data\" & tableName & ".mdb", tableName, sql)
        ProgressBar1.Value = 20
        ' The row count is read even when DataSeek reports failure, and the test below needs both
        ' success and at least one row. For example, a table of 3 rows gives arrays indexed 0 to
        ' 2.
        rowsNumber = Sub_Main.MdbTable.Rows.Count
        If IsOk And rowsNumber > 0 Then
            ReDim Sub_Main.arrQzcm(rowsNumber - 1)
            ReDim Sub_Main.arrQzcy(rowsNumber - 1)
            For k = 0 To rowsNumber - 1
                MdbRow = MdbTable.Rows(k)
                arrQzcm(k) = MdbRow(0)
                arrQzcy(k) = MdbRow(1)
            Next
            ProgressBar1.Value = 30
        Else
            ' End stops the whole program at once, so no later table is read.
            MsgBox("前缀词库受损，请重新安装！", vbInformation, "提示")
            End
        End If
        '读取后缀参考词库
        tableName = "yyhz"
        sql = "select CM,CY from " & tableName
        IsOk = ModSub.DataSeek(DirPath & "data\" & tableName & ".mdb", tableName, sql)
        ProgressBar1.Value = 40
        rowsNumber = Sub_Main.MdbTable.Rows.Count
        If IsOk And rowsNumber > 0 Then
            ReDim Sub_Main.arrHzcm(rowsNumber - 1)
            ReDim Sub_Main.arrHzcy(rowsNumber - 1)
            For k = 0 To rowsNumber - 1
                MdbRow = MdbTable.Rows(k)
                arrHzcm(k) = MdbRow(0)
                arrHzcy(k) = MdbRow(1)
            Next
            ProgressBar1.Value = 50
        Else
            MsgBox("后缀词库受损，请重新安装！", vbInformation, "提示")
            End
        End If
        '#################读取常用词根词库
        tableName = "yycg"
        sql = "select CM,CY from " & tableName
        IsOk = ModSub.DataSeek(DirPath & "data\" & tableName & ".mdb", tableName, sql)
        ProgressBar1.Value = 60
        rowsNumber = Sub_Main.MdbTable.Rows.Count
        If IsOk And rowsNumber > 0 Then
            ReDim Sub_Main.arrCgcm(rowsNumber - 1)
            ReDim Sub_Main.arrCgcy(rowsNumber - 1)
            For k = 0 To rowsNumber - 1
                MdbRow = MdbTable.Rows(k)
                arrCgcm(k) = MdbRow(0)
                arrCgcy(k) = MdbRow(1)
            Next
            ProgressBar1.Value = 70
        Else
            MsgBox("词根词库受损，请重新安装！", vbInformation, "提示")
            End
        End If
        '##############################读取词根词库
        tableName = "zhck"
        sql = "select CM,CY from " & tableName
        IsOk = ModSub.DataSeek(DirPath & "data\" & tableName & ".mdb", tableName, sql)
        ProgressBar1.Value = 80
        rowsNumber = Sub_Main.MdbTable.Rows.Count
        If IsOk And rowsNumber > 0 Then
            ReDim Sub_Main.arrZhcm(rowsNumber - 1)
            ReDim Sub_Main.arrZhcy(rowsNumber - 1)
            For k = 0 To rowsNumber - 1
                MdbRow = MdbTable.Rows(k)
                arrZhcm(k) = MdbRow(0)
                arrZhcy(k) = MdbRow(1)
            Next
            ProgressBar1.Value = 100
        Else
            MsgBox("词根词库受损，请重新安装！", vbInformation, "提示")
            End
        End If

        mnuText.Text = ""
        ProgressBar1.Value = 0

        Me.PictureBox1.Image = My.Resources.dcyyFm

        ' Whatever its earlier value, blnReg is True from here on.
        If Not blnReg Then '判断程序是否为注册版本
            blnReg = True
        End If

        IsOk = zwyysc()

        ' This is set only after all four tables have loaded and zwyysc has run, so it marks the
        ' end of startup.
        Form1Show = True


    End Sub

    ''' <summary>
    ''' End terminates the process, which also stops any picture download thread that is still
    ''' running.
    ''' </summary>
    Friend Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        End
    End Sub

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        ' DocumentCompleted also fires for frames inside the page, so only the event whose URL
        ' matches the top document goes on.
        If e.Url <> sender.Document.Url Then Exit Sub

        Dim ysq As String = mnuCobcd.Text

        ' Each dictionary named by the menu gets its own fixed scroll offset. Any other menu text
        ' leaves the page where it is.
        Select Case ysq
            Case "百度词典"
                WebBrowser2.Document.Window.ScrollTo(New System.Drawing.Point(30, 80))
            Case "搜搜词典"
                WebBrowser2.Document.Window.ScrollTo(New System.Drawing.Point(0, 200))

            Case "必应词典"
                WebBrowser2.Document.Window.ScrollTo(New System.Drawing.Point(0, 10))
        End Select

    End Sub

    ''' <summary>
    ''' Attached to the results page's onclick. The number after pn:' in the clicked link's HTML,
    ''' plus one, is used as a 1-based position in ystUrl. For example, pn:'4' gives tpjs 5, the
    ''' fifth entry, whose text after the first comma is the address. tpjs also becomes part of the
    ''' temp file name.
    ''' </summary>
    Public Sub web_click(ByVal sender As Object, ByVal e As System.EventArgs)

        If WebBrowser1.Document.ActiveElement.TagName = "A" Then

            Dim tagHtml, marker As String

            tagHtml = WebBrowser1.Document.ActiveElement.InnerHtml
            '{"thumbURL":"http://j.dianping.com/photos/43/47/5/default/1.jpg"

            marker = "pn:'"
            Dim n As Integer
            n = InStr(tagHtml, marker)
            If n > 0 Then
                tagHtml = Mid(tagHtml, n + 4)
                tpjs = Val(tagHtml) + 1
                ProgressBar1.Visible = True
                ProgressBar1.Value = 10

                BackImgUrl = ystUrl(tpjs)
                BackImgUrl = Mid(BackImgUrl, InStr(BackImgUrl, ",") + 1)

                ' SeekRun must be True before the thread starts, or the download loop exits before
                ' writing anything.
                SeekRun = True
                Dim downloadThread As New Thread(AddressOf GetImgForUrl)
                downloadThread.Start()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Setting Cancel to True stops the browser from opening a new window.
    ''' </summary>
    Private Sub NewWindow2(ByRef ppDisp As Object, ByRef Cancel As Boolean)
        Cancel = True
    End Sub

    ''' <summary>
    ''' Parses a loaded picture results page. Only a page whose body contains 百度 is handled.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        If e.Url <> sender.Document.Url Then Exit Sub

        Dim fileSize, BaiduUrl, pageUrl As String
        Dim strhtml As String
        Dim xxStart, xtx As Integer
        Dim an As Integer
        Dim sArray As String()
        Dim pageNum As Integer

        strhtml = WebBrowser1.Document.Body.InnerHtml

        If InStr(strhtml, "百度") > 0 Then
            '把滚动条移动到图片输出位置
            SeekRun = False

            ' ystUrl is rebuilt for each page, so the positions web_click uses refer to this page
            ' only.
            WebBrowser1.Document.Window.ScrollTo(New System.Drawing.Point(10, 140))
            ystUrl.Clear()

            If WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then
                ' The click handler is attached only when the browser reports Complete.
                WebBrowser1.Document.AttachEventHandler("onclick", AddressOf web_click)
            End If

            If BaiduTpArr = Nothing Then BaiduTpArr = "{""thumbURL"":"""
            ' CType from String to Char takes only the first character, so the HTML is split at
            ' every occurrence of that character (the brace of the default marker). The resulting
            ' pieces are then searched one by one.
            sArray = strhtml.Split(CType(BaiduTpArr, Char))


            For an = 0 To UBound(sArray)

                pageUrl = sArray(an)

                ' A piece counts only if an http: address comes before a 0.jpg ending in either
                ' case. Everything up to and including that ending is dropped.
                xxStart = InStr(pageUrl, "http:")
                xtx = InStr(pageUrl, "0.jpg")
                If xtx = 0 Then xtx = InStr(pageUrl, "0.JPG")
                If xxStart > 0 AndAlso xtx > xxStart Then
                    pageUrl = Mid(pageUrl, xtx + 5)

                    ' The tag pageNum": is 9 characters long, so the number starts right after it,
                    ' and Val reads digits up to the first non-digit. A piece without the tag
                    ' keeps the previous piece's pageNum.
                    xxStart = InStr(pageUrl, "pageNum"":")
                    If xxStart > 0 Then
                        pageNum = Val(Mid(pageUrl, xxStart + 9))
                    End If

                    '"middleURL":"http://img.bobapic.com/uploads/allimg/120831/9-1208311040S3.jpg","objURL"
                    xxStart = InStr(pageUrl, "http:")
                    xtx = InStr(pageUrl, ".jpg")
                    If xtx = 0 Then xtx = InStr(pageUrl, ".JPG")
                    If xxStart > 0 AndAlso xtx > xxStart Then
                        ' This takes the next address through its .jpg ending. With http: at 20
                        ' and .jpg at 60, Mid takes 60 - 20 + 4 = 44 characters, from position 20
                        ' to the final g.
                        BaiduUrl = Mid(pageUrl, xxStart, xtx - xxStart + 4)
                        xtx = InStr(BaiduUrl, ".jpg", CompareMethod.Text)
                        If xtx > 1 And xtx < BaiduUrl.Length - 4 Then
                            BaiduUrl = Mid(BaiduUrl, 1, xtx + 4)
                        End If

                        ' The tag filesize":" is 11 characters long. The value after it is read
                        ' with Val and stored as text, so a value of 256 gives an entry of the
                        ' form 256,<address>.
                        xxStart = InStr(pageUrl, "filesize"":""")
                        pageUrl = Mid(pageUrl, xxStart + 11)
                        fileSize = Val(pageUrl)
                        ' Entries are keyed by the page number as text, so a number already seen
                        ' is not added a second time.
                        If Not ystUrl.Contains(pageNum) Then
                            ystUrl.Add(fileSize + "," + BaiduUrl, pageNum.ToString)
                        End If
                    End If
                End If
            Next

            ' Unless the menu item is checked or BackImgUrl holds no, the first entry in
            ' collection order with a size value below 300 is downloaded at once. tpjs 0 gives it
            ' a temp name apart from clicked entries, which use 1 and up.
            If Not mnuCqbjt.Checked AndAlso BackImgUrl <> "no" Then
                Dim entry As String
                For xx = 1 To ystUrl.Count
                    entry = ystUrl(xx)
                    xxStart = InStr(entry, ",")
                    ' Everything before the first comma is the size value, and everything after it
                    ' is the address.
                    fileSize = Mid(entry, 1, xxStart - 1)
                    If Val(fileSize) < 300 Then
                        BackImgUrl = Mid(entry, xxStart + 1)
                        SeekRun = True
                        tpjs = 0
                        Dim downloadThread As New Thread(AddressOf GetImgForUrl)
                        downloadThread.Start()
                        Exit For
                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs on a worker thread and reads the shared strCm, tpjs, BackImgUrl and SeekRun as they
    ''' were set before the thread started. The temp name is built from the word and tpjs, so a
    ''' picture already fetched for the same word and position is not downloaded again.
    ''' imgDownloadOk is set on the cache hit, failure and cut-short paths, as well as after a copy.
    ''' </summary>
    Friend Sub GetImgForUrl()
        Dim fs As Stream

        Dim tempImgFile As String = DirPath + "image\tempImg\" + strCm + "_" + tpjs.ToString + ".jpg"
        Dim destInfo As System.IO.FileInfo
        Dim srcImg, DestImg As String
        Dim myhttpw As HttpWebRequest
        Dim myhttpr As HttpWebResponse
        Dim myhttpStream As IO.Stream
        Dim ImgLength As Long
        Dim myReadBuffer() As Byte
        Dim intSaveLen As Integer, totalSaveLen As Long

        ' This runs on its own thread, so the form's controls are changed through Invoke.
        If Not System.IO.File.Exists(tempImgFile) Then
            Me.Invoke(Sub() ProgressBar1.Visible = True)
            Me.Invoke(Sub() ProgressBar1.Value = 0)
            Try
                myhttpw = CType(WebRequest.Create(BackImgUrl), HttpWebRequest)
                ' If no response arrives within 8 seconds, the call throws and control goes to the
                ' Catch.
                myhttpw.Timeout = 8000 ' arg is time in ms
                myhttpr = CType(myhttpw.GetResponse, HttpWebResponse)
                ImgLength = myhttpr.ContentLength
                ' A response without a length (-1) leaves the bar's maximum as it is.
                If ImgLength > 0 Then Me.Invoke(Sub() ProgressBar1.Maximum = ImgLength)

                '###############################
                myhttpStream = myhttpr.GetResponseStream

                fs = New FileStream(tempImgFile, FileMode.Create)
                ' ReDim with an upper bound of 1024 makes a 1025-byte buffer. Read returns 0 at
                ' the end of the stream, which ends the loop.
                ReDim myReadBuffer(1024)
                intSaveLen = myhttpStream.Read(myReadBuffer, 0, myReadBuffer.Length)
                totalSaveLen = 0
                While intSaveLen > 0
                    ' A new results page clears SeekRun, which ends the loop with the last read
                    ' count still above zero.
                    If Not SeekRun Then Exit While
                    fs.Write(myReadBuffer, 0, intSaveLen)
                    intSaveLen = myhttpStream.Read(myReadBuffer, 0, myReadBuffer.Length)
                    totalSaveLen = intSaveLen + totalSaveLen
                    ' Min keeps the value within the bar's maximum, which keeps its old value when
                    ' the length was unknown.
                    Me.Invoke(Sub() ProgressBar1.Value = Math.Min(totalSaveLen, ProgressBar1.Maximum))
                End While

                fs.Close()
                myhttpStream.Close()
                ' A download cut short by a new results page is dropped, so it is neither cached
                ' nor copied as the word's picture.
                If intSaveLen > 0 Then System.IO.File.Delete(tempImgFile) : imgDownloadOk = True
                '###############################
            Catch e As Exception
                ' The part already written is dropped with the file and the response.
                If fs IsNot Nothing Then fs.Close() : System.IO.File.Delete(tempImgFile)
                If myhttpr IsNot Nothing Then myhttpr.Close()
                imgDownloadOk = True
                Me.Invoke(Sub() mnuText.Text = "图片下载失败！")
            End Try

        Else
            imgDownloadOk = True
            Me.Invoke(Sub() ProgressBar1.Visible = False)
            Exit Sub
        End If

        DestImg = Nothing

        If System.IO.File.Exists(tempImgFile) Then
            srcImg = DirPath + "image\tempImg\" + strCm + "_" + ".jpg"

            ' Only a download over 50 KB is compressed: 60000 bytes is about 58.6 KB, so it is
            ' shrunk into the word_.jpg file. If compression reports failure, the raw download is
            ' copied there instead. An unknown length of -1 skips this step.
            If ImgLength / 1024 > 50 Then
                If Not ImgCompression(tempImgFile, srcImg) Then
                    Try
                        System.IO.File.Delete(srcImg)
                        System.IO.File.Copy(tempImgFile, srcImg)
                    Catch ex As Exception
                    End Try
                End If
            End If

            '######### 复制图片到图片目录
            DestImg = DirPath + "image\" + Trim(strCm) + ".jpg"
            Try
                ' The new download replaces the word's existing picture.
                If System.IO.File.Exists(DestImg) Then System.IO.File.Delete(DestImg)
                ' The shrunk copy is used when it exists, and the raw download otherwise.
                If System.IO.File.Exists(srcImg) Then
                    System.IO.File.Copy(srcImg, DestImg)
                Else
                    System.IO.File.Copy(tempImgFile, DestImg)
                End If

            Catch ex As Exception
            End Try

            If System.IO.File.Exists(DestImg) Then
                destInfo = New System.IO.FileInfo(DestImg)

                ' A picture under 10 bytes counts as a failed copy, so it is copied once more from
                ' the same source.
                If destInfo.Length < 10 Then
                    Try
                        System.IO.File.Delete(DestImg)
                        If System.IO.File.Exists(srcImg) Then
                            System.IO.File.Copy(srcImg, DestImg)
                        Else
                            System.IO.File.Copy(tempImgFile, DestImg)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If

            ' The picture is shown only while the list is enabled.
            Me.Invoke(Sub() If ListBox1.Enabled Then Me.PictureBox1.BackgroundImage = ModFunction.GetImgForArray(DestImg))
            imgDownloadOk = True


        End If
        Me.Invoke(Sub() ProgressBar1.Visible = False)
    End Sub

    ''' <summary>
    ''' Handles a second results page without building ystUrl. The running download is stopped first
    ''' unless sjfs is cs. The first piece whose size value is below 300 is then downloaded at once
    ''' with tpjs 0.
    ''' </summary>
    Private Sub WebBrowser3_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser3.DocumentCompleted
        If e.Url <> sender.Document.Url Then Exit Sub

        Dim strhtml, BaiduUrl, pageUrl As String
        Dim pageNum, xxStart, xtx As Integer
        Dim sArray() As String
        Dim fileSize As String

        strhtml = WebBrowser3.Document.Body.InnerHtml

        If sjfs <> "cs" Then SeekRun = False
        If BaiduTpArr = Nothing Then BaiduTpArr = "{""thumbURL"":"""
        sArray = strhtml.Split(CType(BaiduTpArr, Char))

        For an = 0 To UBound(sArray)

            pageUrl = sArray(an)
            xxStart = InStr(pageUrl, "http:")
            xtx = InStr(pageUrl, "0.jpg")
            If xtx = 0 Then xtx = InStr(pageUrl, "0.JPG")
            If xxStart > 0 AndAlso xtx > xxStart Then
                BaiduUrl = Mid(pageUrl, xxStart, xtx - xxStart + 5)
                pageUrl = Mid(pageUrl, xtx + 5)

                xxStart = InStr(pageUrl, "pageNum"":")
                If xxStart > 0 Then
                    pageNum = Val(Mid(pageUrl, xxStart + 9))
                End If

                '"middleURL":"http://img.bobapic.com/uploads/allimg/120831/9-1208311040S3.jpg","objURL"

                xxStart = InStr(pageUrl, "http:")
                xtx = InStr(pageUrl, ".jpg")
                If xtx = 0 Then xtx = InStr(pageUrl, ".JPG")

                If xxStart > 0 AndAlso xtx > xxStart Then
                    ' BackImgUrl is overwritten for each piece that has an address, and the loop
                    ' stops at the first one whose size value passes.
                    BackImgUrl = Mid(pageUrl, xxStart, xtx - xxStart + 4)
                    xtx = InStr(BackImgUrl, ".jpg", CompareMethod.Text)

                    If xtx > 1 And xtx < BackImgUrl.Length - 4 Then
                        BackImgUrl = Mid(BackImgUrl, 1, xtx + 4)
                    End If

                    xxStart = InStr(pageUrl, "filesize"":""")
                    pageUrl = Mid(pageUrl, xxStart + 11)
                    fileSize = Val(pageUrl)

                    If Val(fileSize) < 300 Then
                        SeekRun = True
                        tpjs = 0
                        Dim downloadThread As New Thread(AddressOf GetImgForUrl)
                        downloadThread.Start()
                        Exit For
                    End If

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fetches a new background picture for the selected word, and refuses when the node sits under
    ''' 识记. Every file in the temp folder is deleted first, so GetImgForUrl cannot reuse a cached
    ''' download; a file that cannot be deleted is skipped. The search page then loads in
    ''' WebBrowser1, whose completion handler picks the picture and downloads it.
    ''' </summary>
    Private Sub mnuCqbjt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCqbjt.Click

        Dim ppNode As String = Nothing
        ' The picture is searched for the selected list row, so there must be one.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        If TreeView1.SelectedNode IsNot Nothing AndAlso Not TreeView1.SelectedNode.Parent Is Nothing Then
            ppNode = TreeView1.SelectedNode.Parent.Text

            If ppNode = "识记" Then
                mnuText.Text = "识记状态不能重取背景图！"
                Exit Sub
            End If
        End If


        ' tpjs 0 matches the temp name used by the automatic pick.
        tpjs = 0

        For Each sFile As String In My.Computer.FileSystem.GetFiles(DirPath + "image\tempImg")
            Try
                System.IO.File.Delete(sFile)
            Catch ex As Exception
            End Try
        Next

        WebBrowser1.Navigate(ImgSearchUrl(ListBox1.SelectedIndex))

    End Sub

    ''' <summary>
    ''' The picture search address for a list row: the first term of its meaning, or else strCm.
    ''' </summary>
    Private Function ImgSearchUrl(ByVal listIndex As Integer) As String
        Dim strCzt() As String = Nothing
        Dim CmStr As String = strCm
        If CyFc(arrCk(listIndex, 1), strCzt) Then CmStr = strCzt(0)
        ' The query is percent-encoded as GB2312 bytes, so each Chinese character becomes two
        ' escaped bytes.
        Return "http://image.baidu.com/i?lm=3&tn=baiduimage&ct=201326592&cl=2&word=" & System.Web.HttpUtility.UrlEncode(CmStr, System.Text.Encoding.GetEncoding("GB2312")) & "&s=0#pn=0"
    End Function

    ''' <summary>
    ''' The chosen online dictionary's address for a word; Nothing for any other choice.
    ''' </summary>
    Private Function DictUrl(ByVal word As String) As String
        ' The word is joined into the address as it is, with no URL encoding.
        Select Case mnuCobcd.Text
            Case "百度词典"
                Return "http://dict.baidu.com/s?wd=" & word & "&f=3"
            Case "搜搜词典"
                Return "http://dict.soso.com/q?sc=dict&ch=w.ptl&w=" & word
            Case "必应词典"
                Return "http://dict.bing.com.cn/#" & word
        End Select
        Return Nothing
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim ndText As String = mnuText.Text
        ' The beep frequency comes from the menu text converted to a number. Text that is not
        ' numeric beeps nothing; a value outside 37–32767 Hz throws. For example, 880 plays 880 Hz
        ' for 80 ms, then 440 Hz for 50 ms.
        If Not IsNumeric(ndText) Then Exit Sub
        Call Console.Beep(ndText, 80)
        Call Console.Beep(ndText / 2, 50)

    End Sub

    ''' <summary>
    ''' FullPath joins node texts with the tree's path separator, a backslash by default, so bc(0)
    ''' is the top-level node's text at any depth. A click outside the 识记 branch enables the list
    ''' again and calls StopSjbut.
    ''' </summary>
    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView1.Click
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim ndPath, ppNode, bc() As String
        ndPath = TreeView1.SelectedNode.FullPath
        bc = ndPath.Split("\"c)
        ppNode = bc(0)
        If ppNode <> "识记" Then
            ListBox1.Enabled = True
            StopSjbut()
        End If

    End Sub

    ''' <summary>
    ''' Every node click empties the list first. A child of 识记 also disables mnuDc and clears its
    ''' icon.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim ndText, ndPath As String
        ListBox1.Items.Clear()
        If Not TreeView1.SelectedNode Is Nothing Then
            ndText = TreeView1.SelectedNode.Text
            ndPath = Nothing
            If Not TreeView1.SelectedNode.Parent Is Nothing Then
                ndPath = TreeView1.SelectedNode.Parent.Text
                If ndPath = "识记" Then
                    mnuDc.Enabled = False
                    mnuDc.Image = Nothing
                End If
            End If
        End If

        ' In bz mode, the 确认 and 清除 buttons on the picture are removed, and the removal pass runs
        ' twice over the controls collection. sjfs is then cleared, so each node click ends
        ' whatever mode was set.
        If sjfs = "bz" Then
            For k = 1 To 2
                For Each xx As Control In PictureBox1.Controls
                    If xx.Text = "确认" Or (xx.Text = "清除") Then
                        PictureBox1.Controls.Remove(xx)
                    End If
                Next
            Next
        End If
        sjfs = ""

    End Sub


End Class
