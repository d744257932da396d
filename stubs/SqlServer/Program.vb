' Stand-in for Microsoft SQL Server: a console program that listens for TDS on 127.0.0.1
' and keeps its data in SQLite. Options: --port N (14580), --db FILE, --init FOLDER (scripts run
' in name order, split on GO lines, when the database file is new).
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class Server
    Public DbPath As String
    Public SchemaVersion As Integer
    Private ReadOnly modules As New Dictionary(Of String, ModuleDef)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly sync As New Object

    Public Sub New(path As String)
        DbPath = path
        Using c As New SqliteConnection("Data Source=" & path & ";Pooling=False")
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode = WAL; CREATE TABLE IF NOT EXISTS __tsql_modules (name TEXT PRIMARY KEY COLLATE NOCASE, body TEXT)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "SELECT name, body FROM __tsql_modules"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Try
                            Dim parser As New TSql160Parser(True)
                            Dim errs As IList(Of ParseError) = Nothing
                            Dim script = CType(parser.Parse(New StringReader(r.GetString(1)), errs), TSqlScript)
                            Dim m = BuildModule(script.Batches(0).Statements(0))
                            modules(m.Name) = m
                        Catch ex As Exception
                            Console.Error.WriteLine("module " & r.GetString(0) & ": " & ex.Message)
                        End Try
                    End While
                End Using
            End Using
        End Using
    End Sub

    Public Function FindModule(name As String) As ModuleDef
        SyncLock sync
            Dim m As ModuleDef = Nothing
            If modules.TryGetValue(name, m) Then Return m
            Return Nothing
        End SyncLock
    End Function

    Private Sub Store(sql As String, name As String, body As String)
        Using c As New SqliteConnection("Data Source=" & DbPath & ";Pooling=False")
            c.Open()
            Using cmd = c.CreateCommand()
                cmd.CommandText = "PRAGMA busy_timeout = 30000"
                cmd.ExecuteNonQuery()
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@n", name)
                cmd.Parameters.AddWithValue("@b", If(body, ""))
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub SaveModule(m As ModuleDef, text As String)
        SyncLock sync
            Store("INSERT OR REPLACE INTO __tsql_modules (name, body) VALUES (@n, @b)", m.Name, text)
            modules(m.Name) = m
            SchemaVersion += 1
        End SyncLock
    End Sub

    Public Function DropModule(name As String) As Boolean
        SyncLock sync
            If Not modules.Remove(name) Then Return False
            Store("DELETE FROM __tsql_modules WHERE name = @n", name, Nothing)
            SchemaVersion += 1
            Return True
        End SyncLock
    End Function

    Private Shared Function Param(p As ProcedureParameter) As ParamDef
        Dim d As New ParamDef With {.Name = p.VariableName.Value, .DefaultValue = p.Value}
        d.TypeName = Translator.TypeName(p.DataType, d.Len, d.Scale)
        Return d
    End Function

    Public Shared Function BuildModule(st As TSqlStatement) As ModuleDef
        Dim m As New ModuleDef
        If TypeOf st Is ProcedureStatementBody Then
            Dim p = CType(st, ProcedureStatementBody)
            m.Name = Translator.ObjName(p.ProcedureReference.Name)
            m.Params.AddRange(p.Parameters.Select(AddressOf Param))
            m.Body = If(p.StatementList Is Nothing, New List(Of TSqlStatement), p.StatementList.Statements)
        Else
            Dim f = CType(st, FunctionStatementBody)
            m.Name = Translator.ObjName(f.Name)
            m.IsFunction = True
            m.Params.AddRange(f.Parameters.Select(AddressOf Param))
            ' Only scalar functions are kept here: a table-valued function raises error 40000,
            ' while SQL Server accepts both inline and multi-statement table-valued functions.
            If Not TypeOf f.ReturnType Is ScalarFunctionReturnType OrElse f.StatementList Is Nothing Then
                Throw New TsqlError(40000, "The SQL Server stand-in handles scalar functions only (" & m.Name & ").")
            End If
            Dim r As New ParamDef With {.Name = "return"}
            r.TypeName = Translator.TypeName(CType(f.ReturnType, ScalarFunctionReturnType).DataType, r.Len, r.Scale)
            m.ReturnType = r
            m.ReturnKind = Translator.TypeKind(r.TypeName)
            m.Body = f.StatementList.Statements
        End If
        Return m
    End Function

    ' Runs the *.sql files of a folder in name order, each split into batches on GO lines.
    Public Sub Init(folder As String)
        Dim s As New Session(Me, "sa", "jwdb_viet")
        Try
            For Each file In Directory.GetFiles(folder, "*.sql").OrderBy(Function(f) Path.GetFileName(f), StringComparer.Ordinal)
                Dim text = IO.File.ReadAllText(file)
                Dim batches = Regex.Split(text, "^[ \t]*GO[ \t]*(?:--[^\r\n]*)?\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                Dim n = 0
                For Each b In batches
                    n += 1
                    If b.Trim() = "" Then Continue For
                    s.Errors.Clear()
                    s.RunBatch(b, Nothing, New TdsWriter(), False)
                    For Each e In s.Errors
                        Console.Error.WriteLine(Path.GetFileName(file) & " batch " & n & ": " & e)
                    Next
                Next
            Next
        Finally
            s.Dispose()
        End Try
    End Sub
End Class

Module Program
    Function Main(args As String()) As Integer
        ' The default port is 14580, not the 1433 that a default SQL Server instance listens on.
        Dim port = 14580
        Dim db As String = Nothing
        Dim init As String = Nothing
        Dim i = 0
        While i < args.Length
            Select Case args(i).ToLowerInvariant()
                Case "--port" : i += 1 : port = Integer.Parse(args(i))
                Case "--db" : i += 1 : db = args(i)
                Case "--init" : i += 1 : init = args(i)
                Case Else
                    Console.Error.WriteLine("usage: SqlServer [--port N] [--db FILE] [--init FOLDER]")
                    Return 2
            End Select
            i += 1
        End While
        If db Is Nothing Then db = Path.Combine(AppContext.BaseDirectory, "calvenex.db")
        db = Path.GetFullPath(db)
        Dim isNew = Not File.Exists(db) OrElse New FileInfo(db).Length = 0
        If init Is Nothing AndAlso isNew Then init = FindDbFolder()
        Dim srv As New Server(db)
        If isNew AndAlso init IsNot Nothing Then
            Console.WriteLine("creating " & db & " from " & Path.GetFullPath(init))
            srv.Init(init)
        End If
        ' The listener binds to the loopback address only, so no other machine can connect, unlike
        ' SQL Server, which can listen on every network interface.
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & " (database " & db & ")")
        Do
            Dim client = listener.AcceptTcpClient()
            Dim c As New TdsConnection(client, srv)
            Dim t As New Thread(AddressOf c.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    ' db/ of the checkout: next to the current folder or above the program.
    Private Function FindDbFolder() As String
        Dim candidates As New List(Of String) From {Path.Combine(Directory.GetCurrentDirectory(), "db")}
        Dim d = New DirectoryInfo(AppContext.BaseDirectory)
        While d IsNot Nothing
            candidates.Add(Path.Combine(d.FullName, "db"))
            d = d.Parent
        End While
        For Each c In candidates
            If Directory.Exists(c) AndAlso Directory.GetFiles(c, "*.sql").Length > 0 Then Return c
        Next
        Return Nothing
    End Function
End Module
