Option Explicit On

Imports SpeechLib
Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Management
Imports System.Web
Imports System.Threading

''' <summary>
''' Holds the shared lookup, word-splitting, drawing and network routines of a word-study program,
''' most of them working through state kept on Sub_Main. That state includes the current word strCm,
''' its "+"-joined split strFj, the matching piece meanings strCz, the query result MdbTable/MdbRow,
''' the result grid arrCk and the prefix, suffix, root and word lookup arrays. Every table query
''' goes through DataSeek, which unpacks the database with FileJmJys when the .mdb is missing and
''' deletes the unpacked files afterwards. GetSeekData fills arrCk and the list box, Dczdfj splits a
''' word using GetQzxl, GetHzxl and GetCgxl, and GetFjczy looks up a meaning for each piece.
''' DrawPyCmCy, DrawDczx and DrawKzt then render those results as bitmaps for PictureBox1. The rest
''' handles menu lamps, sound, downloads, version and registration checks, and image effects.
''' </summary>
Module ModSub
    ''' <summary>
    ''' Decides whether reading aloud is possible by counting the voices of the shared speech
    ''' object. Only a count of exactly one is treated as "no Chinese engine": the warning goes to
    ''' the status item and False is returned. Any other count, zero included, returns True.
    ''' </summary>
    Function zwyysc() As Boolean
        Dim yyzs As Integer
        yyzs = Sub_Main.MyVoice.GetVoices().Count
        If yyzs = 1 Then
            Sub_Main.MeForm.mnuText.Text = "无中文语音引擎，将不能朗读！"
            Return False
        End If
        Return True
    End Function
    Friend Sub ClearEnter()
        Dim ctr As Control
        Try
            ' Removing a control while For Each walks the same Controls collection shifts the
            ' later items, so one pass can step over a matching button. The second pass removes
            ' what the first missed, and the empty Catch swallows any error raised by the changing
            ' collection.
            For i As Integer = 1 To 2
                For Each ctr In Sub_Main.MeForm.PictureBox1.Controls
                    ' Buttons are matched only by their caption, "确认" or "清除", so any other
                    ' control carrying one of those captions is removed as well.
                    If ctr.Text = "确认" Or ctr.Text = "清除" Then
                        Sub_Main.MeForm.PictureBox1.Controls.Remove(ctr)
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Disables the ten action menu items and clears the lamp image from the seven items that
    ''' ChangeLamp lights. mnuCc, mnuZz and mnuXyg are only disabled and keep whatever image they
    ''' had.
    ''' </summary>
    Friend Sub StopSjbut()
        Sub_Main.MeForm.mnuDc.Enabled = False
        Sub_Main.MeForm.mnuCc.Enabled = False
        Sub_Main.MeForm.mnuKj.Enabled = False
        Sub_Main.MeForm.mnuTj.Enabled = False
        Sub_Main.MeForm.mnuDz.Enabled = False
        Sub_Main.MeForm.mnuCs.Enabled = False
        Sub_Main.MeForm.mnuKz.Enabled = False
        Sub_Main.MeForm.mnuKs.Enabled = False
        Sub_Main.MeForm.mnuKj.Image = Nothing
        Sub_Main.MeForm.mnuTj.Image = Nothing
        Sub_Main.MeForm.mnuDz.Image = Nothing
        Sub_Main.MeForm.mnuCs.Image = Nothing
        Sub_Main.MeForm.mnuKz.Image = Nothing
        Sub_Main.MeForm.mnuKs.Image = Nothing
        Sub_Main.MeForm.mnuDc.Image = Nothing
        Sub_Main.MeForm.mnuZz.Enabled = False
        Sub_Main.MeForm.mnuXyg.Enabled = False
    End Sub
    ''' <summary>
    ''' Turns off the lamp image on the same seven menu items StopSjbut clears, then lights only the
    ''' one passed in, so exactly one of them shows the dcyydp image after the call.
    ''' </summary>
    Friend Sub ChangeLamp(ByVal ldcd As Object)
        Sub_Main.MeForm.mnuDc.Image = Nothing
        Sub_Main.MeForm.mnuCs.Image = Nothing
        Sub_Main.MeForm.mnuDz.Image = Nothing
        Sub_Main.MeForm.mnuKj.Image = Nothing
        Sub_Main.MeForm.mnuTj.Image = Nothing
        Sub_Main.MeForm.mnuKs.Image = Nothing
        Sub_Main.MeForm.mnuKz.Image = Nothing
        ' ldcd is late-bound, so the Image property is looked up at run time; passing an object
        ' without an Image property fails here rather than at compile time.
        ldcd.image = My.Resources.dcyydp
    End Sub
    ''' <summary>
    ''' Plays sound data passed as an Object, which the assignment converts to a Stream without
    ''' checking. The data must be in the wave format SoundPlayer reads. Play loads and plays on
    ''' another thread and returns at once, so the caller is not held up while the sound plays.
    ''' </summary>
    Friend Sub PlaySx(ByVal sysj As Object)
        Dim sysjfile As IO.Stream
        Dim myPlayer As New System.Media.SoundPlayer
        sysjfile = sysj
        myPlayer.Stream = sysjfile
        myPlayer.Play()
    End Sub
    ''' <summary>
    ''' Draws the extended panel for row listIndex of arrCk. The word and its meaning go on top.
    ''' Down the left come near-synonym notes from the jycb table, a synonym list built from the
    ''' loaded meanings, and antonym pairs from fycb. Same-root and look-alike words go in the right
    ''' column. The finished bitmap replaces Sub_Main.pictureTextImg and is shown in PictureBox1.
    ''' </summary>
    Friend Sub DrawKzt(ByVal listIndex As Integer)
        Dim bitmapWidth As Integer '图片宽
        Dim bitmapHeight As Integer '图片高
        Dim BmFont As Font '文字字体 
        Dim oCy As Collection
        Dim arrZhcyType() As String, ycStr As String
        Dim blnFind As Boolean
        Dim meaning, dataFile, txtMemo, tbName, sqlStr, jycStr As String
        Dim yPos As Integer, jcCt As Integer, jcSt As Integer
        Dim xPos As Integer, jcIndex As Integer, fcIndex As Integer
        Dim getYc As String, bjCy As String
        bitmapWidth = Sub_Main.MeForm.PictureBox1.Width  '图片宽
        bitmapHeight = Sub_Main.MeForm.PictureBox1.Height '图片高
        BmFont = New System.Drawing.Font("Arial", 30) '文字字体 
        xPos = 20
        yPos = 15
        Dim cmSize As New SizeF
        cmSize = ModFunction.GetWordSize(Sub_Main.strCm, BmFont)
        '动态创建图片
        Sub_Main.pictureTextImg = New Bitmap(bitmapWidth, bitmapHeight)
        Dim Tyg As Graphics = Graphics.FromImage(Sub_Main.pictureTextImg)
        Tyg.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Column 1 of arrCk holds the meaning text, which is reused below both to find parts of
        ' speech and to pick candidate synonyms.
        meaning = Sub_Main.arrCk(listIndex, 1)
        Tyg.DrawString(Sub_Main.strCm, BmFont, Brushes.Aqua, xPos, yPos)
        Tyg.DrawString(meaning, New Font("宋体", 12), Brushes.Yellow, xPos + cmSize.Width + 40, yPos + 10)
        yPos = yPos + BmFont.Height + 20
        Tyg.DrawLine(Pens.Green, New Point(0, yPos), New Point(Sub_Main.MeForm.PictureBox1.Width, yPos))

        tbName = "jycb"
        dataFile = Sub_Main.DirPath & "data/" & tbName & ".mdb"
        ' The pattern asks CM to contain the word with a space before it and a comma after it, so
        ' " act," is not found inside an entry written as " fact,". Single quotes in the word are
        ' doubled so they stay inside the SQL literal.
        sqlStr = "select CM,CY from " & tbName & " where (instr(CM,' " & Replace(Sub_Main.strCm, "'", "''") & ",') > 0)"
        blnFind = DataSeek(dataFile, tbName, sqlStr)
        ' The row count comes from whatever MdbTable DataSeek left behind, which after a failed
        ' fill can be an earlier result. That is why it is tested together with blnFind before any
        ' row is used.
        jcSt = Sub_Main.MdbTable.Rows.Count
        jcIndex = 0
        If jcSt > 0 And blnFind = True Then
            '近义词
            Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(0)
            jycStr = "近义词辨析：" & Sub_Main.MdbRow(0) & vbCrLf
            ' Column CY holds the compared words joined by "+"; after the trailing "+" is cut,
            ' each word becomes its own line of the note.
            bjCy = Sub_Main.MdbRow(1)
            '去除最后的"+"
            If Right(bjCy, 1) = "+" Then
                bjCy = Mid(bjCy, 1, bjCy.Length - 1)
            End If
            arrZhcyType = bjCy.Split("+")
            For i As Integer = 0 To UBound(arrZhcyType)
                jycStr = jycStr & arrZhcyType(i) & vbCrLf
            Next
            ' Each line of the note is given 30 pixels of box height, so four words reserve a
            ' 120-pixel rectangle. jcIndex is reused below as the height already taken on the
            ' left, and it stays 0 when no note was found.
            jcIndex = arrZhcyType.Length * 30 '动态改变图片描述

            yPos = yPos + 30 '动态改变图片描述
            ' The box spans half the picture less 30 pixels, keeping the left column clear of the
            ' same-root and look-alike lists, which start at half width plus 50.
            Dim rect As New Rectangle(xPos, yPos, Sub_Main.MeForm.PictureBox1.Width / 2 - 30, jcIndex)
            Dim drawFormat As New StringFormat
            drawFormat.Alignment = StringAlignment.Near
            Tyg.DrawString(jycStr, New Font("宋体", 10), Brushes.White, rect, drawFormat)
        End If
        '同义词
        ycStr = Nothing '同义词串
        Dim arrType() As String, arrKzd() As Char
        Dim bjCyType As String
        oCy = New Collection
        '取词义中的词性
        arrType = {"n.", "ad.", "v.", "adj.", "a.", "vt.", "vi.", "ad."}
        For i As Integer = 0 To UBound(arrType)
            If InStr(meaning, arrType(i)) > 0 Then
                oCy.Add(arrType(i))
            End If
        Next
        arrKzd = Nothing
        If oCy.Count > 0 Then
            ReDim arrKzd(oCy.Count - 1)
            For i As Integer = 0 To oCy.Count - 1
                arrKzd(i) = oCy(i + 1)
            Next
        End If
        Dim sjList() As String = Nothing '相似词语
        ' CyFc splits the meaning into the pieces held in sjList. The loop below reads
        ' sjList.Length without a Nothing check, so CyFc has to leave the array assigned.
        blnFind = ModFunction.CyFc(meaning, sjList)
        Dim xsCy As Collection
        xsCy = New Collection
        For i As Integer = 1 To sjList.Length
            getYc = sjList(i - 1)
            jcCt = 0
            ' Scans every loaded meaning for the piece. A meaning containing "(" is passed over.
            ' So is any hit where the character just before or after the piece is one that
            ' GetWordType classes as "Hz", other than "，" or "；". The piece therefore has to stand
            ' between separators, not inside a longer run of text.
            For j As Integer = 0 To UBound(Sub_Main.arrZhcy)
                fcIndex = InStr(Sub_Main.arrZhcy(j), getYc)
                If fcIndex > 0 And InStr(Sub_Main.arrZhcy(j), "(") = 0 Then
                    ' fcIndex of 1 means the piece starts the meaning, so there is no character
                    ' before it to test. Likewise, the after-check runs only when the piece does
                    ' not end the string.
                    If fcIndex > 1 Then
                        bjCyType = Mid(Sub_Main.arrZhcy(j), fcIndex - 1, 1)
                        txtMemo = ModFunction.GetWordType(bjCyType)
                        If txtMemo = "Hz" AndAlso (bjCyType <> "，" And bjCyType <> "；") Then
                            ' Continue For applies to the innermost loop, so it moves on to the
                            ' next meaning j, not to the next piece.
                            Continue For
                        End If
                    End If
                    If fcIndex + getYc.Length <= Sub_Main.arrZhcy(j).Length Then
                        bjCyType = Mid(Sub_Main.arrZhcy(j), fcIndex + getYc.Length, 1)
                        txtMemo = ModFunction.GetWordType(bjCyType)
                        If txtMemo = "Hz" AndAlso (bjCyType <> "，" And bjCyType <> "；") Then
                            Continue For
                        End If
                    End If
                    ' A word containing the current word is left out, which drops the word itself
                    ' and any longer word built on it. When the meaning had no tag (arrKzd is
                    ' Nothing), nothing is added at all.
                    If InStr(Sub_Main.arrZhcm(j), Sub_Main.strCm) = 0 And arrKzd IsNot Nothing Then
                        For k As Integer = 0 To UBound(arrKzd)
                            If InStr(Sub_Main.arrZhcy(j), arrKzd(k)) > 0 Then
                                ' Add without a key accepts repeats, so a word whose meaning
                                ' matches several pieces appears once per match.
                                xsCy.Add(Sub_Main.arrZhcm(j) + "   " + Sub_Main.arrZhcy(j))
                                jcCt = jcCt + 1
                                Exit For
                            End If
                        Next
                    End If
                End If
            Next
        Next
        If xsCy.Count > 0 Then
            For i As Integer = 1 To xsCy.Count
                ycStr &= xsCy(i) & vbCrLf
            Next
            ' The list starts 50 pixels below the near-synonym box, which is jcIndex tall or 0
            ' when it was skipped. jcIndex then becomes 20 pixels per synonym line, so the antonym
            ' block can be placed under it.
            yPos = yPos + jcIndex + 50 '动态改变图片描述
            ycStr = "近义词列表：" & vbCrLf & ycStr
            Tyg.DrawString(ycStr, New Font("宋体", 10), Brushes.White, xPos, yPos)
            jcIndex = xsCy.Count * 20
        End If
        '反义词
        Dim fyc As String
        fyc = Nothing
        tbName = "fycb"
        dataFile = Sub_Main.DirPath & "data/" & tbName & ".mdb"
        ' Padding the shared word with spaces makes the fycb match a whole space-delimited word.
        ' This changes Sub_Main.strCm itself; the Trim before the same-root search undoes it, so
        ' code placed between the two sees the padded value.
        Sub_Main.strCm = " " & Sub_Main.strCm & " "
        sqlStr = "select CM from " & tbName & " where (instr(CM,'" & Replace(Sub_Main.strCm, "'", "''") & "') > 0)"
        blnFind = DataSeek(dataFile, tbName, sqlStr)
        jcSt = Sub_Main.MdbTable.Rows.Count
        If jcSt > 0 And blnFind = True Then
            For i As Integer = 0 To jcSt - 1
                Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(i)
                fyc = fyc & Trim(Sub_Main.MdbRow(0)) & vbCrLf
            Next
            ' jcIndex holds whatever height the block above left: the synonym lines if any were
            ' drawn, otherwise the near-synonym box, otherwise 0.
            yPos = yPos + jcIndex + 40 '动态改变图片描述
            fyc = "反义词对：" & vbCrLf & fyc
            Tyg.DrawString(fyc, New Font("宋体", 10), Brushes.White, xPos, yPos)
        End If
        '同根词
        Dim tgcStr As String
        tgcStr = Nothing
        Dim tgcIndex As Integer
        tgcIndex = 0
        ' The right column restarts near the top, just under the divider below the word, however
        ' far the left column has reached.
        yPos = BmFont.Height + 65 '动态改变图片描述
        Sub_Main.strCm = Trim(Sub_Main.strCm)
        For i As Integer = 0 To UBound(Sub_Main.arrZhcm)
            getYc = Sub_Main.arrZhcm(i)
            ' Candidates must be at least two letters longer than the word and no longer than
            ' Int(length + 10 / length). For a three-letter word the limit is Int(3 + 3.33) = 6,
            ' so only five- and six-letter words are tried. For six letters the limit is Int(7.67)
            ' = 7, which leaves no length above 7, so longer words get no same-root list.
            If getYc.Length > Sub_Main.strCm.Length + 1 And getYc.Length <= Int(Sub_Main.strCm.Length + 10 / Sub_Main.strCm.Length) Then
                ' InStr finds only the first occurrence, so the end test holds only when the word
                ' first appears at the end. "react" qualifies because "act" is found at 3 = 5 − 3
                ' + 1; "acting" qualifies through the start test.
                If InStr(getYc, Sub_Main.strCm) = 1 OrElse InStr(getYc, Sub_Main.strCm) = getYc.Length - Sub_Main.strCm.Length + 1 Then
                    tgcStr = tgcStr & getYc & "  " & Sub_Main.arrZhcy(i) & vbCrLf
                    tgcIndex = tgcIndex + 25 '动态改变图片描述
                End If
            End If
        Next
        ' In Visual Basic a string compared with Nothing is also equal when it is empty, so this
        ' tests that at least one same-root line was collected.
        If tgcStr <> Nothing Then
            xPos = Sub_Main.MeForm.PictureBox1.Width / 2 + 50 '动态改变图片描述
            tgcStr = "同根词列表：" & vbCrLf & tgcStr
            Tyg.DrawString(tgcStr, New Font("宋体", 10), Brushes.White, xPos, yPos)
        End If
        '相似单词
        Dim xsdc() As String
        xsdc = Nothing
        ' SeekXsdc leaves xsdc as Nothing when no same-length word differs by one letter, and the
        ' check below relies on that.
        SeekXsdc(Sub_Main.strCm, xsdc)
        Dim xsdcStr As String
        If xsdc IsNot Nothing Then
            xsdcStr = "相似单词列表：" & vbCrLf
            For i As Integer = 0 To UBound(xsdc)
                xsdcStr = xsdcStr & xsdc(i) & vbCrLf
            Next
            ' The look-alike list starts under the same-root lines (25 pixels each) plus a
            ' 20-pixel gap, in the same right-hand column.
            yPos += tgcIndex + 20 '动态改变图片描述
            xPos = Sub_Main.MeForm.PictureBox1.Width / 2 + 50 '动态改变图片描述
            Tyg.DrawString(xsdcStr, New Font("宋体", 10), Brushes.White, xPos, yPos)
        End If
        Tyg.Dispose()
        ' The bitmap also stays in Sub_Main.pictureTextImg until GetSeekData clears it or another
        ' Draw method replaces it.
        Sub_Main.MeForm.PictureBox1.Image = Sub_Main.pictureTextImg
        Sub_Main.MeForm.PictureBox1.Refresh()
    End Sub
    ''' <summary>
    ''' Splits word into "+"-joined pieces in Sub_Main.strFj, clearing strFj and strCz first. A word
    ''' with a single hyphen is split there directly. Otherwise, outside dcfj browsing, a split
    ''' stored in the dcfj table is returned as is. Failing that, each prefix candidate is paired
    ''' with each suffix candidate, longest first, and the first pair that fits around a root wins.
    ''' A long piece may then be split again, and a final fallback splits off a leading or trailing
    ''' whole word.
    ''' </summary>
    Friend Sub Dczdfj(ByVal word As String)
        '自动查词根，前后缀
        Sub_Main.strCz = Nothing
        Sub_Main.strFj = Nothing
        Dim i, j, k, fi, jcTt As Integer
        Dim fcIndex As Integer = InStr(word, "-")
        Dim tableName As String, dataFile As String, sqlStr As String
        Dim blnFind As Boolean
        Dim qz As String, hz As String, keyCg As String, cgWord As String, fl As String, cgStem As String
        Dim qzxl() As String, hzxl() As String, DPxl() As String, fjz() As String
        Dim newFjz As String
        If fcIndex > 0 Then
            ' InStrRev matching the first position means exactly one hyphen, so "well-known"
            ' becomes "well+known". A word with two or more hyphens goes through the table lookup
            ' and the affix search like any other.
            If InStrRev(word, "-") = fcIndex Then
                Sub_Main.strFj = Mid(word, 1, fcIndex - 1) & "+" & Mid(word, fcIndex + 1)
                GoTo dcEnd
            End If
        End If

        If Sub_Main.ckLb <> Sub_Main.ckType.dcfj Then
            tableName = "dcfj"
            dataFile = Sub_Main.DirPath & "data/" & tableName & ".mdb"
            sqlStr = "select FJ from " & tableName & " where (CM = '" & Replace(word, "'", "''") & "')"
            blnFind = DataSeek(dataFile, tableName, sqlStr)
            jcTt = Sub_Main.MdbTable.Rows.Count
            ' An empty result and a failed lookup both fall through to the affix search. A found
            ' split returns at once and so skips the refinement after dcEnd.
            If jcTt = 0 Then GoTo EndDC
            If blnFind = False Then GoTo EndDC
            '返回查找结果
            Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(0)
            Sub_Main.strFj = Sub_Main.MdbRow(0)
            Exit Sub
        End If
EndDC:
        qzxl = Nothing
        GetQzxl(word, qzxl)
        hzxl = Nothing
        GetHzxl(word, hzxl)
        ' qzxl and hzxl come back sorted longest first, so the loops try the longest prefix with
        ' the longest suffix before any shorter ones, and the first fit ends the search.
        If qzxl IsNot Nothing Then
            For i = 0 To UBound(qzxl)
                qz = qzxl(i)
                If hzxl IsNot Nothing Then
                    For j = 0 To UBound(hzxl)
                        hz = hzxl(j)
                        If qz & hz = word Then
                            Sub_Main.strFj = qz & "+" & hz
                            Erase qzxl
                            Erase hzxl
                            GoTo dcEnd
                        End If
                        ' Example, assuming "un", "kind" and "ness" are in the lists: for
                        ' "unkindness", "un" plus "ness" covers 6 of 10 letters, so the middle is
                        ' Mid(word, 3, 4) = "kind". If GetCgxl returns "kind" first, "un" & "kind"
                        ' & "ness" equals the word and strFj becomes "un+kind+ness".
                        If (qz & hz).Length < word.Length Then
                            keyCg = Mid(word, qz.Length + 1, word.Length - (qz & hz).Length)
                            ' A one-letter middle becomes its own piece without a lookup, because
                            ' GetCgxl only tries lengths of two or more.
                            If keyCg.Length = 1 Then
                                Sub_Main.strFj = qz & "+" & keyCg & "+" & hz
                                GoTo dcEnd
                            End If
                            DPxl = Nothing
                            GetCgxl(keyCg, DPxl)
                            If DPxl IsNot Nothing Then
                                For k = 0 To DPxl.Length - 1
                                    keyCg = DPxl(k)
                                    ' A root candidate can be longer than the middle when GetCgxl
                                    ' returned a word with "e" appended. The sum then overshoots,
                                    ' fcIndex goes negative and the next candidate is tried.
                                    If qz & keyCg & hz = word Then
                                        Sub_Main.strFj = qz & "+" & keyCg & "+" & hz
                                        Erase DPxl
                                        GoTo dcEnd
                                    Else
                                        ' When the root stops short of the suffix, the letters
                                        ' left over become an extra piece. For example, a
                                        ' five-letter middle whose longest root has three letters
                                        ' gives prefix+root+two letters+suffix.
                                        fcIndex = word.Length - (qz & keyCg & hz).Length
                                        If fcIndex > 0 Then
                                            '如果有佼余的字母代入，不属于复合词，
                                            '直接.cm-d.中间的部份当词干
                                            cgWord = Mid(word, (qz & keyCg).Length + 1, fcIndex)
                                            Sub_Main.strFj = qz & "+" & keyCg & "+" & cgWord & "+" & hz
                                            Erase DPxl
                                            GoTo dcEnd
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            Next
        End If
' The GoTo jumps that reach this label skip the table lookup but still pass through the refinement
' below; only a table hit returns early.
dcEnd:
        If Sub_Main.strFj <> Nothing Then
            If InStr(Sub_Main.strFj, "+") > 0 Then
                fjz = Sub_Main.strFj.Split("+")
                newFjz = Nothing
                For i = 0 To fjz.Length - 1
                    qz = fjz(i)
                    ' Here qz holds a piece and hz a head of it, not a prefix and suffix. A piece
                    ' of six or more letters is tried as a known prefix of 2 to length − 2 letters
                    ' plus a remainder. The remainder is accepted when it is a root or a word, or
                    ' when it splits into a root or word stem of at least two letters plus a known
                    ' suffix. Only the first piece that splits is changed, because newFjz then
                    ' triggers the Exit For checks.
                    If qz.Length >= 6 Then
                        For j = 2 To qz.Length - 2
                            hz = Mid(qz, 1, j)
                            k = Array.IndexOf(Sub_Main.arrQzcm, hz)
                            If k >= 0 Then
                                keyCg = Mid(qz, j + 1)
                                k = Array.IndexOf(Sub_Main.arrCgcm, keyCg)
                                If k = -1 Then
                                    k = Array.IndexOf(Sub_Main.arrZhcm, keyCg)
                                    If k >= 0 Then
                                        newFjz = hz + "+" + keyCg
                                        ' Replace swaps every occurrence of the piece's text in
                                        ' strFj for its new pieces.
                                        Sub_Main.strFj = Replace(Sub_Main.strFj, qz, newFjz)
                                        Exit For
                                    Else
                                        For fi = 1 To keyCg.Length - 2
                                            fl = Right(keyCg, fi)
                                            k = Array.IndexOf(Sub_Main.arrHzcm, fl)
                                            If k >= 0 Then
                                                cgStem = Mid(keyCg, 1, keyCg.Length - fi)
                                                k = Array.IndexOf(Sub_Main.arrCgcm, cgStem)
                                                If k >= 0 Then
                                                    newFjz = hz & "+" & cgStem & "+" & fl
                                                    Sub_Main.strFj = Replace(Sub_Main.strFj, qz, newFjz)
                                                    Exit For
                                                Else
                                                    k = Array.IndexOf(Sub_Main.arrZhcm, cgStem)
                                                    If k >= 0 Then
                                                        newFjz = hz & "+" & cgStem & "+" & fl
                                                        Sub_Main.strFj = Replace(Sub_Main.strFj, qz, newFjz)
                                                        Exit For
                                                    End If
                                                End If
                                            End If
                                        Next
                                        If newFjz <> Nothing Then Exit For
                                    End If
                                Else
                                    newFjz = hz & "+" & keyCg
                                    Sub_Main.strFj = Replace(Sub_Main.strFj, qz, newFjz)
                                    Exit For
                                End If
                            End If
                        Next
                        If newFjz <> Nothing Then Exit For
                    End If
                Next
            End If
        End If
        ' The fallback measures Sub_Main.strCm rather than word, so both must hold the same word
        ' for it to split the right one.
        fcIndex = Sub_Main.strCm.Length
        '寻找单词前后级时，可能有个中间的部份与前后级相与，则设为复合词
        If Sub_Main.strFj = Nothing And fcIndex > 5 Then
            For i = 3 To fcIndex - 1
                qz = Mid(Sub_Main.strCm, 1, i)
                j = Array.IndexOf(Sub_Main.arrZhcm, qz)
                If j >= 0 Then
                    Sub_Main.strFj = qz & "+" & Mid(Sub_Main.strCm, i + 1)
                    Exit For
                End If
            Next
            If Sub_Main.strFj = Nothing Then
                ' The trailing search runs only when no head matched. It tries the longest tail
                ' first, down to three letters.
                For i = fcIndex - 1 To 3 Step -1
                    qz = Right(Sub_Main.strCm, i)
                    j = Array.IndexOf(Sub_Main.arrZhcm, qz)
                    If j >= 0 Then
                        Sub_Main.strFj = Mid(Sub_Main.strCm, 1, fcIndex - i) & "+" & qz
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds Sub_Main.strCz with one meaning per piece of strFj, in the same order and joined by
    ''' "+", so the drawing code can pair piece i with meaning i. The first piece is looked up as
    ''' prefix, then root, then word. The last is looked up as suffix, root, word; middle pieces as
    ''' root, word. A miss becomes "未知". A single piece takes the first-piece path because i = 0 is
    ''' tested first.
    ''' </summary>
    Friend Sub GetFjczy()
        '从拆分后的词义串中分析，生成各分符的词义串
        If Sub_Main.strFj = Nothing Then Exit Sub
        Dim fjz() As String = Sub_Main.strFj.Split("+")
        Dim i, j As Integer
        Dim qz As String
        Sub_Main.strCz = Nothing
        For i = 0 To fjz.Length - 1
            qz = fjz(i)
            If i = 0 Then
                j = Array.IndexOf(Sub_Main.arrQzcm, qz)
                If j >= 0 Then
                    Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrQzcy(j) & "+"
                Else
                    j = Array.IndexOf(Sub_Main.arrCgcm, qz)
                    If j >= 0 Then
                        Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrCgcy(j) & "+"
                    Else
                        j = Array.IndexOf(Sub_Main.arrZhcm, qz)
                        If j < 0 Then
                            ' Only the first piece gets a retry with "e" appended, and only when
                            ' it has four or more letters. This matches GetQzxl, which accepts
                            ' such a head when the word plus "e" is listed; the meaning of the "e"
                            ' form is used.
                            If qz.Length >= 4 Then
                                j = Array.IndexOf(Sub_Main.arrZhcm, qz & "e")
                                If j >= 0 Then
                                    Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrZhcy(j) & "+"
                                Else
                                    Sub_Main.strCz = Sub_Main.strCz & "未知+"
                                End If
                            Else
                                Sub_Main.strCz = Sub_Main.strCz & "未知+"
                            End If
                        Else
                            Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrZhcy(j) & "+"
                        End If
                    End If
                End If
            ElseIf i = fjz.Length - 1 Then
                j = Array.IndexOf(Sub_Main.arrHzcm, qz)
                If j >= 0 Then
                    Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrHzcy(j) & "+"
                Else
                    j = Array.IndexOf(Sub_Main.arrCgcm, qz)
                    If j >= 0 Then
                        Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrCgcy(j) & "+"
                    Else
                        j = Array.IndexOf(Sub_Main.arrZhcm, qz)
                        If j < 0 Then
                            Sub_Main.strCz = Sub_Main.strCz & "未知+"
                        Else
                            Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrZhcy(j) & "+"
                        End If
                    End If
                End If
            Else
                j = Array.IndexOf(Sub_Main.arrCgcm, qz)
                If j >= 0 Then
                    Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrCgcy(j) & "+"
                Else
                    j = Array.IndexOf(Sub_Main.arrZhcm, qz)
                    If j < 0 Then
                        Sub_Main.strCz = Sub_Main.strCz & "未知+"
                    Else
                        Sub_Main.strCz = Sub_Main.strCz & Sub_Main.arrZhcy(j) & "+"
                    End If
                End If
            End If
        Next
        If Mid(Sub_Main.strCz, 1, 1) = "+" Then
            Sub_Main.strCz = Mid(Sub_Main.strCz, 2)
        End If
        ' The loop leaves a "+" after the last meaning; cutting it makes Split return exactly one
        ' entry per piece.
        If Right(Sub_Main.strCz, 1) = "+" Then
            Sub_Main.strCz = Mid(Sub_Main.strCz, 1, Sub_Main.strCz.Length - 1)
        End If
    End Sub
    ''' <summary>
    ''' Finds dictionary words of the same length as word that differ from it in one letter
    ''' position, storing "word  meaning" lines in arrXsdc. It deletes letter i from both words and
    ''' compares what is left: for "cat", removing letter 1 gives "at", and "bat" without letter 1
    ''' is also "at". arrXsdc is left untouched when nothing matches, and an empty word exits at
    ''' once.
    ''' </summary>
    Friend Sub SeekXsdc(ByVal word As String, ByRef arrXsdc() As String)
        '根据拼法相似查找相似单词
        If word = Nothing Then Exit Sub
        Dim i, j As Integer
        Dim xsdcStr As String = Nothing
        Dim oXsdc As New Collection, xsdcCt As Integer
        Dim tpWord As String
        For i = 1 To word.Length
            tpWord = Mid(word, 1, i - 1) & Mid(word, i + 1)
            ' Deleting either letter of a doubled pair gives the same string ("book" gives "bok"
            ' twice). A repeat of the previous deletion is skipped so the same matches are not
            ' collected again.
            If tpWord <> xsdcStr Then
                xsdcStr = tpWord
                Dim tgWord As String, xsdcStr1 As String
                For j = 0 To UBound(Sub_Main.arrZhcm)
                    tgWord = Sub_Main.arrZhcm(j)
                    ' Len(tpWord) + 1 is the length of word itself, so only same-length words are
                    ' compared.
                    If Len(tgWord) = Len(tpWord) + 1 Then
                        If tgWord <> word Then
                            xsdcStr1 = Mid(tgWord, 1, i - 1) & Mid(tgWord, i + 1)
                            If xsdcStr1 = tpWord Then
                                oXsdc.Add(tgWord & "  " & Sub_Main.arrZhcy(j))
                            End If
                        End If
                    End If
                Next
            End If
        Next
        xsdcCt = oXsdc.Count
        If xsdcCt > 0 Then
            ReDim arrXsdc(xsdcCt - 1)
            For i = 0 To xsdcCt - 1
                arrXsdc(i) = oXsdc(i + 1)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Runs the query, copies the rows into arrCk and lists them in ListBox1, then clears the
    ''' selection and the cached panel image. When there are no rows or the query fails, only the
    ''' status text changes and arrCk keeps its previous contents.
    ''' </summary>
    Friend Sub GetSeekData(ByVal strData As String, ByVal tableName As String, ByVal strSql As String)
        Dim dtNum As Short
        Dim blnFind As Boolean
        Dim i As Integer, lbxPosition As String
        blnFind = DataSeek(strData, tableName, strSql)
        dtNum = Sub_Main.MdbTable.Rows.Count
        If dtNum = 0 OrElse blnFind = False Then
            Sub_Main.MeForm.mnuText.Text = "未找到数据！"
            Exit Sub
        End If
        ' dcfj rows get five columns and the other listed types three. Column 2 of the
        ' three-column shapes is not filled here; DrawPyCmCy later writes the word's split into
        ' it. A ckLb value not listed keeps the old arrCk and writes no rows.
        Select Case Sub_Main.ckLb
            Case Sub_Main.ckType.dcfj
                ReDim Sub_Main.arrCk(dtNum - 1, 4)
            Case Sub_Main.ckType.zhck
                ReDim Sub_Main.arrCk(dtNum - 1, 2)
            Case Sub_Main.ckType.fldc, Sub_Main.ckType.zhcz, Sub_Main.ckType.yydj, Sub_Main.ckType.yycy, Sub_Main.ckType.cyyy
                ReDim Sub_Main.arrCk(dtNum - 1, 2)
            Case Sub_Main.ckType.yyqz, Sub_Main.ckType.yyhz, Sub_Main.ckType.yycg
                ReDim Sub_Main.arrCk(dtNum - 1, 2)
        End Select

        For i = 0 To dtNum - 1
            Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(i)
            Select Case Sub_Main.ckLb
                Case Sub_Main.ckType.dcfj
                    Sub_Main.arrCk(i, 0) = Sub_Main.MdbRow(0)
                    Sub_Main.arrCk(i, 1) = Sub_Main.MdbRow(1)
                    Sub_Main.arrCk(i, 2) = Sub_Main.MdbRow(2)
                    Sub_Main.arrCk(i, 3) = Sub_Main.MdbRow(3)
                    Sub_Main.arrCk(i, 4) = Sub_Main.MdbRow(4)
                Case Sub_Main.ckType.zhck, Sub_Main.ckType.zhcz, Sub_Main.ckType.yydj
                    Sub_Main.arrCk(i, 0) = Sub_Main.MdbRow(0)
                    Sub_Main.arrCk(i, 1) = Sub_Main.MdbRow(1)
                Case Sub_Main.ckType.fldc, Sub_Main.ckType.yycy, Sub_Main.ckType.cyyy
                    Sub_Main.arrCk(i, 0) = Sub_Main.MdbRow(0)
                    Sub_Main.arrCk(i, 1) = Sub_Main.MdbRow(1)
                Case Sub_Main.ckType.yyqz, Sub_Main.ckType.yyhz, Sub_Main.ckType.yycg
                    Sub_Main.arrCk(i, 0) = Sub_Main.MdbRow(0)
                    Sub_Main.arrCk(i, 1) = Sub_Main.MdbRow(1)
            End Select
        Next
        Sub_Main.MeForm.ListBox1.Items.Clear()
        lbxPosition = Sub_Main.MeForm.TreeView1.SelectedNode.Text
        ' The "综析" node puts two header lines ahead of the rows, and the yydj, yycy and cyyy types
        ' give each row two lines. In those cases a ListBox position is not the arrCk row number.
        If lbxPosition = "综析" Then
            Sub_Main.MeForm.ListBox1.Items.Add("-----同根单词-------")
            Sub_Main.MeForm.ListBox1.Items.Add("     ")
        End If
        For i = 0 To dtNum - 1
            If Sub_Main.ckLb = Sub_Main.ckType.dcfj Then
                Sub_Main.MeForm.ListBox1.Items.Add(Sub_Main.arrCk(i, 0) & "  " & Trim(Sub_Main.arrCk(i, 2)))
            ElseIf Sub_Main.ckLb = Sub_Main.ckType.yydj Or Sub_Main.ckLb = Sub_Main.ckType.yycy Or Sub_Main.ckLb = Sub_Main.ckType.cyyy Then
                Sub_Main.MeForm.ListBox1.Items.Add(Sub_Main.arrCk(i, 0))
                Sub_Main.MeForm.ListBox1.Items.Add(Trim(Sub_Main.arrCk(i, 1)))
            Else
                Sub_Main.MeForm.ListBox1.Items.Add(Sub_Main.arrCk(i, 0) & "  " & Trim(Sub_Main.arrCk(i, 1)))
            End If
        Next
        Sub_Main.MeForm.ListBox1.SelectedIndex = -1
        ' Clearing pictureTextImg discards the panel that belonged to the previous result.
        Sub_Main.pictureTextImg = Nothing
    End Sub
    ''' <summary>
    ''' Draws the card for the selected ListBox entry into a new Sub_Main.pictureTextImg, using
    ''' SelectedIndex as the arrCk row. The heading depends on ckLb: split words are drawn piece by
    ''' piece in the fshb colours, affixes and phrases as plain text, and sentence types as two text
    ''' blocks that end the method early. Split types then list each piece with its meaning from
    ''' strCz. The card is not assigned to the picture box here.
    ''' </summary>
    Friend Sub DrawPyCmCy()
        Dim drawFormat As New StringFormat
        Dim bitmapWidth As Integer '图片宽
        Dim bitmapHeight As Integer '图片高
        Dim BmFont As Font '文字字体
        Dim Bitmap As Bitmap '创建一张图片
        Dim Tyg As Graphics '创建一个画板
        Dim xPos, yPos, getMc As Integer
        Dim MyBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim MyRectangle As System.Drawing.Rectangle
        Dim arrCb As String
        Dim imgSize As SizeF

        bitmapWidth = Sub_Main.MeForm.PictureBox1.Width  '图片宽
        bitmapHeight = Sub_Main.MeForm.PictureBox1.Height '图片高
        Sub_Main.pictureTextImg = New Bitmap(bitmapWidth, bitmapHeight) '创建一张图片
        Tyg = Graphics.FromImage(Sub_Main.pictureTextImg)
        Tyg.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' On the first call the background is built once from the dcyyBj resource and set as the
        ' picture box's BackgroundImage instead of being drawn into the card. Later calls paint
        ' the kept backImg into the card itself.
        If Sub_Main.backImg Is Nothing Then
            Sub_Main.backImg = New Bitmap(bitmapWidth, bitmapHeight) '创建一张图片
            Dim grx As Graphics = Graphics.FromImage(Sub_Main.backImg)
            grx.DrawImage(My.Resources.dcyyBj, 0, 0, bitmapWidth, bitmapHeight)
            grx.Dispose()
            Sub_Main.MeForm.PictureBox1.BackgroundImage = Sub_Main.backImg
        Else
            Tyg.DrawImage(Sub_Main.backImg, 0, 0, bitmapWidth, bitmapHeight)
        End If
        '画上用户名称
        imgSize = ModFunction.GetWordSize(Sub_Main.upUser, New Font("宋体", 12))
        Tyg.DrawString(Sub_Main.upUser, New Font("宋体", 12), Brushes.Blue, bitmapWidth - imgSize.Width - 10, bitmapHeight - imgSize.Height - 10)

        MyRectangle = New Rectangle(0, 0, bitmapWidth, 400)
        ' The brush fades from opaque black at the top to fully transparent black at 400 pixels,
        ' darkening the heading area over the background.
        MyBrush = New System.Drawing.Drawing2D.LinearGradientBrush(MyRectangle, Color.Black, Color.FromArgb(0, Color.Black), Drawing2D.LinearGradientMode.Vertical)
        Tyg.FillRectangle(MyBrush, MyRectangle)

        drawFormat.Alignment = StringAlignment.Near
        getMc = Sub_Main.MeForm.ListBox1.SelectedIndex
        BmFont = New System.Drawing.Font("Arial", 50) '文字字体
        xPos = 20
        yPos = 15

        imgSize = ModFunction.GetWordSize(Sub_Main.strCm, BmFont)
        ' Sized to the whole word in 50-point Arial so the coloured pieces drawn into it fit on
        ' one line.
        Bitmap = New Bitmap(CInt(imgSize.Width), CInt(imgSize.Height))

        Select Case Sub_Main.ckLb
            Case Sub_Main.ckType.dcfj, Sub_Main.ckType.zhck, Sub_Main.ckType.fldc
                ' dcfj rows carry their split in column 3. Other types use strFj from Dczdfj, or
                ' the whole word when no split was found, and store it in column 2 for later
                ' drawing.
                If Sub_Main.ckLb = Sub_Main.ckType.dcfj Then
                    Sub_Main.strFj = Sub_Main.arrCk(getMc, 3)
                Else
                    If Sub_Main.strFj = Nothing Then
                        Sub_Main.strFj = Sub_Main.strCm
                    End If
                    Sub_Main.arrCk(getMc, 2) = Sub_Main.strFj
                End If
                Dim wordParts() As String
                wordParts = Sub_Main.strFj.Split("+")
                Dim minIndex As Integer
                Dim PyN As SizeF
                Dim bmG As Graphics

                bmG = Graphics.FromImage(Bitmap)
                bmG.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                minIndex = 0
                For i As Integer = 0 To wordParts.Length - 1
                    arrCb = wordParts(i)
                    If i = 0 Then
                        minIndex = 0
                    Else
                        PyN = ModFunction.GetWordSize(wordParts(i - 1), BmFont)
                        ' Each piece starts at the previous start plus that piece's measured
                        ' width, minus 28, plus i. If "un" measures 70 pixels, "kind" starts at 0
                        ' + 70 − 28 + 1 = 43. Assigning to the Integer minIndex rounds the
                        ' fractional width.
                        minIndex = minIndex + (PyN.Width - 28 + i)
                    End If
                    ' fshb supplies one brush per piece by index, so it needs at least as many
                    ' entries as strFj has pieces.
                    bmG.DrawString(arrCb, BmFont, Sub_Main.fshb(i), minIndex, 0)
                Next
                ' In "cs" mode the heading bitmap is also kept in sjdcImg, so this method must not
                ' dispose it.
                If Sub_Main.sjfs = "cs" Then
                    Sub_Main.sjdcImg.Add(Bitmap)
                End If
                Dim jmWidth, jmHeight As Integer
                ' The heading is drawn at half size: a 400×80 bitmap is scaled into a 200×40 area
                ' at (20, 15).
                jmWidth = Bitmap.Width / 2
                jmHeight = Bitmap.Height / 2
                Tyg.DrawImage(Bitmap, New Rectangle(xPos, yPos, jmWidth, jmHeight), New Rectangle(0, 0, Bitmap.Width, Bitmap.Height), GraphicsUnit.Pixel)
                bmG.Dispose()
            Case Sub_Main.ckType.yyqz, Sub_Main.ckType.yyhz, Sub_Main.ckType.yycg
                Tyg.DrawString(Sub_Main.strCm, BmFont, Sub_Main.fshb(0), xPos, 5)

            Case Sub_Main.ckType.zhcz
                BmFont = New Font("Arial", 30)
                Tyg.DrawString(Sub_Main.strCm, BmFont, Sub_Main.fshb(0), xPos, yPos)

            Case Sub_Main.ckType.yydj, Sub_Main.ckType.yycy, Sub_Main.ckType.cyyy
                Tyg.DrawImage(My.Resources.喇叭图标, 0, 0)
                BmFont = New Font("宋体", 20)
                Dim strCy As String
                ' Sentence entries keep the sentence and its translation in strCm, separated at
                ' the first "+". Without a "+", InStr returns 0, Mid receives a length of −1 and
                ' throws.
                strCy = Mid(Sub_Main.strCm, 1, InStr(Sub_Main.strCm, "+") - 1)
                Dim rect As New Rectangle(0, 130, bitmapWidth, 100)
                Tyg.DrawString(strCy, BmFont, Brushes.Aqua, rect, drawFormat)
                strCy = Mid(Sub_Main.strCm, InStr(Sub_Main.strCm, "+") + 1)
                BmFont = New Font("宋体", 15)
                rect = New Rectangle(0, 220, bitmapWidth, 100)
                Tyg.DrawString(strCy, BmFont, Brushes.Yellow, rect, drawFormat)
                Tyg.Dispose()
                Tyg = Nothing
                ' This early exit skips the meaning line and the piece listing drawn below.
                Exit Sub
        End Select

        imgSize = ModFunction.GetWordSize(Sub_Main.strCm, BmFont)
        xPos = 20
        ' The meaning line is placed using the heading font, 30 point for zhcz and 50 point
        ' otherwise. caSize takes its height from that font before BmFont switches to 15 point.
        yPos = imgSize.Height + 3
        Dim vdWord As String
        Bitmap = Nothing
        Dim caSize As New RectangleF(xPos, yPos, bitmapWidth - xPos - 30, BmFont.Height)
        BmFont = New Font("宋体", 15) '文字字体
        If Sub_Main.ckLb = Sub_Main.ckType.dcfj Then
            ' For dcfj the line shows column 1 followed by column 2, two spaces apart.
            vdWord = Trim(Sub_Main.arrCk(getMc, 1)) & Space(2) & Sub_Main.arrCk(getMc, 2)
        ElseIf Sub_Main.ckLb = Sub_Main.ckType.zhck Then
            vdWord = Trim(Sub_Main.arrCk(getMc, 1))
        ElseIf Sub_Main.ckLb = Sub_Main.ckType.zhcz Then
            caSize.Offset(0, 20)
            vdWord = Trim(Sub_Main.arrCk(getMc, 1))
            BmFont = New Font("宋体", 25) '文字字体
        Else
            vdWord = Trim(Sub_Main.arrCk(getMc, 1))
        End If
        Tyg.DrawString(vdWord, BmFont, Brushes.Aqua, caSize, drawFormat)

        If Sub_Main.ckLb = Sub_Main.ckType.dcfj Or Sub_Main.ckLb = Sub_Main.ckType.zhck Or Sub_Main.ckLb = Sub_Main.ckType.fldc Then
            yPos = yPos + BmFont.Height + 10
            Tyg.DrawLine(Pens.Green, New Point(0, yPos), New Point(Sub_Main.MeForm.PictureBox1.Width, yPos))
            xPos = 10
            yPos = yPos + 10
            BmFont = New Font("Arial", 15) '文字字体
            Select Case Sub_Main.ckLb
                Case Sub_Main.ckType.dcfj, Sub_Main.ckType.zhck, Sub_Main.ckType.fldc
                    If Sub_Main.strFj <> Nothing Then
                        If InStr(Sub_Main.strFj, "+") > 0 Then
                            Dim strWord() As String, strCz() As String
                            strWord = Sub_Main.strFj.Split("+")
                            ' strCz is split alongside strFj and indexed by the same i, so
                            ' GetFjczy must have run on the current split. With fewer meanings
                            ' than pieces, the index goes out of range.
                            strCz = Sub_Main.strCz.Split("+")
                            For i As Integer = 0 To strWord.Length - 1
                                arrCb = strWord(i)
                                yPos = yPos + 50
                                Tyg.DrawString(arrCb, BmFont, Brushes.White, xPos, yPos)

                                arrCb = strCz(i)
                                imgSize = ModFunction.GetWordSize(strWord(i), BmFont)

                                caSize = New RectangleF(xPos + imgSize.Width + 10, yPos + 5, bitmapWidth - xPos - imgSize.Width - 10, BmFont.Height * 2)
                                Tyg.DrawString(arrCb, New Font("宋体", 12), Brushes.White, caSize, drawFormat)
                            Next
                        End If
                    End If
            End Select
            If Sub_Main.ckLb = Sub_Main.ckType.dcfj Then
                arrCb = Sub_Main.arrCk(getMc, 4)
                xPos = 10
                yPos = yPos + 60
                caSize = New RectangleF(xPos, yPos, bitmapWidth - xPos - 10, BmFont.Height * 2)
                Tyg.DrawString(arrCb, New Font("宋体", 12, FontStyle.Bold), Brushes.Yellow, caSize, drawFormat)
            End If
        ElseIf Sub_Main.ckLb = Sub_Main.ckType.yyqz Or Sub_Main.ckLb = Sub_Main.ckType.yyhz Or Sub_Main.ckLb = Sub_Main.ckType.yycg Or Sub_Main.ckLb = Sub_Main.ckType.zhcz Then
            xPos = 10
            yPos = yPos + BmFont.Height + 20 + 30
            Tyg.DrawLine(Pens.Green, New Point(0, yPos), New Point(Sub_Main.MeForm.PictureBox1.Width, yPos))
            yPos = yPos + 30
            If InStr(Sub_Main.strCm, " ") > 0 And Sub_Main.strFj <> Nothing Then
                Tyg.DrawLine(Pens.Green, New Point(0, yPos + 80), New Point(Sub_Main.MeForm.PictureBox1.Width, yPos + 80))
                Tyg.DrawString(Sub_Main.strFj, New Font("宋体", 14, FontStyle.Bold), Brushes.Yellow, xPos, yPos + 100)
            Else
                If Sub_Main.ckLb <> Sub_Main.ckType.zhcz Then

                    ' The heading is prefixed onto the shared Sub_Main.strCz itself, so the
                    ' changed value remains after this method returns.
                    Sub_Main.strCz = "词缀例词：" & vbCrLf & Sub_Main.strCz
                    Tyg.DrawString(Sub_Main.strCz, New Font("宋体", 12, FontStyle.Bold), Brushes.Aqua, xPos, yPos)
                    If Sub_Main.strFj <> Nothing Then
                        Tyg.DrawString(Sub_Main.strFj, New Font("宋体", 12, FontStyle.Bold), Brushes.Aqua, bitmapWidth / 2 + 50, yPos)
                    End If
                End If
            End If
        End If

        Tyg.Dispose()
        Tyg = Nothing
    End Sub
    ''' <summary>
    ''' Draws the full analysis card. It shows the coloured pieces of strFj with strCy beside them,
    ''' each piece with its meaning from strCz, then the optional heading jyc with its "+"-separated
    ''' notes jycy, and finally the antonym pairs fyc. strFj and strCz are split without a Nothing
    ''' check, so Dczdfj and GetFjczy must have filled them.
    ''' </summary>
    Friend Sub DrawDczx(ByVal strCy As String, ByVal jyc As String, ByVal jycy As String, ByVal fyc As String)
        Dim bitmapWidth As Integer '图片宽
        Dim bitmapHeight As Integer '图片高
        Dim BmFont As Font '文字字体
        Dim arrKzd() As String
        Dim arrVbFj() As String
        Dim drawFormat As StringFormat
        Dim Tyg As Graphics '创建一个画板
        Dim xPos, yPos As Integer
        Dim caRect As RectangleF
        Dim arrCa() As String
        Dim arrCb As String
        Dim imgSize As SizeF

        bitmapWidth = Sub_Main.MeForm.PictureBox1.Width  '图片宽
        bitmapHeight = Sub_Main.MeForm.PictureBox1.Height '图片高
        Sub_Main.pictureTextImg = New Bitmap(bitmapWidth, bitmapHeight) '创建一张图片
        Tyg = Graphics.FromImage(Sub_Main.pictureTextImg)
        Tyg.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' backImg is cleared first, so every call rebuilds the background from the dcyyBj resource
        ' and sets it as the BackgroundImage. The card itself gets no background drawn into it.
        Sub_Main.backImg = Nothing
        If Sub_Main.backImg Is Nothing Then
            Sub_Main.backImg = New Bitmap(bitmapWidth, bitmapHeight) '创建一张图片
            Dim grx As Graphics = Graphics.FromImage(Sub_Main.backImg)
            grx.DrawImage(My.Resources.dcyyBj, 0, 0, bitmapWidth, bitmapHeight)
            grx.Dispose()
            Sub_Main.MeForm.PictureBox1.BackgroundImage = Sub_Main.backImg
        Else
            Tyg.DrawImage(Sub_Main.backImg, 0, 0, bitmapWidth, bitmapHeight)
        End If
        '画上用户名称
        imgSize = ModFunction.GetWordSize(Sub_Main.upUser, New Font("宋体", 12))
        Tyg.DrawString(Sub_Main.upUser, New Font("宋体", 12), Brushes.Blue, bitmapWidth - imgSize.Width - 10, bitmapHeight - imgSize.Height - 10)
        BmFont = New System.Drawing.Font("Arial", 20) '文字字体
        xPos = 20
        yPos = 15
        arrVbFj = Sub_Main.strFj.Split("+")

        For i As Integer = 0 To arrVbFj.Length - 1
            arrCb = arrVbFj(i)
            If i = 0 Then
                imgSize = New SizeF(0, 0)
            Else
                imgSize = ModFunction.GetWordSize(arrVbFj(i - 1), BmFont)
            End If
            ' Starting from x = 20, each step adds the previous piece's measured width minus 14
            ' plus i. The first piece lands at 20 + (0 − 14 + 0) = 6; after a 60-pixel piece, the
            ' second lands at 6 + 60 − 14 + 1 = 53.
            xPos = xPos + (imgSize.Width - 14 + i)
            Tyg.DrawString(arrCb, BmFont, Sub_Main.fshb(i), xPos, yPos)
        Next

        imgSize = ModFunction.GetWordSize(Sub_Main.strCm, BmFont) '动态计算位置
        xPos = 20 + imgSize.Width '动态计算位置
        caRect = New RectangleF(xPos + 10, yPos + 10, bitmapWidth - xPos - 30, BmFont.Height * 2)
        drawFormat = New StringFormat
        drawFormat.Alignment = StringAlignment.Near
        Tyg.DrawString(strCy, New Font("宋体", 12), Brushes.Aqua, caRect, drawFormat)

        yPos = yPos + BmFont.Height + 10
        Tyg.DrawLine(Pens.Green, New Point(0, yPos), New Point(Sub_Main.MeForm.PictureBox1.Width, yPos))
        xPos = 10
        ' The piece list counts down from the heading font's height again, not from the divider,
        ' so the first piece lands 50 pixels below that height.
        yPos = BmFont.Height
        BmFont = New Font("Arial", 15) '文字字体
        arrKzd = Sub_Main.strCz.Split("+")

        ' A single piece yields a single meaning, so the per-piece listing appears only when strCz
        ' contains a "+".
        If arrKzd.Length > 1 Then
            For i As Integer = 0 To arrVbFj.Length - 1
                arrCb = arrVbFj(i)
                yPos = yPos + 50
                Tyg.DrawString(arrCb, BmFont, Brushes.White, xPos, yPos)
                arrCb = arrKzd(i)
                imgSize = ModFunction.GetWordSize(arrVbFj(i), BmFont)

                caRect = New RectangleF(xPos + imgSize.Width + 10, yPos + 5, bitmapWidth - xPos - imgSize.Width - 10, BmFont.Height * 2)
                Tyg.DrawString(arrCb, New Font("宋体", 12), Brushes.White, caRect, drawFormat)
            Next

        End If

        If jyc <> Nothing Then

            yPos = yPos + 50
            BmFont = New Font("宋体", 12) '文字字体
            Tyg.DrawString(jyc, BmFont, Brushes.Yellow, xPos, yPos)
            yPos = yPos + 40
            BmFont = New Font("宋体", 10) '文字字体
            arrCa = jycy.Split("+")
            Dim rowNum As Integer = 1
            For i As Integer = 0 To UBound(arrCa)
                arrCb = arrCa(i)
                imgSize = ModFunction.GetWordSize(arrCb, BmFont)
                If imgSize.Width > bitmapWidth - 20 Then
                    ' A note wider than the card gets extra rows: 1000 pixels of text on a
                    ' 500-pixel card gives 1 + 1000 \ 480 = 3 rows, and the next note starts that
                    ' many line heights lower.
                    rowNum = 1 + imgSize.Width \ (bitmapWidth - 20)
                Else
                    rowNum = 1
                End If
                caRect = New RectangleF(xPos, yPos, bitmapWidth - 10, imgSize.Height * rowNum)
                Tyg.DrawString(arrCb, BmFont, Brushes.White, caRect, drawFormat)
                yPos = yPos + caRect.Height
            Next

        End If

        If fyc <> Nothing Then
            yPos = yPos + 20
            BmFont = New Font("宋体", 12)
            Tyg.DrawString("可能的反义词对：" & vbCrLf & fyc, BmFont, Brushes.Yellow, xPos, yPos)
        End If

        Tyg.Dispose()
        Tyg = Nothing

    End Sub
    ''' <summary>
    ''' Downloads u and decodes it according to bm: "utf-8" as UTF-8, and "gb2312" with
    ''' Encoding.Default, the system's ANSI code page, which decodes GB2312 correctly only where
    ''' that is the system code page. Any other bm value, or any download error, returns an empty
    ''' string.
    ''' </summary>
    Public Function gethtml(ByVal u As String, ByVal bm As String) As String
        Dim wc As New System.Net.WebClient
        Dim re As String = ""
        Try
            If bm = "utf-8" Then
                re = System.Text.Encoding.UTF8.GetString(wc.DownloadData(u))
            ElseIf bm = "gb2312" Then
                re = System.Text.Encoding.Default.GetString(wc.DownloadData(u))
            End If
            Return re
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Moves souFile to desFile only when the target does not exist. When the target exists, the
    ''' source is deleted and the existing target kept; a missing source does nothing.
    ''' </summary>
    Public Sub FileRename(ByVal souFile As String, ByVal desFile As String)
        '对目录方式，将不能直接重命名，在此用将源文件转移的方式
        If IO.File.Exists(souFile) = True Then
            If IO.File.Exists(desFile) = False Then
                Rename(souFile, desFile)
            Else
                IO.File.Delete(souFile)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns a copy of myBitmapIn with myWord drawn 30 pixels right of myPoint. The text is drawn
    ''' as offset layered strokes, then once more filled with the picture's own pixels from under
    ''' the text. The myFont argument is replaced by a size chosen from the picture area. The caller
    ''' owns the returned bitmap; the input is only read.
    ''' </summary>
    Public Function DrawWordImg(ByVal myBitmapIn As Bitmap, _
            ByVal myWord As String, _
            ByVal myFont As Font, _
            ByVal myPoint As Point, _
            ByVal blnNx As Boolean) As Bitmap
        Dim textureBitmap As Bitmap

        Dim imgArea As Integer
        '动态确定字体大小
        imgArea = myBitmapIn.Width * myBitmapIn.Height
        ' The size steps by pixel count: up to 288,000 pixels gives 20 point, up to 480,000 gives
        ' 30, and anything larger gives 40. A 640×480 picture has 307,200 pixels and so gets 30
        ' point.
        If imgArea <= 400 * 240 * 3 Then
            myFont = New Font("隶书", 20)
        ElseIf imgArea <= 400 * 400 * 3 Then
            myFont = New Font("隶书", 30)

        Else
            myFont = New Font("隶书", 40)
        End If
        '新定义一个位图
        Dim Width As Integer = myBitmapIn.Width
        Dim Height As Integer = myBitmapIn.Height
        Dim myBitmapOut As Bitmap = New Bitmap(Width, Height)
        Dim g As Graphics = Graphics.FromImage(myBitmapOut)
        Dim wordSize As SizeF = g.MeasureString(myWord, myFont)
        Dim brush1 As Brush = Brushes.Black
        Dim brush2 As Brush = Brushes.White
        Dim brush3 As Brush = New SolidBrush(Color.FromArgb(80, 255, 255, 255))

        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        g.DrawImage(myBitmapIn, 0, 0, Width, Height)
        Width = myPoint.X + 30
        Height = myPoint.Y
        ' With blnNx False, a faint white stroke goes 2 pixels right and down, a white one 1
        ' pixel, and a black one 2 pixels up and left. With True, only a faint white stroke
        ' up-left and a black one down-right are drawn.
        If blnNx = False Then
            g.DrawString(myWord, myFont, brush3, Width + 2, Height + 2)
            g.DrawString(myWord, myFont, brush2, Width + 1, Height + 1)
            g.DrawString(myWord, myFont, brush1, Width - 2, Height - 2)
        Else
            g.DrawString(myWord, myFont, brush3, Width - 1, Height - 1)
            g.DrawString(myWord, myFont, brush1, Width + 2, Height + 2)
        End If
        Dim cxWidth As Integer = wordSize.Width
        Dim cxHeight As Integer = wordSize.Height

        Dim rectangle1 As Rectangle
        Dim rectangle2 As Rectangle

        rectangle1 = New Rectangle(0, 0, cxWidth, cxHeight)
        ' rectangle2 is the area under the text in the source picture. Copying it into
        ' textureBitmap lets the last DrawString fill the letters with that part of the image.
        rectangle2 = New Rectangle(Width, Height, cxWidth, cxHeight)

        textureBitmap = New Bitmap(cxWidth, cxHeight)

        Dim textureGraphics As System.Drawing.Graphics = Graphics.FromImage(textureBitmap)
        textureGraphics.DrawImage(myBitmapIn, rectangle1, rectangle2, GraphicsUnit.Pixel)

        Dim brush As TextureBrush = New TextureBrush(textureBitmap)
        g.DrawString(myWord, myFont, brush, Width, Height)
        DrawWordImg = myBitmapOut
        ' Brushes.Black and Brushes.White are shared system brushes and are left alone; only
        ' brush3 and the texture brush created here are disposed.
        g.Dispose()
        g = Nothing
        textureGraphics.Dispose()
        textureGraphics = Nothing
        brush.Dispose()
        brush3.Dispose()
        textureBitmap.Dispose()
    End Function
    ''' <summary>
    ''' Streams URL into Filename in chunks; the request must answer within 5 seconds. GetResponse
    ''' runs before the file is opened, so a failed request leaves any existing file untouched. A
    ''' failure mid-transfer leaves a partial file, and errors reach the caller.
    ''' </summary>
    Friend Sub DownFile(ByVal URL As String, ByVal Filename As String)
        Dim myHttpWebRequest As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)
        myHttpWebRequest.Timeout = 5000  '   设置   连接超时时间 
        '   获得   HTTP   响应  
        Dim myHttpWebResponse As HttpWebResponse = CType(myHttpWebRequest.GetResponse(), HttpWebResponse)
        Dim receiveStream As Stream = myHttpWebResponse.GetResponseStream()
        '   创建本地文件写入流 
        Dim stream As Stream = New FileStream(Filename, FileMode.Create)
        Dim i As Integer
        ' New Byte(1024) declares the upper bound, so the buffer holds 1025 bytes. Read returns 0
        ' only at the end of the stream, which ends the loop.
        Dim by() As Byte = New Byte(1024) {}
        Try
            i = receiveStream.Read(by, 0, by.Length)
            While (i > 0)
                stream.Write(by, 0, i)
                i = receiveStream.Read(by, 0, by.Length)
            End While
        Finally
            stream.Close()
            receiveStream.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole response into memory before writing saveFile, so the file is created only
    ''' after the download completes; the request is allowed 60 seconds.
    ''' </summary>
    Friend Sub FileDown(ByVal URL As String, ByVal saveFile As String)
        Dim myHttpWebRequest As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)
        myHttpWebRequest.Timeout = 60000
        Dim myHttpWebResponse As HttpWebResponse = CType(myHttpWebRequest.GetResponse(), HttpWebResponse)
        Dim responseStream As Stream = myHttpWebResponse.GetResponseStream()

        Dim count As Integer, byteSize As Integer
        Dim by() As Byte = New Byte(2000000) {}
        count = by.Length
        byteSize = 0
        ' count is the room left in the buffer, and Read fills from byteSize onward. Once the
        ' first 2,000,001 bytes are full, the array grows to 4,000,002 and count becomes 2,000,001
        ' again.
        While count > 0
            Dim osize As Integer = responseStream.Read(by, byteSize, count)
            If osize = 0 Then
                Exit While
            End If
            byteSize = byteSize + osize

            count = count - osize
            ' A full buffer is doubled, so a longer file is read to its end.
            If count = 0 Then ReDim Preserve by(2 * by.Length - 1) : count = by.Length - byteSize
        End While
        Dim FileStream As New System.IO.FileStream(saveFile, IO.FileMode.Create, System.IO.FileAccess.Write)
        FileStream.Write(by, 0, byteSize)
        responseStream.Close()
        FileStream.Close()
    End Sub
    ''' <summary>
    ''' Returns the result of the WinINet connection check against a fixed public site: True when it
    ''' can be reached.
    ''' </summary>
    Friend Function NetLinked() As Boolean
        ' 检察是否联网
        Dim url As String = "http://www.baidu.com"
        Return Wininet.InternetCheckConnection(url, 1, 0)
    End Function
    ''' <summary>
    ''' Rebuilds a missing .mdb from its packed form. "data\jycb.mdb" maps to "data\jycb.rar", which
    ''' JmjmFile processes with fixed arguments. "data\jycbme.rar" is then unpacked into the data
    ''' folder. A False from either step returns False at once. An exception deletes the me.rar
    ''' file, beeps and returns False.
    ''' </summary>
    Friend Function FileJmJys(ByVal fileName As String) As Boolean

        Dim flJys As String = Nothing
        Dim zipFileName As String = Nothing
        Try
            Dim ifJm As Boolean
            flJys = Replace(fileName, ".mdb", ".rar")
            ifJm = ModFunction.JmjmFile(flJys, "dcyyWord", "out")
            If ifJm = False Then
                Return False
            End If
            zipFileName = Replace(flJys, ".rar", "me.rar")
            ifJm = ClsZip.UnZipFile(zipFileName, Sub_Main.DirPath & "data\")
            If ifJm = False Then
                Return False
            End If
        Catch ex As Exception
            If IO.File.Exists(zipFileName) Then IO.File.Delete(zipFileName)
            Beep()
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Runs sql against dataName and leaves the rows in Sub_Main.MdbTable, with MdbRow on the first
    ''' row. A missing file is unpacked first by FileJmJys. Whether the query succeeds or fails, the
    ''' unpacked .mdb and its me.rar are deleted afterwards, so every call unpacks again.
    ''' </summary>
    Public Function DataSeek(ByVal dataName As String, ByVal strTable As String, ByVal sql As String) As Boolean
        Dim blnJm As Boolean, delFile As String
        Dim strCon As String = Nothing
        If IO.File.Exists(dataName) = False Then
            blnJm = FileJmJys(dataName)
            If blnJm = False Then Return False
        End If
        Try
            Dim ds As New DataSet
            strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = YOUR_DB_PASSWORD" & strTable & ";Data Source = " & dataName
            Dim dtCon As New Jet.OleDbConnection(strCon) '连接到数据源 
            Dim ad As New Jet.OleDbDataAdapter(sql, dtCon)
            ad.Fill(ds, strTable)
            Try
                ' The previous table's rows are cleared before the new table takes its place. The
                ' Try covers a MdbTable that has not been set yet.
                Sub_Main.MdbTable.Rows.Clear()
            Catch ex As Exception

            End Try
            Sub_Main.MdbTable = ds.Tables(0)
            ' Rows(0) throws on an empty result, sending an empty query into the Catch, so the
            ' method returns False. MdbTable has already been replaced by the empty table, so
            ' callers also see Rows.Count = 0.
            Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(0)
            dtCon.Close()
            blnJm = True
        Catch ex As Exception
            Try
                If IO.File.Exists(dataName) Then IO.File.Delete(dataName)
                delFile = Replace(dataName, ".mdb", "me.rar")
                If IO.File.Exists(delFile) Then IO.File.Delete(delFile)
            Catch myex As Exception

            End Try
            Return False
        End Try
        If IO.File.Exists(dataName) Then IO.File.Delete(dataName)
        delFile = Replace(dataName, ".mdb", "me.rar")
        If IO.File.Exists(delFile) Then IO.File.Delete(delFile)
        Return blnJm
    End Function
    ''' <summary>
    ''' Copies column 0 of each row into arrData. In "趣味" mode on the hzck table, each entry instead
    ''' joins column 2 directly to column 0, then adds columns 1, 3 and 4 separated by commas. A
    ''' failed query sets the status text and returns False.
    ''' </summary>
    Friend Function GetArrData(ByRef arrData() As String, ByVal strData As String, ByVal tableName As String, ByVal strSql As String) As Boolean
        Dim dtNum As Integer
        Dim blnFind As Boolean
        Dim i As Integer
        blnFind = DataSeek(strData, tableName, strSql)
        If blnFind = True Then
            dtNum = Sub_Main.MdbTable.Rows.Count
            If dtNum > 0 Then
                ReDim arrData(dtNum - 1)
                If Sub_Main.CxFs = "趣味" And tableName = "hzck" Then
                    For i = 0 To dtNum - 1
                        Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(i)
                        arrData(i) = Sub_Main.MdbRow(2) & Sub_Main.MdbRow(0) & "," & Sub_Main.MdbRow(1) & "," & Sub_Main.MdbRow(3) & "," & Sub_Main.MdbRow(4)
                    Next
                Else
                    For i = 0 To dtNum - 1
                        Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(i)
                        arrData(i) = Sub_Main.MdbRow(0)
                    Next
                End If
                ' The shared table is emptied after copying, so these rows survive only in
                ' arrData.
                Sub_Main.MdbTable.Rows.Clear()
            Else
                Sub_Main.MeForm.mnuText.Text = "没有查到数据！"
                ReDim arrData(0)
                Return True
            End If
        Else
            Sub_Main.MeForm.mnuText.Text = "基本数据查询失败！"
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns a copy of inputImage in which every pixel that is not fully transparent takes alpha
    ''' alp, while fully transparent pixels stay transparent. On any error the original image is
    ''' returned unchanged.
    ''' </summary>
    Friend Function DrawTransImage(ByVal inputImage As Image, ByVal alp As Byte) As Image
        Try
            ' New Bitmap(Image) makes a 32-bit ARGB copy, four bytes per pixel stored as B, G, R,
            ' A. The step-4 loop relies on this layout to find alpha at offset 3; with alp = 128,
            ' visible pixels become about half transparent.
            Dim BmpTemp As Bitmap = New Bitmap(inputImage)
            '加载处理数据 
            Dim bmData As System.Drawing.Imaging.BitmapData
            Dim Width As Integer = BmpTemp.Width
            Dim height As Integer = BmpTemp.Height
            Dim rect As Rectangle = New Rectangle(0, 0, Width, height)
            bmData = BmpTemp.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadWrite, BmpTemp.PixelFormat)
            Dim mScan0 As IntPtr = bmData.Scan0
            '获取图像参数
            Dim k As Integer = bmData.Stride * height
            Dim rgbValues(k - 1) As Byte
            '复制图像

            Runtime.InteropServices.Marshal.Copy(mScan0, rgbValues, 0, k)
            ' Stopping at Length − 4 keeps i + 3 inside the array.
            For i As Integer = 0 To rgbValues.Length - 4 Step 4
                If rgbValues(i + 3) > 0 Then
                    rgbValues(i + 3) = alp
                End If
            Next
            Runtime.InteropServices.Marshal.Copy(rgbValues, 0, mScan0, k)
            BmpTemp.UnlockBits(bmData)
            DrawTransImage = BmpTemp
        Catch ex As Exception
            DrawTransImage = inputImage
        End Try
    End Function
    ''' <summary>
    ''' Reads netFile line by line into textArray and returns True. Reading stops at the end of the
    ''' stream or at the first empty line, so any lines after a blank one are dropped. With no
    ''' lines, textArray becomes an empty array. Any error returns False and leaves textArray as it
    ''' was.
    ''' </summary>
    Friend Function NetFileReadToArray(ByVal netFile As String, ByRef textArray() As String) As Boolean
        '用流读取一参数文件，将一行内容存在一个数组元素中
        Dim oTextArray As New Collection
        Try
            Dim myWebclient As System.Net.WebClient
            myWebclient = New System.Net.WebClient
            Dim myStream As System.IO.Stream = myWebclient.OpenRead(netFile)
            Dim myStreamReader As New System.IO.StreamReader(myStream)
            Dim tempString As String
            Do
                tempString = myStreamReader.ReadLine
                If tempString = "" Or tempString = Nothing Then Exit Do
                oTextArray.Add(tempString)
            Loop
            myStream.Close()
            myStreamReader.Close()
            Dim tempLen As Integer
            tempLen = oTextArray.Count
            ReDim textArray(tempLen - 1)
            For tempInt As Integer = 1 To tempLen
                textArray(tempInt - 1) = oTextArray(tempInt)
            Next
            oTextArray.Clear()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Marks the copy as registered when a request for a file named after GetMachineId's value gets
    ''' any response within 5 seconds. An error status or a timeout throws from GetResponse and
    ''' counts as unregistered. The window title shows the result, and the return value is always
    ''' True.
    ''' </summary>
    Friend Function RegCheck() As Boolean
        Sub_Main.jqm = ModFunction.GetMachineId()
        Dim filePath As String
        filePath = "http://www.wordfriend.example/dcyy/user/" & Sub_Main.jqm & ".txt"
        Dim WReq As System.Net.WebRequest = System.Net.WebRequest.Create(filePath)
        Dim wRep As System.Net.WebResponse
        WReq.Timeout = 5000
        Try
            wRep = WReq.GetResponse
            Sub_Main.blnReg = True
        Catch ex As Exception
            Sub_Main.blnReg = False
        End Try
        If Sub_Main.blnReg = True Then
            Sub_Main.MeForm.Text = "单词益友 " & Sub_Main.NetBbh & " - 注册版"
        Else
            Sub_Main.MeForm.Text = "单词益友 " & Sub_Main.NetBbh & " - 未注册版"
        End If
        Return True
    End Function
    Friend Sub GetUpInfo()
        '从网上下载各版本信息
        Dim netFile As String
        Dim netArr() As String = Nothing
        Dim slIndex As Short
        Dim jlup As String
        netFile = "http://www.wordfriend.example/dcyy/bbh.txt "
        Dim nfg As Boolean = NetFileReadToArray(netFile, netArr)
        If nfg = False Then
            Sub_Main.netLink = False
            Exit Sub
        End If
        jlup = netArr(0)
        Sub_Main.NetBbh = Mid(jlup, 1, InStr(jlup, ",") - 1)
        ' The text after the comma is converted to Boolean, so it must read "True", "False" or a
        ' number; anything else throws.
        Sub_Main.blnReg = Mid(jlup, InStr(jlup, ",") + 1)
        Sub_Main.BaiduTpID = netArr(2)
        Dim tempTr As String = netArr(3)
        slIndex = InStr(tempTr, ",")
        Sub_Main.BaiduTpArr = Mid(tempTr, slIndex + 1)
        Sub_Main.BdBbh = ModFunction.ReadXml(Sub_Main.DirPath & "data\config.xml", "版本号", "title")
        If Sub_Main.BdBbh = "" Then
            MsgBox("配置文件" & Sub_Main.DirPath & "data\config.xml 损坏，请恢复或重新安装！", MsgBoxStyle.Information, "友情提示")
            End
        End If
        ' Val reads the leading number, so "3.2" against "3.5" compares 3.2 < 3.5. A local version
        ' that does not start with a number gives 0 and skips the update check.
        If Val(Sub_Main.BdBbh) > 0 Then
            If Val(Sub_Main.BdBbh) < Val(Sub_Main.NetBbh) Then
                Dim updateStr As IO.StreamWriter
                ' up.txt is written before the user is asked, and it is deleted again only if the
                ' user declines.
                updateStr = New IO.StreamWriter(Sub_Main.DirPath & "up.txt", False, System.Text.Encoding.UTF8)
                For i As Integer = 0 To netArr.Length - 1
                    updateStr.WriteLine(netArr(i))
                Next
                updateStr.Close()
                updateStr = Nothing
                slIndex = MsgBox("有新版本，是否马上更新？", MsgBoxStyle.YesNo, "提示")
                If slIndex = vbYes Then
                    Dim Updatefile As String
                    Updatefile = Sub_Main.DirPath & "dcyyGx.exe"
                    If File.Exists(Updatefile) = True Then
                        MsgBox("为了更新数据，程序将暂时退出！", MsgBoxStyle.Information, "友情提示")
                        Dim myProc As New Process()
                        myProc.StartInfo.FileName = Updatefile
                        myProc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden   '   隐藏运行,不出现界面
                        myProc.StartInfo.CreateNoWindow = True
                        myProc.Start()
                        Sub_Main.MeForm.Close()
                        End
                    Else
                        Sub_Main.MeForm.mnuText.Text = "文件- dcyyGx.exe 丢失，不能更新！"
                    End If
                Else
                    Try
                        IO.File.Delete(Sub_Main.DirPath & "up.txt")
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
        netArr = Nothing
    End Sub
    ''' <summary>
    ''' Collects the word's leading pieces of 1 to length − 2 letters that are known prefixes, roots
    ''' or words, leaving at least two letters after each, and returns them longest first. A
    ''' one-letter head counts only as a prefix. From four letters on, a head also counts when it
    ''' plus "e" is a listed word, and the head itself is stored, not the "e" form. When nothing is
    ''' found, tempQz is left as passed.
    ''' </summary>
    Friend Sub GetQzxl(ByVal dqCm As String, ByRef tempQz() As String)
        Dim templist As New ArrayList
        Dim i, j, jcIndex As Integer
        Dim strCg As String
        For i = 1 To dqCm.Length - 2
            strCg = Mid(dqCm, 1, i)
            j = Array.IndexOf(Sub_Main.arrQzcm, strCg)
            If j >= 0 Then
                templist.Add(Sub_Main.arrQzcm(j))   '找到为前缀,完全一样的，但不包括'+'的前缀，
            ElseIf i >= 2 Then
                j = Array.IndexOf(Sub_Main.arrCgcm, strCg)
                If j >= 0 Then
                    templist.Add(Sub_Main.arrCgcm(j))

                Else
                    j = Array.IndexOf(Sub_Main.arrZhcm, strCg)
                    If j >= 0 Then
                        templist.Add(Sub_Main.arrZhcm(j))

                    ElseIf i >= 4 Then
                        '就算是复合词，也允许后面结尾的单词加个.e.的
                        j = Array.IndexOf(Sub_Main.arrZhcm, strCg & "e")
                        If j >= 0 Then
                            templist.Add(strCg)
                        End If
                    End If
                End If
            End If
        Next

        jcIndex = templist.Count
        If jcIndex > 0 Then
            Dim pxNum() As Integer
            ReDim pxNum(jcIndex - 1)
            ReDim tempQz(jcIndex - 1)

            '把长度与数位关联起来，成为Reverse 从大到小排序
            For i = 0 To jcIndex - 1
                tempQz(i) = templist(i)
                ' Array.Sort orders the keys (100 − length) ascending and moves the strings with
                ' them, so longer pieces come first. Lengths 2, 5 and 3 get keys 98, 95 and 97,
                ' and sort to the order 5, 3, 2.
                pxNum(i) = 100 - tempQz(i).Length
            Next
            Array.Sort(pxNum, tempQz)
        End If
        templist.Clear()
    End Sub
    ''' <summary>
    ''' Works like GetQzxl but from the end of the word. It collects trailing pieces of 1 to length
    ''' − 2 letters; a one-letter tail counts only as a suffix, longer tails as suffix, root or
    ''' word, and there is no "e" retry.
    ''' </summary>
    Friend Sub GetHzxl(ByVal dqCm As String, ByRef tempHz() As String)
        Dim templist As New ArrayList
        Dim i, j, jcIndex As Integer
        Dim strCg As String
        For i = 1 To dqCm.Length - 2
            strCg = Right(dqCm, i)
            j = Array.IndexOf(Sub_Main.arrHzcm, strCg)
            If j >= 0 Then
                templist.Add(Sub_Main.arrHzcm(j))

            ElseIf i >= 2 Then
                j = Array.IndexOf(Sub_Main.arrCgcm, strCg)
                If j >= 0 Then
                    templist.Add(Sub_Main.arrCgcm(j))
                Else
                    j = Array.IndexOf(Sub_Main.arrZhcm, strCg)
                    If j >= 0 Then
                        templist.Add(Sub_Main.arrZhcm(j))
                    End If
                End If
            End If
        Next
        jcIndex = templist.Count
        If jcIndex > 0 Then
            Dim pxNum() As Integer
            ReDim pxNum(jcIndex - 1)
            ReDim tempHz(jcIndex - 1)

            For i = 0 To jcIndex - 1
                tempHz(i) = templist(i)
                pxNum(i) = 100 - tempHz(i).Length
            Next
            Array.Sort(pxNum, tempHz)
        End If
        templist.Clear()
    End Sub
    ''' <summary>
    ''' Lists root candidates at the start of a middle part, from two letters up to its whole
    ''' length, longest first. From four letters on, a miss retries with "e" appended and stores
    ''' that longer form. A whole part of two or three letters that matches nothing is still
    ''' returned as itself, so Dczdfj always gets at least one candidate for such a middle.
    ''' </summary>
    Friend Sub GetCgxl(ByVal dqCm As String, ByRef tempCg() As String)
        '词干小，则长的在前，所以，长的要先在
        Dim templist As New ArrayList
        Dim i, j, jcIndex As Integer
        Dim strCg As String
        For i = 2 To dqCm.Length
            strCg = Mid(dqCm, 1, i)
            j = Array.IndexOf(Sub_Main.arrCgcm, strCg)
            If j >= 0 Then
                templist.Add(Sub_Main.arrCgcm(j))
            Else
                j = Array.IndexOf(Sub_Main.arrZhcm, strCg)
                If j < 0 Then
                    If strCg.Length >= 4 Then
                        j = Array.IndexOf(Sub_Main.arrZhcm, strCg & "e")
                        If j >= 0 Then
                            templist.Add(Sub_Main.arrZhcm(j))
                        End If
                    Else
                        If i = dqCm.Length Then
                            templist.Add(strCg)
                        End If
                    End If
                Else
                    templist.Add(Sub_Main.arrZhcm(j))
                End If
            End If
        Next
        jcIndex = templist.Count
        If jcIndex > 0 Then
            Dim pxNum() As Integer
            ReDim pxNum(jcIndex - 1)
            ReDim tempCg(jcIndex - 1)

            '把长度与数位关联起来，成为Reverse 从大到小排序
            For i = 0 To jcIndex - 1
                tempCg(i) = templist(i)
                ' An "e" form is one letter longer than its prefix, so it can tie with the next
                ' length's candidate, and Array.Sort gives tied keys no fixed order.
                pxNum(i) = 100 - tempCg(i).Length
            Next
            Array.Sort(pxNum, tempCg)
        End If
        templist.Clear()
    End Sub
    ''' <summary>
    ''' Adds each collection item as a child of the tree's selected node, starting at index 1
    ''' because Collection is one-based. A node must be selected before the call.
    ''' </summary>
    Friend Sub fill_treeleaf(ByVal myCollection As Collection)
        Dim nodeIndex As Integer
        Dim mynode As TreeNode
        For nodeIndex = 1 To myCollection.Count
            mynode = Sub_Main.MeForm.TreeView1.SelectedNode
            mynode.Nodes.Add(myCollection(nodeIndex))
        Next
    End Sub
End Module
