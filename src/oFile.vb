''' <summary>
''' 定义文件类
''' </summary>
Public Class oFile
    Private m_FileName As String
    ''' <summary>
    ''' 文件名，不包括路径和扩展名
    ''' </summary>
    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
        End Set
    End Property
    Private m_Path As String
    ''' <summary>
    ''' 文件所在的全路径目录
    ''' </summary>
    Public Property Path() As String
        Get
            Return m_Path
        End Get
        Set(ByVal value As String)
            m_Path = value
        End Set
    End Property
    Private m_Exten As String
    ''' <summary>
    ''' 文件的扩展名
    ''' </summary>
    Public Property Exten() As String
        Get
            Return m_Exten
        End Get
        Set(ByVal value As String)
            m_Exten = value
        End Set
    End Property
    ''' <summary>
    ''' 文件的全路径
    ''' </summary>
    Public ReadOnly Property FullFileName() As String
        Get
            Return (m_Path & "\" & m_FileName) & "." & m_Exten
        End Get
    End Property
    ''' <summary>
    ''' 文件类的无参数初始化
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' 文件类的有参数初始化，需提供文件的完整路径信息
    ''' </summary>
    Public Sub New(ByVal thisFullFileName As String)
        '得到文件的名称信息
        Dim strFileName As String
        ' Only backslashes separate parts, so for "C:\a\b.txt" the parts are "C:", "a" and
        ' "b.txt"; an input with no backslash becomes the path as a whole as well as the name.
        Dim arrPath() As String = Split(thisFullFileName, "\")
        strFileName = arrPath(arrPath.Length - 1)
        '得到文件的句展名和文件名信息
        Dim arrFile() As String = Split(strFileName, ".")
        ' The extension is the text after the last dot; for "b.tar.gz" it is "gz", and for a name
        ' with no dot such as "readme" it is the whole name.
        m_Exten = arrFile(arrFile.Length - 1)
        ' The extension and its dot are cut from the end, so "b.tar.gz" gives "b.tar"; with no dot
        ' the name is kept as it is.
        m_FileName = If(arrFile.Length > 1, Left(strFileName, Len(strFileName) - Len(m_Exten) - 1), strFileName)
        '得到文件的路径信息
        m_Path = If(arrPath.Length > 1, Left(thisFullFileName, Len(thisFullFileName) - Len(strFileName) - 1), thisFullFileName)
    End Sub
End Class
