' Stand-in for the Microsoft SQL Server the program reaches through System.Data.SqlClient (see
' SqlClient.vb), on the Jet stand-in's SQLite engine (JetSql).
'   - The server is a folder: the environment variable SAD_SQLSERVER_DIR, else the SQLServer folder
'     beside the program. Its catalog (sys.databases, sys.master_files) is the SQLite file
'     master.mdf there; each database is one SQLite file, its data file (.MDF) as CREATE DATABASE or
'     the attach names it. A path with a drive letter (C:\DSGDATA\X.MDF) is one on the server's own
'     disk: a folder of that letter under the server's folder.
'   - T-SQL is brought to SQLite: N'...' literals, 'True'/'False' as 1/0, month/day/year date
'     literals stored as ISO dates, IDENTITY keys as AUTOINCREMENT, TOP n (JetSql.Translate).
'   - The database statements the program sends are file operations: CREATE DATABASE [FOR ATTACH],
'     DROP DATABASE, BACKUP DATABASE ... TO DISK (a copy of the file that carries its file list),
'     RESTORE FILELISTONLY / DATABASE ... WITH MOVE, ALTER DATABASE (MODIFY FILE renames; the SET
'     options have nothing to change here), DBCC SHRINKFILE (VACUUM), xp_create_subdir, USE.
'   - A batch is split into statements at lines that begin one; DECLARE/SET variables and table
'     variables (temporary tables) live for the batch; INSERT INTO @t EXEC('...') fills one.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    Friend Module SqlServer
        Private Const Lit As String = "'(?:[^']|'')*'"
        Private Const Nm As String = "(\[(?:[^\]]|\]\])+\]|[^\s\[\](),;=]+)"
        Private Const ValRx As String = "(@\w+|N?" & Lit & ")"

        ''' <summary>The server's folder.</summary>
        Friend Function ServerDir() As String
            Dim D As String = Environment.GetEnvironmentVariable("SAD_SQLSERVER_DIR")
            If String.IsNullOrEmpty(D) Then D = Path.Combine(Global.System.Windows.Forms.Application.StartupPath, "SQLServer")
            Directory.CreateDirectory(D)
            Return D
        End Function

        ''' <summary>A path as the server sees it: "\" is "/", a drive letter a folder of the server's folder.</summary>
        Friend Function LocalPath(ByVal P As String) As String
            P = P.Replace("\"c, "/"c)
            Dim M As Match = Regex.Match(P, "^([A-Za-z]):/*(.*)$")
            If M.Success Then P = Path.Combine(ServerDir(), M.Groups(1).Value.ToUpperInvariant(), M.Groups(2).Value)
            Return P
        End Function

        Private Function Cmd(ByVal C As SqliteConnection, ByVal Sql As String, ByVal ParamArray NameValues() As Object) As SqliteCommand
            Dim K As SqliteCommand = C.CreateCommand()
            K.CommandText = Sql
            For I As Integer = 0 To NameValues.Length - 2 Step 2
                K.Parameters.Add(New SqliteParameter(CStr(NameValues(I)), NameValues(I + 1)))
            Next
            Return K
        End Function

        ''' <summary>The catalog, made on first use.</summary>
        Private Function Catalog() As SqliteConnection
            Dim C As New SqliteConnection("Data Source=" & Path.Combine(ServerDir(), "master.mdf"))
            C.Open()
            Cmd(C, "CREATE TABLE IF NOT EXISTS databases (database_id INTEGER PRIMARY KEY, name TEXT NOT NULL UNIQUE COLLATE NOCASE)").ExecuteNonQuery()
            Cmd(C, "CREATE TABLE IF NOT EXISTS master_files (database_id INTEGER, type INTEGER, name TEXT COLLATE NOCASE, physical_name TEXT)").ExecuteNonQuery()
            Return C
        End Function

        ''' <summary>The files of database Name: {type (0 data, 1 log), logical name, physical name}.</summary>
        Private Function Files(ByVal Name As String) As List(Of Object())
            Dim L As New List(Of Object())
            Using C As SqliteConnection = Catalog(), R As SqliteDataReader = Cmd(C, "SELECT f.type, f.name, f.physical_name FROM master_files f JOIN databases d ON d.database_id = f.database_id WHERE d.name = @n ORDER BY f.type", "@n", Name).ExecuteReader()
                While R.Read()
                    L.Add({CInt(R.GetValue(0)), R.GetString(1), R.GetString(2)})
                End While
            End Using
            Return L
        End Function

        Private Function DataFile(ByVal Name As String) As String
            Dim F As List(Of Object()) = Files(Name)
            If F.Count = 0 Then Throw New DataException("Database '" & Name & "' does not exist. Make sure that the name is entered correctly.")
            Return LocalPath(CStr(F(0)(2)))
        End Function

        Private Sub Register(ByVal Name As String, ByVal DataName As String, ByVal DataPath As String, ByVal LogName As String, ByVal LogPath As String)
            Using C As SqliteConnection = Catalog()
                If Cmd(C, "SELECT count(*) FROM databases WHERE name = @n", "@n", Name).ExecuteScalar() > 0 Then Throw New DataException("Database '" & Name & "' already exists. Choose a different database name.")
                Cmd(C, "INSERT INTO databases (name) VALUES (@n)", "@n", Name).ExecuteNonQuery()
                Cmd(C, "INSERT INTO master_files SELECT database_id, 0, @dn, @dp FROM databases WHERE name = @n", "@n", Name, "@dn", DataName, "@dp", DataPath).ExecuteNonQuery()
                Cmd(C, "INSERT INTO master_files SELECT database_id, 1, @ln, @lp FROM databases WHERE name = @n", "@n", Name, "@ln", LogName, "@lp", LogPath).ExecuteNonQuery()
            End Using
        End Sub

        Private Sub Unregister(ByVal Name As String)
            Using C As SqliteConnection = Catalog()
                Cmd(C, "DELETE FROM master_files WHERE database_id IN (SELECT database_id FROM databases WHERE name = @n)", "@n", Name).ExecuteNonQuery()
                Cmd(C, "DELETE FROM databases WHERE name = @n", "@n", Name).ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' The SQLite connection for database Name ("master": the catalog as schema sys); with File,
        ''' that .MDF is attached as Name first when the server does not know Name.
        ''' </summary>
        Friend Function Connect(ByVal Name As String, ByVal File As String) As SqliteConnection
            ' For "master" a private in-memory database is opened with the catalog attached as
            ' schema sys. sys.databases therefore has only database_id and name, and
            ' sys.master_files has only four columns. SQL Server's catalog views have many more
            ' columns.
            If File = "" AndAlso String.Equals(Name, "master", StringComparison.OrdinalIgnoreCase) Then
                Catalog().Dispose()
                Dim C As New SqliteConnection("Data Source=:memory:")
                C.Open()
                Cmd(C, "ATTACH DATABASE @f AS sys", "@f", Path.Combine(ServerDir(), "master.mdf")).ExecuteNonQuery()
                Return C
            End If
            If File <> "" AndAlso Files(Name).Count = 0 Then
                If Not IO.File.Exists(LocalPath(File)) Then Throw New DataException("An attempt to attach an auto-named database for file " & File & " failed. A database with the same name exists, or specified file cannot be opened, or it is located on UNC share.")
                Register(Name, Name, File, Name & "_Log", Regex.Replace(File, "\.[^.\\/]*$", "") & "_Log.ldf")
            End If
            If Files(Name).Count = 0 Then Throw New DataException("Cannot open database """ & Name & """ requested by the login. The login failed.")
            Return OpenSqlite("Data Source=" & DataFile(Name))
        End Function

        Private Function Unquote(ByVal S As String) As String
            If S.StartsWith("[") Then Return S.Substring(1, S.Length - 2).Replace("]]", "]")
            Return S
        End Function

        ''' <summary>T-SQL text to SQLite text, string literals left as they are but for True/False and dates.</summary>
        Private Function Translate_TSql(ByVal Sql As String) As String
            Sql = Regex.Replace(Sql, "\bDB_ID\s*\(\s*N?(" & Lit & ")\s*\)", "(SELECT database_id FROM sys.databases WHERE name = $1)", RegexOptions.IgnoreCase)
            ' The IDENTITY seed and increment are dropped, so SQLite AUTOINCREMENT starts at 1 and
            ' steps by 1. SQL Server uses the given seed and step. Only this exact clause order is
            ' rewritten.
            Sql = Regex.Replace(Sql, "\b\w+\s+Primary\s+Key\s+NOT\s+NULL\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+FOR\s+REPLICATION)?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            Dim Parts As String() = Regex.Split(Sql, "(" & Lit & ")")
            For I As Integer = 0 To Parts.Length - 1
                If I Mod 2 = 0 Then
                    ' N'...': the N goes.
                    If I < Parts.Length - 1 Then Parts(I) = Regex.Replace(Parts(I), "(?<![\w\]])N$", "", RegexOptions.IgnoreCase)
                Else
                    Dim S As String = Parts(I).Substring(1, Parts(I).Length - 2)
                    Dim D As Date
                    If S.Equals("True", StringComparison.OrdinalIgnoreCase) Then
                        Parts(I) = "1"
                    ElseIf S.Equals("False", StringComparison.OrdinalIgnoreCase) Then
                        Parts(I) = "0"
                    ElseIf Date.TryParseExact(S.Trim(), {"M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, D) Then
                        Parts(I) = "'" & If(D.TimeOfDay.Ticks = 0, D.ToString("yyyy-MM-dd"), D.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
                    End If
                End If
            Next
            Return Translate(String.Concat(Parts))
        End Function

        ''' <summary>One batch on one connection: its variables and table variables.</summary>
        Friend Class Batch
            Private ReadOnly Con As SqlConnection
            Private ReadOnly Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            Private ReadOnly Tables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Private Shared ReadOnly Starts As New Regex("^\s*(USE|DECLARE|SET|INSERT|SELECT|UPDATE|DELETE|ALTER|RESTORE|BACKUP|CREATE|DROP|EXEC|EXECUTE|DBCC)\b", RegexOptions.IgnoreCase)

            Friend Sub New(ByVal Con As SqlConnection, ByVal Parameters As IEnumerable(Of KeyValuePair(Of String, Object)))
                Me.Con = Con
                For Each P In Parameters
                    Vars(If(P.Key.StartsWith("@"), P.Key, "@" & P.Key)) = DbValue(P.Value)
                Next
            End Sub

            ''' <summary>Runs each statement; with Reader, returns the rows of the last one.</summary>
            Friend Function Run(ByVal Sql As String, ByVal Reader As Boolean, ByRef Count As Integer) As SqliteDataReader
                Dim Stmts As New List(Of String), Cur As String = "", Depth As Integer = 0, InQ As Boolean = False
                For Each Line As String In Sql.Replace(vbCr, "").Split(CChar(vbLf))
                    If Not InQ AndAlso Depth = 0 AndAlso Cur.Trim() <> "" AndAlso Starts.IsMatch(Line) Then Stmts.Add(Cur) : Cur = ""
                    Cur &= Line & vbLf
                    For Each Ch As Char In Line
                        If Ch = "'"c Then InQ = Not InQ
                        If Not InQ AndAlso Ch = "("c Then Depth += 1
                        If Not InQ AndAlso Ch = ")"c Then Depth -= 1
                    Next
                Next
                If Cur.Trim() <> "" Then Stmts.Add(Cur)
                For I As Integer = 0 To Stmts.Count - 1
                    Dim R As SqliteDataReader = Statement(Stmts(I).Trim(), Reader AndAlso I = Stmts.Count - 1, Count)
                    If R IsNot Nothing Then Return R
                Next
                Return Nothing
            End Function

            ' A SQLite command for T-SQL text: table variables are temporary tables, variables parameters.
            Private Function Lite(ByVal Sql As String) As SqliteCommand
                Sql = Translate_TSql(Sql)
                For Each T In Tables
                    Sql = Regex.Replace(Sql, "(?<!\[)" & T & "\b", "temp.[" & T & "]", RegexOptions.IgnoreCase)
                Next
                Dim C As SqliteCommand = Con.Sqlite.CreateCommand()
                C.CommandText = Sql
                Dim Bound As New HashSet(Of String)
                For Each M As Match In Regex.Matches(Regex.Replace(Sql, Lit, "''"), "(?<!\[)@\w+")
                    If Vars.ContainsKey(M.Value) AndAlso Bound.Add(M.Value) Then C.Parameters.Add(New SqliteParameter(M.Value, Vars(M.Value)))
                Next
                Return C
            End Function

            ' The value of a T-SQL expression.
            Private Function Eval(ByVal Expr As String) As Object
                Dim V As Object = Lite("SELECT " & Expr).ExecuteScalar()
                Return If(V, DBNull.Value)
            End Function

            Private Function Rx(ByVal S As String, ByVal Pattern As String) As Match
                Return Regex.Match(S, "^" & Pattern & "$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            End Function

            Private Function Statement(ByVal S As String, ByVal Reader As Boolean, ByRef Count As Integer) As SqliteDataReader
                Dim M As Match
                ' USE does nothing here. The connection stays in the database its connection
                ' string named, whereas SQL Server switches the session's database.
                If Rx(S, "USE\s+\S+").Success Then Return Nothing
                M = Rx(S, "DECLARE\s+(@\w+)\s+TABLE\s*\((.*)\)")
                If M.Success Then
                    Dim T As String = M.Groups(1).Value
                    Lite("DROP TABLE IF EXISTS temp.[" & T & "]").ExecuteNonQuery()
                    Lite("CREATE TEMP TABLE [" & T & "] (" & M.Groups(2).Value & ")").ExecuteNonQuery()
                    Tables.Add(T)
                    Return Nothing
                End If
                ' The declared type is skipped and never applied, so the variable keeps whatever
                ' SQLite evaluates. SQL Server would convert the value to that type; a varchar(3)
                ' would cut 'abcd' to 'abc'.
                M = Rx(S, "DECLARE\s+(@\w+)\s+\w+(?:\s*\([^)]*\))?\s*(?:=\s*(.+))?")
                If M.Success Then Vars(M.Groups(1).Value) = If(M.Groups(2).Success, Eval(M.Groups(2).Value), DBNull.Value) : Return Nothing
                M = Rx(S, "SET\s+(@\w+)\s*=\s*(.+)")
                If M.Success Then Vars(M.Groups(1).Value) = Eval(M.Groups(2).Value) : Return Nothing
                M = Rx(S, "INSERT\s+INTO\s+(@\w+)\s+EXEC(?:UTE)?\s*\((.+)\)")
                If M.Success Then
                    ' The statement text is built with +, which SQLite writes ||.
                    Dim Inner As String = CStr(Eval(String.Concat(Regex.Split(M.Groups(2).Value, "(" & Lit & ")").Select(Function(P, I) If(I Mod 2 = 0, P.Replace("+", "||"), P)))))
                    Dim F As Match = Rx(Inner.Trim(), "RESTORE\s+FILELISTONLY\s+FROM\s+DISK\s*=\s*" & ValRx)
                    ' Only RESTORE FILELISTONLY can feed INSERT ... EXEC here. Any other text
                    ' throws NotSupportedException, whereas SQL Server runs it and inserts its
                    ' result rows.
                    If Not F.Success Then Throw New NotSupportedException(Inner)
                    For Each Row As Object() In FileList(CStr(Eval(F.Groups(1).Value)))
                        Dim Marks As String = String.Join(", ", Enumerable.Range(0, Row.Length).Select(Function(I) "@v" & I))
                        Dim C As SqliteCommand = Lite("INSERT INTO " & M.Groups(1).Value & " VALUES (" & Marks & ")")
                        For I As Integer = 0 To Row.Length - 1 : C.Parameters.Add(New SqliteParameter("@v" & I, Row(I))) : Next
                        C.ExecuteNonQuery()
                    Next
                    Return Nothing
                End If
                M = Rx(S, "EXEC(?:UTE)?\s+(?:master\.)?(?:sys\.|dbo\.)?xp_create_subdir\s+" & ValRx)
                If M.Success Then Directory.CreateDirectory(LocalPath(CStr(Eval(M.Groups(1).Value)))) : Return Nothing
                M = Rx(S, "CREATE\s+DATABASE\s+" & Nm & "\s+ON\s+PRIMARY\s*\(\s*NAME\s*=\s*" & Nm & "\s*,\s*FILENAME\s*=\s*" & ValRx & "\s*\)\s*LOG\s+ON\s*\(\s*NAME\s*=\s*" & Nm & "\s*,\s*FILENAME\s*=\s*" & ValRx & "\s*\)(.*)")
                If M.Success Then
                    Dim Name As String = Unquote(M.Groups(1).Value), DataPath As String = CStr(Eval(M.Groups(3).Value)), LogPath As String = CStr(Eval(M.Groups(5).Value))
                    Dim Local As String = LocalPath(DataPath)
                    If Regex.IsMatch(M.Groups(6).Value, "\bFOR\s+ATTACH\b", RegexOptions.IgnoreCase) Then
                        If Not File.Exists(Local) Then Throw New DataException("Unable to open the physical file """ & DataPath & """. Operating system error 2: ""2(The system cannot find the file specified.)"".")
                    Else
                        If File.Exists(Local) Then Throw New DataException("Cannot create file '" & DataPath & "' because it already exists. Change the file path or the file name, and retry the operation.")
                        If Files(Name).Count > 0 Then Throw New DataException("Database '" & Name & "' already exists. Choose a different database name.")
                        If Not Directory.Exists(Path.GetDirectoryName(Local)) Then Throw New DataException("Directory lookup for the file """ & DataPath & """ failed with the operating system error 2(The system cannot find the file specified.).")
                        ' Only the data file is made, as an empty SQLite file marked with
                        ' user_version 1. The options after LOG ON are ignored except FOR ATTACH,
                        ' and no log file is created, whereas SQL Server creates both files.
                        Using C As New SqliteConnection("Data Source=" & Local)
                            C.Open() : Cmd(C, "PRAGMA user_version = 1").ExecuteNonQuery()
                        End Using
                    End If
                    Register(Name, Unquote(M.Groups(2).Value), DataPath, Unquote(M.Groups(4).Value), LogPath)
                    Return Nothing
                End If
                M = Rx(S, "DROP\s+DATABASE\s+" & Nm)
                If M.Success Then
                    Dim Name As String = Unquote(M.Groups(1).Value)
                    Dim F As List(Of Object()) = Files(Name)
                    If F.Count = 0 Then Throw New DataException("Cannot drop the database '" & Name & "', because it does not exist or you do not have permission.")
                    Unregister(Name)
                    For Each Fl As Object() In F : File.Delete(LocalPath(CStr(Fl(2)))) : Next
                    Return Nothing
                End If
                M = Rx(S, "ALTER\s+DATABASE\s+" & Nm & "\s+(.*)")
                If M.Success Then
                    Dim Name As String = Unquote(M.Groups(1).Value)
                    DataFile(Name)
                    Dim Mf As Match = Rx(M.Groups(2).Value.Trim(), "MODIFY\s+FILE\s*\(\s*NAME\s*=\s*" & Nm & "\s*,\s*NEWNAME\s*=\s*" & Nm & "\s*\)")
                    If Mf.Success Then
                        Using C As SqliteConnection = Catalog()
                            Cmd(C, "UPDATE master_files SET name = @new WHERE name = @old AND database_id IN (SELECT database_id FROM databases WHERE name = @n)", "@n", Name, "@old", Unquote(Mf.Groups(1).Value), "@new", Unquote(Mf.Groups(2).Value)).ExecuteNonQuery()
                        End Using
                    End If
                    Return Nothing
                End If
                M = Rx(S, "DBCC\s+SHRINKFILE\s*\(\s*" & Nm & "\s*,\s*\d+\s*\)")
                If M.Success Then
                    ' The target size is matched but not used. Shrinking the data file runs
                    ' VACUUM, which compacts it fully, and a log file shrink does nothing. SQL
                    ' Server shrinks toward the given size in megabytes.
                    Dim F As Object() = Files(Con.Database).FirstOrDefault(Function(X) String.Equals(CStr(X(1)), Unquote(M.Groups(1).Value), StringComparison.OrdinalIgnoreCase))
                    If F Is Nothing Then Throw New DataException("Could not locate file '" & Unquote(M.Groups(1).Value) & "' for database '" & Con.Database & "' in sys.database_files. The file either does not exist, or was dropped.")
                    If CInt(F(0)) = 0 Then Lite("VACUUM").ExecuteNonQuery()
                    Return Nothing
                End If
                ' The WITH options are matched but never read. An existing target file is
                ' replaced, whereas SQL Server by default appends a new backup set to it.
                M = Rx(S, "BACKUP\s+DATABASE\s+" & Nm & "\s+TO\s+DISK\s*=\s*" & ValRx & "(\s+WITH\s+.*)?")
                If M.Success Then
                    Dim Name As String = Unquote(M.Groups(1).Value), Target As String = LocalPath(CStr(Eval(M.Groups(2).Value)))
                    ' One backup set a file: the copy of the data file, with the database's file list.
                    If File.Exists(Target) Then File.Delete(Target)
                    Using C As SqliteConnection = OpenSqlite("Data Source=" & DataFile(Name))
                        Cmd(C, "VACUUM INTO @t", "@t", Target).ExecuteNonQuery()
                    End Using
                    Using C As SqliteConnection = OpenSqlite("Data Source=" & Target)
                        Cmd(C, "CREATE TABLE [$backup_files] (LogicalName TEXT, PhysicalName TEXT, Type TEXT)").ExecuteNonQuery()
                        For Each Fl As Object() In Files(Name)
                            Cmd(C, "INSERT INTO [$backup_files] VALUES (@l, @p, @t)", "@l", Fl(1), "@p", Fl(2), "@t", If(CInt(Fl(0)) = 0, "D", "L")).ExecuteNonQuery()
                        Next
                    End Using
                    Return Nothing
                End If
                M = Rx(S, "RESTORE\s+DATABASE\s+" & Nm & "\s+FROM\s+DISK\s*=\s*" & ValRx & "(?:\s+WITH\s+(.*))?")
                If M.Success Then
                    Dim Name As String = Unquote(M.Groups(1).Value), Source As String = CStr(Eval(M.Groups(2).Value))
                    Dim Moves As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    For Each Mv As Match In Regex.Matches(M.Groups(3).Value, "\bMOVE\s+" & ValRx & "\s+TO\s+" & ValRx, RegexOptions.IgnoreCase)
                        Moves(CStr(Eval(Mv.Groups(1).Value))) = CStr(Eval(Mv.Groups(2).Value))
                    Next
                    Dim List As List(Of Object()) = FileList(Source)
                    Dim D As Object() = List.First(Function(X) X(2) = "D"), L As Object() = List.First(Function(X) X(2) = "L")
                    Dim DataPath As String = If(Moves.ContainsKey(D(0)), Moves(D(0)), D(1)), LogPath As String = If(Moves.ContainsKey(L(0)), Moves(L(0)), L(1))
                    If Files(Name).Count > 0 Then Unregister(Name)
                    ' Only MOVE is read from the WITH clause. No file is written at LogPath; that
                    ' path is only recorded in the catalog.
                    File.Copy(LocalPath(Source), LocalPath(DataPath), True)
                    Using C As SqliteConnection = OpenSqlite("Data Source=" & LocalPath(DataPath))
                        Cmd(C, "DROP TABLE [$backup_files]").ExecuteNonQuery()
                    End Using
                    Register(Name, CStr(D(0)), DataPath, CStr(L(0)), LogPath)
                    Return Nothing
                End If
                ' Anything else is SQL for the database itself.
                Dim K As SqliteCommand = Lite(S)
                If Reader Then Return K.ExecuteReader()
                Count += K.ExecuteNonQuery()
                Return Nothing
            End Function
        End Class

        ''' <summary>
        ''' RESTORE FILELISTONLY: a row per file of the backup, in the columns of SQL Server 2016 and
        ''' later (LogicalName, PhysicalName, Type, then 19 this stand-in leaves NULL).
        ''' </summary>
        Private Function FileList(ByVal Backup As String) As List(Of Object())
            Dim L As New List(Of Object())
            Using C As SqliteConnection = OpenSqlite("Data Source=" & LocalPath(Backup)), R As SqliteDataReader = Cmd(C, "SELECT LogicalName, PhysicalName, Type FROM [$backup_files]").ExecuteReader()
                While R.Read()
                    Dim Row(21) As Object
                    For I As Integer = 0 To 21 : Row(I) = If(I < 3, R.GetValue(I), DBNull.Value) : Next
                    L.Add(Row)
                End While
            End Using
            Return L
        End Function
    End Module

End Namespace
