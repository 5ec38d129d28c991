' Stand-in for Jet OLE DB (Microsoft.Jet.OLEDB.4.0), which Mono does not implement: it opens the
' connection string's Data Source file as an SQLite database and runs the program's Access SQL as
' it is, with the Access functions SQLite lacks (len, right, mid) registered.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Jet
    Public Class OleDbConnection
        Friend ReadOnly Connection As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(LenFunction))
            SqliteFunction.RegisterFunction(GetType(RightFunction))
            SqliteFunction.RegisterFunction(GetType(MidFunction))
        End Sub

        Public Sub New(connectionString As String)
            Dim dataSource As String = Nothing
            For Each part In connectionString.Split(";"c)
                Dim pair = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then dataSource = pair(1).Trim()
            Next
            Connection = New SqliteConnection("Data Source=" & dataSource.Replace("\"c, IO.Path.DirectorySeparatorChar) & ";FailIfMissing=True")
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(sql As String, connection As OleDbConnection)
            ' RIGHT is a join keyword in SQLite, so the Access function is called by its quoted name.
            adapter = New SqliteDataAdapter(Regex.Replace(sql, "\bright\s*\(", """right""(", RegexOptions.IgnoreCase), connection.Connection)
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return adapter.Fill(dataSet, srcTable)
        End Function
    End Class

    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class LenFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Len(CStr(args(0)))
        End Function
    End Class

    <SqliteFunction(Name:="right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class RightFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Right(CStr(args(0)), CInt(args(1)))
        End Function
    End Class

    <SqliteFunction(Name:="mid", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class MidFunction
        Inherits SqliteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            If args.Length > 2 Then Return Mid(CStr(args(0)), CInt(args(1)), CInt(args(2)))
            Return Mid(CStr(args(0)), CInt(args(1)))
        End Function
    End Class
End Namespace
