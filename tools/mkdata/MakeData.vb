Imports Mono.Data.Sqlite

''' <summary>
''' Makes the program's dictionary files: each tables/X.tsv (a header line of column names, then
''' one tab-separated row a line) becomes the database X.mdb, which the program's own
''' ClsZip.ZipFile and ModFunction.JmjmFile turn into data/X.rar.
''' Usage: mono mkdata.exe tablesFolder dataFolder
''' </summary>
Module MakeData
    ''' <summary>The file key of ModSub.FileJmJys.</summary>
    Const FileKey As String = "dcyyWord"

    Function Main(ByVal args() As String) As Integer
        Dim tables As String = Path.GetFullPath(args(0))
        Dim dataDir As String = Path.GetFullPath(args(1))
        ' Relative names resolve in this temporary folder, so the databases and their encrypted
        ' forms are built there.
        Dim work As String = Path.Combine(Path.GetTempPath(), "dcyy-mkdata")
        Directory.CreateDirectory(work)
        Directory.SetCurrentDirectory(work)
        For Each tsv As String In Directory.GetFiles(tables, "*.tsv")
            Dim name As String = Path.GetFileNameWithoutExtension(tsv)
            Dim lines() As String = File.ReadAllLines(tsv, Text.Encoding.UTF8)
            Dim cols() As String = lines(0).Split(vbTab)
            ' Outputs from an earlier run are removed so that create table starts on an empty
            ' database. Otherwise an older file could be copied in place of the new one.
            For Each old As String In {name & ".mdb", name & ".rar", name & "mi.rar"}
                If File.Exists(old) Then File.Delete(old)
            Next
            Using con As New SqliteConnection("Data Source=" & name & ".mdb")
                con.Open()
                Dim defs As New List(Of String)
                For Each col As String In cols
                    ' BH becomes an INTEGER column; every other column is TEXT.
                    defs.Add(col & If(col = "BH", " INTEGER", " TEXT"))
                Next
                Using cmd As New SqliteCommand("create table " & name & " (" & String.Join(", ", defs) & ")", con)
                    cmd.ExecuteNonQuery()
                End Using
                For i As Integer = 1 To lines.Length - 1
                    ' Blank lines, such as a trailing one, are skipped.
                    If lines(i) = "" Then Continue For
                    Dim values() As String = lines(i).Split(vbTab)
                    ' There is one parameter per column. For three columns the statement ends
                    ' "values (@p0, @p1, @p2)". A line with fewer fields than the header makes
                    ' values(c) throw.
                    Using cmd As New SqliteCommand("insert into " & name & " values (@p" & String.Join(", @p", Enumerable.Range(0, cols.Length)) & ")", con)
                        For c As Integer = 0 To cols.Length - 1
                            cmd.Parameters.AddWithValue("@p" & c, values(c))
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
            ' The database is zipped to name.rar. The encryption writes namemi.rar, which is
            ' copied into the data folder under the plain name.
            dcyy.ClsZip.ZipFile(name & ".mdb", name & ".rar")
            If Not dcyy.ModFunction.JmjmFile(name & ".rar", FileKey, "in") Then Throw New Exception("encryption failed: " & name)
            File.Copy(name & "mi.rar", Path.Combine(dataDir, name & ".rar"), True)
            ' The count is of every line after the header.
            Console.WriteLine(name & ": " & (lines.Length - 1) & " rows")
        Next
        Return 0
    End Function
End Module
