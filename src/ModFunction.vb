Imports System.IO
Imports System.Timers
Imports System.Reflection
Imports System.Threading
Imports System.Collections
Imports System.Threading.Thread
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Net
Imports System.Xml
Imports System.Text.RegularExpressions
Imports System.Management
Imports SpeechLib
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.VBMath
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic.CallType
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Collects the program's shared helpers: image loading, resizing and JPEG recompression; splitting
''' text on delimiters; converting fonts, colors, points and sizes to and from comma-separated text;
''' XML lookups and tree display; DES encryption of files and strings; a lunar-calendar conversion;
''' and machine and executable fingerprints. Most text helpers rest on CountSonString,
''' SonIndexMother and GetSonString, which count a delimiter, find its n-th occurrence and cut out
''' the n-th field, so their 1-based field numbering carries through StringToFont, StrToArr,
''' ColorStringToColor, ZjFh and gfStrTextToLine. The image helpers copy pixels into a new Bitmap
''' before releasing their source, and ImgCompression chains GetImgForArray, MakeThumbnail and the
''' JPEG encoder. The module holds no state of its own; a few routines read Sub_Main members for the
''' program folder and a drawing surface. Many routines report failure as False or Nothing instead
''' of throwing.
''' </summary>
Module ModFunction

    Declare Auto Function GetDC Lib "user32" (ByVal hwnd As Integer) As IntPtr
    Declare Function LoadCursorFromFile Lib "user32" Alias "LoadCursorFromFileA" (ByVal lpFileName As String) As IntPtr
    ''' <summary>
    ''' This Declare shares its name with the parameterless Sub further down, and overload
    ''' resolution sends a three-argument call to this Win32 entry point instead of back into that
    ''' Sub.
    ''' </summary>
    Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" ( _
    ByVal procHandle As IntPtr, _
    ByVal min As Int32, _
    ByVal max As Int32 _
    ) As Boolean

    ''' <summary>
    ''' The "A" alias together with a plain Declare means the URL string is marshalled as ANSI.
    ''' </summary>
    Declare Function InternetCheckConnection Lib "wininet.dll" Alias "InternetCheckConnectionA" (ByVal lpszUrl As String, ByVal dwFlags As Integer, ByVal dwReserved As Integer) As Integer
    ''' <summary>
    ''' Loads the source image and redraws it at the requested height, taking the width from the
    ''' source aspect ratio: newWidth = source width × height ÷ source height. For example, a
    ''' 1600×1200 source at height 600 becomes 800×600. Any failure, such as a missing or unreadable
    ''' file, yields a blank white 100×80 bitmap, so both paths return a drawable image.
    ''' </summary>
    Public Function MakeThumbnail(ByVal originalImagePath As String, ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim thumbBitmap, originalBitmap As Bitmap
        Dim g As Graphics
        Dim originalHeight As Integer
        Dim originalImage As Image
        Dim originalWidth As Integer
        Dim newHeight As Integer
        Dim newWidth As Integer

        Try
            originalImage = Image.FromFile(originalImagePath)
            newHeight = height
            originalWidth = originalImage.Width
            originalHeight = originalImage.Height
            ' CInt rounds the scaled width to the nearest integer; a zero source height throws
            ' here and takes the fallback path.
            newWidth = CInt(originalImage.Width * height / originalImage.Height)
            thumbBitmap = New Bitmap(newWidth, newHeight)
            g = Graphics.FromImage(thumbBitmap)
            g.InterpolationMode = InterpolationMode.High
            g.SmoothingMode = SmoothingMode.HighQuality
            g.DrawImage(originalImage, New Rectangle(0, 0, newWidth, newHeight), New Rectangle(0, 0, originalWidth, originalHeight), System.Drawing.GraphicsUnit.Pixel)
            ' Disposing the source image here releases the lock Image.FromFile holds on the file;
            ' the returned bitmap keeps its own pixels.
            g.Dispose()
            originalImage.Dispose()
            originalBitmap = thumbBitmap
        Catch ex As Exception
            ' The fallback is 100 pixels wide and &H50 (80) pixels high, filled white so it shows
            ' as an empty placeholder.
            Dim bitmap2 As New Bitmap(100, &H50)
            Dim graphics2 As Graphics = Graphics.FromImage(bitmap2)
            graphics2.FillRectangle(Brushes.White, New Rectangle(0, 0, 100, &H50))
            graphics2.Dispose()
            originalBitmap = bitmap2
        End Try
        Return originalBitmap
    End Function
    '=======================================================
    '说    明:   拆词函数
    '=======================================================
    Public Function CyFc(ByVal cy As String, ByRef fcjg() As String) As Boolean
        Dim strWord As String
        Dim pos1 As Integer
        Dim pos2 As Integer
        ' Removes the first "(...)" group, then splits what remains into runs of characters that
        ' are not in strWord, returning those runs in fcjg. For example, "红(red)绿 蓝" loses "(red)"
        ' and yields {"红绿", "蓝"}.
        pos1 = InStr(cy, "(")
        pos2 = InStr(cy, ")")
        Dim strbfwz As String
        ' The test requires an opening parenthesis before the first closing one. Replace then
        ' removes every identical copy of that first group, not just the first copy.
        If pos2 > pos1 And pos1 > 0 Then
            strbfwz = Mid(cy, pos1, pos2 - pos1 + 1)
            cy = Replace(cy, strbfwz, "")
        End If
        ' Delimiters are the lowercase Latin letters, the space and a few half-width and
        ' full-width punctuation marks, so Latin words act as separators and never appear in the
        ' output.
        strWord = "abcdefghijklmnopqrstuvwxyz ，.；/！="
        Dim dTemp As String
        Dim hz As String = Nothing
        Dim sfkyzs As Boolean
        ' The appended space acts as a final delimiter, so the last run is added to the
        ' collection.
        cy = cy & " "
        Dim dCollection As New VB.Collection
        Dim i As Integer
        For i = 0 To cy.Length - 1
            dTemp = cy.Chars(i)
            If InStr(strWord, dTemp) = 0 Then
                sfkyzs = False
            Else
                sfkyzs = True
            End If
            If sfkyzs = False Then
                hz = hz & dTemp
            Else
                If hz <> Nothing Then
                    ' A run that still holds "(", such as the remains of an unclosed or second
                    ' group, is discarded.
                    If InStr(hz, "(") = 0 Then
                        dCollection.Add(hz)
                    End If

                End If
                hz = Nothing

            End If
        Next
        Dim ubVal As Integer
        ubVal = dCollection.Count
        ' The VB Collection is 1-based and the output array is 0-based, hence Item(i + 1). When no
        ' run is found the function returns False and fcjg keeps its previous contents.
        If ubVal >= 1 Then
            ReDim fcjg(0 To ubVal - 1)
            For i = 0 To ubVal - 1
                fcjg(i) = dCollection.Item(i + 1)
            Next
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Fills arrSjs with gs distinct random integers from 1 to fws and makes sure bqs is among
    ''' them. The retry loop only ends when an unused value exists, so gs must not exceed fws. For
    ''' example, with gs=3, fws=10 and bqs=7, a draw of 2, 9, 4 has one of its slots overwritten
    ''' with 7.
    ''' </summary>
    Public Function GetSjs(ByVal bqs As Integer, ByVal fws As Integer, ByVal gs As Integer, ByRef arrSjs() As Integer) As Boolean
        Randomize()
        Dim dcollect As New VB.Collection
        Dim bqsDrawn As Boolean = False
        ReDim arrSjs(0 To gs - 1)
        For i As Integer = 1 To gs
FH1:
            Dim sjs As Integer
            ' Rnd returns a value in [0,1), so Int(Rnd()*fws+1) covers 1..fws.
            sjs = Int(Rnd() * fws + 1)
            ' The collection is keyed by the number's text and serves only as a seen-set; a
            ' duplicate jumps back to FH1 and draws again for the same slot.
            If Not dcollect.Contains(sjs.ToString) Then
                dcollect.Add(i, sjs.ToString)
                arrSjs(i - 1) = sjs
                If sjs = bqs Then bqsDrawn = True
            Else
                GoTo FH1
            End If
        Next
        ' bqs was not drawn, so writing it into a random slot from 0 to gs-1 cannot create a
        ' duplicate among the drawn values.
        If bqsDrawn = False Then
            Dim xb As Integer
            xb = Int(Rnd() * gs)
            arrSjs(xb) = bqs
        End If
        Return True
    End Function
    ''' <summary>
    ''' Re-encodes the image in memory and returns an independent copy. Returns Nothing for
    ''' extensions other than jpg, gif or png.
    ''' </summary>
    Public Function ReadImgForStream(ByVal imgFile As String) As Bitmap
        Dim bmImage As New Bitmap(imgFile)
        Dim theImage As Byte()


        Dim imgStream As New MemoryStream
        Dim myget As String
        ' The format comes from the last three characters only, compared case-insensitively, so
        ' "photo.jpeg" gives "PEG" and returns Nothing.
        myget = Microsoft.VisualBasic.Right(imgFile, 3)

        If Microsoft.VisualBasic.UCase(myget) = "JPG" Then
            bmImage.Save(imgStream, System.Drawing.Imaging.ImageFormat.Jpeg)
        ElseIf Microsoft.VisualBasic.UCase(myget) = "GIF" Then
            bmImage.Save(imgStream, System.Drawing.Imaging.ImageFormat.Gif)
        ElseIf Microsoft.VisualBasic.UCase(myget) = "PNG" Then
            bmImage.Save(imgStream, System.Drawing.Imaging.ImageFormat.Png)
        Else
            bmImage.Dispose()
            Return Nothing
        End If

        imgStream.Flush()
        ' ToArray copies the encoded bytes, so imgStream and the original bitmap can be disposed
        ' before decoding again.
        theImage = imgStream.ToArray()
        imgStream.Dispose()
        bmImage.Dispose()


        Dim myStream As New MemoryStream
        myStream.Write(theImage, 0, theImage.Length)
        Dim bmImg As Bitmap
        ' new Bitmap(streamImg) copies the pixels, so the returned bitmap does not depend on
        ' myStream, which is disposed right after.
        Using streamImg As New Bitmap(myStream)
            bmImg = New Bitmap(streamImg)
        End Using
        myStream.Dispose()
        Return bmImg
    End Function
    ''' <summary>
    ''' Saves an image through a file stream, as GetImgForArray reads one, so the program's
    ''' backslash paths reach the file system's path mapping.
    ''' </summary>
    Public Sub SaveImageFile(ByVal img As Image, ByVal fileName As String, ByVal format As System.Drawing.Imaging.ImageFormat)
        ' FileMode.Create truncates an existing file or creates a new one, and Using closes the
        ' stream even if Save throws.
        Using fs As New FileStream(fileName, FileMode.Create)
            img.Save(fs, format)
        End Using
    End Sub
    ''' <summary>
    ''' Returns a copy of the picture file's image, or Nothing when the file is missing or cannot be
    ''' decoded; decoding errors are swallowed.
    ''' </summary>
    Public Function GetImgForArray(ByVal PicFile As String) As Bitmap
        Dim MyImg As Bitmap = Nothing
        If File.Exists(PicFile) = True Then
            Try
                ' The file is opened for reading only.
                Dim picStream As New FileStream(PicFile, FileMode.Open, FileAccess.Read)
                Using streamImg As Image = Image.FromStream(picStream)
                    ' The pixels are copied inside the Using block, so the decoded image and then
                    ' the file stream can be released, leaving no lock on the file.
                    MyImg = New Bitmap(streamImg)
                End Using
                picStream.Close()
                picStream = Nothing
            Catch ex As Exception
            End Try
        End If
        Return MyImg
    End Function
    ''' <summary>
    ''' Rewrites SourcePic as a JPEG at mbImgFile, shrinking it first when either side exceeds 800
    ''' pixels. Returns False when the source is missing, undecodable or the save fails.
    ''' </summary>
    Public Function ImgCompression(ByVal SourcePic As String, ByVal mbImgFile As String) As Boolean
        If File.Exists(SourcePic) = False Then
            Return False
        End If
        Dim objImage As Image = GetImgForArray(SourcePic)
        If objImage Is Nothing Then
            Return False
        End If
        Dim iSF As Image

        '等比例缩放后的大小
        Dim newWidth As Integer
        Dim newHeight As Integer
        '缩小比例后的大小
        If objImage.Height > 800 Or objImage.Width > 800 Then
            If (objImage.Height > objImage.Width) Then
                newWidth = CInt(objImage.Width / (objImage.Height / 800))
                newHeight = 800
            Else
                newWidth = 800
                newHeight = CInt(objImage.Height / (objImage.Width / 800))
            End If

            '缩小图片
            iSF = MakeThumbnail(SourcePic, newWidth, newHeight)
        Else
            ' Images within 800×800 are re-encoded at their original size.
            iSF = objImage
        End If
        '用缩小比例后的大小创建一个新图片
        Dim arrjpecodecinfos() As Imaging.ImageCodecInfo
        arrjpecodecinfos = Imaging.ImageCodecInfo.GetImageEncoders
        'Finding the JPG decoder
        Dim jpgEncoder As Imaging.ImageCodecInfo = Nothing
        Dim objBitmap As New Bitmap(iSF)
        Dim jpgCoderParams As New Imaging.EncoderParameters
        Dim ici As Imaging.ImageCodecInfo
        ' The first installed encoder whose MIME type is image/jpeg is used.
        For Each ici In arrjpecodecinfos
            If ici.MimeType = "image/jpeg" Then
                jpgEncoder = ici
                Exit For
            End If
        Next
        'Setting the jpgquality
        jpgCoderParams.Param(0) = New Imaging.EncoderParameter(Imaging.Encoder.Quality, 70)
        ' Any existing target is deleted before saving.
        If File.Exists(mbImgFile) = True Then File.Delete(mbImgFile)
        Try
            objBitmap.Save(mbImgFile, jpgEncoder, jpgCoderParams)
        Catch ex As Exception
            ' A save failure returns False, and the Finally block still disposes the bitmaps.
            Return False
        Finally
            objBitmap.Dispose()
            iSF.Dispose()
            objImage.Dispose()
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Fetches the URL with a GET request and returns the body as text. Any exception, such as a
    ''' malformed URI, a network failure or an HTTP error status, yields Nothing.
    ''' </summary>
    Public Function ReadWebCode(ByVal myUrl As String) As String
        Try
            Dim realUrl As New System.Uri(myUrl)

            Dim imgRequest As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(realUrl), HttpWebRequest)
            imgRequest.Method = "GET"
            Using imgResponse As System.Net.HttpWebResponse = CType(imgRequest.GetResponse, HttpWebResponse)
                imgRequest.KeepAlive = False

                ' The body is always decoded as GB2312, whatever charset the response declares.
                Using mystreamreader As New StreamReader(imgResponse.GetResponseStream(), System.Text.Encoding.GetEncoding("GB2312"))
                    Dim Mycontent As String = mystreamreader.ReadToEnd

                    Return Mycontent
                End Using
            End Using

        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    Public Function ResourceExists(ByVal URL As String) As Boolean
        If UCase(Mid(URL, 1, 3)) = "WWW" Then
            URL = "http://" & URL
        End If
        Dim req As System.Net.WebRequest = System.Net.WebRequest.Create(URL)
        ' The wait for a response is capped at 5000 milliseconds.
        req.Timeout = 5000
        Try
            ' For HTTP requests, error statuses such as 404 throw WebException and so return
            ' False; any response received without an exception returns True.
            Dim rep As System.Net.WebResponse = req.GetResponse()
            rep.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '回收工作集内存 
    Public Sub SetProcessWorkingSetSize()
        ' Trims the current process's working set; Win32 treats -1 for both the minimum and the
        ' maximum as a request to remove as many pages as possible. Errors are shown in a message
        ' box, not thrown.
        Try
            Dim MyPro As Process
            MyPro = Process.GetCurrentProcess()
            SetProcessWorkingSetSize(MyPro.Handle, -1, -1)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the whole resource into memory and decodes it, returning Nothing on any failure.
    ''' </summary>
    Public Function LoadWebImage(ByVal ImageURL As String) As Bitmap

        Try
            Dim wc As New System.Net.WebClient()
            Dim ms As New MemoryStream(wc.DownloadData(ImageURL))
            ' The MemoryStream is left open because an image decoded with Image.FromStream reads
            ' from that stream during its lifetime. A non-bitmap result, such as a metafile, fails
            ' the implicit conversion to Bitmap and is caught.
            Dim bp As Bitmap = Image.FromStream(ms)


            Return bp
        Catch ex As Exception


            Return Nothing
        End Try
    End Function
    '=================================================================
    '   版本:V3.版
    '   建立:   2008.8.28
    '   功能:   更新数据
    '           用法: dim strSql as string="UPDATE 动画 SET 期数='" +p02 + "',集数='" +p03 + "',类型='" +p04 + "',费用='" +p05 + "',说明='" +p06 + "',会员权限='" +p07 + "' WHERE id = " + iFirst.tostring
    '   说明:   最新一个版本，建议使用.
    '=================================================================
    Public Function DataJoin(ByVal strSql As String, ByVal strSjkName As String, ByVal strTabName As String, ByVal strPass As String, ByVal intTableNo As Byte, ByVal strType As String) As Boolean
        ' Runs strSql against a password-protected Jet database whose file name strSjkName is
        ' resolved inside a fixed subfolder of Sub_Main.DirPath.
        Dim dirfolder As String
        dirfolder = Sub_Main.DirPath + "music_dhx\sx\rw\"
        Dim myAdapter As OleDbDataAdapter
        Try

            Dim myData As New DataSet
            Dim connectionStr As String
            ' strPass is inserted into the connection string as it stands.
            connectionStr = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = " + strPass + ";Data Source = " + dirfolder + strSjkName
            Dim sqlCon As New OleDbConnection(connectionStr)
            myAdapter = New OleDbDataAdapter(strSql, sqlCon)
            ' Fill opens and closes the connection itself and executes the statement. For an
            ' UPDATE like the one in the header, the change is applied and the DataSet stays
            ' empty, so True only means no exception was raised.
            myAdapter.Fill(myData, strTabName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '=================================================================
    '   版本:V3.版
    '   建立:   2008.8.28
    '   功能:   读数据
    '           备注:最新一个版本，建议使用.
    '=================================================================
    Public Function DataSeek(ByVal dataName As String, ByVal tabName As String, ByVal pass As String, ByVal tabNo As Byte, ByVal sql As String) As Boolean
        ' Takes dataName as a full path. The filled DataSet is not returned, so True only reports
        ' that the query ran without error.
        Try
            Dim comm As OleDbDataAdapter

            Dim myData As New DataSet()
            Dim connStr As String

            connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Jet OLEDB:Database Password = " + pass + ";Data Source = " + dataName
            Dim conn As New OleDbConnection(connStr)
            comm = New OleDbDataAdapter(sql, conn)
            comm.Fill(myData, tabName)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '=================================================================
    '   版本:V3.版
    '   建立:4.8.23
    '   功能:   分解文本
    '           GetSonString("156,1654,16565,6546,6546",",",2)
    '   说明:   最新一个版本，建议使用.
    '=================================================================
    Public Function GetSonString(ByVal strSource As String, ByVal strDivide As String, ByVal shrNo As Short) As String
        ' Returns the shrNo-th field (1-based) of strSource split on strDivide, or Nothing when
        ' out of range. For example, ("156,1654,16565,6546,6546", ",", 2) becomes
        ' ",156,...,6546,", and the field between the 2nd comma (position 5) and the 3rd (position
        ' 10) is "1654".
        Dim strReturn As String = Nothing
        If strSource <> Nothing Then
            Dim intNo As Short
            Dim shrStartNo As Short
            Dim shrEndNo As Short
            ' Wrapping the text in dividers puts every field between two dividers, so field n lies
            ' between occurrences n and n+1. Only the first and last characters are compared, so
            ' strDivide is expected to be a single character.
            If Mid(strSource, 1, 1) <> strDivide Then
                strSource = strDivide & strSource
            End If
            If Microsoft.VisualBasic.Right(strSource, 1) <> strDivide Then
                strSource = strSource & strDivide
            End If
            intNo = CountSonString(strSource, strDivide)

            ' With c dividers after wrapping there are c-1 fields, so shrNo must be at most c-1.
            If shrNo <= intNo - 1 Then
                shrStartNo = SonIndexMother(strSource, strDivide, shrNo)
                shrEndNo = SonIndexMother(strSource, strDivide, shrNo + 1)
                ' The product test rejects shrNo of 0 or less, where SonIndexMother returns 0. An
                ' empty field such as the 2nd in "a,,b" returns an empty string, not Nothing.
                If shrStartNo * shrEndNo > 1 Then
                    strReturn = Mid(strSource, shrStartNo + 1, shrEndNo - shrStartNo - 1)
                End If
            End If
        End If
        Return strReturn
    End Function
    '=================================================================
    '   版本:V3.版
    '   建立:   4.4.26
    '   功能:   枚举查询拆词次数
    '           SonIndexMother("qxw:wer:fwe:fwe:fwe:fe", ":", 2)
    '=================================================================
    Public Function SonIndexMother(ByVal strMother As String, ByVal strSon As String, Optional ByVal shrNo As Short = 1) As Short
        '枚举拆词后的几个位置。返回shrNo所在的位置
        Dim intPos As Short
        Dim shrIntNo As Short
        ' Returns the 1-based position of the shrNo-th occurrence of strSon, or 0 when there are
        ' fewer. In the header example, "qxw:wer:..." with ":" and 2 returns 8.
        SonIndexMother = 0

        If InStr(strMother, strSon) > 0 Then
            Dim shrStartNo As Short
            Dim shrPosNo As Short
            shrStartNo = 1
            Do
                shrPosNo = InStr(shrStartNo, strMother, strSon)
                '文本中拆词查询
                If shrPosNo > 0 Then
                    shrIntNo = shrIntNo + 1
                    If shrIntNo = shrNo Then
                        SonIndexMother = shrPosNo
                    End If
                    ' The search resumes one character after each match, so overlapping matches of
                    ' a longer strSon are all counted. The loop scans the whole string even after
                    ' the wanted occurrence is found, and positions must fit in a Short.
                    shrStartNo = shrPosNo + 1
                End If
            Loop Until shrPosNo <= 0
        End If
        Return SonIndexMother
    End Function
    '=================================================================
    '   版本:V3.版
    '   建立:2007.4.26
    '   功能:   拆词查询
    '           CountSonString("31>j*jf'weif'weif3e'fe", "'")
    '=================================================================
    Public Function CountSonString(ByVal strMother As String, ByVal strSon As String) As Short
        '拆词查询
        Dim shrStartNo As Short
        Dim shrPosNo As Short
        Dim shrIntNo As Short

        ' Counts the occurrences of strSon, overlapping ones included; the header example with "'"
        ' returns 3.
        CountSonString = 0
        If InStr(strMother, strSon) > 0 Then
            shrStartNo = 1
            Do
                shrPosNo = InStr(shrStartNo, strMother, strSon)
                '文本中拆词查询
                If shrPosNo > 0 Then
                    shrIntNo = shrIntNo + 1
                End If
                ' When no further match exists shrPosNo is 0, and the Until test ends the loop
                ' before the reset start position is used.
                shrStartNo = shrPosNo + 1
            Loop Until shrPosNo <= 0
        End If
        Return shrIntNo
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   一段文字变成左对齐
    '           gfStrTextToLine("你是狗!吗？为什么？！我不是啊，！", "。")
    '   调用:   Me.TextBox_Text.Text = gfStrTextToLine("你是狗!吗？为什么？！我不是啊，！", "。")
    '=================================================================
    Public Function gfStrTextToLine(ByVal strSource As String, ByVal strFgf As String) As String
        Dim i, shr_BFCSCount As Byte
        Dim strReturn As String = Nothing
        ' Puts each strFgf-separated segment on its own line, with CRLF after each. For example,
        ' "甲。乙" with "。" is wrapped to "。甲。乙。" (3 separators) and gives "甲" CRLF "乙" CRLF. The
        ' Byte counter limits the text to 255 separators.
        strSource = strFgf + strSource + strFgf
        shr_BFCSCount = CountSonString(strSource, strFgf)
        For i = 1 To shr_BFCSCount - 1
            strReturn = strReturn + GetSonString(strSource, strFgf, i) & vbCrLf '分开一句话
        Next
        Return strReturn
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   数组的最大、最小算法
    '           gfIntMaxMin("max",Array)
    '=================================================================
    Public Function gfIntMaxMin(ByVal strWay As String, ByVal aNumber As Array) As Short
        Dim aSort As Array ' 数组.
        Dim aNumberResult As Short
        ' Returns the index of the largest or smallest element in the original array, not the
        ' value. Sorting a clone keeps the caller's order; [4,9,1] with "max" gives 1. Duplicates
        ' give the first index, and any other strWay looks up 0 and returns its index or -1.
        aSort = aNumber.Clone

        System.Array.Sort(aSort)
        If strWay = "max" Then
            aNumberResult = aSort(UBound(aNumber)) ' 求最大值.
        ElseIf strWay = "min" Then
            aNumberResult = aSort(0) ' 求最小值.
        End If
        Return System.Array.IndexOf(aNumber, aNumberResult) ' 序号.
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   字体转文字
    '=================================================================
    Public Function FontToString(ByVal fontName As Drawing.Font) As String
        Dim fontStr As String
        ' Produces "Name,Size,Bold,Underline", for example "宋体,12,True,False", which StringToFont
        ' reads back. Italic and strikeout are not kept, and Size uses the current culture's
        ' number format.
        fontStr = fontName.Name & "," & fontName.Size.ToString & "," & fontName.Bold.ToString & "," & fontName.Underline.ToString
        Return fontStr
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   文字转字体
    '           Dim NewFont As New Font
    '           NewFont = StringToFont("宋体,12,True,true")
    '=================================================================
    Public Function StringToFont(ByVal stringFont As String) As Drawing.Font
        Dim fontf As String
        Dim fonts As Single
        Dim bolds As Boolean
        Dim uns As Boolean

        ' Fields 1 to 4 are converted implicitly to String, Single, Boolean and Boolean, so
        ' "True"/"False" text from FontToString is accepted; the two flags choose one of the four
        ' style combinations below.
        fontf = GetSonString(stringFont, ",", 1)
        fonts = GetSonString(stringFont, ",", 2)
        bolds = GetSonString(stringFont, ",", 3)
        uns = GetSonString(stringFont, ",", 4)

        If bolds = True Then
            If uns = True Then
                Return New Font(fontf, fonts, FontStyle.Bold Or FontStyle.Underline)
            Else
                Return New Font(fontf, fonts, FontStyle.Bold)
            End If
        Else
            If uns = True Then
                Return New Font(fontf, fonts, FontStyle.Underline)
            Else
                Return New Font(fontf, fonts)
            End If
        End If
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   字符串-->数组
    '           DIM tmparr() as single
    '           StrToArr("1.0,2.1,3.5,4.3", tmparr)
    '=================================================================
    Public Function StrToArr(ByVal str As String, ByRef strArr() As Single) As Boolean
        ' n commas give n+1 slots, so "1.0,2.1,3.5,4.3" with 3 commas fills strArr(0..3) from
        ' fields 1..4. A field that does not convert to Single returns False with the earlier
        ' slots already filled. The Byte count limits the text to 255 commas.
        Dim strCount As Byte = CountSonString(str, ",")
        ReDim strArr(strCount)

        Try
            For i As Byte = 0 To strCount
                strArr(i) = GetSonString(str, ",", i + 1)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   字--->点
    '           StringToPS("1.0,2.1", false)
    '=================================================================
    Public Function StringToPS(ByVal stringPS As String, ByVal pointType As Boolean) As Object
        '输入是点或大小类型，是第一个参数，字条串，是第二个参数，
        'pointType=true,返回点，pointtype=false,，返回大小
        Dim xyStr As String = GetSonString(stringPS, ",", 1)
        ' The first two fields become X and Y of a PointF when pointType is True, or width and
        ' height of a SizeF otherwise, returned boxed as Object; "1.0,2.1" with False gives
        ' SizeF(1.0, 2.1).
        Dim wyStr As String = GetSonString(stringPS, ",", 2)
        Dim tmpPS As PointF
        Dim tmpSize As SizeF
        If pointType = True Then
            'to convert a string into a point
            tmpPS = New PointF(xyStr, wyStr)
            Return tmpPS
        Else
            'to convert a string into a size
            tmpSize = New SizeF(xyStr, wyStr)
            Return tmpSize
        End If
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   颜色转字符串
    '           ColorToString(red)
    '=================================================================
    Public Function ColorToString(ByVal inColor As Color) As String
        Dim outString As String
        ' Writes decimal "A,R,G,B"; opaque red gives "255,255,0,0", which ColorStringToColor reads
        ' back through its three-comma path.
        outString = inColor.A & "," & inColor.R & "," & inColor.G & "," & inColor.B
        Return outString
    End Function
    Public Function StrClrArrToClrArr(ByVal colorList As String, ByRef colorArr() As Color) As Boolean
        ' Parses a ";"-separated list of bracketed colors such as "(255,1,2,3);(255,4,5,6)": the
        ' semicolon count plus one gives the number of entries, here 2.
        Dim count As Byte = CountSonString(colorList, ";")
        ReDim colorArr(count)

        Dim inAss As String, inR As String, inG As String, inB As String, inColor As Color
        Dim perColor As String

        Try
            For i As Byte = 0 To count
                perColor = GetSonString(colorList, ";", i + 1)
                ' Drops the first and last character of each entry. An empty entry, such as one
                ' after a trailing ";", makes Mid's length negative, which throws and returns
                ' False.
                perColor = Mid(perColor, 2, Len(perColor) - 2)
                inAss = GetSonString(perColor, ",", 1)
                inR = GetSonString(perColor, ",", 2)
                inG = GetSonString(perColor, ",", 3)
                inB = GetSonString(perColor, ",", 4)
                ' The four fields are converted to Integer; a value outside 0–255 makes FromArgb
                ' throw, and the function returns False.
                inColor = Color.FromArgb(inAss, inR, inG, inB)
                colorArr(i) = inColor
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    '=================================================================
    '   版本:V3.版
    '   功能:   字符串转颜色
    '           colorStringToColor("(223,23,25,255)")
    '=================================================================
    Public Function ColorStringToColor(ByVal strColor As String) As Color
        Dim c_a, c_r, c_g, c_b As Byte
        ' Chooses a parse by comma count: none means a color name, 2 or 3 mean numeric components,
        ' and 1 or 4 and more fall back to opaque white.
        Dim locNoPos As Byte = CountSonString(strColor, ",")
        Dim co As Color
        If locNoPos = 0 Then
            Dim locKnownPos As Byte, strKnown As String
            strKnown = Mid(strColor, 1, 10)
            ' The "KnownColor.Name" form looks up Name among the enum values; FromKnownColor(index
            ' + 1) works because KnownColor values start at 1 and run consecutively in the order
            ' GetValues returns.
            If strKnown = "KnownColor" Then
                Dim kcolor As Array = System.Enum.GetValues(GetType(KnownColor))
                Dim strKc As String
                locKnownPos = InStr(strColor, ".")
                strKc = Mid(strColor, locKnownPos + 1)
                For locKnownPos = 0 To UBound(kcolor)
                    '再转换颜色
                    If kcolor(locKnownPos).ToString = strKc Then
                        Exit For
                    End If
                Next
                co = Color.FromKnownColor(locKnownPos + 1)
            Else
                ' Any other comma-free text is treated as a color name, such as "Red".
                co = Color.FromName(strColor)
            End If
        Else
            ' Three components get an opaque alpha prepended, so "10,20,30" becomes
            ' "255,10,20,30".
            If locNoPos = 2 Then
                strColor = "255," & strColor
            ElseIf locNoPos = 1 Or locNoPos >= 4 Then
                strColor = "255,255,255,255"
            End If
            ' Fields are converted to Byte with no error handling, so non-numeric text or values
            ' above 255 throw to the caller.
            c_a = GetSonString(strColor, ",", 1)
            c_r = GetSonString(strColor, ",", 2)
            c_g = GetSonString(strColor, ",", 3)
            c_b = GetSonString(strColor, ",", 4)
            co = Color.FromArgb(c_a, c_r, c_g, c_b)
        End If
        Return co
    End Function

    ''' <summary>
    ''' Binary search for intNumber in an array sorted ascending, returning its index or -1. For
    ''' [2,5,9] and 9, center 1 holds 5 &lt; 9, so the search moves to index 2 and finds it.
    ''' Unsorted input gives unreliable results, and duplicates may return any matching index.
    ''' </summary>
    Friend Function gfShrArraySeek(ByVal arySource As Array, ByVal intNumber As Integer) As Short
        '二分法顺序查找
        Dim shrStart, shrEnd, shrCenter As Short
        gfShrArraySeek = 0
        shrStart = 0
        shrEnd = UBound(arySource)
        Do
            shrCenter = (shrStart + shrEnd) \ 2
            If arySource(shrCenter) = intNumber Then
                Exit Do
            ElseIf arySource(shrCenter) > intNumber Then
                shrEnd = shrCenter - 1
            Else
                shrStart = shrCenter + 1
            End If
        Loop Until shrStart > shrEnd
        ' The result is decided by the last center examined, which holds the value only when Exit
        ' Do ended the loop.
        If arySource(shrCenter) = intNumber Then
            gfShrArraySeek = shrCenter
        Else
            gfShrArraySeek = -1
        End If
    End Function
    Public Function StrToTime(ByVal strTime As String) As Integer
        ' Multiplies the first two characters by 60 and adds everything from the fourth character
        ' on, so "03:25" gives 205; the third character is skipped whatever it is, and non-numeric
        ' parts throw.
        Dim m1 As Integer = CInt(Mid(strTime, 1, 2)) * 60
        Dim m2 As Integer = CInt(Mid(strTime, 4))

        Return m1 + m2
    End Function
    '=======================================================
    'Purpose:      判断数字的类型
    'Inputs:       strNumber - 输入的数字字符串
    'Returns:      多种返回值
    'Notes:         Regex需要命名空间 System.Text.RegularExpressions
    '=======================================================
    Public Function gfStrNumberType(ByVal strNumber As String) As String
        ' "42" matches only digits and gets the first label, "-42" gets the second, and "4.2" or
        ' "+4" get the default. In .NET, \d also matches other Unicode decimal digits.
        Dim gstrReturn As String = "其它数"
        Dim objRegex As Regex = Nothing
        Dim strValidate As String = ""
        '非负正整数
        strValidate = "^\d+$"
        ' 1、要求验证是正整数的可以使用这样的表达式
        If Regex.IsMatch(strNumber, strValidate) = True Then
            gstrReturn = "非负正整数"
        Else
            strValidate = "^-?\d+$"
            ' 2、要求验证是整数（正，负整数均可）
            If Regex.IsMatch(strNumber, strValidate) = True Then
                gstrReturn = "整数"
            End If
        End If
        Return gstrReturn
    End Function
    '=======================================================
    '说    明:   得到渲染宽度
    '=======================================================
    Public Function GetStringLength(ByVal str As String) As Integer
        ' Each character in the ideograph range tested by GetWordType counts as 2 and every other
        ' character as 1, so "ab中" gives 4. Empty or Nothing input returns Nothing, which is 0 as
        ' an Integer.
        If str <> "" And str <> Nothing Then

            Dim mychar As String
            Dim myway As String
            Dim getWidth As Integer
            Dim i As Integer

            For i = 1 To str.Length
                mychar = str.Chars(i - 1)
                myway = GetWordType(mychar)

                If myway = "Hz" Then
                    getWidth = getWidth + 2
                ElseIf myway = "Zm" Then
                    getWidth = getWidth + 1
                End If
            Next
            Return getWidth
        Else
            Return Nothing
        End If
    End Function
    Public Function GetWordType(ByVal strText As String) As String
        Dim objRegex As Regex = Nothing
        Dim gstrReturn As String
        ' The pattern covers U+4E00 to U+9FA5. IsMatch searches the whole string, so a
        ' multi-character input is "Hz" if any character is in range; full-width punctuation such
        ' as "，" lies outside the range and gives "Zm".
        Dim strValidate As String = "[\u4e00-\u9fa5]"

        If Regex.IsMatch(strText, strValidate) = True Then
            gstrReturn = "Hz"
        Else
            gstrReturn = "Zm"
        End If
        Return gstrReturn
    End Function
    Public Function NumLongToShort(ByVal MyString As String) As Integer
        Dim i As Integer
        Dim jgValu As Integer
        Dim result As Integer
        ' Adds the digits (Val gives 0 for a non-digit character), keeps the sum mod 100 and maps
        ' 0 to 10. "12345" gives 15, twelve 9s give 108 mod 100 = 8, and an empty string gives 10.
        For i = 1 To Len(MyString)
            jgValu = jgValu + Val(Mid(MyString, i, 1))
        Next
        result = jgValu Mod 100
        If result = 0 Then result = 10
        Return result
    End Function
    Public Function ArrSaveFile(ByVal fileName As String) As String
        Dim filethe As Byte
        Dim filetemp As String
        ' Shortens a path that contains one of the two media folder markers to the part starting
        ' at that marker: "D:\app\image_dhx\a.jpg" becomes "image_dhx\a.jpg". Positions are held
        ' in a Byte, so a backslash beyond character 255 overflows.
        filethe = InStrRev(fileName, "\")
        ArrSaveFile = fileName
        If filethe > 0 Then
            filetemp = Mid(fileName, 1, filethe - 1)
            ' Only the folder part is tested, so a file whose name alone contains a marker is
            ' returned unchanged; InStrRev then picks the marker's last occurrence in the full
            ' path.
            If InStr(filetemp, "image_dhx") > 0 Then
                filethe = InStrRev(fileName, "image_dhx")
                ArrSaveFile = Mid(fileName, filethe)
            ElseIf InStr(filetemp, "music_dhx") > 0 Then
                filethe = InStrRev(fileName, "music_dhx")
                ArrSaveFile = Mid(fileName, filethe)
            Else
                ArrSaveFile = fileName
            End If
        End If

    End Function
    Public Function YesNoSysPatt(ByVal fileName As String, ByRef mainFile As String) As Boolean
        Dim strAtt As String, i As Short, j As Short
        ' "Color" is rejected before any path parsing. mainFile receives the bare file name for
        ' the caller.
        If fileName = "Color" Then
            Return False
        End If

        strAtt = "分层砖块，纺织图案，跳棋盘，小球"
        i = InStrRev(fileName, "\")
        ' j is the first dot anywhere in the path, so a dot in a folder name cuts the name
        ' wrongly, and a path with no dot makes Mid's length negative and throws.
        j = InStr(fileName, ".")
        mainFile = Mid(fileName, i + 1, j - i - 1)
        ' This is a substring test against the joined list, so part of a listed pattern name also
        ' counts as a match.
        If InStr(strAtt, mainFile) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ReadTextToCollection(ByVal strFile As String, ByRef collectionText As VB.Collection) As Boolean
        Dim mytmp As String
        ' Appends each line of the file to the caller's collection, which must already exist. On
        ' an error the function returns False and lines already read stay in the collection.
        Try
            Dim sr As New System.IO.StreamReader(strFile)
            Do
                mytmp = sr.ReadLine
                If mytmp Is Nothing Then
                    Exit Do
                End If
                collectionText.Add(mytmp)
            Loop
            sr.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function Hz2Py(ByVal strHz As String) As String
        'byte数组2进制
        Dim byttmp() As Byte
        ' Encoding.Default is the system ANSI code page, so the two-byte codes compared below mean
        ' Chinese characters only when that page is a GB-family encoding. A one-byte result, such
        ' as "a", is returned unchanged.
        byttmp = System.Text.Encoding.Default.GetBytes(strHz)
        'I变量判断双字节
        Dim i, highByte, lowByte As Integer
        Dim retstr As String
        i = byttmp.Length
        If i > 1 Then
            'C数组
            Dim by(2) As Byte
            by = System.Text.Encoding.Default.GetBytes(strHz)
            highByte = by(0) - &H0
            lowByte = by(1) - &H0
            ' The first two bytes form a big-endian code and any later bytes are ignored, so
            ' callers pass one character at a time.
            i = highByte * 256 + lowByte
            retstr = "*"
            ' Each range maps a two-byte code to an initial letter: &HB0A1 gives "A". Codes in the
            ' gaps between ranges or outside them keep "*", and no range yields I, U or V.
            If i >= &HB0A1 And i <= &HB0C4 Then retstr = "A"
            If i >= &HB0C5 And i <= &HB2C0 Then retstr = "B"
            If i >= &HB2C4 And i <= &HB4D6 Then retstr = "C"
            If i >= &HB4EE And i <= &HB6E9 Then retstr = "D"
            If i >= &HB6EA And i <= &HB7A1 Then retstr = "E"
            If i >= &HB7A2 And i <= &HB8C0 Then retstr = "F"
            If i >= &HB8C1 And i <= &HB9FD Then retstr = "G"
            If i >= &HB9FE And i <= &HBBF6 Then retstr = "H"
            If i >= &HBBF7 And i <= &HBFA5 Then retstr = "J"
            If i >= &HBFA6 And i <= &HC0AB Then retstr = "K"
            If i >= &HC0AC And i <= &HC2E7 Then retstr = "L"
            If i >= &HC2E8 And i <= &HC4C2 Then retstr = "M"
            If i >= &HC4C3 And i <= &HC5B5 Then retstr = "N"
            If i >= &HC5B6 And i <= &HC5BD Then retstr = "O"
            If i >= &HC5BE And i <= &HC6D9 Then retstr = "P"
            If i >= &HC6DA And i <= &HC8BA Then retstr = "Q"
            If i >= &HC8BB And i <= &HC8F5 Then retstr = "R"
            If i >= &HC8F6 And i <= &HCBF9 Then retstr = "S"
            If i >= &HCBFA And i <= &HCDD9 Then retstr = "T"
            If i >= &HCDDA And i <= &HCEF3 Then retstr = "W"
            If i >= &HCEF4 And i <= &HD1B8 Then retstr = "X"
            If i >= &HD1B9 And i <= &HD4D0 Then retstr = "Y"
            If i >= &HD4D1 And i <= &HD7F9 Then retstr = "Z"
            ' Fallback lookup: the position of the character in Codes indexes the letter in
            ' CodesName, the first occurrence wins, and a character in neither place returns "*".
            If retstr = "*" Then '如果不是按照中文顺序编排的，用中知库对照
                Dim Codes As String = "萃邂存儋溆兖郯黟盱蘅讷沭浏沅汨澧滕鄄莘醴耒岑怡莞榄旌莒溱泗溧珲蛟桦涿蠡嵊衢雜崔骊嬉睿靓榛缤琨湄衢亳闵沱榕梓啫庾瑜鱿柚邕瘾薏薏弈肴芫腌燻薰炫鑫薤潇逍呷莴炆鲔薇煨氽菟潼荪佘苕艄鳝鲨臊飒祛糗謦炝倩芡荠杞麒芪濮枇昵茉玟焖魅漯滷泸熘鲮聆蛎苣橘茭豇鲫暨藿馄茴蚝蒿鲑枸橄茯芙翡炖咚翠脆醋苁莼豉焯蟾蝙煸荸煲孢鹌"
                Dim CodesName As String = "CXCDXYTYXHNSLYMLTJSLLCYGLJJZSLHJHZLSQZCLXRLZBKMQBMTRZZYYYYYYYYYYYYXXXXXXXXWWWWWTTTSSTSSSSSQQQQQQQQQQPPNMMMMLLLLLLLJJJJJJHHHHHGGGFFFDDCCCCCCCCBBBBBA"
                Dim ii As Short = InStr(Codes, strHz)
                If ii > 0 Then
                    retstr = CStr(CodesName.Chars(ii - 1))
                End If
            End If
            Return retstr
        Else
            Return strHz
        End If

    End Function
    Public Function TransPy(ByVal strHz As String) As String
        Dim strKQ As String = ""
        Dim i, j As Short
        ' Converts each character through Hz2Py and joins the results, so ideographs become
        ' initial letters while ASCII characters pass through.
        j = strHz.Length
        For i = 0 To j - 1
            strKQ = strKQ & Hz2Py(strHz.Substring(i, 1))
        Next
        Return strKQ
    End Function
    '=======================================================
    '说    明:   拆逗号;
    '=======================================================
    Public Function CmFh(ByVal strWord As String) As ArrayList
        ' Splits on full-width "，" and "；". Positions are Bytes, so separators must fall within
        ' the first 255 characters.
        Dim alistResult As New ArrayList
        Dim pos1 As Byte
        Dim pos2 As Byte
        Dim pos3 As Byte
        pos2 = InStr(strWord, "；")
        pos1 = InStr(strWord, "，")
        pos3 = SonIndexMother(strWord, "，", 2)
        ' The semicolon branch expects "a，b；c，d", with one comma before the semicolon and a second
        ' after it, and returns four parts; other layouts give negative lengths and Mid throws.
        If pos2 > 0 Then
            alistResult.Add(Mid(strWord, 1, pos1 - 1))
            alistResult.Add(Mid(strWord, pos1 + 1, pos2 - pos1 - 1))
            alistResult.Add(Mid(strWord, pos2 + 1, pos3 - pos2 - 1))
            alistResult.Add(Mid(strWord, pos3 + 1))
        ElseIf pos3 > 0 Then
            alistResult.Add(Mid(strWord, 1, pos1 - 1))
            alistResult.Add(Mid(strWord, pos1 + 1, pos3 - pos1 - 1))
            alistResult.Add(Mid(strWord, pos3 + 1))
        ElseIf pos1 > 0 Then
            alistResult.Add(Mid(strWord, 1, pos1 - 1))
            alistResult.Add(Mid(strWord, pos1 + 1))
        Else
            ' Without any separator the whole text is the only element.
            alistResult.Add("" & strWord & "")
        End If
        Return alistResult
    End Function
    '=======================================================
    '说    明:   拆;
    '=======================================================
    Public Function ZjFh(ByVal strZj As String) As Array
        ' Returns three strings: the number of "；"-separated parts, the length of the longest
        ' part, and the parts joined with CRLF after each. For example, "ab；cde" gives {"2", "3",
        ' "ab；" CRLF "cde" CRLF}; without a semicolon the text is returned as is, without the
        ' CRLF.
        Dim stringResult(2) As String
        Dim i As Short
        Dim intMax As Byte
        Dim intSl As Short
        Dim intCd As Short
        Dim intNr, strSour As String
        intMax = CountSonString(strZj, "；")
        stringResult(0) = (1 + intMax).ToString
        If intMax = 0 Then
            intNr = strZj
            stringResult(1) = Len(strZj).ToString
            stringResult(2) = intNr
        Else
            intNr = Nothing
            For i = 1 To intMax + 1
                ' Every part except the last keeps its "；", and that character counts toward the
                ' length.
                If i < intMax + 1 Then
                    strSour = GetSonString(strZj, "；", i) & "；"
                Else
                    strSour = GetSonString(strZj, "；", i)
                End If
                intCd = Len(strSour)
                ' intSl starts at 0, so it ends as the longest part length.
                If intCd > intSl Then
                    intSl = intCd
                End If
                intNr = intNr & strSour & vbCrLf
            Next
            stringResult(1) = intSl.ToString
            stringResult(2) = intNr
        End If
        Return stringResult
    End Function
    ''' <summary>
    ''' Renames every file directly in the folder by dropping the first two characters of its name:
    ''' "01song.mp3" becomes "song.mp3". Subfolders are not visited.
    ''' </summary>
    Public Function FileReName(ByVal directName As String) As Boolean
        Dim the As Byte
        Dim ff As DirectoryInfo
        ff = New DirectoryInfo(directName)
        Dim fl As FileInfo()
        Dim doy As FileInfo
        Dim newF, oldF, strTmp As String
        ' GetFiles runs outside the Try, so a missing folder throws to the caller instead of
        ' returning False.
        fl = ff.GetFiles()
        Try
            For Each doy In fl
                oldF = doy.FullName
                the = InStrRev(doy.FullName, "\")
                strTmp = Mid(oldF, the + 1)
                newF = Mid(strTmp, 3)
                newF = Mid(oldF, 1, the) + newF
                ' Copying with overwrite and then deleting replaces any existing file of the new
                ' name. A name of two characters or fewer resolves to the folder path itself and
                ' fails, and the first failure stops the loop with earlier renames kept.
                File.Copy(oldF, newF, True)
                File.Delete(oldF)
            Next
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Reads a GB2312 text file into arrTextLine, keeping only non-blank lines. A missing file
    ''' returns False and leaves the array untouched.
    ''' </summary>
    Public Function ReadFileToArray(ByVal strFile As String, ByRef arrTextLine() As String) As Boolean

        Dim collectionText As New Microsoft.VisualBasic.Collection
        If System.IO.File.Exists(strFile) Then
            Dim i As Short
            Dim mytmp As String
            Dim sr As New System.IO.StreamReader(strFile, System.Text.Encoding.GetEncoding("gb2312"))
            Do
                mytmp = sr.ReadLine
                ' VB string comparison treats Nothing and "" as equal, so both tests skip blank
                ' lines and the end-of-file Nothing.
                If mytmp <> "" Or mytmp <> Nothing Then
                    collectionText.Add(mytmp)
                End If
                If mytmp Is Nothing Then
                    Exit Do
                End If

            Loop
            sr.Close()
            Dim strNo As Integer = collectionText.Count
            ' A file with no kept lines gives ReDim(-1), an empty array, and still returns True.
            ReDim arrTextLine(strNo - 1)
            For i = 0 To strNo - 1
                arrTextLine(i) = collectionText.Item(i + 1)
            Next
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Expects the document element named "root", holding elements with a "genre" attribute, each
    ''' holding child elements named by title. It sets the text of the matching child, saves the
    ''' file and returns True.
    ''' </summary>
    Public Function ModifyXml(ByVal XmlFile As String, ByVal StrGenre As String, ByVal StrTitle As String, ByVal StrValue As String) As Boolean
        If Not System.IO.File.Exists(XmlFile) Then Return False
        Dim doc As New XmlDocument()
        Dim node As XmlNode = Nothing
        Dim bolbed As Boolean = False
        ' With no resolver, external DTDs and entities referenced by the file are not fetched.
        doc.XmlResolver = Nothing
        doc.Load(XmlFile)

        Dim myElm As XmlElement
        Dim myRdelm As XmlElement

        ' If the document element is not named "root", SelectSingleNode returns Nothing and the
        ' next call throws. Every child of root is cast to XmlElement, so a comment or text node
        ' there also throws.
        Dim nodes As XmlNodeList = doc.SelectSingleNode("root").ChildNodes
        For Each node In nodes
            myElm = node
            If myElm.GetAttribute("genre") = StrGenre Then
                Dim childnode As XmlNodeList = myElm.ChildNodes
                For Each rdnode As XmlNode In childnode
                    myRdelm = rdnode
                    If myRdelm.Name = StrTitle Then
                        myRdelm.InnerText = StrValue
                        ' The file is saved immediately after the first change.
                        doc.Save(XmlFile)
                        bolbed = True
                        Exit For
                    End If
                Next
                ' Only the first element with a matching genre is searched; if it lacks the title,
                ' the result is False even when a later sibling has it.
                Exit For
            End If
        Next
        Return bolbed
    End Function
    ''' <summary>
    ''' Returns True as soon as a child of root carries the requested genre value; a missing file
    ''' returns False.
    ''' </summary>
    Public Function NodeHaveXml(ByVal XmlFile As String, ByVal StrGenre As String) As Boolean
        If Not System.IO.File.Exists(XmlFile) Then Return False
        Dim doc As New XmlDocument()
        Dim node As XmlNode = Nothing
        Dim myelm As XmlElement
        Dim mystr As String = Nothing
        doc.XmlResolver = Nothing
        doc.Load(XmlFile)
        Dim nodes As XmlNodeList = doc.SelectSingleNode("root").ChildNodes

        For Each node In nodes
            myelm = node
            mystr = myelm.GetAttribute("genre")
            If mystr = StrGenre Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Returns the inner text of the first matching title under the first matching genre, or
    ''' Nothing when the file, the genre or the title is missing.
    ''' </summary>
    Public Function ReadXml(ByVal XmlFile As String, ByVal StrGenre As String, ByVal StrTitle As String) As String
        If Not System.IO.File.Exists(XmlFile) Then Return Nothing
        Dim doc As New XmlDocument()
        Dim node As XmlNode = Nothing
        Dim myelm As XmlElement
        Dim myRdelm As XmlElement
        Dim valu As String = Nothing
        doc.XmlResolver = Nothing
        doc.Load(XmlFile)
        Dim nodes As XmlNodeList = doc.SelectSingleNode("root").ChildNodes
        For Each node In nodes
            myelm = node
            If myelm.GetAttribute("genre") = StrGenre Then
                Dim childnode As XmlNodeList = node.ChildNodes
                For Each rdnode As XmlNode In childnode
                    myRdelm = rdnode
                    If myRdelm.Name = StrTitle Then
                        valu = myRdelm.InnerText
                        Exit For
                    End If
                Next
                Exit For
            End If
        Next
        Return valu
    End Function
    '=======================================================
    '说    明:   读xml到tree
    '=======================================================
    Public Sub Xml2Tree(ByVal strXmlFilePath As String, ByVal trvTarget As TreeView)
        Dim tmpNode As TreeNode
        Dim tmpXml As New XmlDocument
        Dim tmpSonXml As XmlNode
        Dim errMessage As String
        ' A missing TreeView throws before the file is read; a load failure shows a message box
        ' and returns with the tree unchanged.
        If trvTarget Is Nothing Then Throw New ArgumentNullException("TreeView")

        tmpXml.XmlResolver = Nothing
        Try
            tmpXml.Load(strXmlFilePath)
        Catch ex As Exception
            errMessage = "" & vbNewLine & "错误位置：ClsXml-389"
            MessageBox.Show(ex.Message & errMessage, "友情提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End Try
        With trvTarget.Nodes
            ' The tree is cleared, then each top-level XML child becomes a root node labelled by
            ' its first attribute's value; a child without attributes throws.
            .Clear()
            For Each tmpSonXml In tmpXml.DocumentElement.ChildNodes
                tmpNode = .Add(tmpSonXml.Attributes.Item(0).Value)
                tmpNode.ImageIndex = 0
                If tmpSonXml.ChildNodes.Count > 0 Then AddChildNodes(tmpSonXml, tmpNode)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Mirrors an XML element's children under ParentNode, recursing through AddChildNodes.
    ''' </summary>
    Public Sub AddChildNodes(ByVal XMLNode As XmlNode, ByVal ParentNode As TreeNode)
        Dim tmpNode As TreeNode
        Dim tmpValue As XmlNode
        Dim tmpSonValue As XmlNode
        Dim tmpElm As XmlElement
        Dim tmpString As String

        For Each tmpValue In XMLNode.ChildNodes
            tmpElm = CType(tmpValue, XmlElement)
            tmpString = tmpElm.GetAttribute("genre")
            ' A child without a genre attribute becomes a leaf showing its text, with image 1; a
            ' child with one becomes a group labelled by the genre, with image 0.
            If tmpString = "" Then
                tmpNode = ParentNode.Nodes.Add(tmpValue.InnerText)
                tmpNode.ImageIndex = 1
            Else
                tmpNode = ParentNode.Nodes.Add(tmpString)
                tmpNode.ImageIndex = 0
            End If
            ' Recursion needs more than one child node, so an element whose only child is its text
            ' stays a leaf; an element with exactly one child element is not expanded.
            If tmpValue.ChildNodes.Count > 1 Then
                AddChildNodes(tmpValue, tmpNode)
            End If
        Next

    End Sub
    '=================================================================
    '   建立:   4.4.26
    '   功能:   平均字数过长自动分行  文字分析
    '=================================================================
    Public Function WordToLine(ByVal strSource As String, ByRef shrMaxLine As Short, ByRef lineNum As Short) As String
        ' Breaks a sentence into lines at full-width punctuation, returning the text and setting
        ' shrMaxLine (longest line length) and lineNum. Both outputs are reset to 0 first, so an
        ' unhandled layout leaves them at 0.
        Dim lngFhqs As Short
        Dim intDhCount As Short
        Dim str_DhPos As Short
        Dim intFhCount As Short
        Dim shrWordCount As Short
        Dim strFirst As String
        Dim strNext As String
        Dim strThird As String
        Dim strReturn As String = Nothing
        Dim shrFirstSize As Short
        Dim shrNextSize As Short
        Dim shrThirdSize As Short

        shrMaxLine = 0
        lineNum = 0

        lngFhqs = CountSonString(strSource, "，")
        intFhCount = CountSonString(strSource, "；")
        ' Exactly one "；" takes priority over any comma count: the text splits after the semicolon
        ' into two lines.
        If intFhCount = 1 Then
            str_DhPos = InStr(strSource, "；")
            strFirst = Mid(strSource, 1, str_DhPos)
            strNext = Mid(strSource, str_DhPos + 1)
            strReturn = strFirst & vbCrLf & strNext
            lineNum = 2 '不需要加个判断,因为要为数=>字符串才可以用vbCrLf
            shrFirstSize = strFirst.Length
            shrNextSize = strNext.Length
            shrMaxLine = IIf(shrFirstSize > shrNextSize, shrFirstSize, shrNextSize)
        ElseIf lngFhqs = 0 Then
            strReturn = strSource
            shrMaxLine = strSource.Length
            lineNum = 1
        ElseIf lngFhqs = 1 Then
            lineNum = 2 '不需要加个判断,因为要为数=>字符串才可以用vbCrLf
            str_DhPos = InStr(strSource, "，")
            strFirst = Mid(strSource, 1, str_DhPos)
            strNext = Mid(strSource, str_DhPos + 1)
            strReturn = strFirst & vbCrLf & strNext
            shrFirstSize = strFirst.Length
            shrNextSize = strNext.Length
            shrMaxLine = IIf(shrFirstSize > shrNextSize, shrFirstSize, shrNextSize)
        ElseIf lngFhqs = 2 Then
            lineNum = 3 '不需要加个判断,因为要为数=>字符串才可以用vbCrLf
            str_DhPos = InStr(strSource, "，")
            strFirst = Mid(strSource, 1, str_DhPos)
            intDhCount = SonIndexMother(strSource, "，", 2)
            strNext = Mid(strSource, str_DhPos + 1, intDhCount - str_DhPos)
            strThird = Mid(strSource, intDhCount + 1)
            strReturn = strFirst & vbCrLf & strNext & vbCrLf & strThird
            shrFirstSize = strFirst.Length
            shrNextSize = strNext.Length
            shrThirdSize = strThird.Length
            Dim shrTmpNumber(2) As Short
            shrTmpNumber(0) = shrFirstSize
            shrTmpNumber(1) = shrNextSize
            shrTmpNumber(2) = shrThirdSize
            System.Array.Sort(shrTmpNumber)
            shrMaxLine = shrTmpNumber(2)
        ElseIf lngFhqs = 3 Then
            lineNum = 2 '不需要加个判断,因为要为数=>字符串才可以用vbCrLf
            intDhCount = SonIndexMother(strSource, "，", 2)
            strFirst = Mid(strSource, 1, intDhCount)
            strNext = Mid(strSource, intDhCount + 1)
            strReturn = strFirst & vbCrLf & strNext
            shrFirstSize = strFirst.Length
            shrNextSize = strNext.Length
            shrMaxLine = IIf(shrFirstSize > shrNextSize, shrFirstSize, shrNextSize)
        End If
        ' Four or more commas without a single semicolon fall through every branch and return
        ' Nothing.
        Return strReturn
    End Function
    Public Function GetWordSize(ByVal strText As String, ByVal fntWord As Font) As Size
        ' Measures on a Graphics made from PictureBox1 of Sub_Main.MeForm, so that control must
        ' already exist. Converting the SizeF parts to Integer rounds to the nearest whole number,
        ' with .5 going to the even neighbour.
        Dim grpText As Graphics = Sub_Main.MeForm.PictureBox1.CreateGraphics
        Dim tmpSize As SizeF
        tmpSize = grpText.MeasureString(strText, fntWord)
        grpText.Dispose()
        Return New Size(tmpSize.Width, tmpSize.Height)

    End Function
    Public Function JmjmFile(ByVal MyFile As String, ByVal MyPassword As String, ByVal MyWay As String) As Boolean
        '01.创建加密服务提供程序实例DES，使用系统提供的加密解密算法体系
        Dim the, theDian As Short
        Dim byTear(100) As Byte               '   读取数据缓冲区 
        Dim byStart As Long                  '   处理的起始位置 
        Dim byFinish As Long                  '   处理的截止位置 
        Dim Extent As System.Security.Cryptography.DES = New System.Security.Cryptography.DESCryptoServiceProvider
        '02.使用对称密钥和初始向量
        Dim Key, IV, key1, key2 As Byte()
        'IV可以用加密的密钥，也可以使用默认的向量
        key1 = New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

        ' The UTF-8 bytes of the password are the DES key, and key1 is the IV. DES needs exactly 8
        ' key bytes, so a password of 8 ASCII characters works; any other length makes
        ' CreateEncryptor or CreateDecryptor throw and the function returns False.
        key2 = System.Text.Encoding.UTF8.GetBytes(MyPassword)

        Dim mianFile, mibFile, xiaoFile As String

        ' Splits the path into folder, file name and extension. A name with no dot makes the later
        ' Mid length negative, which throws and returns False.
        the = InStrRev(MyFile, "\")
        xiaoFile = Mid(MyFile, the + 1)
        theDian = InStrRev(xiaoFile, ".")

        '03.创建文件流
        '04.创建一个encrypttor加密器/解密器（按照指定的Key和IV），使用文件流构建一个加密流

        Try

            Select Case MyWay
                Case "in"
                    Using srtmStreamMy As New System.IO.FileStream(MyFile, FileMode.Open, FileAccess.Read)
                        ' The encrypted copy is written beside the source with "mi" before the
                        ' extension: "C:\a\song.mp3" becomes "C:\a\songmi.mp3".
                        mibFile = Mid(MyFile, 1, the) + Mid(xiaoFile, 1, theDian - 1) + "mi" + Mid(xiaoFile, theDian)
                        Using strmStreamMi As New System.IO.FileStream(mibFile, IO.FileMode.OpenOrCreate, FileAccess.Write)
                            ' OpenOrCreate followed by SetLength(0) replaces any earlier contents
                            ' of the output file.
                            strmStreamMi.SetLength(0)
                            byStart = 0
                            byFinish = srtmStreamMy.Length
                            Dim crstream As New System.Security.Cryptography.CryptoStream(strmStreamMi, Extent.CreateEncryptor(key2, key1), System.Security.Cryptography.CryptoStreamMode.Write)

                            ' The input is copied in chunks of up to 100 bytes, and the final Read
                            ' may return fewer bytes.
                            While (byStart < byFinish)                  '   循环读取 
                                Dim readSize As Integer
                                readSize = srtmStreamMy.Read(byTear, 0, 100) '   读取数据 
                                crstream.Write(byTear, 0, readSize)                '   写入数据 
                                byStart = byStart + readSize                   '   下次起点 
                            End While
                            ' Closing the CryptoStream writes the final padded block; without this
                            ' step the output would lack its last block.
                            crstream.Close()                                             '   关闭流对象 
                            srtmStreamMy.Close()
                            strmStreamMi.Close()
                        End Using
                    End Using
                Case "out"
                    Using strmStreamMi As New System.IO.FileStream(MyFile, FileMode.Open, FileAccess.Read)
                        ' The decrypted copy gets "me" before the extension, so "songmi.mp3"
                        ' becomes "songmime.mp3".
                        mianFile = Mid(MyFile, 1, the) + Mid(xiaoFile, 1, theDian - 1) + "me" + Mid(xiaoFile, theDian)
                        Using strmStreamMy As New System.IO.FileStream(mianFile, IO.FileMode.OpenOrCreate, FileAccess.Write)
                            strmStreamMy.SetLength(0)
                            byFinish = strmStreamMi.Length
                            byStart = 0
                            ' A wrong password or a damaged file fails the padding check when the
                            ' stream closes, which returns False and leaves a partial output file.
                            Dim crstream As New System.Security.Cryptography.CryptoStream(strmStreamMy, Extent.CreateDecryptor(key2, key1), System.Security.Cryptography.CryptoStreamMode.Write)

                            While (byStart < byFinish)                  '   循环读取 
                                Dim readSize As Integer
                                readSize = strmStreamMi.Read(byTear, 0, 100) '   读取数据 
                                crstream.Write(byTear, 0, readSize)                '   写入数据 
                                byStart = byStart + readSize                   '   下次起点 
                            End While
                            crstream.Close()                                             '   关闭流对象 
                            crstream.Dispose()
                            strmStreamMy.Close()
                            strmStreamMy.Dispose()
                            strmStreamMi.Close()
                            strmStreamMi.Dispose()
                        End Using
                    End Using
            End Select


            ' A MyWay other than "in" or "out" does nothing and still returns True.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills arrSjs with the values shrMin..shrMax in random order, one per slot; for example 3..5
    ''' gives some ordering of 3, 4 and 5.
    ''' </summary>
    Public Function GetSjs(ByVal shrMin As Short, ByVal shrMax As Short, ByRef arrSjs() As Short) As Boolean
        '显示图片参数
        Dim i, ev_shrPlace As Short
        Dim int_sjs As Short
        '参数恢复初试化
        Randomize()
        ReDim arrSjs(shrMax - shrMin)
        For i = shrMin To shrMax
            ' Slots start at -1 so an unfilled slot is not taken for a used 0. A range that
            ' includes -1 can therefore never place it, and the retry loop does not end.
            arrSjs(i - shrMin) = -1
        Next

        For i = shrMin To shrMax
' CShort rounds the scaled random number, and a value already in the array jumps back to re draw
' for the same slot.
re:         int_sjs = shrMin + CShort(Rnd() * (shrMax - shrMin))
            ev_shrPlace = Array.IndexOf(arrSjs, int_sjs)
            If ev_shrPlace = -1 Then
                arrSjs(i - shrMin) = int_sjs
            Else
                GoTo re
            End If
        Next
        Return True
    End Function
    Public Function TextToLine(ByVal strWord As String) As String
        Dim i As Short
        Dim strText As String = Nothing
        Dim LINE As String
        Dim shrLen As Short = Len(strWord)
        ' Cuts the text into 15-character lines with CRLF after each, so 20 characters give 15 +
        ' 5; empty text returns Nothing.
        For i = 1 To shrLen Step 15
            LINE = Mid(strWord, i, 15)
            strText = strText & LINE & vbCrLf
        Next
        Return strText
    End Function
    Public Function GetLunarDate(ByVal SolarDate As System.DateTime) As String
        ' Converts a Gregorian date to lunar month and day text, such as "正月初一", using the yearly
        ' table zhjz; a leap month gets the "闰" prefix.
        Dim SY, SM, SD, SW As Object '保存年月日
        Dim LY, LM, LD, LT, LS, LW, s As Object
        Dim i, n, LC, dd, p As Object
        Dim jgws(7), zhjz(179) As Object
        Dim tgjs(9), dzjs(11), szjs(11), dyxz(30), dyyz(12) As Object
        Dim yj(11) As Object
        ' Weekday with vbSunday returns 1 to 7 starting on Sunday, which is why slot 0 holds only
        ' a placeholder.
        jgws(0) = " * "
        jgws(1) = "周日"
        jgws(2) = "周一"
        jgws(3) = "周二"
        jgws(4) = "周三"
        jgws(5) = "周四"
        jgws(6) = "周五"
        jgws(7) = "周六"
        tgjs(0) = "甲"
        tgjs(1) = "乙"
        tgjs(2) = "丙"
        tgjs(3) = "丁"
        tgjs(4) = "戊"
        tgjs(5) = "己"
        tgjs(6) = "庚"
        tgjs(7) = "辛"
        tgjs(8) = "壬"
        tgjs(9) = "癸"
        dzjs(0) = "子"
        dzjs(1) = "丑"
        dzjs(2) = "寅"
        dzjs(3) = "卯"
        dzjs(4) = "辰"
        dzjs(5) = "巳"
        dzjs(6) = "午"
        dzjs(7) = "未"
        dzjs(8) = "申"
        dzjs(9) = "酉"
        dzjs(10) = "戌"
        dzjs(11) = "亥"
        szjs(0) = "鼠"
        szjs(1) = "牛"
        szjs(2) = "虎"
        szjs(3) = "兔"
        szjs(4) = "龙"
        szjs(5) = "蛇"
        szjs(6) = "马"
        szjs(7) = "羊"
        szjs(8) = "猴"
        szjs(9) = "鸡"
        szjs(10) = "狗"
        szjs(11) = "猪"
        dyxz(0) = "*"
        dyxz(1) = "初一"
        dyxz(2) = "初二"
        dyxz(3) = "初三"
        dyxz(4) = "初四"
        dyxz(5) = "初五"
        dyxz(6) = "初六"
        dyxz(7) = "初七"
        dyxz(8) = "初八"
        dyxz(9) = "初九"
        dyxz(10) = "初十"
        dyxz(11) = "十一"
        dyxz(12) = "十二"
        dyxz(13) = "十三"
        dyxz(14) = "十四"
        dyxz(15) = "十五"
        dyxz(16) = "十六"
        dyxz(17) = "十七"
        dyxz(18) = "十八"
        dyxz(19) = "十九"
        dyxz(20) = "二十"
        dyxz(21) = "廿一"
        dyxz(22) = "廿二"
        dyxz(23) = "廿三"
        dyxz(24) = "廿四"
        dyxz(25) = "廿五"
        dyxz(26) = "廿六"
        dyxz(27) = "廿七"
        dyxz(28) = "廿八"
        dyxz(29) = "廿九"
        dyxz(30) = "三十"
        dyyz(0) = "*"
        dyyz(1) = "正"
        dyyz(2) = "二"
        dyyz(3) = "三"
        dyyz(4) = "四"
        dyyz(5) = "五"
        dyyz(6) = "六"
        dyyz(7) = "七"
        dyyz(8) = "八"
        dyyz(9) = "九"
        dyyz(10) = "十"
        dyyz(11) = "十一"
        dyyz(12) = "腊"
        ' Cumulative days before each month in a common year, indexed by month - 1: 31 before
        ' March's predecessor, 59 before March, and so on.
        yj(0) = 0
        yj(1) = 31
        yj(2) = 59
        yj(3) = 90
        yj(4) = 120
        yj(5) = 151
        yj(6) = 181
        yj(7) = 212
        yj(8) = 243
        yj(9) = 273
        yj(10) = 304
        yj(11) = 334

        ' One entry per lunar year, indexed by year - 1921, for 180 years. The code reads an entry
        ' in three ways: values of 4095 and above mean thirteen months, bit n sets a month to 29
        ' or 30 days, and the quotient by 65536 places the leap month.
        zhjz(0) = 2635
        zhjz(1) = 333387
        zhjz(2) = 1701
        zhjz(3) = 1748
        zhjz(4) = 267701
        zhjz(5) = 694
        zhjz(6) = 2391
        zhjz(7) = 133423
        zhjz(8) = 1175
        zhjz(9) = 396438
        zhjz(10) = 3402
        zhjz(11) = 3749
        zhjz(12) = 331177
        zhjz(13) = 1453
        zhjz(14) = 694
        zhjz(15) = 201326
        zhjz(16) = 2350
        zhjz(17) = 465197
        zhjz(18) = 3221
        zhjz(19) = 3402
        zhjz(20) = 400202
        zhjz(21) = 2901
        zhjz(22) = 1386
        zhjz(23) = 267611
        zhjz(24) = 605
        zhjz(25) = 2349
        zhjz(26) = 137515
        zhjz(27) = 2709
        zhjz(28) = 464533
        zhjz(29) = 1738
        zhjz(30) = 2901
        zhjz(31) = 330421
        zhjz(32) = 1242
        zhjz(33) = 2651
        zhjz(34) = 199255
        zhjz(35) = 1323
        zhjz(36) = 529706
        zhjz(37) = 3733
        zhjz(38) = 1706
        zhjz(39) = 398762
        zhjz(40) = 2741
        zhjz(41) = 1206
        zhjz(42) = 267438
        zhjz(43) = 2647
        zhjz(44) = 1318
        zhjz(45) = 204070
        zhjz(46) = 3477
        zhjz(47) = 461653
        zhjz(48) = 1386
        zhjz(49) = 2413
        zhjz(50) = 330077
        zhjz(51) = 1197
        zhjz(52) = 2637
        zhjz(53) = 268877
        zhjz(54) = 3365
        zhjz(55) = 531109
        zhjz(56) = 2900
        zhjz(57) = 2922
        zhjz(58) = 398042
        zhjz(59) = 2395
        zhjz(60) = 1179
        zhjz(61) = 267415
        zhjz(62) = 2635
        zhjz(63) = 661067
        zhjz(64) = 1701
        zhjz(65) = 1748
        zhjz(66) = 398772
        zhjz(67) = 2742
        zhjz(68) = 2391
        zhjz(69) = 330031
        zhjz(70) = 1175
        zhjz(71) = 1611
        zhjz(72) = 200010
        zhjz(73) = 3749
        zhjz(74) = 527717
        zhjz(75) = 1452
        zhjz(76) = 2742
        zhjz(77) = 332397
        zhjz(78) = 2350
        zhjz(79) = 3222
        zhjz(80) = 268949
        zhjz(81) = 3402
        zhjz(82) = 3493
        zhjz(83) = 133973
        zhjz(84) = 1386
        zhjz(85) = 464219
        zhjz(86) = 605
        zhjz(87) = 2349
        zhjz(88) = 334123
        zhjz(89) = 2709
        zhjz(90) = 2890
        zhjz(91) = 267946
        zhjz(92) = 2773
        zhjz(93) = 592565
        zhjz(94) = 1210
        zhjz(95) = 2651
        zhjz(96) = 395863
        zhjz(97) = 1323
        zhjz(98) = 2707
        zhjz(99) = 265877
        zhjz(100) = 1706
        zhjz(101) = 2773
        zhjz(102) = 133557
        zhjz(103) = 1206
        zhjz(104) = 398510
        zhjz(105) = 2638
        zhjz(106) = 3366
        zhjz(107) = 335142
        zhjz(108) = 3411
        zhjz(109) = 1450
        zhjz(110) = 200042
        zhjz(111) = 2413
        zhjz(112) = 723293
        zhjz(113) = 1197
        zhjz(114) = 2637
        zhjz(115) = 399947
        zhjz(116) = 3365
        zhjz(117) = 3410
        zhjz(118) = 334676
        zhjz(119) = 2906
        zhjz(120) = 1389
        zhjz(121) = 133467
        zhjz(122) = 1179
        zhjz(123) = 464023
        zhjz(124) = 2635
        zhjz(125) = 2725
        zhjz(126) = 333477
        zhjz(127) = 1746
        zhjz(128) = 2778
        zhjz(129) = 199350
        zhjz(130) = 2359
        zhjz(131) = 526639
        zhjz(132) = 1175
        zhjz(133) = 1611
        zhjz(134) = 396618
        zhjz(135) = 3749
        zhjz(136) = 1714
        zhjz(137) = 267628
        zhjz(138) = 2734
        zhjz(139) = 2350
        zhjz(140) = 203054
        zhjz(141) = 3222
        zhjz(142) = 465557
        zhjz(143) = 3402
        zhjz(144) = 3493
        zhjz(145) = 330581
        zhjz(146) = 1386
        zhjz(147) = 2669
        zhjz(148) = 264797
        zhjz(149) = 1325
        zhjz(150) = 529707
        zhjz(151) = 2709
        zhjz(152) = 2890
        zhjz(153) = 399018
        zhjz(154) = 2773
        zhjz(155) = 1370
        zhjz(156) = 267450
        zhjz(157) = 2651
        zhjz(158) = 1323
        zhjz(159) = 202023
        zhjz(160) = 1683
        zhjz(161) = 462419
        zhjz(162) = 1706
        zhjz(163) = 2773
        zhjz(164) = 330165
        zhjz(165) = 1206
        zhjz(166) = 2647
        zhjz(167) = 264782
        zhjz(168) = 3366
        zhjz(169) = 531750
        zhjz(170) = 3410
        zhjz(171) = 3498
        zhjz(172) = 396650
        zhjz(173) = 1389
        zhjz(174) = 1198
        zhjz(175) = 267421
        zhjz(176) = 2637
        zhjz(177) = 3349
        zhjz(178) = 138021
        zhjz(179) = 3410
        SY = Year(SolarDate)
        SM = Month(SolarDate)
        SD = SolarDate.Day

        s = SY & "年"
        If SM < 10 Then
            s = s & "0" & SM & "月"
        Else
            s = s & SM & "月"
        End If
        If SD < 10 Then
            s = s & "0" & SD & "日"
        Else
            s = s & SD & "日"
        End If
        SW = Weekday(SolarDate, vbSunday)
        SW = jgws(CInt(SW))
        ' Counts days from a fixed origin: 365 per year since 1921 plus one per four years, plus
        ' the days before this month and this day; one more is added after February in years
        ' divisible by 4.
        SD = (SY - 1921) * 365 + Int((SY - 1921) / 4) + SD + yj(SM - 1) - 38
        If ((SY Mod 4) = 0) And (SM > 2) Then
            SD = SD + 1
        End If
        LY = 0
        LM = 0
YearStart:
        ' LT is 11 or 12, and the month loop counts LS down from LT to 0, giving 12 or 13 months
        ' for the year.
        If zhjz(LM) < 4095 Then
            LT = 11
        Else
            LT = 12
        End If
        LS = LT
NextMonth:
        If LS < 0 Then
            GoTo YearDone
        End If
        ' Halving LS times and taking mod 2 reads bit LS of the year's entry; the month then has
        ' 29 + LC days.
        LC = zhjz(LM)
        For n = 1 To LS
            LC = Int(LC / 2)
        Next
        LC = LC Mod 2
        ' When the remaining days fit in this month the date is found; otherwise the month's days
        ' are subtracted and the next month is tried, and after the last month LM moves on to the
        ' next year's entry.
        If SD <= (29 + LC) Then
            LY = 1
            GoTo YearDone
        End If
        SD = SD - 29 - LC
        LS = LS - 1
        GoTo NextMonth
YearDone:
        If LY = 1 Then
            GoTo DayFound
        End If
        LM = LM + 1
        GoTo YearStart
DayFound:
        ' The year is 1921 plus the table index reached, the month is its position counted from
        ' LT, and the day is what remains.
        LY = 1921 + LM
        LM = LT - LS + 1
        LD = SD
        ' In a thirteen-month year, when Int(entry/65536) is 5, the sixth month counted becomes
        ' -5, shown later as "闰五", and every later month drops by one.
        If LT = 12 Then
            If LM = Int(zhjz(LY - 1921) / 65536) + 1 Then
                LM = 1 - LM
            ElseIf LM > (Int(zhjz(LY - 1921) / 65536) + 1) Then
                LM = LM - 1
            End If
        End If
        ' The stem is (year - 4) mod 10 and the branch (year - 4) mod 12 within the 60-year cycle;
        ' 1984 gives 甲子 and the rat.
        p = "农历" & tgjs(((LY) - 4) Mod 60 Mod 10) & dzjs(((LY - 4) Mod 60) Mod 12) & "年"
        p = p & "(" & szjs(((LY - 4) Mod 60) Mod 12) & ")"
        ' A negative month number marks the leap month, which is indexed by its absolute value.
        If LM < 1 Then
            LW = "闰" & dyyz(-1 * LM)
        Else
            LW = dyyz(LM)
        End If
        LW = LW & "月"
        LW = LW & dyxz(LD)
        ' Only the month and day text is returned.
        Return LW
    End Function
    '=======================================================
    '说    明:   返回Ip的函数号
    '=======================================================
    Public Function GetIp() As String
        Dim i As Integer
        ' Posts a request with a zero-length body to a fixed page and reads the address shown
        ' there. Network errors are not caught and reach the caller.
        Dim strUri As String = "http://www.ikaka.com/ip/index.asp"
        Dim strEncoding As String = "GB2312"
        Dim Uris As System.Uri
        Dim request As System.Net.HttpWebRequest
        Dim response As System.Net.HttpWebResponse
        Dim reader As System.IO.StreamReader
        Dim sHTML As String
        Dim resultstr As String
        Uris = New System.Uri(strUri)
        Dim byteData As Byte()
        byteData = System.Text.Encoding.ASCII.GetBytes("")
        Dim postStream As IO.Stream

        request = CType(System.Net.WebRequest.Create(Uris), HttpWebRequest)
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        request.ContentLength = 0
        request.CookieContainer = New System.Net.CookieContainer
        ' For a POST, the request stream must be opened before GetResponse is called.
        postStream = request.GetRequestStream() ' Open Connection
        postStream.Write(byteData, 0, byteData.Length)
        response = CType(request.GetResponse, System.Net.HttpWebResponse)
        reader = New IO.StreamReader(response.GetResponseStream, System.Text.Encoding.GetEncoding(strEncoding))
        sHTML = Nothing
        Dim sTest As String
        ' The loop also appends the final Nothing line as one extra CRLF, which does not affect
        ' the search below.
        Do
            sTest = reader.ReadLine
            sHTML = sHTML & sTest & vbCrLf
        Loop Until sTest Is Nothing
        reader.Close()
        request.Abort()
        response.Close()

        ' The address is taken from a fixed window 21 characters after the marker text and cut at
        ' the next "<", so the result depends on the page's exact markup.
        i = InStr(sHTML, "你的IP")
        resultstr = Mid(sHTML, i + 21, 20)
        i = InStr(resultstr, "<")
        sHTML = Mid(resultstr, 1, i - 1)

        Return sHTML
    End Function
    Public Function GetMachineId() As String


        Dim macid2 As Integer, cai As Integer, machine As Integer, mai As Integer
        Dim cai2 As UInteger
        ' macid keeps this fixed text when the processor query fails; otherwise the last processor
        ' returned supplies its ProcessorId.
        Dim macid As String = "hnxpzlp"
        Dim objMC As Wmi.ManagementClass
        Dim objMOC As List(Of Wmi.ManagementObject)
        Dim myid As String
        Try
            objMC = New Wmi.ManagementClass("Win32_Processor")
            objMOC = objMC.GetInstances()
            For Each objMO As Wmi.ManagementObject In objMOC
                macid = objMO.Properties("ProcessorId").Value.ToString
            Next

        Catch ex As Exception

        End Try
        myid = ""
        Try
            Dim objMOS As Wmi.ManagementObjectSearcher
            Dim objMObj As Wmi.ManagementObject
            ' A missing SerialNumber makes ToString throw, which switches to the disk drive
            ' signature path in the Catch.
            objMOS = New Wmi.ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
            For Each objMObj In objMOS.Get()
                myid = objMObj("SerialNumber").ToString.Trim()
            Next
        Catch

            Dim objMOS As Wmi.ManagementObjectSearcher
            Dim objMObj As Wmi.ManagementObject
            objMOS = New Wmi.ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")

            For Each objMObj In objMOS.Get()
                cai2 = objMObj("signature")
            Next
            myid = cai2.ToString

        End Try



        ' Each identifier is reduced to the sum of the squares of its character codes ("AB" gives
        ' 65² + 66² = 8581), and the two sums are joined as decimal text without a separator.
        For machine = 1 To Len(macid)
            mai = Asc(Mid(macid, machine, 1))
            macid2 = macid2 + (mai * mai)
        Next

        For machine = 1 To Len(myid)
            mai = Asc(Mid(myid, machine, 1))
            cai = cai + (mai * mai)
        Next

        Return macid2.ToString + cai.ToString
    End Function

    '=======================================================
    '说    明:   de加密解密函数 intWay=1加密,=2解密
    '=======================================================
    Public Function DcsfJmzfc(ByVal MyData As String, ByVal intWay As Byte) As String
        ' Fixed key text for a DES round trip: mode 1 encrypts UTF-8 text to Base64, mode 2
        ' reverses it, so DcsfJmzfc(DcsfJmzfc(s, 1), 2) returns s. tmpKey serves as the IV, and
        ' the 8-character key text gives the 8 key bytes DES needs.
        Dim strSyhszf As String = "CHANGEME"
        DcsfJmzfc = Nothing
        '管理密码用
        Dim tmpKey As Byte()
        '管理密码byte()用
        Dim sysKey As Byte()
        tmpKey = New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}
        '二进制解密时用
        Dim bytIn As Byte()
        Dim bytout As Byte()
        Dim deskey As System.Security.Cryptography.DES = New System.Security.Cryptography.DESCryptoServiceProvider
        Dim msKey As System.IO.MemoryStream
        Dim crsKey As System.Security.Cryptography.CryptoStream
        '加密时用
        Dim msEncrypt As System.IO.MemoryStream
        Dim csKey As System.Security.Cryptography.CryptoStream
        Dim strCrypt As String
        'string转utf-8
        Dim x As System.Text.UTF8Encoding
        '加密解密时用
        Dim byteArray As Byte()
        Dim Result As String
        Select Case intWay
            Case 1
                '01.de加密1
                '管理密码转byte()
                sysKey = System.Text.Encoding.UTF8.GetBytes(strSyhszf)
                '02.加密数据
                '转字节数组
                byteArray = System.Text.Encoding.UTF8.GetBytes(MyData)
                '转二进制流
                msKey = New System.IO.MemoryStream()
                '使用二进制流创建加密流
                crsKey = New System.Security.Cryptography.CryptoStream(msKey, deskey.CreateEncryptor(sysKey, tmpKey), System.Security.Cryptography.CryptoStreamMode.Write)
                '使用加密流，写入数组，完成加密过程
                crsKey.Write(byteArray, 0, byteArray.Length)
                ' FlushFinalBlock writes the padded last block before the memory stream is read
                ' out.
                crsKey.FlushFinalBlock()
                '返回写入到加密流中的数据
                Return System.Convert.ToBase64String(msKey.ToArray())

            ' The key bytes here come from Encoding.Default instead of UTF-8; for ASCII key text
            ' both give the same bytes, so decryption matches encryption.
            Case 2
                Try
                    '管理密码转byte()
                    byteArray = System.Text.Encoding.Default.GetBytes(strSyhszf)
                    '03.解密
                    'string转成byte()
                    bytIn = System.Convert.FromBase64String(MyData)
                    '创建内存流，用于存放解密后的二进制数组
                    msEncrypt = New System.IO.MemoryStream()
                    '使用同样密匙和组向量，使用内存流创建解密流
                    csKey = New System.Security.Cryptography.CryptoStream(msEncrypt, deskey.CreateDecryptor(byteArray, tmpKey), System.Security.Cryptography.CryptoStreamMode.Write)
                    '向解密流中写入解密的数据，完成解密
                    csKey.Write(bytIn, 0, bytIn.Length)
                    csKey.FlushFinalBlock()
                    x = New System.Text.UTF8Encoding
                    '将存放着解密后所得数据的内存流中的数据读出来
                    strCrypt = x.GetString(msEncrypt.ToArray())
                    Return strCrypt
                Catch ex As Exception
                    '管理密码错误时,前面加个非法字#,返回
                    Result = "#" & MyData
                    ' Bad Base64 or a failed decryption returns the input prefixed with "#", which
                    ' callers can detect from the first character.
                    Return Result
                End Try

            ' Any mode other than 1 or 2 returns Nothing.
            Case Else
                Return Nothing
        End Select
    End Function
    Public Function GetHaxCode() As String
        Dim strMd5, strApp As String
        GetHaxCode = Nothing
        Try
            ' Copies the running executable to a fixed-name file in Sub_Main.DirPath and hashes
            ' that copy with SHA-1. FileMode.Open alone asks for read and write access, so the
            ' stream is opened on the copy, not on the executable in use.
            strApp = Sub_Main.DirPath & System.IO.Path.GetFileNameWithoutExtension(System.Windows.Forms.Application.ExecutablePath) & ".exe"
            System.IO.File.Copy(strApp, Sub_Main.DirPath & "zlpywdj.exe", True)
            strApp = Sub_Main.DirPath & "zlpywdj.exe"
            Dim strHash As String = "SHA1"
            Dim hashAlgorthm As HashAlgorithm = HashAlgorithm.Create(strHash)
            Dim appStream As Stream = New FileStream(strApp, FileMode.Open)
            Dim hash As Byte() = hashAlgorthm.ComputeHash(appStream)
            Dim hashLength As Integer = hash.Length
            Dim s As New System.Text.StringBuilder(hashLength)
            For Each b As Byte In hash
                ' Each hash byte becomes two uppercase hex digits, so the 20-byte SHA-1 digest
                ' gives 40 characters.
                s.AppendFormat("{0:X2}", b)
            Next
            strMd5 = s.ToString
            hashAlgorthm.Clear()
            appStream.Dispose()
            hash = Nothing
            GetHaxCode = strMd5
        Catch ex As Exception
            ' Any failure, such as a denied copy, returns Nothing.
            GetHaxCode = Nothing
        End Try
    End Function
End Module
