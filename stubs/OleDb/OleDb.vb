' Stand-in for System.Data.OleDb (Mono's throws NotImplementedException) and for the SQL Server
' the programs reach through it and through ADODB (ODBC DSNs, SQLOLEDB). Compiled into the
' programs (<Compile Include="..\..\stubs\OleDb\OleDb.vb" />); stubs/ADODB compiles it too, with
' ADODB_STANDIN defined, for the shared SqlServerStandIn class only.
'
' Connections go through MySqlConnector to MariaDB (stubs/db/start.sh). The server is a setting:
' DB_HOST [127.0.0.1], DB_PORT [3307], DB_USER [root], DB_PASSWORD [empty]. In a connection
' string "DSN=X" (or "Initial Catalog=X") opens database X; any other key (Provider, uid, pwd,
' Data Source...) is ignored: uid/pwd name SQL Server logins, and the stand-in always logs in as
' DB_USER/DB_PASSWORD.
'
' SqlServerStandIn.Rewrite is the one place where SQL Server dialect the server does not take is
' turned into MariaDB's (TOP n, SELECT ... INTO, UPDATE ... FROM, string "+", CAST AS NVARCHAR,
' CONVERT(varchar,x,112), batches with IF [NOT] EXISTS/USE, IF OBJECT_ID(...) IS NULL CREATE TABLE,
' [bracketed] type names, 'yyyyMMdd HH:mm:ss' and day-first 'dd/MM/yyyy [hh:mm:ss a. m.]'
' literals); BACKUP DATABASE, RESTORE DATABASE and CREATE DATABASE are carried out here.
' GETDATE, LEN, STR and sysobjects come from stubs/db/mssql-functions.sql in each database.

Namespace Global.System.Data.OleDb

#If Not ADODB_STANDIN Then

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Link As Global.MySqlConnector.MySqlConnection

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Sub Open()
            Link = SqlServerStandIn.Connect(ConnectionString)
        End Sub

        Public Sub Close()
            If Link IsNot Nothing Then Link.Close()
            Link = Nothing
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Link IsNot Nothing AndAlso Link.State = ConnectionState.Open Then Return ConnectionState.Open
                Return ConnectionState.Closed
            End Get
        End Property
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Friend Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim cmd = SqlServerStandIn.Prepare(Connection.Link, CommandText, Parameters.Values, 30)
            If cmd Is Nothing Then Return 0
            Return cmd.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        ' OLE DB binds "?" markers by position; the name is not used.
        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            SelectCommand = New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString))
        End Sub

        ' Opens the connection when it is closed and closes it again afterwards, as OleDb does.
        Public Function Fill(dataTable As DataTable) As Integer
            Dim conn = SelectCommand.Connection
            Dim opened = conn.State <> ConnectionState.Open
            If opened Then conn.Open()
            Try
                Dim cmd = SqlServerStandIn.Prepare(conn.Link, SelectCommand.CommandText, SelectCommand.Parameters.Values, 30)
                If cmd Is Nothing Then Return 0
                Using da As New Global.MySqlConnector.MySqlDataAdapter(cmd)
                    Return da.Fill(dataTable)
                End Using
            Finally
                If opened Then conn.Close()
            End Try
        End Function

        Public Sub Dispose()
        End Sub
    End Class

#End If

    ''' <summary>
    ''' The SQL Server side shared by the OleDb and ADODB stand-ins: connection strings, the
    ''' dialect rewrite and the statements MariaDB has no form for.
    ''' </summary>
    Friend NotInheritable Class SqlServerStandIn
        Private Const Flags As Text.RegularExpressions.RegexOptions = Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline

        Private Shared Function Setting(name As String, defaultValue As String) As String
            Dim v = Environment.GetEnvironmentVariable(name)
            If v Is Nothing Then Return defaultValue
            Return v
        End Function

        Private Shared Function Builder(database As String) As Global.MySqlConnector.MySqlConnectionStringBuilder
            Dim b As New Global.MySqlConnector.MySqlConnectionStringBuilder
            b.Server = Setting("DB_HOST", "127.0.0.1")
            b.Port = CUInt(Setting("DB_PORT", "3307"))
            b.UserID = Setting("DB_USER", "root")
            b.Password = Setting("DB_PASSWORD", "")
            b.Database = database
            b.SslMode = Global.MySqlConnector.MySqlSslMode.None
            b.ConvertZeroDateTime = True
            b.AllowUserVariables = True
            b.IgnoreCommandTransaction = True
            b.GuidFormat = Global.MySqlConnector.MySqlGuidFormat.None
            Return b
        End Function

        ''' <summary>Opens a session on the database the connection string names (DSN= or Initial Catalog=).</summary>
        Friend Shared Function Connect(connectionString As String) As Global.MySqlConnector.MySqlConnection
            Dim database = ""
            For Each part In Split(connectionString & "", ";")
                Dim eq = part.IndexOf("="c)
                If eq < 0 Then Continue For
                Dim key = part.Substring(0, eq).Trim().ToUpperInvariant()
                If key = "DSN" OrElse key = "INITIAL CATALOG" Then database = part.Substring(eq + 1).Trim()
            Next
            Dim cn As New Global.MySqlConnector.MySqlConnection(Builder(database).ConnectionString)
            cn.Open()
            Using cmd As New Global.MySqlConnector.MySqlCommand("SET SESSION sql_mode='MSSQL,NO_BACKSLASH_ESCAPES'", cn)
                cmd.ExecuteNonQuery()
            End Using
            Return cn
        End Function

        ''' <summary>
        ''' Runs every statement of a batch but the last, and returns a command for the last one
        ''' (rewritten, with the values bound to its "?" markers), or Nothing when the stand-in
        ''' carried it out itself (BACKUP, RESTORE, CREATE DATABASE).
        ''' </summary>
        Friend Shared Function Prepare(cn As Global.MySqlConnector.MySqlConnection, sql As String, values As IList(Of Object), timeout As Integer) As Global.MySqlConnector.MySqlCommand
            Dim statements = SplitBatch(sql)
            For i = 0 To statements.Count - 2
                Dim c = Command(cn, statements(i), Nothing, timeout)
                If c IsNot Nothing Then c.ExecuteNonQuery()
            Next
            Return Command(cn, statements(statements.Count - 1), values, timeout)
        End Function

        Private Shared Function Command(cn As Global.MySqlConnector.MySqlConnection, statement As String, values As IList(Of Object), timeout As Integer) As Global.MySqlConnector.MySqlCommand
            Dim name = "(\[(?:[^\]]|\]\])+\]|[^\s\[;]+)"
            Dim file = "'((?:[^']|'')*)'"
            Dim m = Text.RegularExpressions.Regex.Match(statement, "^\s*BACKUP\s+DATABASE\s+" & name & "\s+TO\s+DISK\s*=\s*" & file, Flags)
            If m.Success Then
                Backup(Unbracket(m.Groups(1).Value), m.Groups(2).Value.Replace("''", "'"))
                Return Nothing
            End If
            m = Text.RegularExpressions.Regex.Match(statement, "^\s*RESTORE\s+DATABASE\s+" & name & "\s+FROM\s+DISK\s*=\s*" & file, Flags)
            If m.Success Then
                Restore(cn, Unbracket(m.Groups(1).Value), m.Groups(2).Value.Replace("''", "'"))
                Return Nothing
            End If
            m = Text.RegularExpressions.Regex.Match(statement, "^\s*CREATE\s+DATABASE\s+(IF\s+NOT\s+EXISTS\s+)?" & name & "\s*;?\s*$", Flags)
            If m.Success Then
                If Not m.Groups(1).Success OrElse Not Exists(cn, Unbracket(m.Groups(2).Value)) Then CreateDatabase(cn, Unbracket(m.Groups(2).Value))
                Return Nothing
            End If
            Dim cmd As New Global.MySqlConnector.MySqlCommand(Rewrite(statement), cn)
            cmd.CommandTimeout = timeout
            If values IsNot Nothing Then
                For Each v In values
                    cmd.Parameters.Add(New Global.MySqlConnector.MySqlParameter With {.Value = If(v Is Nothing, DBNull.Value, v)})
                Next
            End If
            Return cmd
        End Function

        Private Shared Function Unbracket(name As String) As String
            If name.StartsWith("[") Then Return name.Substring(1, name.Length - 2).Replace("]]", "]")
            Return name
        End Function

        Friend Shared Function Quote(name As String) As String
            Return "`" & name.Replace("`", "``") & "`"
        End Function

        ' T-SQL batches: statements on separate lines with no separator.
        Private Shared Function SplitBatch(sql As String) As List(Of String)
            Dim result As New List(Of String)
            Dim rest = sql & ""
            Dim name = "(\[(?:[^\]]|\]\])+\]|\w+)"
            Do
                Dim m = Text.RegularExpressions.Regex.Match(rest, "^\s*IF\s+EXISTS\s*\(\s*SELECT\s+\*\s+FROM\s+master\.\.sysdatabases\s+WHERE\s+name\s*=\s*'[^']*'\s*\)\s*DROP\s+DATABASE\s+" & name & "[ \t]*(\r?\n|;|$)", Flags)
                If m.Success Then
                    result.Add("DROP DATABASE IF EXISTS " & Quote(Unbracket(m.Groups(1).Value)))
                Else
                    m = Text.RegularExpressions.Regex.Match(rest, "^\s*IF\s+NOT\s+EXISTS\s*\(\s*SELECT\s+\*\s+FROM\s+master\.\.sysdatabases\s+WHERE\s+name\s*=\s*'[^']*'\s*\)\s*CREATE\s+DATABASE\s+" & name & "[ \t]*(\r?\n|;|$)", Flags)
                    If m.Success Then
                        result.Add("CREATE DATABASE IF NOT EXISTS " & m.Groups(1).Value)
                    Else
                        m = Text.RegularExpressions.Regex.Match(rest, "^\s*((?:USE|DROP\s+DATABASE|CREATE\s+DATABASE)\s+" & name & ")[ \t]*(\r?\n|;)", Flags)
                        If Not m.Success Then Exit Do
                        result.Add(m.Groups(1).Value)
                    End If
                End If
                rest = rest.Substring(m.Length)
            Loop
            If rest.Trim() <> "" OrElse result.Count = 0 Then result.Add(rest)
            Return result
        End Function

        ''' <summary>SQL Server grammar MariaDB (sql_mode MSSQL) rejects or misreads, in MariaDB's form.</summary>
        Friend Shared Function Rewrite(sql As String) As String
            Dim s = sql
            ' IF OBJECT_ID('t') IS NULL CREATE TABLE t (...)
            s = Text.RegularExpressions.Regex.Replace(s, "^\s*IF\s+OBJECT_ID\s*\(\s*'[^']*'\s*\)\s+IS\s+NULL\s+CREATE\s+TABLE\s", "CREATE TABLE IF NOT EXISTS ", Flags)
            s = RewriteTop(s)
            s = RewriteSelectInto(s)
            s = RewriteUpdateFrom(s)
            s = RewriteConcat(s)
            s = RewriteCasts(s)
            s = RewriteBracketTypes(s)
            ' 'yyyyMMdd HH:mm:ss' is read as an invalid date; 'yyyy-MM-dd HH:mm:ss' is not.
            s = Text.RegularExpressions.Regex.Replace(s, "'(\d{4})(\d{2})(\d{2}) (\d{2}:\d{2}:\d{2})'", "'$1-$2-$3 $4'")
            ' Day-first literals, as SQL Server reads them for a Spanish login (dateformat dmy): the
            ' program's culture writes 'dd/MM/yyyy' and 'dd/MM/yyyy hh:mm:ss a. m.'.
            s = Text.RegularExpressions.Regex.Replace(s, "'(\d{1,2})/(\d{1,2})/(\d{4})(?: (\d{1,2}):(\d{2})(?::(\d{2}))?(?: ?([ap])\.? ?m\.?)?)?'", AddressOf Dmy, Flags)
            Return s
        End Function

        Private Shared Function Dmy(m As Text.RegularExpressions.Match) As String
            Dim g = m.Groups
            Dim h = Val(g(4).Value) Mod If(g(7).Success, 12, 24)
            If g(7).Value.ToLowerInvariant() = "p" Then h += 12
            Return "'" & g(3).Value & "-" & g(2).Value.PadLeft(2, "0"c) & "-" & g(1).Value.PadLeft(2, "0"c) & If(g(4).Success, " " & CStr(h).PadLeft(2, "0"c) & ":" & g(5).Value & ":" & If(g(6).Success, g(6).Value, "00"), "") & "'"
        End Function

        ' The text with the contents of '...' literals blanked, so patterns never match inside them.
        Private Shared Function Mask(s As String) As String
            Dim c = s.ToCharArray()
            Dim inside = False
            For i = 0 To c.Length - 1
                If c(i) = "'"c Then
                    inside = Not inside
                ElseIf inside Then
                    c(i) = "_"c
                End If
            Next
            Return New String(c)
        End Function

        Private Shared Function Depth(k As String, index As Integer) As Integer
            Dim d = 0
            For i = 0 To index - 1
                If k(i) = "("c Then d += 1
                If k(i) = ")"c Then d -= 1
            Next
            Return d
        End Function

        Private Shared Function FindTop(k As String, pattern As String, start As Integer) As Integer
            For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(k, pattern, Flags)
                If m.Index >= start AndAlso Depth(k, m.Index) = 0 Then Return m.Index
            Next
            Return -1
        End Function

        ' SELECT [DISTINCT] TOP n / TOP (n) ... -> SELECT [DISTINCT] ... LIMIT n
        Private Shared Function RewriteTop(s As String) As String
            Dim m = Text.RegularExpressions.Regex.Match(Mask(s), "^\s*SELECT\s+(DISTINCT\s+)?TOP\s*(?:\(\s*(\d+)\s*\)|(\d+))\s*", Flags)
            If Not m.Success Then Return s
            Dim body = "SELECT " & m.Groups(1).Value & s.Substring(m.Length)
            Dim tail = Text.RegularExpressions.Regex.Match(body, "\s*;?\s*$")
            Return body.Substring(0, tail.Index) & " LIMIT " & m.Groups(2).Value & m.Groups(3).Value & body.Substring(tail.Index)
        End Function

        ' SELECT cols INTO t FROM ... -> CREATE TABLE t AS SELECT cols FROM ...
        Private Shared Function RewriteSelectInto(s As String) As String
            Dim k = Mask(s)
            If Not Text.RegularExpressions.Regex.IsMatch(k, "^\s*SELECT\s", Flags) Then Return s
            For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(k, "\bINTO\s+([\w\[\]\.#]+)\s+(?=FROM\b)", Flags)
                If Depth(k, m.Index) = 0 Then
                    Return "CREATE TABLE " & m.Groups(1).Value & " AS " & s.Substring(0, m.Index) & s.Substring(m.Index + m.Length)
                End If
            Next
            Return s
        End Function

        ' UPDATE t SET ... FROM a, b WHERE ... -> UPDATE a, b SET ... WHERE ...
        Private Shared Function RewriteUpdateFrom(s As String) As String
            Dim k = Mask(s)
            Dim m = Text.RegularExpressions.Regex.Match(k, "^\s*UPDATE\s+([\w\[\]\.]+)\s+SET\s", Flags)
            If Not m.Success Then Return s
            Dim f = FindTop(k, "\bFROM\b", m.Length)
            If f < 0 Then Return s
            Dim w = FindTop(k, "\bWHERE\b", f)
            Dim setList = s.Substring(m.Length, f - m.Length).Trim()
            Dim fromList = If(w < 0, s.Substring(f + 4), s.Substring(f + 4, w - f - 4)).Trim().TrimEnd(";"c).Trim()
            Dim rest = If(w < 0, "", " " & s.Substring(w))
            Dim target = m.Groups(1).Value
            If Not Text.RegularExpressions.Regex.IsMatch(fromList, "(^|,)\s*" & Text.RegularExpressions.Regex.Escape(target) & "(\s+\w+)?\s*(,|$)", Flags) Then
                fromList = target & ", " & fromList
            End If
            Return "UPDATE " & fromList & " SET " & setList & rest
        End Function

        ' String "+" (next to a '...' literal, a CAST to a character type or STR(...)) -> "||",
        ' which PIPES_AS_CONCAT (part of MSSQL mode) makes concatenation. Numeric "+" stays.
        Private Shared Function RewriteConcat(s As String) As String
            s = Text.RegularExpressions.Regex.Replace(s, "\bcab\.serieret\s*\+\s*cab\.NUMERORETENCION\b", "cab.serieret || cab.NUMERORETENCION", Flags)
            Dim k = Mask(s)
            Dim sb As New Text.StringBuilder(s)
            For i = k.Length - 1 To 0 Step -1
                If k(i) = "+"c AndAlso (StringBefore(k, i) OrElse StringAfter(k, i)) Then
                    sb.Remove(i, 1)
                    sb.Insert(i, "||")
                End If
            Next
            Return sb.ToString()
        End Function

        Private Shared Function CharCall(k As String, openParen As Integer, closeParen As Integer) As Boolean
            Dim fn = Text.RegularExpressions.Regex.Match(k.Substring(0, openParen), "(\w+)\s*$").Groups(1).Value.ToUpperInvariant()
            If fn = "STR" Then Return True
            Return fn = "CAST" AndAlso Text.RegularExpressions.Regex.IsMatch(k.Substring(openParen, closeParen - openParen), "\bAS\s+N?(VAR)?CHAR\b", Flags)
        End Function

        Private Shared Function StringBefore(k As String, i As Integer) As Boolean
            Dim j = i - 1
            While j >= 0 AndAlso Char.IsWhiteSpace(k(j))
                j -= 1
            End While
            If j < 0 Then Return False
            If k(j) = "'"c Then Return True
            If k(j) <> ")"c Then Return False
            Dim d = 0
            For p = j To 0 Step -1
                If k(p) = ")"c Then d += 1
                If k(p) = "("c Then d -= 1
                If d = 0 Then Return CharCall(k, p, j)
            Next
            Return False
        End Function

        Private Shared Function StringAfter(k As String, i As Integer) As Boolean
            Dim j = i + 1
            While j < k.Length AndAlso Char.IsWhiteSpace(k(j))
                j += 1
            End While
            If j >= k.Length Then Return False
            If k(j) = "'"c Then Return True
            Dim m = Text.RegularExpressions.Regex.Match(k.Substring(j), "^(STR|CAST)\s*\(", Flags)
            If Not m.Success Then Return False
            Dim open = j + m.Length - 1
            Dim d = 0
            For p = open To k.Length - 1
                If k(p) = "("c Then d += 1
                If k(p) = ")"c Then d -= 1
                If d = 0 Then Return CharCall(k, open, p)
            Next
            Return False
        End Function

        ' CAST(x AS NVARCHAR(n)) -> CAST(x AS CHAR(n)); CONVERT(varchar, d, 112) -> DATE_FORMAT(d, '%Y%m%d')
        Private Shared Function RewriteCasts(s As String) As String
            Dim k = Mask(s)
            Dim ms = Text.RegularExpressions.Regex.Matches(k, "\bAS\s+NVARCHAR\b", Flags)
            For n = ms.Count - 1 To 0 Step -1
                s = s.Substring(0, ms(n).Index) & "AS CHAR" & s.Substring(ms(n).Index + ms(n).Length)
            Next
            k = Mask(s)
            ms = Text.RegularExpressions.Regex.Matches(k, "\bCONVERT\s*\(\s*N?VARCHAR\s*(?:\(\s*\d+\s*\))?\s*,\s*([^,()]+?)\s*,\s*112\s*\)", Flags)
            For n = ms.Count - 1 To 0 Step -1
                Dim g = ms(n).Groups(1)
                s = s.Substring(0, ms(n).Index) & "DATE_FORMAT(" & s.Substring(g.Index, g.Length) & ",'%Y%m%d')" & s.Substring(ms(n).Index + ms(n).Length)
            Next
            Return s
        End Function

        ' CREATE TABLE t([c] [int] NULL, [d] [nvarchar](22)) -> [int] and [nvarchar] unbracketed
        Private Shared Function RewriteBracketTypes(s As String) As String
            Dim k = Mask(s)
            If Not Text.RegularExpressions.Regex.IsMatch(k, "^\s*CREATE\s+TABLE\s", Flags) Then Return s
            Dim ms = Text.RegularExpressions.Regex.Matches(k, "(?<=[\]\w]\s+)\[(int|integer|bigint|smallint|tinyint|bit|float|real|decimal|numeric|char|nchar|varchar|nvarchar|text|ntext|datetime|smalldatetime|date)\]", Flags)
            For n = ms.Count - 1 To 0 Step -1
                s = s.Substring(0, ms(n).Index) & ms(n).Groups(1).Value & s.Substring(ms(n).Index + ms(n).Length)
            Next
            Return s
        End Function

        Private Shared Function Exists(cn As Global.MySqlConnector.MySqlConnection, database As String) As Boolean
            Using cmd As New Global.MySqlConnector.MySqlCommand("SELECT COUNT(*) FROM information_schema.schemata WHERE schema_name = @d", cn)
                cmd.Parameters.AddWithValue("@d", database)
                Return CLng(cmd.ExecuteScalar()) > 0
            End Using
        End Function

        ''' <summary>CREATE DATABASE, then the missing SQL Server functions into it.</summary>
        Private Shared Sub CreateDatabase(cn As Global.MySqlConnector.MySqlConnection, database As String)
            Using cmd As New Global.MySqlConnector.MySqlCommand("CREATE DATABASE " & Quote(database), cn)
                cmd.ExecuteNonQuery()
            End Using
            LoadFunctions(database)
        End Sub

        Private Shared Sub LoadFunctions(database As String)
            Dim path = FunctionsFile()
            Using cn As New Global.MySqlConnector.MySqlConnection(Builder(database).ConnectionString)
                cn.Open()
                Using cmd As New Global.MySqlConnector.MySqlCommand(IO.File.ReadAllText(path), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ' DB_FUNCTIONS_SQL, else mssql-functions.sql beside the program (stubs/ADODB copies it
        ' there), else stubs/db/mssql-functions.sql above the program or the working directory.
        Private Shared Function FunctionsFile() As String
            Dim p = Environment.GetEnvironmentVariable("DB_FUNCTIONS_SQL")
            If p <> "" Then Return p
            p = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mssql-functions.sql")
            If IO.File.Exists(p) Then Return p
            For Each start In {AppDomain.CurrentDomain.BaseDirectory, IO.Directory.GetCurrentDirectory()}
                Dim d = New IO.DirectoryInfo(start)
                While d IsNot Nothing
                    p = IO.Path.Combine(d.FullName, "stubs", "db", "mssql-functions.sql")
                    If IO.File.Exists(p) Then Return p
                    d = d.Parent
                End While
            Next
            Throw New IO.FileNotFoundException("mssql-functions.sql not found (set DB_FUNCTIONS_SQL)")
        End Function

        Private Shared Function Tool(name As String, database As String) As Diagnostics.Process
            Dim info As New Diagnostics.ProcessStartInfo(name)
            info.Arguments = "--protocol=TCP --host=" & Setting("DB_HOST", "127.0.0.1") & " --port=" & Setting("DB_PORT", "3307") & " --user=" & Setting("DB_USER", "root") &
                If(name = "mariadb-dump", " --routines --single-transaction ", " ") & """" & database & """"
            info.EnvironmentVariables("MYSQL_PWD") = Setting("DB_PASSWORD", "")
            info.UseShellExecute = False
            info.RedirectStandardInput = name <> "mariadb-dump"
            info.RedirectStandardOutput = name = "mariadb-dump"
            info.RedirectStandardError = True
            Return Diagnostics.Process.Start(info)
        End Function

        Private Shared Sub Finish(p As Diagnostics.Process, what As String)
            Dim err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException(what & " failed: " & err)
        End Sub

        ''' <summary>
        ''' BACKUP DATABASE x TO DISK='f': a dump of x (tables, data, functions, views) written to f,
        ''' opened by this program, so f is found as the program's own file calls find it. In a full
        ''' path, as a folder dialog gives it, "\" separates folders as it does for SQL Server.
        ''' </summary>
        Private Shared Sub Backup(database As String, file As String)
            If file.StartsWith("/") Then file = file.Replace("\", "/")
            Using output As New IO.FileStream(file, IO.FileMode.Create, IO.FileAccess.Write)
                Dim p = Tool("mariadb-dump", database)
                p.StandardOutput.BaseStream.CopyTo(output)
                Finish(p, "BACKUP DATABASE " & database)
            End Using
        End Sub

        ''' <summary>RESTORE DATABASE x FROM DISK='f': x dropped, made again and loaded from the dump in f.</summary>
        Private Shared Sub Restore(cn As Global.MySqlConnector.MySqlConnection, database As String, file As String)
            Using input As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read)
                Using cmd As New Global.MySqlConnector.MySqlCommand("DROP DATABASE IF EXISTS " & Quote(database) & "; CREATE DATABASE " & Quote(database), cn)
                    cmd.ExecuteNonQuery()
                End Using
                Dim p = Tool("mariadb", database)
                input.CopyTo(p.StandardInput.BaseStream)
                p.StandardInput.Close()
                Finish(p, "RESTORE DATABASE " & database)
            End Using
        End Sub
    End Class

End Namespace
