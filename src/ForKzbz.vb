''' <summary>
''' Lets the user search the zhck table of an Access file for a keyword, pick a match, and stamp
''' that text onto the shared image held in Sub_Main. The image is then saved as a JPEG and shown on
''' the main form. Query results, drawing surface, colour and paths all live in Sub_Main, so this
''' form works only after the main form has set them.
''' </summary>
Public Class ForKzbz

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim txt As String = Trim(TextBox1.Text)
        If txt.Length = 0 Then Exit Sub
        Dim dataFile, sql, tableName As String
        Dim found As Boolean
        Dim count As Integer
        tableName = "zhck"
        dataFile = Sub_Main.DirPath & "data\" & tableName & ".mdb"
        ' Quotes are doubled so the keyword stays inside the SQL literal, turning O'Neil into
        ' 'O''Neil'. instr()>0 matches any CY that contains the keyword anywhere.
        sql = "select CM,CY from " & tableName & " where (instr(CY,'" & txt.Replace("'", "''") & "')>0)"
        found = ModSub.DataSeek(dataFile, tableName, sql)
        ' Rows are read from the shared Sub_Main.MdbTable, and DataSeek's Boolean only gates the
        ' listing.
        count = Sub_Main.MdbTable.Rows.Count()
        ' The list is cleared only when results exist, so a failed search keeps the old list and
        ' puts a retry prompt in the box.
        If count > 0 And found = True Then
            Me.ListBox1.Items.Clear()
            Dim i As Integer
            For i = 0 To count - 1

                Sub_Main.MdbRow = Sub_Main.MdbTable.Rows(i)
                ' Each item is CM and CY joined by two spaces.
                Me.ListBox1.Items.Add(Sub_Main.MdbRow(0) & "  " & Sub_Main.MdbRow(1))

            Next

        Else

            Me.TextBox1.Text = "请换关键词查询!"
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If Me.ListBox1.SelectedIndex < 0 Then Exit Sub
        ' Copies the whole item, CM included, into the box whose text Button2 draws.
        Me.TextBox1.Text = CStr(Me.ListBox1.Items(Me.ListBox1.SelectedIndex))
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim txt As String = Trim(TextBox1.Text)

        Sub_Main.mouseGraph.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Position is relative to this form. Load set Left to 260 plus clickPos.X, so with
        ' clickPos (100,50) and a list width of 260, the text lands at x 100 and y 110 minus 65,
        ' which is 45.
        Sub_Main.mouseGraph.DrawString(txt, New Font("宋体", 14), New SolidBrush(Sub_Main.bzColor), Me.Left - Sub_Main.MeForm.ListBox1.Width, Me.Top - 65)
        ' The file name comes from strCm inside the image folder.
        Dim outPath As String = Sub_Main.DirPath & "image\" & Sub_Main.strCm & ".jpg"
        ModFunction.SaveImageFile(Sub_Main.pictureTextImg, outPath, System.Drawing.Imaging.ImageFormat.Jpeg) '保存图像
        Sub_Main.MeForm.PictureBox1.Image = Sub_Main.pictureTextImg

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub ForKzbz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBox1.Text = "中文关键词"
        Me.TextBox1.Focus()
        ' Offsets place the dialog near the point clicked on Form1.
        Me.Left = 260 + Form1.clickPos.X
        Me.Top = 60 + Form1.clickPos.Y

    End Sub
End Class
