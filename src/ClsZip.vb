' Packs and unpacks archives three ways: FastZip from SharpZipLib for whole folders and for
' extraction, a ZipOutputStream for a single file, and a hidden Rar.exe process started from the
' application folder. The static methods share no state. Compress alone relies on
' GetShortFileName, which asks kernel32 for the 8.3 form of a path so that paths with spaces fit
' on Rar's command line. ZipDir and ZipFile report failure by throwing, while UnZipFile and
' Compress return False.
Imports System.Diagnostics
Public Class ClsZip
    Public Shared Function ZipDir(ByVal SourceDir As String, ByVal TargetFile As String) As Boolean
        Dim MyFastZip As New ICSharpCode.SharpZipLib.Zip.FastZip
        Try
            If My.Computer.FileSystem.DirectoryExists(SourceDir) = False Then
                Throw New System.Exception("文件夹不存在！")
            End If
            ' True makes FastZip recurse into subfolders, and the zip is written to TargetFile.
            MyFastZip.CreateZip(TargetFile, SourceDir, True, "")
            Return True
        Catch Exp As System.Exception
            ' Every failure, including the missing-folder check above, reaches the caller as this
            ' one generic exception, so the original message does not reach the caller.
            Throw New System.Exception("未知错误！")
        End Try
    End Function

    Public Shared Function ZipFile(ByVal SourceFile As String, ByVal TargetFile As String) As Boolean
        Try
            If My.Computer.FileSystem.FileExists(SourceFile) = False Then
                Throw New System.Exception("要压缩的文件【" & SourceFile & "】不存在")
            End If
            Using MyZipStream As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(System.IO.File.Create(TargetFile))
                ' Level 9 is SharpZipLib's highest compression.
                MyZipStream.SetLevel(9)
                Dim File As String = SourceFile
                Dim oFile As New oFile(SourceFile)
                Using oFileStream As IO.FileStream = IO.File.OpenRead(File)

                    ' The whole file is read into one array of Length bytes, and CInt throws for
                    ' sizes beyond Integer range, which also ends in the generic exception below.
                    Dim b(CInt(oFileStream.Length - 1)) As Byte
                    oFileStream.Read(b, 0, b.Length)
                    Dim ZipEntry As New ICSharpCode.SharpZipLib.Zip.ZipEntry(oFile.FileName & "." & oFile.Exten)
                    ZipEntry.DateTime = Date.Now
                    ' Size is set before PutNextEntry so the entry header can carry it.
                    ZipEntry.Size = oFileStream.Length
                    oFileStream.Close()
                    MyZipStream.PutNextEntry(ZipEntry)
                    MyZipStream.Write(b, 0, b.Length)
                    ' Finish writes the zip's central directory before the stream is closed and
                    ' the Using blocks dispose it.
                    MyZipStream.Finish()
                    MyZipStream.Close()
                End Using
            End Using
            Return True
        Catch ex As System.Exception
            Throw New System.Exception("未知错误！")
        End Try

    End Function

    Public Shared Function UnZipFile(ByVal SourceFile As String, ByVal TargetDir As String) As Boolean
        Dim MyFastZip As New ICSharpCode.SharpZipLib.Zip.FastZip
        Try
            If My.Computer.FileSystem.FileExists(SourceFile) = False Then
                Throw New System.Exception("要解压的文件【" & SourceFile & "】不存在，无法执行")
            End If
            MyFastZip.ExtractZip(SourceFile, TargetDir, "")
            Return True
        Catch ex As System.Exception
            ' Unlike ZipDir and ZipFile, any error here, including a missing source, becomes False
            ' instead of an exception.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The Ansi declaration marshals both strings as ANSI, and the second string is a preallocated
    ''' buffer that the API fills.
    ''' </summary>
    Private Declare Ansi Function GetShortPathName Lib "kernel32.dll" Alias "GetShortPathNameA" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
    Public Shared Function GetShortFileName(ByVal LongFileName As String) As String
        Dim sShortName As String
        Dim dwResult As Long
        ' The 300 spaces are the buffer. The call returns the length of the short path it wrote,
        ' so Left trims the padding, and a return of 0 yields an empty string.
        sShortName = Space(300)
        dwResult = GetShortPathName(LongFileName, sShortName, Len(sShortName))
        GetShortFileName = Left(sShortName, CInt(dwResult))
    End Function

    Public Shared Function Compress(ByVal comd As String, ByVal sourFile As String, ByVal descFile As String) As Boolean
        '第一个参数为两种：压缩（a），解压（e）',
        '第二个参数为：要操作的文件名及其全路径',
        '第三个参数为：要存放的文件名及其全路径',
        '压缩过程中，全路径或文件名中有空格,则会出现错误。'
        Try
            ' InStr is 1-based, so only a space after the first character triggers this. For C:\My
            ' Docs\a.txt, InStr gives 6 and the 8.3 name is used.
            If (InStr(sourFile, " ") > 1) Then
                sourFile = GetShortFileName(sourFile)        '因为空格造成错误，故取短文件名'
            End If
            ' A short name exists only for a path on disk, so a missing target with spaces is
            ' created empty, its short name taken, and the file deleted, leaving just the short
            ' string for Rar.
            If (InStr(descFile, " ") > 1 And Not System.IO.File.Exists(descFile)) Then
                System.IO.File.Create(descFile).Close()      '如果没有目标文件，则创建它'
                descFile = GetShortFileName(descFile)
                System.IO.File.Delete(descFile)
            End If
            Dim rar As ProcessStartInfo
            If comd = "a" Then
                ' With descFile D:\out.rar and sourFile C:\x.txt, the arguments become "a
                ' D:\out.rar  C:\x.txt".
                comd = "a  " & descFile + Space(2) + sourFile
                rar = New ProcessStartInfo(Application.StartupPath + "\Rar.exe")
            Else
                ' Any command other than "a" leads here, and only the source archive is passed.
                comd = "e  " & sourFile
                rar = New ProcessStartInfo(Application.StartupPath + "\Rar.exe")
            End If
            rar.WindowStyle = ProcessWindowStyle.Hidden
            rar.Arguments = comd
            ' Start does not wait for Rar.exe, so True means only that the process launched, not
            ' that the archive is finished.
            System.Diagnostics.Process.Start(rar)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
