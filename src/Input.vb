' Collects the group of words the user will memorize, either typed in by hand or generated from
' the zhck table of an Access .mdb file and then picked from a list. The node selected in the main
' form's tree decides which query butSc_Click builds. The usual order is generate, select, import,
' then confirm; for typed words it is type, then confirm. butSc_Click and butQd_Click both fill
' the shared arrCk array, which holds a word in column 0 and its meaning in column 1. butQd_Click
' then hands the words to the main form or opens ForZmsj.
Imports System.collections

Public Class Input

    ''' <summary>
    ''' Shows a hint that fits the selected tree node; the "任意单词" node gets no hint. Any other node
    ''' enables the count combo and the result list.
    ''' </summary>
    Private Sub Input_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strNodeText As String
        bzColor = Color.Yellow
        strNodeText = MeForm.TreeView1.SelectedNode.Text
        Select Case strNodeText
            Case "任意单词"
            Case "近义单词"
                TextBox1.Text = "此处先输入单词中文意义关键词，然后选择其它选项后单击""生成""按钮。"
            Case "同根单词"
                TextBox1.Text = "此处先输入可能成为其它单词词根的单词，然后选择其它选项后单击""生成""按钮。"
            Case "相似单词"
                TextBox1.Text = "此处先输入一个单词，然后选择其它选项后单击""生成""按钮。"
        End Select
        If strNodeText = "任意单词" Then
        Else
            cobZsxz.Enabled = True
            ListBox1.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Cancelling clears the main form's prompt text so no half-finished instruction is left
    ''' behind.
    ''' </summary>
    Private Sub butQx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butQx.Click
        MeForm.mnuText.Text = ""
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds a select on zhck for the chosen node, runs it through ModSub.DataSeek, and copies the
    ''' rows into arrCk and ListBox1. Single quotes in user text are doubled so they cannot end the
    ''' SQL string literal. Each keyword has a length limit: 15 characters for a meaning keyword, 6
    ''' for a root and 7 for a similar word.
    ''' </summary>
    Private Sub butSc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSc.Click
        Dim strNodeText, strCk, strTsCk As String
        Dim intSl As Integer
        Dim blnCk As Boolean
        Dim j, i As Integer
        strNodeText = MeForm.TreeView1.SelectedNode.Text
        '查询内容
        Dim tableName As String = "zhck"
        Dim dataFile As String = DirPath & "data/" & tableName & ".mdb"
        Dim strSelect As String = Nothing
        ListBox1.Items.Clear()
        strCk = TextBox1.Text
        Select Case strNodeText
            Case "近义单词"
                If strCk.Length > 15 Then
                    TextBox1.Text = "此处先要输入中文关键词！"
                    Exit Sub
                Else
                    ' instr(CY, keyword) > 0 keeps rows whose CY column contains the keyword
                    ' anywhere, not only at the start.
                    strSelect = "select CM,CY from " & tableName & " where (instr(CY,'" & Replace(strCk, "'", "''") & "')>0)"
                End If

            Case "同根单词"
                If strCk.Length > 6 Then
                    TextBox1.Text = "英文关键词不宜过长！"
                    Exit Sub
                Else
                    ' Matches words that contain the typed text, so "act" matches any CM value
                    ' that has "act" inside it.
                    strSelect = "select CM,CY from " & tableName & " where (instr(CM,'" & Replace(strCk, "'", "''") & "') > 0)"
                End If

            ' Similar words come from SeekXsdc and not from the database; when it returns entries,
            ' Exit Sub skips the query below. Each entry is split at its first space, so "act 行动"
            ' gives "act" in arrCk(i, 0) and "行动" in arrCk(i, 1).
            Case "相似单词"
                If strCk.Length > 7 Then
                    TextBox1.Text = "英文关键词不宜过长！"
                    Exit Sub
                Else
                    Dim arrStr() As String = Nothing
                    SeekXsdc(strCk, arrStr)
                    If Not arrStr Is Nothing Then
                        intSl = arrStr.Length
                        ReDim arrCk(intSl - 1, 2)
                        For i = 0 To intSl - 1
                            strTsCk = arrStr(i)
                            arrCk(i, 0) = Mid(strTsCk, 1, (InStr(strTsCk, " ") - 1))
                            arrCk(i, 1) = Trim(Mid(strTsCk, (InStr(strTsCk, " ") + 1)))
                            ListBox1.Items.Add(strTsCk)
                        Next
                        Exit Sub
                    End If
                End If

            Case "任意单词"
                Dim strSbLb As String = Nothing
                ' Maps the word-book name in SjSb to a one-character code, which the queries below
                ' look for inside the LB column.
                Select Case SjSb
                    Case "小学英语"
                        strSbLb = "X"
                    Case "初中英语"
                        strSbLb = "C"
                    Case "新概念英语第一册"
                        strSbLb = "1"
                    Case "新概念英语第二册"
                        strSbLb = "2"
                    Case "新概念英语第三册"
                        strSbLb = "3"
                    Case "新概念英语第四册"
                        strSbLb = "4"
                    Case "高考英语"
                        strSbLb = "0"
                    Case "自考英语"
                        strSbLb = "Z"
                    Case "考研英语"
                        strSbLb = "S"
                    Case "托福英语"
                        strSbLb = "T"
                    Case "雅思英语"
                        strSbLb = "Y"
                    Case "GRE英语"
                        strSbLb = "G"
                    Case "MBA英语"
                        strSbLb = "M"
                    Case "大学英语四级"
                        strSbLb = "8"
                    Case "大学英语六级"
                        strSbLb = "9"
                    Case "职称英语A"
                        strSbLb = "5"
                    Case "职称英语B"
                        strSbLb = "6"
                    Case "职称英语C"
                        strSbLb = "7"
                End Select


                ' "音序方式" keeps words whose CM starts with the letter in cobABC; "随机方式" takes every
                ' word of the book and picks from them below.
                If cobCx.Text = "音序方式" Then
                    Dim strKsZm As String
                    strKsZm = Replace(cobABC.Text, "'", "''")
                    strSelect = "select CM,CY from " & tableName & " where (CM like '" & strKsZm & "%' and instr(LB,'" & strSbLb & "') > 0)"
                ElseIf cobCx.Text = "随机方式" Then
                    strSelect = "select CM,CY from " & tableName & " where (instr(LB,'" & strSbLb & "') > 0)"
                End If

            Case Else
                MsgBox("请在树视图中选择识记方式！", MsgBoxStyle.Information, "提示")
                Exit Sub
        End Select
        ' Rows are used only when the query succeeded and returned at least one record; MdbTable
        ' holds the result.
        blnCk = ModSub.DataSeek(dataFile, tableName, strSelect)
        intSl = MdbTable.Rows.Count  '--获取查询结果中的记录数
        If blnCk And intSl > 0 Then
            ' This sizing fits the ordered listing; the random branch sizes arrCk again to the
            ' number of words drawn.
            ReDim arrCk(intSl - 1, 2)
            If cobCx.Text = "随机方式" Then
                Randomize()
                Dim objCol As New Collection()  '---用集合对象来存储随机数，
                Dim wordCount As Integer = Val(cobZsxz.Text) '---随机数的数目
                If wordCount = 0 Then wordCount = intSl '---如果选择任意单词时，要记忆全部单词。
                ' The count is capped at the number of rows, so asking for 20 words when 12 rows
                ' exist gives 12.
                If wordCount > intSl Then wordCount = intSl
                Dim intS As Integer
                ReDim arrCk(wordCount - 1, 2)
                For i = 1 To wordCount
Mark:
                    ' Indexes already drawn are kept as Collection keys, so a repeat draw jumps
                    ' back to Mark and tries again. Because wordCount is capped at intSl, enough
                    ' unused indexes always remain and the loop ends. For example, with 12 rows and
                    ' "7个", 7 different rows are drawn.
                    intS = Int(Rnd() * intSl)
                    If Not objCol.Contains(intS.ToString) Then
                        objCol.Add(i, intS.ToString, Nothing, Nothing)
                        MdbRow = MdbTable.Rows(intS)
                        ' Only the random branch trims the word; the ordered branch below stores
                        ' CM as it is.
                        arrCk(i - 1, 0) = Trim(MdbRow(0))
                        arrCk(i - 1, 1) = MdbRow(1)
                        ListBox1.Items.Add(arrCk(i - 1, 0) & "  " & arrCk(i - 1, 1))
                    Else
                        GoTo Mark
                    End If
                Next i
                ' Sets SelectedIndex to each item in turn, which raises SelectedIndexChanged and
                ' enables butDr. On a multi-select list, every drawn word ends up selected and
                ' ready to import.
                For i = 0 To ListBox1.Items.Count - 1
                    ListBox1.SelectedIndex = i
                Next
            Else
                ' The ordered listing copies every row in the order the query returns it.
                For j = 0 To intSl - 1
                    MdbRow = MdbTable.Rows(j)
                    arrCk(j, 0) = MdbRow(0)
                    arrCk(j, 1) = MdbRow(1)
                    ListBox1.Items.Add(arrCk(j, 0) & "  " & arrCk(j, 1))
                Next j
            End If

        Else
            ' This text covers both a failed query and an empty result.
            TextBox1.Text = "查询失败，请手工输入待记忆单词！"
        End If

    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        '--当点击文本框时全选文本
        TextBox1.SelectAll()

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Any edit makes the typed text eligible for confirmation.
        butQd.Enabled = True

    End Sub

    ''' <summary>
    ''' Replaces the text box contents with the selected list lines, each ending in CRLF, which is
    ''' the format butQd_Click parses. With WordWrap off, each entry stays on one visible line.
    ''' </summary>
    Private Sub butDr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDr.Click

        Dim colx As ListBox.SelectedObjectCollection = ListBox1.SelectedItems
        Dim i As Integer
        TextBox1.WordWrap = False
        TextBox1.Text = ""
        For i = 0 To colx.Count - 1
            TextBox1.Text &= colx.Item(i) & vbCrLf
        Next i
        butQd.Enabled = True

    End Sub

    Private Sub cobABC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cobABC.SelectedIndexChanged
        ' A new starting letter makes the old results stale, so they are cleared before they can
        ' be imported.
        ListBox1.Items.Clear()

    End Sub

    ''' <summary>
    ''' Splits the text on CR and trims each piece; stray LF and CR characters are removed and blank
    ''' lines are dropped. At least 6 words are needed, so five lines give an error message and an
    ''' exit.
    ''' </summary>
    Private Sub butQd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butQd.Click
        Dim s, arrCM1(), strabc As String
        Dim lstTemp As ArrayList
        Dim i, intSl, intRow As Integer
        s = TextBox1.Text
        arrCM1 = s.Split(ControlChars.Cr)
        lstTemp = New ArrayList
        '--处理用户录入的单词
        For i = 0 To UBound(arrCM1, 1)
            strabc = Trim(arrCM1(i))
            strabc = Replace(strabc, vbLf, "")
            strabc = Replace(strabc, vbCr, "")
            If strabc = "" Then
                Continue For
            Else
                lstTemp.Add(strabc)
            End If
        Next
        intSl = lstTemp.Count
        If intSl < 6 Then
            TextBox1.Text = "单词数目过少！"
            Exit Sub
        End If

        ReDim arrCk(intSl - 1, 2)
        Dim arrMCCY(intSl - 1) As String
        For i = 0 To intSl - 1
            strabc = lstTemp(i)
            ' A line with a space holds a word and its meaning. In "apple  苹果" the word ends at
            ' the first space, and Trim removes the extra spaces before "苹果".
            If InStr(strabc, " ") > 0 Then  '为单词和英文
                arrCk(i, 0) = Mid(strabc, 1, InStr(strabc, " ") - 1)
                arrCk(i, 1) = Trim(Mid(strabc, InStr(strabc, " ")))
            Else  '为单词
                arrCk(i, 0) = strabc
                ' A bare word gets its meaning from the same index in arrZhcy, so arrZhcm and
                ' arrZhcy must stay parallel. IndexOf needs an exact match.
                intRow = Array.IndexOf(arrZhcm, strabc)   '--首先在当前数据中查找
                If intRow >= 0 Then    '当前数据中有此单词，则添加其内容
                    arrCk(i, 1) = arrZhcy(intRow)
                Else                   '当前数据中没有此单词
                    arrCk(i, 1) = "未知"
                End If
            End If
            ' arrMCCY holds only the words, for the main form's list.
            arrMCCY(i) = arrCk(i, 0)
        Next
        ' "主动识记" loads the words into the main form's list, locks that list and points the user to
        ' the "初识" menu. "滚动识记" minimizes the main form and opens ForZmsj. The form closes in
        ' every case, and arrCk stays filled.
        If cobSjfs.Text = "主动识记" Then
            MeForm.ListBox1.Items.Clear()
            MeForm.ListBox1.Items.AddRange(arrMCCY)
            MeForm.ListBox1.Enabled = False
            MeForm.mnuText.Text = "再选择""初识""菜单！"
            MeForm.mnuCs.Enabled = True
            MeForm.mnuDc.Image = Nothing
            MeForm.mnuCs.Image = My.Resources.dcyydp
        ElseIf cobSjfs.Text = "滚动识记" Then
            MeForm.WindowState = FormWindowState.Minimized
            Dim frmLd As New ForZmsj
            frmLd.Show()
        End If
        Me.Close()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Import is enabled once something is selected; nothing here disables it again.
        If ListBox1.SelectedIndex <> -1 Then
            butDr.Enabled = True
        End If

    End Sub

    Private Sub cobQcfs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cobQcfs.SelectedIndexChanged
        ' Switching between typing and importing clears the list and enables the buttons that fit.
        ' "输入新词" turns off generation and import and allows confirmation at once; "导入新词" does the
        ' reverse.
        ListBox1.Items.Clear()
        If cobQcfs.Text = "输入新词" Then
            cobCx.Enabled = False
            ListBox1.Enabled = False
            butDr.Enabled = False
            butSc.Enabled = False
            butQd.Enabled = True
            TextBox1.Text = "从键盘输入待识记的一组单词，不输入中文解释，每行一个。"
        ElseIf cobQcfs.Text = "导入新词" Then
            cobCx.Enabled = True
            ListBox1.Enabled = True
            butSc.Enabled = True
            butQd.Enabled = False
            TextBox1.Text = "先在各下拉列一中选择好相应的选项，然后单击""生成""按钮，在得到列表框中的单词列表后，再选择想记忆的单词，可多选，最后单击""导入""按钮，然后确定。"
        End If

    End Sub

    Private Sub cobCx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cobCx.SelectedIndexChanged
        ' The letter combo is used only by "音序方式", so it is enabled only in that mode, and old
        ' results are cleared on each change.
        If cobCx.Text = "音序方式" Then
            cobABC.Enabled = True
            ListBox1.Items.Clear()
        ElseIf cobCx.Text = "随机方式" Then
            cobABC.Enabled = False
            ListBox1.Items.Clear()
        End If

    End Sub

End Class
