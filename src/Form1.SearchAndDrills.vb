' Runs the form's word search and its mode menu. Pressing Enter in mnuText starts a search whose
' table and filter depend on the selected TreeView node. The 综析 node runs a multi-step analysis of
' one word that ends in a drawn summary image and a dictionary page. Every other node picks a
' table in an .mdb file under DirPath data, builds a SQL WHERE clause and hands it to GetSeekData.
' Each menu handler except mnuDc stops Timer1, sets the mode string sjfs and the counters sjtpjs
' and tptljs, prepares the controls and then restarts Timer1, so the timer only sees a fully set
' mode.
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Net.Mail
Imports System.Web.Mail
Imports Microsoft.Win32
Imports System.Management

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exits at once for any key other than Enter, so the search runs only once per Enter and not
    ''' on each typed letter.
    ''' </summary>
    Private Sub mnuText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mnuText.KeyUp
        '如果按下的键是回车，则开始逐个单词查询
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim strRk As String
        Dim xSx, cSx, Sx1, SxInt As Integer
        Dim found, sfcm As Boolean
        Dim dataFile, sqlStr As String
        Dim rowCount As Integer
        Dim similarWords() As String
        ' pcLb starts as the selected node's text and is later replaced by a one-letter class code
        ' used to filter the LB column. When no code matches, it keeps the node text, which the
        ' query selection then tests for 意义, 相似, 组分 or 全部.
        Dim pcLb As String = TreeView1.SelectedNode.Text      '过滤类别
        Dim pcky, tableName, strCy As String
        pcky = Trim(mnuText.Text)
        ' oldStr keeps the trimmed input even when the search exits early below.
        oldStr = pcky
        If pcky.Length = 0 Then Exit Sub
        ListBox1.Items.Clear()
        If pcLb = "综析" Then  '连用时单独处理 
            strCm = pcky  '在库中查找符合的
            ' Array.IndexOf needs an exact, case-sensitive match. arrZhcm and arrZhcy are parallel
            ' arrays, so the same index gives the meaning of the word.
            Dim intVal As Integer = Array.IndexOf(arrZhcm, strCm)
            If intVal < 0 Then
                mnuText.Text = "库中不存在此单词！"
                Exit Sub
            End If
            strCy = arrZhcy(intVal)
            '第一步，进行单词分解
            ProgressBar1.Value = 10
            Dczdfj(pcky) 'strFj是单词分解,如果无，则strFj=strCm   
            If strFj = "" Then strFj = strCm
            '第二步，进行单词分解相关的词组查找
            ProgressBar1.Value = 20
            GetFjczy() ' 组分查询
            'strFjCz 第二步保证其不为空
            If strCz = "" Then strCz = strCm & "+" & strCy
            '第三步进行相似单词搜索
            ProgressBar1.Value = 30
            tableName = "zhck"
            dataFile = DirPath + "data\" + tableName + ".mdb"
            ' Finds stored words that contain the input and are at most four letters longer. For
            ' example, input act (length 3) matches CM values up to 7 letters long that contain
            ' act. Single quotes are doubled so the key stays inside the SQL string literal.
            sqlStr = "select CM,CY from " + tableName + " where (len(CM)<= " & Len(pcky) + 4 & " and instr(CM,'" & Replace(pcky, "'", "''") & "') > 0)"
            GetSeekData(dataFile, tableName, sqlStr)
            ProgressBar1.Value = 40
            ' SeekXsdc returns the similar words through similarWords. Nothing means there are
            ' none, and the 相似单词 section is then left out of ListBox1.
            SeekXsdc(pcky, similarWords)    '相似单词搜索
            If Not (similarWords Is Nothing) Then
                xSx = similarWords.Length
                ListBox1.Items.Add("       ")
                ListBox1.Items.Add("-----相似单词-------")
                ListBox1.Items.Add("       ")
                For cSx = 0 To xSx - 1
                    ListBox1.Items.Add(similarWords(cSx))
                Next
            End If
            '第四步进行近义词辨析，反义词辨析的全面查询
            ProgressBar1.Value = 50
            Dim jyb, xgc As String
            jyb = Nothing : xgc = Nothing
            tableName = "jycb"
            dataFile = DirPath + "data/" + tableName + ".mdb"
            ' Padding the word to " act," matches it only where it starts after a space and ends
            ' at a comma in the CM lists of jycb. This avoids hits inside longer words.
            pcky = " " & pcky & ","  '增加后缀√
            sqlStr = "select CM,CY from " + tableName + " where (instr(CM,'" & Replace(pcky, "'", "''") & "') > 0)"
            found = ModSub.DataSeek(dataFile, tableName, sqlStr)
            ' DataSeek leaves its rows in the shared MdbTable. Only the first row is used for the
            ' synonym note and its related words.
            rowCount = MdbTable.Rows.Count
            If rowCount > 0 And found = True Then
                MdbRow = MdbTable.Rows(0)
                jyb = "近义词辨析：" & MdbRow(0)
                xgc = CStr(MdbRow(1))   '数据库直接获取的相关词
            Else
                Dim cyfcArr() As String
                ' Fallback when jycb has no row. CyFc splits the word's meaning strCy into pieces,
                ' and every stored meaning that contains a piece is collected.
                sfcm = CyFc(strCy, cyfcArr)  '非精确匹配
                ProgressBar1.Value = 65
                If sfcm = True Then '存在相关的词
                    Dim cySx As Integer
                    Dim strZy As String
                    Dim jcFc As New Collection                 '检查选项 相关的选项
                    ' The collection loop is 1-based, so cySx - 1 indexes the 0-based array from
                    ' CyFc.
                    For cySx = 1 To cyfcArr.Length
                        strRk = cyfcArr(cySx - 1)  '在mean中搜索这个词的语句
                        For Sx1 = 0 To UBound(arrZhcy)  '全局变量数组
                            strZy = arrZhcy(Sx1)
                            ' CompareMethod.Binary makes the match case-sensitive. Meanings that
                            ' contain "(" are skipped even when they hold the piece.
                            SxInt = InStr(strZy, strRk, CompareMethod.Binary) '目前只能是单一的
                            If SxInt > 0 And InStr(strZy, "(") = 0 Then '整句含有关键词的才辨析，不含括号的，以免抓字母
                                ' The word itself, and any word containing it, is left out.
                                If InStr(arrZhcm(Sx1), strCm) = 0 Then        '不含pcky< 不含本词的
                                    jcFc.Add(arrZhcm(Sx1) & "   " & arrZhcy(Sx1))
                                End If
                            End If
                        Next
                    Next
                    ' Each entry ends with "+". Two hits "a   x" and "b   y" give "a   x+b   y+".
                    ' If neither the database nor the fallback finds anything, jyb and xgc stay
                    ' Nothing.
                    If jcFc.Count > 0 Then
                        jyb = "相关词浏览："
                        For SxInt = 1 To jcFc.Count
                            xgc = xgc & jcFc(SxInt) & "+"
                        Next
                    End If
                End If
            End If
            '第五步，进行复合词查询，该过程在单词中的空格出现之前
            ProgressBar1.Value = 80
            Dim fch As String
            fch = Nothing
            tableName = "fycb"
            dataFile = DirPath + "data/" + tableName + ".mdb"
            ' The antonym pairs are searched for " word ", as DrawKzt does.
            pcky = " " & strCm & " "
            ' pcky now holds the word padded with spaces, and this padded value is also what the
            ' dictionary navigation below receives.
            sqlStr = "select CM from " + tableName + " where (instr(CM,'" & Replace(pcky, "'", "''") & "') > 0)"
            found = ModSub.DataSeek(dataFile, tableName, sqlStr)
            rowCount = MdbTable.Rows.Count
            If rowCount > 0 And found = True Then
                For SxInt = 0 To rowCount - 1
                    MdbRow = MdbTable.Rows(SxInt)
                    ' Every antonym row becomes one line ending in vbNewLine. fch stays Nothing
                    ' when nothing is found.
                    fch = fch & MdbRow(0) & vbNewLine
                Next
            End If
            ProgressBar1.Value = 90
            '第六步画出图形
            DrawDczx(strCy, jyb, xgc, fch)
            ' Shows whatever image pictureTextImg holds once DrawDczx has run.
            PictureBox1.Image = pictureTextImg
            ProgressBar1.Value = 100
            '启动网络
            WebBrowser2.Width = 240
            WebBrowser2.Navigate(DictUrl(pcky))
            ProgressBar1.Value = 0
            ' Ends the 综析 path here, so the category-based query below never runs for it.
            Exit Sub
        End If
        '设置当前节点
        Dim sjcj As Integer
        sjcj = TreeView1.SelectedNode.Level
        ' Level 0 is the root, so from here on SelectedNode.Parent exists.
        If (sjcj = 0) Then Exit Sub '单击根节点，返回
        tableName = Nothing
        Dim LbParent As String = TreeView1.SelectedNode.Parent.Text
        Dim strChper As String = Nothing
        ' The parent node decides the table, zhck for words or zhcz for phrases. strChper joins
        ' parent and node text, for example 职称英语 + A类 gives 职称英语A类, which is then mapped to a
        ' class code. Any other parent falls back to the node text alone, and an unknown node ends
        ' the search.
        Select Case LbParent
            Case "新概念英语"
                strChper = LbParent & pcLb
                tableName = "zhck"
                ckLb = ckType.zhck

            Case "职称英语"
                strChper = LbParent & pcLb
                tableName = "zhck"
                ckLb = ckType.zhck

            Case "综合单词"
                strChper = pcLb
                tableName = "zhck"
                ckLb = ckType.zhck

            Case "新概念英语词组"
                strChper = LbParent & pcLb
                tableName = "zhcz"
                ckLb = ckType.zhcz

            Case "职称英语词组"
                strChper = LbParent & pcLb
                tableName = "zhcz"
                ckLb = ckType.zhcz

            Case "词组"
                strChper = pcLb
                tableName = "zhcz"
                ckLb = ckType.zhcz

            Case "查询"
                strChper = pcLb
                tableName = "zhck"
                ckLb = ckType.zhck

            Case Else
                Select Case pcLb
                    Case "析分单词"
                        tableName = "dcfj"
                        ckLb = ckType.dcfj
                    Case "前缀"
                        tableName = "yyqz"
                        ckLb = ckType.yyqz
                    Case "后缀"
                        tableName = "yyhz"
                        ckLb = ckType.yyhz
                    Case "词根"
                        tableName = "yycg"
                        ckLb = ckType.yycg
                    Case "英语短句"
                        tableName = "yydj"
                        ckLb = ckType.yydj
                    Case Else
                        Exit Sub
                End Select
        End Select
        dataFile = DirPath + "data\" + tableName + ".mdb"
        '条件锁定,全字段的,cm,cy,cx,hc,lb,cz    
        sqlStr = ""
        Dim sqlKy As String = Replace(pcky, "'", "''")
        Select Case ckLb
            Case ckType.dcfj
                ' The like pattern key% matches entries that start with the key.
                sqlStr = "select CM,CX,CY,FJ,HC from " + tableName + " where " & "(CM like '" & sqlKy & "%')"
            Case ckType.zhck  '需要增加相似功能
                '确定类别代码
                Select Case strChper
                    Case "小学英语" : pcLb = "X"
                    Case "初中英语" : pcLb = "C"
                    Case "GRE英语" : pcLb = "G"
                    Case "MBA英语" : pcLb = "M"
                    Case "大学英语六级" : pcLb = "9"
                    Case "大学英语四级" : pcLb = "8"
                    Case "自考英语" : pcLb = "Z"
                    Case "高考英语" : pcLb = "0"
                    Case "托福英语" : pcLb = "T"
                    Case "新概念英语第二册" : pcLb = "2"
                    Case "新概念英语第三册" : pcLb = "3"
                    Case "新概念英语第四册" : pcLb = "4"
                    Case "新概念英语第一册" : pcLb = "1"
                    Case "雅思英语" : pcLb = "Y"
                    Case "研究生考试英语" : pcLb = "S"
                    Case "职称英语A类" : pcLb = "5"
                    Case "职称英语B类" : pcLb = "6"
                    Case "职称英语C类" : pcLb = "7"
                    Case "大学英语词组" : pcLb = "D"
                    Case "其它英语" : pcLb = "Q"
                End Select
                '按照意义,相似查询,组分查询
                Select Case pcLb
                    Case "意义"
                        sqlStr = "select CM,CY from " + tableName + " where (instr(CY,'" & sqlKy & "')>0)"
                    Case "相似"
                        Dim similarLines() As String
                        ' Similar-word results fill arrCk, columns 0 and 1, and ListBox1 directly,
                        ' then the sub exits without running any SQL query.
                        SeekXsdc(pcky, similarLines)
                        If Not (similarLines Is Nothing) Then
                            Dim xsdcSx As Integer
                            Dim similarLine As String
                            xsdcSx = similarLines.Length
                            ReDim arrCk(xsdcSx - 1, 2)
                            For SxInt = 0 To xsdcSx - 1
                                similarLine = similarLines(SxInt)
                                ' Each line is split at its first space: the text before it is the
                                ' word and the trimmed rest is the meaning.
                                arrCk(SxInt, 0) = Mid(similarLine, 1, InStr(similarLine, " ") - 1)
                                arrCk(SxInt, 1) = Trim(Mid(similarLine, InStr(similarLine, " ") + 1))
                                ListBox1.Items.Add(similarLine)
                            Next
                            Exit Sub
                        End If
                    Case "组分"
                        sqlStr = "select CM,CY from " + tableName + " where (instr(CM,'" & sqlKy & "') > 0)"
                    Case Else '无法分类的，仅针对单词表的
                        Dim xdInt As Integer                                    '2014-3-17
                        Dim xdstr As String
                        ' Val returns 0 for empty or non-numeric text, and 0 means no word-length
                        ' filter.
                        xdInt = Val(mnuCobXd.Text)
                        xdstr = mnuCobSx.Text
                        If xdInt = 0 Then              '不设定具体的单词长度
                            If pcLb = "全部" Then
                                Select Case xdstr
                                    Case "顺序"
                                        sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%')"
                                    Case "逆序"
                                        ' 逆序 compares the end of CM with the key, so tion matches
                                        ' every word ending in tion.
                                        sqlStr = "select CM,CY from " + tableName + " where (right(CM,len('" & sqlKy & "'))='" & sqlKy & "')"
                                End Select
                            Else
                                Select Case xdstr
                                    Case "顺序"
                                        sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%' and instr(LB,'" & pcLb & "') > 0)"
                                    Case "逆序"
                                        sqlStr = "select CM,CY from " + tableName + " where (right(CM,len('" & sqlKy & "'))= '" & sqlKy & "' and instr(LB,'" & pcLb & "') > 0)"
                                End Select
                            End If
                        Else  '这是该单词含有分级的情况
                            If pcLb = "全部" Then
                                Select Case xdstr
                                    Case "顺序"
                                        ' With a length set, only words of exactly that length
                                        ' qualify. For example, 5 with key ap finds five-letter
                                        ' words starting with ap.
                                        sqlStr = "select CM,CY from " + tableName + " where (len(CM)=" & xdInt & " and CM like '" & sqlKy & "%')"
                                    Case "逆序"
                                        sqlStr = "select CM,CY from " + tableName + " where (len(CM)=" & xdInt & " and (right(CM,len('" & sqlKy & "'))= '" & sqlKy & "'))"
                                End Select
                            Else
                                Select Case xdstr
                                    Case "顺序"
                                        sqlStr = "select CM,CY from " + tableName + " where (len(CM)=" & xdInt & " and CM like '" & sqlKy & "%' and instr(LB,'" & pcLb & "') > 0)"
                                    Case "逆序"
                                        sqlStr = "select CM,CY from " + tableName + " where (len(CM)=" & xdInt & " and right(CM,len('" & sqlKy & "'))=  '" & sqlKy & "' and instr(LB,'" & pcLb & "') > 0)"
                                End Select
                            End If
                        End If
                End Select
            Case ckType.zhcz
                Select Case strChper
                    Case "小学英语词组" : pcLb = "X"
                    Case "初中英语词组" : pcLb = "C"
                    Case "GRE英语词组" : pcLb = "G"
                    Case "MBA英语词组" : pcLb = "M"
                    Case "自考英语词组" : pcLb = "Z"
                    Case "高考英语词组" : pcLb = "0"
                    Case "托福英语词组" : pcLb = "T"
                    Case "新概念英语词组第二册" : pcLb = "2"
                    Case "新概念英语词组第三册" : pcLb = "3"
                    Case "新概念英语词组第四册" : pcLb = "4"
                    Case "新概念英语词组第一册" : pcLb = "1"
                    Case "雅思英语词组" : pcLb = "Y"
                    Case "研究生考试英语词组" : pcLb = "S"
                    Case "职称英语词组A类" : pcLb = "5"
                    Case "职称英语词组B类" : pcLb = "6"
                    Case "职称英语词组C类" : pcLb = "7"
                    Case "大学英语词组" : pcLb = "D"
                    Case "其它英语词组" : pcLb = "Q"
                End Select
                Dim cxDm As String
                cxDm = mnuCobSx.Text
                ' Any other order choice leaves sqlStr empty, so no search runs.
                If cxDm = "顺序" Then
                    If pcLb = "全部" Then
                        sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%')"
                    Else
                        sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%' and instr(LB,'" & pcLb & "') > 0)"
                    End If
                ElseIf cxDm = "逆序" Then
                    If pcLb = "全部" Then
                        ' The phrase is cut at its first space before matching. give up is tested
                        ' as up. When there is no space, instr returns 0, so the whole phrase is
                        ' tested.
                        sqlStr = "select CM,CY from " + tableName + " where (mid(CM,instr(CM,' ')+1) like '" & sqlKy & "%')"
                    Else
                        sqlStr = "select CM,CY from " + tableName + " where (mid(CM,instr(CM,' ')+1) like '" & sqlKy & "%' and instr(LB,'" & pcLb & "') > 0)"
                    End If
                End If
                ' 任意词组 replaces whatever query was built above with a plain prefix search.
                If strChper = "任意词组" Then
                    sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%')"
                End If
            Case ckType.yyqz
                sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%')"
            Case ckType.yyhz
                sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%')"
            Case ckType.yycg
                sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%')"
            Case ckType.yydj
                sqlStr = "select CM,CY from " + tableName + " where (CM like '" & sqlKy & "%')"
        End Select
        '开始搜索数据，检查搜索到的数据比对，首先面对的文字
        If sqlStr <> Nothing Then
            GetSeekData(dataFile, tableName, sqlStr)
        End If
        ' Re-enables the list whether or not a query ran.
        ListBox1.Enabled = True
    End Sub

    Private Sub mnuDc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDc.Click
        ' Stops the timer and disables the other mode items before the modal Input dialog opens.
        ' The interval is set while the timer is off, so it applies when the timer is restarted.
        ' ShowDialog blocks until the dialog closes, and only then are it disposed and xzjg reset.
        Timer1.Enabled = False
        sjdclb.Clear()
        ChangeLamp(sender)
        mnuCs.Enabled = False
        mnuDz.Enabled = False
        mnuKj.Enabled = False
        mnuTj.Enabled = False
        mnuKs.Enabled = False
        mnuCc.Enabled = False
        mnuKz.Enabled = False
        mnuZz.Enabled = False
        mnuXyg.Enabled = False
        Timer1.Enabled = False
        Timer1.Interval = 60
        PlaySx(My.Resources.tick)
        Dim frmInput As New Input()
        frmInput.ShowDialog()
        frmInput.Dispose()
        xzjg = 0
    End Sub

    ''' <summary>
    ''' Test mode. sjfs is set to cs and the counters are reset before Timer1 is re-enabled. The web
    ''' panel is widened only when netLink is True.
    ''' </summary>
    Private Sub mnuCs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCs.Click
        Timer1.Enabled = False
        ListBox1.Enabled = False
        ChangeLamp(sender)
        mnuText.Text = "若要跳过可单击" & ControlChars.Quote & "下个" & ControlChars.Quote & "按钮"
        ckLb = ckType.zhck
        sjfs = "cs"   '测试没有运算功能
        sjtpjs = 1 : tptljs = 0
        TextBox1.Visible = False : psX = 0
        Timer1.Enabled = True
        sjdcImg.Clear()
        If netLink = True Then
            WebBrowser2.Width = 240
        End If
        PlaySx(My.Resources.tick)
    End Sub

    Private Sub mnuKj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKj.Click
        Timer1.Enabled = False
        sjfs = "kj" : ChangeLamp(sender)
        sjtpjs = 1 : tptljs = 0
        TextBox1.Visible = False
        WebBrowser2.Width = 0
        ' Sets the drawing origin to half the picture width and a quarter of its height. For a
        ' 400×300 box that gives psX0 200 and psY0 75, with psY2 at 300.
        psX0 = PictureBox1.Width / 2
        psY0 = PictureBox1.Height / 4
        psX = 0 : psY2 = PictureBox1.Height
        pictureTextImg = Nothing
        mnuXyg.Enabled = True
        Timer1.Enabled = True
        PlaySx(My.Resources.tick)
    End Sub

    Private Sub mnuTj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTj.Click
        ' When zwyysc returns False, the handler leaves before touching the timer or any mode
        ' state.
        If zwyysc() = False Then Exit Sub
        Timer1.Enabled = False
        sjfs = "tj" : ChangeLamp(sender)
        sjtpjs = 1 : tptljs = 0
        psX = 0 : psY = 0
        TextBox1.Visible = False
        WebBrowser2.Width = 0
        mnuXyg.Enabled = True
        pictureTextImg = Nothing
        strCm = Nothing
        Timer1.Enabled = True
        PlaySx(My.Resources.tick)
    End Sub

    Private Sub mnuDz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDz.Click
        Timer1.Enabled = False
        sjfs = "dz" : ChangeLamp(sender)
        sjtpjs = 1 : tptljs = 0
        psX = 0 : psY = 5
        WebBrowser2.Width = 0
        With Me.TextBox1
            .Visible = True
            ' Centres the box horizontally. The left edge is computed from the width just set, so
            ' a 400-pixel picture gives width 200 and left 100.
            .Width = CInt(PictureBox1.Width / 2)
            .Left = CInt((PictureBox1.Width - TextBox1.Width) / 2)
            .Top = 145
            .Focus()
        End With
        pictureTextImg = Nothing
        PictureBox1.Refresh()
        Timer1.Enabled = True
        PlaySx(My.Resources.tick)
    End Sub

    Private Sub mnuKs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKs.Click
        Timer1.Enabled = False
        sjfs = "ks" : ChangeLamp(sender)
        sjtpjs = 1 : tptljs = 0
        ' selectXx -1 marks that no option is selected yet. xzjg and sfxd are reset for the new
        ' round.
        psY = 0 : xzjg = 0 : sfxd = False
        TextBox1.Visible = False
        selectXx = -1
        WebBrowser2.Width = 0
        backImg = My.Resources.dcyyBj
        ListBox1.Enabled = True
        Dim xx, xzsl As Integer
        For xx = 0 To 3
            ' The old brushes are disposed before four new green ones replace them, so their GDI
            ' handles are released.
            If Me.arrBrush(xx) IsNot Nothing Then Me.arrBrush(xx).Dispose()
            Me.arrBrush(xx) = New SolidBrush(Color.Green)
        Next
        PictureBox1.Refresh()
        '检查下一个单词存在的选项
        ListBox1.Enabled = False
        xzsl = ListBox1.Items.Count
        ' Passes the current list count and the option count 4, which matches the four brushes, so
        ' GetSjs can fill arrSjs before Timer1 restarts.
        GetSjs(sjtpjs, xzsl, 4, arrSjs)
        Timer1.Enabled = True
        PlaySx(My.Resources.tick)
    End Sub

End Class
