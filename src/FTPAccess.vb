Imports System.Net

''' <summary>
''' FTP client for the registration server, where the registration record is uploaded.
''' </summary>
Public Class FTPAccess
    Private Const FtpServer As String = "ftp://www.wordfriend.example"
    Private ReadOnly credentials As NetworkCredential
    ''' <summary>
    ''' Always ends with "/", since ChangeDirectory sets it that way and UploadFile appends the file
    ''' name directly.
    ''' </summary>
    Private currentDirectory As String = "/"
    ''' <summary>
    ''' Set only by Login and cleared by QUIT; ChangeDirectory fails while it is False, but
    ''' UploadFile does not check it.
    ''' </summary>
    Private loggedIn As Boolean

    Public Sub New()
        credentials = New NetworkCredential(upUser, MyMm)
    End Sub

    Private Function Request(ByVal path As String, ByVal method As String) As FtpWebRequest
        Dim ftp As FtpWebRequest = WebRequest.Create(FtpServer & path)
        ftp.Credentials = credentials
        ftp.Method = method
        ftp.Timeout = 5000
        Return ftp
    End Function

    ''' <summary>
    ''' True when the server answers a request for the path.
    ''' </summary>
    Private Function Answers(ByVal path As String, ByVal method As String) As Boolean
        Try
            ' A timeout or any error reply throws, and that is reported as False.
            Request(path, method).GetResponse().Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function Login() As Boolean
        loggedIn = Answers("/", WebRequestMethods.Ftp.PrintWorkingDirectory)
        Return loggedIn
    End Function

    Public Function ChangeDirectory(ByVal path As String) As Boolean
        ' Trailing slashes collapse to one, so "/a//" becomes "/a/".
        Dim dir As String = path.TrimEnd("/"c) & "/"
        If loggedIn = False OrElse Answers(dir, WebRequestMethods.Ftp.ListDirectory) = False Then Return False
        currentDirectory = dir
        Return True
    End Function

    Public Sub UploadFile(ByVal localFile As String, ByVal overwrite As String)
        ' The name after the last backslash is kept, so "C:\d\r.txt" with "/a/" as the current
        ' directory targets "/a/r.txt".
        Dim target As String = currentDirectory & Mid(localFile, InStrRev(localFile, "\") + 1)
        ' Unless overwrite is exactly "true", a target whose size query succeeds is taken as
        ' existing and left alone.
        If overwrite <> "true" AndAlso Answers(target, WebRequestMethods.Ftp.GetFileSize) Then Exit Sub
        Dim ftp As FtpWebRequest = Request(target, WebRequestMethods.Ftp.UploadFile)
        Dim data() As Byte = IO.File.ReadAllBytes(localFile)
        Using stream As IO.Stream = ftp.GetRequestStream()
            stream.Write(data, 0, data.Length)
        End Using
        ' Errors from the upload itself are not caught here and reach the caller.
        ftp.GetResponse().Close()
    End Sub

    Public Sub CloseConnection()
        ' loggedIn is left unchanged, so ChangeDirectory still works afterwards.
        currentDirectory = "/"
    End Sub

    Public Sub QUIT()
        loggedIn = False
    End Sub
End Class
