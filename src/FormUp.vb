' Collects registration details and uploads them. When shown, the form puts the machine id into a
' read-only box. The submit button checks the mail address and region, looks up the public IP and
' its location from a web page, and writes these to a text file named after the machine id. It
' then sends that file through FTPAccess. On success it sets blnReg and disables the main form's
' registration menu. Once the file is written, each outcome deletes it and resets the cursors on
' this form and MeForm.
Imports System
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Management

Partial Public Class FormUp

    ''' <summary>
    ''' Time of the click, written as the first line of the uploaded file.
    ''' </summary>
    Dim myDate As DateTime

    Private Sub FormUp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In VB, comparing a String with Nothing is also true for an empty string, so an empty jqm
        ' is replaced too.
        If jqm = Nothing Then jqm = GetMachineId()

        TextBox2.Text = jqm
        TextBox2.ReadOnly = True
    End Sub

    Friend Sub FormUp_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim myMail As String = TextBox1.Text
        Dim strFN As String = Nothing   '反馈文件名称
        myDate = DateTime.Now

        ' By the same rule an empty text box counts as missing. The checks below only need an '@'
        ' and a '.' anywhere in the address; InStr returns 0 when the character is absent.
        If myMail = Nothing Then
            MsgBox("请写上你的邮箱名称！", MsgBoxStyle.Information, "友情提示")
            Me.Cursor = Cursors.Arrow
            MeForm.Cursor = Cursors.Arrow
            Exit Sub
        Else
            Dim inti As Int16
            inti = InStr(myMail, "@")
            If inti <= 0 Then
                MsgBox("邮箱地址格式不对！", MsgBoxStyle.Information, "友情提示")
                Me.Cursor = Cursors.Arrow
                MeForm.Cursor = Cursors.Arrow
                Exit Sub
            End If
            inti = InStr(myMail, ".")
            If inti <= 0 Then
                MsgBox("邮箱地址格式不对！", MsgBoxStyle.Information, "友情提示")
                Me.Cursor = Cursors.Arrow
                MeForm.Cursor = Cursors.Arrow
                Exit Sub
            End If
        End If

        Dim iFF, I16 As Int16
        Dim myDQ As String = Nothing
        I16 = ListBox1.SelectedIndex
        If I16 >= 0 Then
            myDQ = Me.ListBox1.Items(I16)
        Else
            MsgBox("请选择用户所在地区！", MsgBoxStyle.Information, "友情提示")
            Me.Cursor = Cursors.Arrow
            MeForm.Cursor = Cursors.Arrow
            Exit Sub
        End If

        TextBox2.Text = "正在连接服务器，请稍候。"
        ' DoEvents lets the status text paint before the blocking web request below.
        System.Windows.Forms.Application.DoEvents()

        Me.Cursor = Cursors.WaitCursor

        Dim myIpXX, myIpDq As String

        Try
            Dim myURLAddress = "http://ip.webmasterhome.cn/"
            Dim myHttpWebRequest As System.Net.WebRequest = WebRequest.Create(myURLAddress)
            ' After 3 seconds the request times out. A timeout or any parsing failure lands in the
            ' Catch, which leaves the IP blank and the location as unknown.
            myHttpWebRequest.Timeout = 3000

            Dim myHttpWebResponse As System.Net.WebResponse = myHttpWebRequest.GetResponse
            Dim receiveStream As Stream = myHttpWebResponse.GetResponseStream
            Dim encode As System.Text.Encoding = System.Text.Encoding.GetEncoding("gb2312")
            Dim readStream As New StreamReader(receiveStream, encode)
            Dim myHtml As String = readStream.ReadToEnd
            readStream.Dispose()
            receiveStream.Dispose()

            iFF = InStr(myHtml, "IpStr=")
            ' Takes 20 characters after the 6-character IpStr= marker, then keeps what comes
            ' before the character preceding the first '>': if '>' is the 12th character, the
            ' first 10 are kept. A '>' missing or too early gives a negative length, which makes
            ' Mid throw.
            strFN = Mid(myHtml, iFF + 6, 20)

            iFF = InStr(strFN, ">")
            myIpXX = Mid(strFN, 1, iFF - 2)

            iFF = InStr(myHtml, "来自：")
            ' The location marker is 3 characters long; the text up to the next '<' is kept.
            strFN = Mid(myHtml, iFF + 3, 100)
            iFF = InStr(strFN, "<")
            myIpDq = Mid(strFN, 1, iFF - 1)
        Catch ex As Exception
            myIpXX = ""
            myIpDq = "未知"
        End Try

        Try
            '生成本地反馈数据
            strFN = DirPath & jqm & ".txt"
            ' The file is named after the machine id and overwritten rather than appended. It is
            ' written as UTF-16 with three lines: time, IP and location, then address and region.
            Dim sw As StreamWriter = New StreamWriter(strFN, False, System.Text.Encoding.Unicode)
            sw.Write(myDate.ToString & vbNewLine & myIpXX & " - " & myIpDq & vbNewLine & myMail & " : " & myDQ)
            sw.Close()

            ' The button stays disabled during the upload and is enabled again only on failure.
            Button1.Enabled = False
            Dim ftp As FTPAccess
            Dim bln As Boolean
            ftp = New FTPAccess()
            bln = ftp.Login()

            If bln Then
                bln = ftp.ChangeDirectory("/wwwroot/dcyy/user")
                ' Whether the submission counts as successful is decided by the login and
                ' directory change results.
                If bln Then
                    ftp.UploadFile(strFN, "true")
                End If

                ftp.CloseConnection()
                ftp.QUIT()

                If bln = False Then
                    TextBox2.Text = "提交失败，以后重试！"
                    Button1.Enabled = True
                Else
                    TextBox2.Text = "提交成功,重启本软件即可！"
                    blnReg = True

                    Me.Cursor = Cursors.Arrow
                    MeForm.mnuReg.Enabled = False
                End If
                MeForm.Cursor = Cursors.Arrow
                Try
                    File.Delete(strFN)
                Catch ex As Exception
                End Try

                ' This returns early. A failed login or an exception falls through to the deletion
                ' below instead, and the button is enabled again for a retry.
                Exit Sub
            End If
            TextBox2.Text = "提交失败，以后重试！"
        Catch ex As Exception

            TextBox2.Text = ("本次注册失败，以后重试！")
        End Try
        Button1.Enabled = True

        ' The temporary file is also removed on the failure paths, and a failed delete is ignored.
        Try
            File.Delete(strFN)
        Catch Ex As Exception

        End Try
        Me.Cursor = Cursors.Arrow
        MeForm.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        MeForm.Cursor = Cursors.Arrow
    End Sub

End Class
