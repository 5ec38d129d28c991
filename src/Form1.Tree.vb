' Responds to tree-node selection by filling ListBox1 with words, either directly from a text book
' file or image folder, or by building an SQL query against a data\<table>.mdb file that
' GetSeekData runs. The selected node's text picks a branch in AfterSelect; branches that do not
' exit early only set ckLb, tableName and menu states, and a shared tail then chooses the query
' from the node's depth and its parent's text. The word lists loaded directly go into the shared
' two-column array arrCk, one row per ListBox1 entry, with the word in column 0 and the meaning in
' column 1. ListBox1 is owner-drawn with each entry centred in black, and clicking mnuText
' restores oldStr and selects it so typing replaces it.
Imports System.IO
Imports ICSharpCode
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.OleDb
Imports System.Collections.ObjectModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Cases ending in Exit Sub fill the list themselves; the rest only set ckLb and tableName and
    ''' leave the query to the shared part below.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Only the node's own text chooses the case, so a child node whose text equals a listed
        ' name takes that branch whatever its parent is.
        Dim nodeText As String = TreeView1.SelectedNode.Text
        Dim parentText As String = Nothing
        Dim tableName As String = Nothing
        ' Every selection first disables cnuSc and cnuXc and calls ClearEnter, before any branch
        ' runs.
        cnuSc.Enabled = False : cnuXc.Enabled = False
        ClearEnter()
        Select Case nodeText
            Case "任意单词", "近义单词", "同根单词", "相似单词"
                mnuDc.Image = My.Resources.dcyydp
                mnuDc.Enabled = True
                mnuText.Text = "请选择""定词""菜单确定要识记的单词！"
                Exit Sub
            Case "熟词本"   '一级菜单
                Dim arrL As String() = Nothing
                Dim bookFile As String = DirPath + "data\scb.txt"
                If File.Exists(bookFile) Then
                    ModFunction.ReadFileToArray(bookFile, arrL)
                    ' Five or fewer lines count as an empty book, so a file of exactly five lines
                    ' shows the empty-book message.
                    If arrL IsNot Nothing AndAlso arrL.Length > 5 Then
                        Me.ListBox1.Items.Clear()
                        ' One row per line: column 0 gets the word before the first space and
                        ' column 1 the rest, trimmed, for example "apple 苹果" gives "apple" and
                        ' "苹果"; a line without a space is all word.
                        ReDim arrCk(arrL.Length - 1, 2)
                        ListBox1.Items.AddRange(arrL)
                        For m = 0 To UBound(arrL)
                            Dim sWord As String = arrL(m)
                            arrCk(m, 0) = Mid(sWord, 1, InStr(sWord & " ", " ") - 1)
                            arrCk(m, 1) = Trim(Mid(sWord, InStr(sWord & " ", " ")))
                        Next
                    Else
                        mnuText.Text = "熟词本中还无内容！"
                        PlaySx(My.Resources.tick)
                    End If
                Else
                    mnuText.Text = "熟词本文件丢失！"
                    PlaySx(My.Resources.扑的一声)
                End If
                ' ckLb becomes zhck whether the book loaded, was empty or was missing.
                ckLb = ckType.zhck
                Exit Sub
            Case "生词本"   '一级菜单
                Dim arrL As String() = Nothing
                Dim bookFile As String = DirPath + "data\xcb.txt"
                If File.Exists(bookFile) Then
                    ModFunction.ReadFileToArray(bookFile, arrL)
                    If arrL IsNot Nothing AndAlso arrL.Length > 5 Then
                        Me.ListBox1.Items.Clear()
                        ' The same word/meaning split as for the familiar-word book, applied to
                        ' xcb.txt.
                        ReDim arrCk(arrL.Length - 1, 2)
                        ListBox1.Items.AddRange(arrL)
                        For m = 0 To UBound(arrL)
                            Dim sWord As String = arrL(m)
                            arrCk(m, 0) = Mid(sWord, 1, InStr(sWord & " ", " ") - 1)
                            arrCk(m, 1) = Trim(Mid(sWord, InStr(sWord & " ", " ")))
                        Next
                    Else
                        mnuText.Text = "生词本中还无内容！"
                        PlaySx(My.Resources.tick)
                    End If
                Else
                    mnuText.Text = "生词本文件丢失！"
                    PlaySx(My.Resources.扑的一声)
                End If
                ckLb = ckType.zhck
                Exit Sub
            Case "主题标注", "扩展标注"
                TextBox1.Visible = False
                WebBrowser2.Width = 0
                ' Only .jpg files directly inside the image folder are listed, and each file name
                ' with ".jpg" removed is taken as the word.
                Dim file_array As ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(DirPath + "image\", FileIO.SearchOption.SearchTopLevelOnly, "*.jpg")
                Dim wordIndex As Integer
                Me.ListBox1.Items.Clear()
                ' arrCk gets Count + 1 rows here, so the row at index Count is left empty.
                ReDim arrCk(file_array.Count, 2)
                For m As Integer = 0 To file_array.Count - 1
                    Dim fn As String = file_array.Item(m)
                    fn = Path.GetFileName(fn)
                    fn = Replace(fn, ".jpg", "")
                    arrCk(m, 0) = fn
                    ' arrZhcm and arrZhcy are used as parallel arrays: if the name "apple" sits at
                    ' arrZhcm(12), its meaning is read from arrZhcy(12); a name not found gets
                    ' "未知".
                    wordIndex = Array.IndexOf(arrZhcm, fn)
                    If wordIndex >= 0 Then
                        arrCk(m, 1) = arrZhcy(wordIndex)
                    Else
                        arrCk(m, 1) = "未知"
                    End If
                    ' Entries are added in the same order as arrCk rows, so ListBox1 index m
                    ' corresponds to arrCk row m.
                    Me.ListBox1.Items.Add(arrCk(m, 0) + "  " + arrCk(m, 1))
                    ListBox1.SelectedIndex = -1
                Next
                sjfs = "bz"
                mnuText.Text = "先选择列表中的有图单词！"
                Exit Sub
            Case "综析"
                mnuCobXd.Enabled = False : mnuCobSx.Enabled = False
                ckLb = ckType.zhck


                tableName = "zhck"
            Case "句子"
                mnuCobXd.Enabled = False : mnuCobSx.Enabled = False
                WebBrowser2.Width = 0
                sjfs = "jz"
            Case "词根"
                ckLb = ckType.yycg
                tableName = "yycg"
                mnuCobXd.Enabled = False : mnuCobSx.Enabled = False
            Case "前缀"
                ckLb = ckType.yyqz
                tableName = "yyqz"
            Case "后缀"
                ckLb = ckType.yyhz
                tableName = "yyhz"
            Case "析分单词"
                ckLb = ckType.dcfj
                tableName = "dcfj"
                mnuCobXd.Enabled = False : mnuCobSx.Enabled = False
            Case "综合单词"
                ckLb = ckType.zhck : tableName = "zhck"
                mnuCobXd.Enabled = True : mnuCobSx.Enabled = True
            Case "分类单词"
                ckLb = ckType.fldc : tableName = "flck"
                mnuCobXd.Enabled = False : mnuCobSx.Enabled = False
            Case "词组"
                ckLb = ckType.zhcz : tableName = "zhcz"
                mnuCobXd.Enabled = True : mnuCobSx.Enabled = True
            Case "同根词组"
                Dim leafTexts As New Collection
                ' A missing file and an unreadable file give the same message, and fill_treeleaf
                ' is only called after a successful read.
                Dim rootsFile As String = DirPath + "data\czfl.txt", readOk As Boolean
                If File.Exists(rootsFile) Then
                    readOk = ModFunction.ReadTextToCollection(rootsFile, leafTexts)
                    If readOk Then
                        fill_treeleaf(leafTexts)
                    Else
                        MsgBox("文件受损！", MsgBoxStyle.Information, "提示")
                    End If
                Else
                    MsgBox("文件受损！", MsgBoxStyle.Information, "提示")
                End If
                Exit Sub
            Case "英语短句"
                ckLb = ckType.yydj : tableName = "yydj"
                sjfs = "jz" : WebBrowser2.Width = 0
            Case "英语成语"
                ckLb = ckType.yycy : tableName = "yycy"
                sjfs = "jz" : WebBrowser2.Width = 0
            Case "成语英译"
                ckLb = ckType.cyyy : tableName = "cyyy"
                sjfs = "jz" : WebBrowser2.Width = 0
            Case Else
                ' For a root node the two menus keep their current state here.
                If TreeView1.SelectedNode.Parent IsNot Nothing Then
                    parentText = TreeView1.SelectedNode.Parent.Text
                    If parentText = "综合单词" Or parentText = "新概念英语" Or parentText = "职称英语" Or parentText = "词组" Or _
                        parentText = "新概念英语词组" Or parentText = "职称英语词组" Then
                        mnuCobXd.Enabled = True : mnuCobSx.Enabled = True
                    Else
                        mnuCobXd.Enabled = False : mnuCobSx.Enabled = False
                    End If
                End If
                ckLb = ckType.nock
        End Select

        '---------------快捷子句查询分类检索-----------------
        Dim dataFile As String, sql As String = Nothing
        ' Every GetSeekData call below assigns dataFile again first, so this value only serves as
        ' a default.
        dataFile = DirPath + "data\" + tableName + ".mdb"
        ' Categories are tested by substring search with InStr, so any text contained in this list
        ' passes, not only a whole category name.
        Dim topics As String = "工农类,传媒类,地理类,生物类,器具类,工作类,交通类,科教类,金融类,经济类,生活类,体育类,文艺类,休闲类,政法类,其它类"
        Dim nodeLevel As Integer = TreeView1.SelectedNode.Level
        ' Depth 5 is the deepest category level; the query uses the node and its two nearest
        ' ancestors as FL1 to FL3 in flck.
        If nodeLevel = 5 Then
            mnuText.Enabled = False
            Dim level4Text As String = Nothing
            Dim nodePath As String = TreeView1.SelectedNode.FullPath
            ' The path splits into one segment per level, so for a level-5 node segments 3 and 4
            ' are its two nearest ancestors and nodeText is its own text, giving FL1, FL2 and FL3 in
            ' that order.
            Dim pathParts As String() = nodePath.Split("\")
            parentText = pathParts(3) : level4Text = pathParts(4)
            ' The level-3 text must occur inside the category list topics, otherwise no query runs.
            If InStr(topics, parentText) > 0 Then
                ckLb = ckType.fldc : tableName = "flck"
                dataFile = DirPath + "data\" + tableName + ".mdb"
                ' Single quotes are doubled so that a node text such as it's becomes it''s inside
                ' the SQL literal.
                sql = "select CM,CY from " + tableName + " where (FL1='" + Replace(parentText, "'", "''") + "' and FL2='" + Replace(level4Text, "'", "''") + "' and FL3='" + Replace(nodeText, "'", "''") + "')"
                GetSeekData(dataFile, tableName, sql)
            End If
        ElseIf nodeLevel = 2 Then
            mnuText.Enabled = False
            parentText = TreeView1.SelectedNode.Parent.Text
            If parentText = "成语英译" Then     '接此前SQL语句,定位查询"成语英译"等数据
                WebBrowser2.Width = 0 : sjfs = "jz"
                tableName = "cyyy" : ckLb = ckType.cyyy
                Dim strokeNames As String() = New String() {"一画", "二画", "三画", "四画", "五画", "六画", "七画", "八画", "九画", "十画", "十一画", "十二画", "十三画", "十四画", "十五画"}
                ' A stroke name maps to its position plus one, for example "三画" is index 2 and
                ' gives BH=3; a text not in the list gives index -1 and BH=0.
                Dim strokeIndex As Integer = Array.IndexOf(strokeNames, nodeText)
                dataFile = DirPath + "data\" + tableName + ".mdb"
                sql = "select YY,HY from " + tableName + " where (BH=" & (strokeIndex + 1) & ")"
            ElseIf parentText = "英语成语" Then
                WebBrowser2.Width = 0 : tableName = "yycy" : ckLb = ckType.yycy
                dataFile = DirPath + "data\" + tableName + ".mdb"
                ' Under 英语成语 the node's own text is matched against FL1 in yycy.
                sql = "select CM,CY from " + tableName + " where (FL1='" + Replace(nodeText, "'", "''") + "')"
            End If
            ' VB compares Nothing with a String as an empty string, so this holds only when one of
            ' the two branches built a query; otherwise the user is asked to type one.
            If sql <> Nothing Then
                GetSeekData(dataFile, tableName, sql)
            Else
                mnuText.Enabled = True
                mnuText.Text = "键入查询内容后回车" : mnuText.Focus()
            End If
        Else
            If TreeView1.SelectedNode.Parent IsNot Nothing Then
                parentText = TreeView1.SelectedNode.Parent.Text
            End If
            ' Children of 同根词组 get no typing prompt because their query is run in the section
            ' below.
            If parentText <> "同根词组" Then
                mnuText.Enabled = True
                mnuText.Text = "键入查询内容后回车" : mnuText.Focus()
            End If
        End If

        ' Runs for every non-root node that did not exit early, after any query above.
        If TreeView1.SelectedNode.Parent IsNot Nothing Then
            parentText = TreeView1.SelectedNode.Parent.Text
            If parentText = "句子" Or parentText = "英语成语" Or parentText = "成语英译" Or parentText = "查询" Then
                mnuCobXd.Enabled = False : mnuCobSx.Enabled = False
            ElseIf parentText = "同根词组" Then
                mnuText.Text = "" : ckLb = ckType.zhcz
                tableName = "zhcz"
                dataFile = DirPath + "data\" + tableName + ".mdb"
                ' The node text is used as a prefix match, for example a node "take" lists every
                ' CM starting with take.
                sql = "select CM,CY from " + tableName + " where (CM like '" + Replace(nodeText, "'", "''") + "%')"
                GetSeekData(dataFile, tableName, sql)
            End If
            ' StopSjbut is called for each non-root node that reaches this point, whatever its
            ' parent.
            StopSjbut()
            If parentText = "识记" Then
                mnuDc.Enabled = True : mnuBjtxz.Enabled = False : mnuCqbjt.Enabled = False
            Else
                mnuBjtxz.Enabled = True : mnuCqbjt.Enabled = True
            End If
        End If
    End Sub


    Private Sub ListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem

        ' The item count sizes the working arrays; an empty list draws nothing.
        Dim i As Int16 = ListBox1.Items.Count : '节点的大小以i的大小来定义

        If i = 0 Then
            Exit Sub
        End If
        ' The whole item list is copied into text on every draw call, though only the entry at
        ' e.Index is drawn.
        Dim text(i - 1) As Object '生存节点的数组，用于保存内容
        Dim fcolor(i - 1) As Object '生存每个节点的定义的颜色

        For j = 0 To i - 1
            fcolor(j) = System.Drawing.Color.Black
        Next
        ListBox1.Items.CopyTo(text, 0)

        Dim rec As New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

        'When listbox not empty
        Dim r As Rectangle
        ' The first entry is drawn 2 pixels lower than the others, leaving a small top margin.
        If e.Index = 0 Then
            r = New Rectangle(e.Bounds.X, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Height)
        Else
            r = New Rectangle(e.Bounds.X, e.Bounds.Y + 0, e.Bounds.Width, e.Bounds.Height)
        End If

        Dim strfmt As New System.Drawing.StringFormat

        'Centering the text in the center of listbox horizontally
        strfmt.Alignment = StringAlignment.Center


        'Drawing the background of listbox
        e.DrawBackground()

        'when listbox is not empty
        If e.Index >= 0 Then

            ' A new font and brush are made for each entry and disposed by Using; fcolor holds
            ' Black for every entry.
            Using itemFont As New Font("宋体", 9), itemBrush As New SolidBrush(fcolor(e.Index))
                e.Graphics.DrawString(text(e.Index), itemFont, itemBrush, r, strfmt)
            End Using


        End If


    End Sub


    Private Sub mnuText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuText.Click
        ' Because VB treats Nothing and "" as equal here, an empty oldStr leaves the current text
        ' in place.
        If oldStr <> Nothing Then
            mnuText.Text = oldStr
        End If
        ' Selecting all the text lets the next keystrokes replace the prompt or the restored
        ' query.
        mnuText.SelectAll()
    End Sub

End Class
