' Stand-in for Microsoft SQL Server: one login's session. Runs T-SQL batches, procedures and
' scalar functions statement by statement over SQLite and writes the answers as TDS tokens.
Imports System.Text.RegularExpressions

Public Class ParamDef
    Public Name As String
    Public TypeName As String
    Public Len As Long
    Public Scale As Long
    Public DefaultValue As ScalarExpression
End Class

Public Class ModuleDef
    Public Name As String
    Public IsFunction As Boolean
    Public Params As New List(Of ParamDef)
    Public Body As IList(Of TSqlStatement)
    Public ReturnType As ParamDef
    Public ReturnKind As String = ""
End Class

Public Class VarSlot
    Public Value As Object
    Public TypeName As String
    Public Len As Long
    Public Scale As Long
    Public Kind As String
End Class

Public Class ResultSet
    Public Names As New List(Of String)
    Public Kinds As New List(Of String)
    Public Rows As New List(Of Object())
End Class

Public Class Frame
    Public Vars As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
    Public Temps As New List(Of String)
End Class

Public Class ReturnSignal
    Inherits Exception
    Public Value As Object
    Public Sub New(v As Object)
        Value = v
    End Sub
End Class

Public Class CancelSignal
    Inherits Exception
End Class

Public Class BreakSignal
    Inherits Exception
End Class

Public Class ContinueSignal
    Inherits Exception
End Class

Public Class Session
    Implements IDisposable

    Public Const NoNamePrefix As String = "__noname_"
    Private ReadOnly srv As Server
    Private ReadOnly conn As SqliteConnection
    Public Login As String
    Public Database As String
    Private frame As New Frame
    Private w As TdsWriter
    Private depth As Integer
    Private inFunction As Integer
    Private capture As List(Of ResultSet)
    Private batchText As String
    Public RowCount As Long
    Public LastErrorNumber As Integer
    Public LastErrorMessage As String = ""
    Public TranCount As Integer
    Private noCount As Boolean
    Private ReadOnly registered As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private colKinds As Dictionary(Of String, String)
    Private colVersion As Integer = -1
    Private localVersion As Integer
    Public Errors As New List(Of String)
    ' Set by the connection: tells whether the client sent an attention (cancel) meanwhile.
    Public AttentionCheck As Func(Of Boolean)
    Public Cancelled As Boolean

    Public Sub New(server As Server, user As String, db As String)
        srv = server : Login = user : Database = db
        conn = New SqliteConnection("Data Source=" & srv.DbPath & ";Pooling=False")
        conn.Open()
        TsqlValue.Register(conn, Me)
        NonQuery("PRAGMA busy_timeout = 30000")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        conn.Dispose()
    End Sub

    ' Pooled reuse (reset-connection flag): temp tables, options and open transactions go.
    Public Sub Reset()
        Try
            If TranCount > 0 Then NonQuery("ROLLBACK")
        Catch
        End Try
        TranCount = 0 : noCount = False
        For Each t In TempTables()
            NonQuery("DROP TABLE temp." & Translator.Q(t))
        Next
        localVersion += 1
    End Sub

    Private Function TempTables() As List(Of String)
        Dim l As New List(Of String)
        Using cmd = conn.CreateCommand()
            cmd.CommandText = "SELECT name FROM sqlite_temp_master WHERE type = 'table'"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    l.Add(r.GetString(0))
                End While
            End Using
        End Using
        Return l
    End Function

    ' ---------- names, variables, catalog ----------

    Public Function ParamName(n As String) As String
        Return "@v_" & n.TrimStart("@"c)
    End Function

    Public Sub CheckVar(n As String)
        If Not frame.Vars.ContainsKey(n) Then Throw New TsqlError(137, "Must declare the scalar variable """ & n & """.", 15)
    End Sub

    Public Function VarKind(n As String) As String
        Dim v As VarSlot = Nothing
        If frame.Vars.TryGetValue(n, v) Then Return v.Kind
        Return ""
    End Function

    Public Function FindFunction(name As String) As ModuleDef
        Dim m = srv.FindModule(name)
        If m IsNot Nothing AndAlso m.IsFunction Then
            EnsureRegistered(m.Name)
            Return m
        End If
        Return Nothing
    End Function

    Private Sub EnsureRegistered(name As String)
        If registered.Contains(name) Then Return
        registered.Add(name)
        Dim fnName = name
        conn.CreateFunction(Of Object)(name, Function(args As Object()) CallFunction(fnName, args), False)
    End Sub

    Public Function ColumnKind(col As String) As String
        Dim ver = srv.SchemaVersion * 100000 + localVersion
        If colKinds Is Nothing OrElse colVersion <> ver Then
            colVersion = ver
            colKinds = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim names As New List(Of String)
            Using cmd = conn.CreateCommand()
                cmd.CommandText = "SELECT name FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' UNION ALL SELECT name FROM sqlite_temp_master WHERE type = 'table'"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        names.Add(r.GetString(0))
                    End While
                End Using
            End Using
            For Each t In names
                Try
                    For Each c In TableColumns(t)
                        Dim k = Translator.TypeKind(c.Value)
                        Dim old As String = Nothing
                        If colKinds.TryGetValue(c.Key, old) Then
                            If old <> k Then colKinds(c.Key) = ""
                        Else
                            colKinds(c.Key) = k
                        End If
                    Next
                Catch
                End Try
            Next
        End If
        Dim kind As String = Nothing
        If colKinds.TryGetValue(col, kind) Then Return kind
        Return ""
    End Function

    ' Column name -> declared type, in table order.
    Private Function TableColumns(table As String) As List(Of KeyValuePair(Of String, String))
        Dim l As New List(Of KeyValuePair(Of String, String))
        Using cmd = conn.CreateCommand()
            cmd.CommandText = "PRAGMA table_info(" & Translator.Q(table) & ")"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim t = If(r.IsDBNull(2), "", r.GetString(2))
                    If t = "INTEGER" AndAlso r.GetInt64(5) = 1 Then t = "IDENTITY"
                    l.Add(New KeyValuePair(Of String, String)(r.GetString(1), t))
                End While
            End Using
        End Using
        If l.Count = 0 Then Throw New TsqlError(208, "Invalid object name '" & table & "'.")
        Return l
    End Function

    Public Function ObjectId(name As String) As Object
        If name Is Nothing Then Return Nothing
        ' Only the last dotted part of the name is used, with brackets trimmed, so 'x.T' and
        ' 'dbo.T' find the same object, where SQL Server resolves each schema on its own.
        Dim n = name.Split("."c).Last().Trim("["c, "]"c)
        Using cmd = conn.CreateCommand()
            cmd.CommandText = "SELECT 1 FROM sqlite_master WHERE name = @n COLLATE NOCASE UNION ALL SELECT 1 FROM sqlite_temp_master WHERE name = @n COLLATE NOCASE"
            cmd.Parameters.AddWithValue("@n", n)
            Dim found = cmd.ExecuteScalar() IsNot Nothing OrElse srv.FindModule(n) IsNot Nothing
            If Not found Then Return Nothing
        End Using
        ' The id is a hash of the name plus 1. It is stable for a given name, but it is not the
        ' catalog id SQL Server would give, and two different names can get the same id.
        Return CLng(Math.Abs(StringComparer.OrdinalIgnoreCase.GetHashCode(n)) Mod 2000000000 + 1)
    End Function

    ' ---------- SQLite access ----------

    Private Function NewCommand(sql As String, vars As IEnumerable(Of String)) As SqliteCommand
        Dim cmd = conn.CreateCommand()
        cmd.CommandText = sql
        If vars IsNot Nothing Then
            For Each v In vars
                cmd.Parameters.AddWithValue(ParamName(v), TsqlValue.ForSqlite(frame.Vars(v).Value))
            Next
        End If
        Return cmd
    End Function

    Private Function NonQuery(sql As String, Optional vars As IEnumerable(Of String) = Nothing) As Integer
        Using cmd = NewCommand(sql, vars)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Private Function Scalar(sql As String, vars As IEnumerable(Of String)) As Object
        Using cmd = NewCommand(sql, vars)
            Dim v = cmd.ExecuteScalar()
            If TypeOf v Is DBNull Then Return Nothing
            Return v
        End Using
    End Function

    Private Shared Function KindOf(t As String) As String
        Select Case t
            Case "str" : Return "nvarchar"
            Case "int" : Return "int"
            Case "float" : Return "float"
            Case "dt" : Return "datetime"
            Case "bit" : Return "bit"
        End Select
        Return ""
    End Function

    Private Function RunQuery(sql As String, vars As IEnumerable(Of String), hints As List(Of String)) As ResultSet
        Dim rs As New ResultSet
        Dim decl As New List(Of String)
        Using cmd = NewCommand(sql, vars)
            Using r = cmd.ExecuteReader()
                For i = 0 To r.FieldCount - 1
                    Dim n = r.GetName(i)
                    rs.Names.Add(If(n.StartsWith(NoNamePrefix), "", n))
                    Dim d As String = ""
                    Try
                        d = r.GetDataTypeName(i)
                    Catch
                    End Try
                    decl.Add(d)
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    For i = 0 To r.FieldCount - 1
                        row(i) = If(r.IsDBNull(i), Nothing, r.GetValue(i))
                    Next
                    rs.Rows.Add(row)
                End While
            End Using
        End Using
        For i = 0 To rs.Names.Count - 1
            Dim k = If(hints IsNot Nothing AndAlso i < hints.Count, KindOf(hints(i)), "")
            If k = "" Then
                Dim d = If(decl(i), "").ToUpperInvariant()
                If d <> "" AndAlso d <> "BLOB" Then
                    k = KindOf(Translator.TypeKind(d))
                    If k = "int" AndAlso d.Contains("BIGINT") Then k = "bigint"
                End If
            End If
            rs.Kinds.Add(SettleKind(rs.Rows, i, k))
        Next
        Return rs
    End Function

    ' Checks (or infers) a result column's type against its values and converts them.
    Private Shared Function SettleKind(rows As List(Of Object()), i As Integer, k As String) As String
        ' With no hint and no declared type, the column's type is inferred from its row values.
        ' For example, 1 and 2.5 give float, 1 and 'a' give nvarchar, and no rows at all give
        ' nvarchar. In SQL Server the result column types follow from the query, not from the
        ' data.
        If k = "" Then
            Dim hasLong = False, hasDouble = False, hasText = False, hasBlob = False, allDt = True
            For Each row In rows
                Dim v = row(i)
                If v Is Nothing Then Continue For
                If TypeOf v Is Long Then
                    hasLong = True
                ElseIf TypeOf v Is Double Then
                    hasDouble = True
                ElseIf TypeOf v Is Byte() Then
                    hasBlob = True
                Else
                    hasText = True
                    If Not TsqlValue.IsDateText(v) Then allDt = False
                End If
            Next
            If hasBlob AndAlso Not (hasLong OrElse hasDouble OrElse hasText) Then
                k = "binary"
            ElseIf hasText Then
                k = If(allDt AndAlso Not hasLong AndAlso Not hasDouble, "datetime", "nvarchar")
            ElseIf hasDouble Then
                k = "float"
            ElseIf hasLong Then
                k = "int"
            Else
                k = "nvarchar"
            End If
        End If
        ' convert; fall back to nvarchar where a value does not fit
        Dim converted As New List(Of Object)
        For Each row In rows
            Dim v = row(i)
            If v Is Nothing Then converted.Add(Nothing) : Continue For
            Try
                Select Case k
                    Case "int", "bigint"
                        Dim n = TsqlValue.ToNumber(v)
                        If TypeOf n Is Double Then
                            If k = "int" AndAlso Not TypeOf v Is String Then k = "float" : Return SettleKind(rows, i, "float")
                            Throw New InvalidCastException()
                        End If
                        Dim l = CLng(n)
                        ' An int column holding a value outside the 32-bit range is widened to
                        ' bigint and converted again, where SQL Server raises an arithmetic
                        ' overflow error on such an int result.
                        If k = "int" AndAlso (l > Integer.MaxValue OrElse l < Integer.MinValue) Then Return SettleKind(rows, i, "bigint")
                        converted.Add(l)
                    Case "float" : converted.Add(TsqlValue.ToDouble(v))
                    Case "bit" : converted.Add(TsqlValue.ToBit(v))
                    Case "datetime" : converted.Add(TsqlValue.ToDate(v))
                    Case "binary" : converted.Add(CType(v, Byte()))
                    Case Else
                        Dim s = TsqlValue.ToStr(v)
                        If s.Length > 4000 Then k = "nvarcharmax"
                        converted.Add(s)
                End Select
            Catch
                If k = "nvarchar" OrElse k = "nvarcharmax" Then Throw
                Return SettleKind(rows, i, "nvarchar")
            End Try
        Next
        For r = 0 To rows.Count - 1
            rows(r)(i) = converted(r)
        Next
        Return k
    End Function

    ' ---------- output ----------

    Private Sub Done(curCmd As Integer, count As Long, hasCount As Boolean)
        If inFunction > 0 OrElse capture IsNot Nothing Then Return
        Dim status = 1 Or If(hasCount AndAlso Not noCount, &H10, 0)
        w.Done(If(depth > 0, &HFF, &HFD), status, curCmd, count)
    End Sub

    Private Sub Send(rs As ResultSet)
        If inFunction > 0 Then Return
        If capture IsNot Nothing Then capture.Add(rs) : Return
        w.ResultSet(rs)
        Done(&HC1, rs.Rows.Count, True)
    End Sub

    Private Shared Function SqliteMessage(ex As Exception, ByRef number As Integer) As String
        Dim m = ex.Message
        Dim mm = Regex.Match(m, "^SQLite Error \d+: '(.*)'\.?$", RegexOptions.Singleline)
        If mm.Success Then m = mm.Groups(1).Value
        number = 50000
        Dim fe = TsqlValue.LastFunctionError
        If fe IsNot Nothing AndAlso fe.Message = m Then number = fe.Number : Return m
        mm = Regex.Match(m, "no such table: (?:\w+\.)?(.+)$")
        If mm.Success Then number = 208 : Return "Invalid object name '" & mm.Groups(1).Value & "'."
        mm = Regex.Match(m, "no such column: (.+)$")
        If mm.Success Then number = 207 : Return "Invalid column name '" & mm.Groups(1).Value.Split("."c).Last() & "'."
        mm = Regex.Match(m, "UNIQUE constraint failed: (\w+)")
        If mm.Success Then number = 2627 : Return "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." & mm.Groups(1).Value & "'."
        mm = Regex.Match(m, "NOT NULL constraint failed: (\w+)\.(\w+)")
        If mm.Success Then number = 515 : Return "Cannot insert the value NULL into column '" & mm.Groups(2).Value & "', table '" & mm.Groups(1).Value & "'; column does not allow nulls."
        mm = Regex.Match(m, "table (.+) already exists")
        If mm.Success Then number = 2714 : Return "There is already an object named '" & mm.Groups(1).Value.Trim(""""c, "["c, "]"c) & "' in the database."
        mm = Regex.Match(m, "no such function: (.+)$")
        If mm.Success Then number = 195 : Return "'" & mm.Groups(1).Value & "' is not a recognized built-in function name."
        Return m
    End Function

    Private Sub ReportError(ex As Exception)
        Dim number = 50000, cls = 16
        Dim msg As String
        If TypeOf ex Is TsqlError Then
            number = CType(ex, TsqlError).Number : cls = CType(ex, TsqlError).Severity : msg = ex.Message
        ElseIf TypeOf ex Is SqliteException Then
            msg = SqliteMessage(ex, number)
        Else
            msg = ex.Message
        End If
        LastErrorNumber = number : LastErrorMessage = msg
        Errors.Add(msg)
        If w Is Nothing Then Return
        w.Message(&HAA, number, cls, msg, "", 1)
        w.Done(If(depth > 0, &HFF, &HFD), 1 Or 2, 0, 0)
    End Sub

    ' ---------- entry points ----------

    Private Shared Function Parse(text As String) As TSqlScript
        Dim parser As New TSql160Parser(True)
        Dim errs As IList(Of ParseError) = Nothing
        Dim frag = parser.Parse(New StringReader(text), errs)
        If errs IsNot Nothing AndAlso errs.Count > 0 Then
            Throw New TsqlError(102, errs(0).Message & " (line " & errs(0).Line & ")", 15)
        End If
        Return CType(frag, TSqlScript)
    End Function

    Public Sub RunBatch(text As String, params As Dictionary(Of String, RpcParam), writer As TdsWriter, isRpc As Boolean)
        w = writer
        frame = New Frame
        depth = If(isRpc, 1, 0)
        capture = Nothing : inFunction = 0
        Dim oldText = batchText
        batchText = text
        Try
            If params IsNot Nothing Then
                For Each p In params.Values
                    frame.Vars(p.Name) = New VarSlot With {.Value = If(TypeOf p.Value Is DBNull, Nothing, p.Value), .Kind = p.Kind,
                        .TypeName = If(p.Kind = "dt", "datetime", If(p.Kind = "str", "nvarchar", If(p.Kind = "int", "bigint", If(p.Kind = "bit", "bit", "float")))), .Len = -1}
                Next
            End If
            Dim script = Parse(text)
            For Each b In script.Batches
                For Each st In b.Statements
                    Exec(st)
                Next
            Next
        Catch ex As ReturnSignal
        Catch ex As CancelSignal
        Catch ex As Exception When Not TypeOf ex Is OutOfMemoryException
            ' This is reached on the first error of any statement, so the rest of the batch or
            ' procedure is skipped. SQL Server without XACT_ABORT goes on with the next statement
            ' after most statement-level errors, such as a duplicate key.
            ReportError(ex)
        Finally
            batchText = oldText
            depth = 0
        End Try
    End Sub

    Public Sub RunProcedureRpc(name As String, pars As List(Of RpcParam), writer As TdsWriter)
        w = writer
        frame = New Frame
        depth = 1
        capture = Nothing : inFunction = 0
        Try
            Dim pos As New List(Of Object), named As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p In pars
                Dim v = If(TypeOf p.Value Is DBNull, Nothing, p.Value)
                If p.Name <> "" Then named(p.Name) = v Else pos.Add(v)
            Next
            ' The return value of RunProcedure is dropped here, so the client gets no return
            ' status for the call, while SQL Server sends one for each RPC procedure call.
            RunProcedure(name.Split("."c).Last().Trim("["c, "]"c), pos, named)
        Catch ex As CancelSignal
        Catch ex As Exception When Not TypeOf ex Is OutOfMemoryException
            ReportError(ex)
        Finally
            depth = 0
        End Try
    End Sub

    ' ---------- statements ----------

    Private Sub Exec(st As TSqlStatement)
        ' Attention is checked only between statements, so a long SQLite statement runs to its end
        ' before a cancel takes effect, unlike SQL Server, which can stop a statement while it is
        ' running.
        If Cancelled OrElse (AttentionCheck IsNot Nothing AndAlso AttentionCheck()) Then Cancelled = True : Throw New CancelSignal()
        Select Case True
            Case TypeOf st Is SelectStatement : ExecSelect(CType(st, SelectStatement))
            Case TypeOf st Is InsertStatement : ExecInsert(CType(st, InsertStatement))
            Case TypeOf st Is UpdateStatement : ExecUpdate(CType(st, UpdateStatement))
            Case TypeOf st Is DeleteStatement : ExecDelete(CType(st, DeleteStatement))
            ' Declaring a name that is already in scope silently replaces the old variable, where
            ' SQL Server rejects the batch with error 134.
            Case TypeOf st Is DeclareVariableStatement
                For Each d In CType(st, DeclareVariableStatement).Declarations
                    Dim len As Long, scale As Long
                    Dim tn = Translator.TypeName(d.DataType, len, scale)
                    Dim slot As New VarSlot With {.TypeName = tn, .Len = len, .Scale = scale, .Kind = Translator.TypeKind(tn)}
                    frame.Vars(d.VariableName.Value) = slot
                    If d.Value IsNot Nothing Then Assign(slot, Eval(d.Value))
                Next
            Case TypeOf st Is DeclareTableVariableStatement
                Dim d = CType(st, DeclareTableVariableStatement).Body
                CreateTable(d.VariableName.Value, d.Definition, True)
            Case TypeOf st Is SetVariableStatement
                Dim s = CType(st, SetVariableStatement)
                If s.Expression Is Nothing Then Throw New TsqlError(40000, "The SQL Server stand-in does not handle this SET form.")
                CheckVar(s.Variable.Name)
                Dim slot = frame.Vars(s.Variable.Name)
                Assign(slot, Compound(slot.Value, Eval(s.Expression), s.AssignmentKind))
            Case TypeOf st Is IfStatement
                Dim s = CType(st, IfStatement)
                If EvalPred(s.Predicate) Then
                    Exec(s.ThenStatement)
                ElseIf s.ElseStatement IsNot Nothing Then
                    Exec(s.ElseStatement)
                End If
            Case TypeOf st Is WhileStatement
                Dim s = CType(st, WhileStatement)
                Dim guard = 0
                While EvalPred(s.Predicate)
                    guard += 1
                    ' A loop stops with error 40000 after 10,000,000 passes, whereas SQL Server
                    ' sets no such limit.
                    If guard > 10000000 Then Throw New TsqlError(40000, "WHILE loop does not end.")
                    Try
                        Exec(s.Statement)
                    Catch ex As BreakSignal
                        Exit While
                    Catch ex As ContinueSignal
                    End Try
                End While
            Case TypeOf st Is BreakStatement : Throw New BreakSignal()
            Case TypeOf st Is ContinueStatement : Throw New ContinueSignal()
            Case TypeOf st Is BeginEndBlockStatement
                For Each s In CType(st, BeginEndBlockStatement).StatementList.Statements
                    Exec(s)
                Next
            Case TypeOf st Is TryCatchStatement
                Dim s = CType(st, TryCatchStatement)
                Try
                    For Each x In s.TryStatements.Statements
                        Exec(x)
                    Next
                Catch ex As Exception When TypeOf ex Is TsqlError OrElse TypeOf ex Is SqliteException
                    Dim n = 50000
                    LastErrorMessage = If(TypeOf ex Is SqliteException, SqliteMessage(ex, n), ex.Message)
                    LastErrorNumber = If(TypeOf ex Is TsqlError, CType(ex, TsqlError).Number, n)
                    For Each x In s.CatchStatements.Statements
                        Exec(x)
                    Next
                End Try
            Case TypeOf st Is ReturnStatement
                Dim s = CType(st, ReturnStatement)
                Throw New ReturnSignal(If(s.Expression Is Nothing, Nothing, Eval(s.Expression)))
            Case TypeOf st Is PrintStatement
                Dim v = TsqlValue.ToStr(Eval(CType(st, PrintStatement).Expression))
                If inFunction = 0 AndAlso w IsNot Nothing Then w.Message(&HAB, 0, 0, If(v, ""), "", 1)
            Case TypeOf st Is RaiseErrorStatement
                Dim s = CType(st, RaiseErrorStatement)
                ' The first argument is always read as message text: a numeric message id is not
                ' looked up in a message catalog as SQL Server does, and the state argument is not
                ' used.
                Dim msg = TsqlValue.ToStr(Eval(s.FirstParameter))
                Dim args = s.OptionalParameters.Select(Function(x) Eval(x)).ToList()
                msg = FormatMessage(If(msg, ""), args)
                Dim sev = CInt(TsqlValue.ToDouble(Eval(s.SecondParameter)))
                If sev > 10 Then Throw New TsqlError(50000, msg, sev)
                If w IsNot Nothing AndAlso inFunction = 0 Then w.Message(&HAB, 50000, sev, msg, "", 1)
            Case TypeOf st Is ThrowStatement
                Dim s = CType(st, ThrowStatement)
                ' A bare THROW rethrows the last recorded error even outside a CATCH block, where
                ' SQL Server rejects THROW without arguments there.
                If s.ErrorNumber Is Nothing Then Throw New TsqlError(LastErrorNumber, LastErrorMessage)
                Throw New TsqlError(CInt(TsqlValue.ToDouble(Eval(s.ErrorNumber))), TsqlValue.ToStr(Eval(s.Message)))
            Case TypeOf st Is ExecuteStatement : ExecExecute(CType(st, ExecuteStatement))
            Case TypeOf st Is CreateTableStatement
                Dim s = CType(st, CreateTableStatement)
                CreateTable(Translator.ObjName(s.SchemaObjectName), s.Definition, False)
            Case TypeOf st Is ViewStatementBody : CreateView(CType(st, ViewStatementBody))
            Case TypeOf st Is ProcedureStatementBody, TypeOf st Is FunctionStatementBody : SaveModule(st)
            Case TypeOf st Is DropTableStatement
                Dim s = CType(st, DropTableStatement)
                For Each o In s.Objects
                    Dim n = Translator.ObjName(o)
                    NonQuery("DROP TABLE " & If(s.IsIfExists, "IF EXISTS ", "") & Translator.Q(n))
                Next
                SchemaChanged(True)
            Case TypeOf st Is DropViewStatement
                Dim s = CType(st, DropViewStatement)
                For Each o In s.Objects
                    NonQuery("DROP VIEW " & If(s.IsIfExists, "IF EXISTS ", "") & Translator.Q(Translator.ObjName(o)))
                Next
                SchemaChanged(False)
            Case TypeOf st Is DropProcedureStatement, TypeOf st Is DropFunctionStatement
                Dim s = CType(st, DropObjectsStatement)
                For Each o In s.Objects
                    If Not srv.DropModule(Translator.ObjName(o)) AndAlso Not s.IsIfExists Then
                        Throw New TsqlError(3701, "Cannot drop the object '" & Translator.ObjName(o) & "', because it does not exist or you do not have permission.", 11)
                    End If
                Next
            Case TypeOf st Is TruncateTableStatement
                ' The table is emptied with DELETE, which keeps SQLite's AUTOINCREMENT counter, so
                ' identity values do not restart at the seed as they do after TRUNCATE TABLE in
                ' SQL Server.
                NonQuery("DELETE FROM " & Translator.Q(Translator.ObjName(CType(st, TruncateTableStatement).TableName)))
            Case TypeOf st Is AlterTableAddTableElementStatement
                Dim s = CType(st, AlterTableAddTableElementStatement)
                For Each cd In s.Definition.ColumnDefinitions
                    NonQuery("ALTER TABLE " & Translator.Q(Translator.ObjName(s.SchemaObjectName)) & " ADD COLUMN " & ColumnSql(cd, False))
                Next
                SchemaChanged(False)
            Case TypeOf st Is BeginTransactionStatement
                If TranCount = 0 Then NonQuery("BEGIN")
                TranCount += 1
            Case TypeOf st Is CommitTransactionStatement
                If TranCount = 0 Then Throw New TsqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                TranCount -= 1
                If TranCount = 0 Then NonQuery("COMMIT")
            Case TypeOf st Is RollbackTransactionStatement
                If TranCount = 0 Then Throw New TsqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
                ' ROLLBACK always undoes the whole transaction and ignores any savepoint name
                ' given, whereas SQL Server rolls back only to that savepoint and keeps the
                ' transaction open.
                TranCount = 0
                NonQuery("ROLLBACK")
            Case TypeOf st Is PredicateSetStatement
                Dim s = CType(st, PredicateSetStatement)
                ' NOCOUNT is the only predicate SET option that is honoured; others such as
                ' ANSI_NULLS or XACT_ABORT are accepted and have no effect.
                If (s.Options And SetOptions.NoCount) <> 0 Then noCount = s.IsOn
            Case TypeOf st Is SetCommandStatement
                For Each c In CType(st, SetCommandStatement).Commands
                    If TypeOf c Is GeneralSetCommand AndAlso CType(c, GeneralSetCommand).CommandType = GeneralSetCommandType.DateFirst Then
                        TsqlValue.DateFirst = CInt(TsqlValue.ToDouble(Eval(CType(c, GeneralSetCommand).Parameter)))
                    End If
                Next
            ' These statements are accepted and do nothing, unlike SQL Server: no index or
            ' statistics are built, permissions never change, USE leaves the database as it is,
            ' and SET IDENTITY_INSERT changes nothing, so explicit identity values are accepted
            ' even without it, which SQL Server refuses with error 544.
            Case TypeOf st Is SetTransactionIsolationLevelStatement, TypeOf st Is UseStatement, TypeOf st Is CreateIndexStatement,
                 TypeOf st Is SetIdentityInsertStatement, TypeOf st Is GrantStatement, TypeOf st Is DenyStatement, TypeOf st Is RevokeStatement,
                 TypeOf st Is SetOnOffStatement, TypeOf st Is DropIndexStatement, TypeOf st Is CreateStatisticsStatement
                ' nothing to do on SQLite
            Case Else
                Throw New TsqlError(40000, "The SQL Server stand-in does not handle the statement " & st.GetType().Name & ".")
        End Select
    End Sub

    Private Shared Function FormatMessage(msg As String, args As List(Of Object)) As String
        Dim i = 0
        ' Each placeholder, whatever its flags, width or precision, is replaced by the plain
        ' string form of the next argument, so %x gives no hex form and widths are not applied as
        ' in SQL Server. Placeholders after the last argument stay as written.
        Return Regex.Replace(msg, "%[-+ 0#]*\d*(?:\.\d+)?(?:h|l)?[sdiuoxX]", Function(m)
                                                                              If i >= args.Count Then Return m.Value
                                                                              i += 1
                                                                              Return TsqlValue.ToStr(args(i - 1))
                                                                          End Function)
    End Function

    Private Sub SchemaChanged(temp As Boolean)
        If temp Then localVersion += 1 Else srv.SchemaVersion += 1
    End Sub

    ' ---------- values ----------

    Private Function Compound(old As Object, v As Object, kind As AssignmentKind) As Object
        Select Case kind
            Case AssignmentKind.Equals : Return v
            Case AssignmentKind.AddEquals : Return TsqlValue.Add(old, v)
            Case AssignmentKind.SubtractEquals : Return If(TsqlValue.IsNull(old) OrElse TsqlValue.IsNull(v), Nothing, TsqlValue.Arith(TsqlValue.ToNumber(old), TsqlValue.ToNumber(v), "-"c))
            Case AssignmentKind.MultiplyEquals : Return If(TsqlValue.IsNull(old) OrElse TsqlValue.IsNull(v), Nothing, CObj(TsqlValue.ToDouble(old) * TsqlValue.ToDouble(v)))
            Case AssignmentKind.DivideEquals : Return If(TsqlValue.IsNull(old) OrElse TsqlValue.IsNull(v), Nothing, CObj(TsqlValue.ToDouble(old) / TsqlValue.ToDouble(v)))
        End Select
        ' The modulo and bitwise compound assignments (%=, &=, |=, ^=) end here with error 40000,
        ' though SQL Server supports them.
        Throw New TsqlError(40000, "The SQL Server stand-in does not handle this assignment.")
    End Function

    Private Shared Function ConvertFor(v As Object, typeName As String, len As Long, scale As Long) As Object
        Dim k = Translator.TypeKind(typeName)
        Dim l = len
        If k = "str" AndAlso len = 0 Then l = 1
        If k = "float" Then l = scale
        Return TsqlValue.ConvertTo(v, typeName, l, -1, 2)
    End Function

    Private Sub Assign(slot As VarSlot, v As Object)
        slot.Value = ConvertFor(v, slot.TypeName, slot.Len, slot.Scale)
    End Sub

    Private Function Eval(e As ScalarExpression) As Object
        Select Case True
            Case TypeOf e Is StringLiteral : Return CType(e, StringLiteral).Value
            Case TypeOf e Is IntegerLiteral
                Dim l As Long
                If Long.TryParse(CType(e, IntegerLiteral).Value, l) Then Return l
            Case TypeOf e Is NullLiteral : Return Nothing
            Case TypeOf e Is VariableReference
                Dim n = CType(e, VariableReference).Name
                CheckVar(n)
                Return frame.Vars(n).Value
        End Select
        Dim tr As New Translator(Me)
        Dim sql = "SELECT " & tr.Expr(e)
        Return Scalar(sql, tr.UsedVars)
    End Function

    Private Function EvalPred(b As BooleanExpression) As Boolean
        Dim tr As New Translator(Me)
        Dim sql = "SELECT CASE WHEN " & tr.Pred(b) & " THEN 1 ELSE 0 END"
        Return CLng(Scalar(sql, tr.UsedVars)) = 1
    End Function

    ' ---------- SELECT ----------

    Private Function WithClause(w As WithCtesAndXmlNamespaces, tr As Translator) As String
        If w Is Nothing OrElse w.CommonTableExpressions.Count = 0 Then Return ""
        Dim parts = w.CommonTableExpressions.Select(Function(c) Translator.Q(c.ExpressionName.Value) &
            If(c.Columns.Count > 0, "(" & String.Join(", ", c.Columns.Select(Function(x) Translator.Q(x.Value))) & ")", "") &
            " AS (" & tr.Query(c.QueryExpression, False) & ")")
        Return "WITH " & String.Join(", ", parts) & " "
    End Function

    Private Function Hints(q As QueryExpression, tr As Translator) As List(Of String)
        While TypeOf q Is BinaryQueryExpression OrElse TypeOf q Is QueryParenthesisExpression
            If TypeOf q Is BinaryQueryExpression Then q = CType(q, BinaryQueryExpression).FirstQueryExpression Else q = CType(q, QueryParenthesisExpression).QueryExpression
        End While
        Dim qs = CType(q, QuerySpecification)
        Dim l As New List(Of String)
        For Each el In qs.SelectElements
            If TypeOf el Is SelectStarExpression Then Return Nothing
            Dim e = CType(el, SelectScalarExpression).Expression
            l.Add(If(TypeOf e Is ColumnReferenceExpression, "", tr.StaticType(e)))
        Next
        Return l
    End Function

    Private Sub ExecSelect(s As SelectStatement)
        Dim tr As New Translator(Me)
        Dim qs = TryCast(s.QueryExpression, QuerySpecification)
        If qs IsNot Nothing AndAlso qs.SelectElements.Any(Function(x) TypeOf x Is SelectSetVariable) Then
            Dim sql = WithClause(s.WithCtesAndXmlNamespaces, tr) & tr.Query(qs, False)
            Dim rs = RunQuery(sql, tr.UsedVars, Nothing)
            Dim sets = qs.SelectElements.Cast(Of SelectSetVariable)().ToList()
            For Each row In rs.Rows
                For i = 0 To sets.Count - 1
                    CheckVar(sets(i).Variable.Name)
                    Dim slot = frame.Vars(sets(i).Variable.Name)
                    Assign(slot, Compound(slot.Value, row(i), sets(i).AssignmentKind))
                Next
            Next
            RowCount = rs.Rows.Count
            Return
        End If
        Dim text = WithClause(s.WithCtesAndXmlNamespaces, tr) & tr.Query(s.QueryExpression, True)
        Dim result = RunQuery(text, tr.UsedVars, Hints(s.QueryExpression, tr))
        RowCount = result.Rows.Count
        If s.Into IsNot Nothing Then
            Dim name = Translator.ObjName(s.Into)
            CreateFromResult(name, result)
            Done(&HC1, result.Rows.Count, True)
        Else
            Send(result)
        End If
    End Sub

    Private Sub CreateFromResult(name As String, rs As ResultSet)
        Dim temp = name.StartsWith("#")
        Dim defs As New List(Of String)
        For i = 0 To rs.Names.Count - 1
            Dim n = If(rs.Names(i) = "", "Column" & (i + 1), rs.Names(i))
            Dim t As String
            Select Case rs.Kinds(i)
                Case "int" : t = "INT"
                Case "bigint" : t = "BIGINT"
                Case "float" : t = "FLOAT"
                Case "datetime" : t = "DATETIME"
                Case "bit" : t = "BIT"
                Case "binary" : t = "VARBINARY"
                Case Else : t = "NVARCHAR COLLATE TSQL"
            End Select
            defs.Add(Translator.Q(n) & " " & t)
        Next
        NonQuery("CREATE " & If(temp, "TEMP ", "") & "TABLE " & Translator.Q(name) & " (" & String.Join(", ", defs) & ")")
        If temp AndAlso depth > 0 Then frame.Temps.Add(name)
        SchemaChanged(temp)
        InsertRows(name, Nothing, rs.Rows)
    End Sub

    Private Function InsertRows(table As String, cols As List(Of String), rows As List(Of Object())) As Integer
        Dim all = TableColumns(table)
        If cols Is Nothing Then cols = all.Where(Function(c) c.Value <> "IDENTITY").Select(Function(c) c.Key).ToList()
        Dim types = cols.Select(Function(c) all.FirstOrDefault(Function(x) String.Equals(x.Key, c, StringComparison.OrdinalIgnoreCase)).Value).ToList()
        If rows.Count = 0 Then Return 0
        If rows(0).Length <> cols.Count Then Throw New TsqlError(213, "Column name or number of supplied values does not match table definition.")
        Dim sql = "INSERT INTO " & Translator.Q(table) & " (" & String.Join(", ", cols.Select(Function(c) Translator.Q(c))) & ") VALUES (" &
            String.Join(", ", Enumerable.Range(0, cols.Count).Select(Function(i) "@p" & i)) & ")"
        NonQuery("SAVEPOINT ins")
        Try
            Using cmd = conn.CreateCommand()
                cmd.CommandText = sql
                Dim ps = Enumerable.Range(0, cols.Count).Select(Function(i) cmd.Parameters.Add("@p" & i, SqliteType.Text)).ToList()
                For Each row In rows
                    For i = 0 To cols.Count - 1
                        Dim v = row(i)
                        If TypeOf v Is Date Then v = TsqlValue.DateText(CDate(v))
                        ps(i).SqliteType = If(TypeOf v Is Long, SqliteType.Integer, If(TypeOf v Is Double, SqliteType.Real, If(TypeOf v Is Byte(), SqliteType.Blob, SqliteType.Text)))
                        ps(i).Value = TsqlValue.ForSqlite(CoerceValue(v, types(i)))
                    Next
                    cmd.ExecuteNonQuery()
                Next
            End Using
            NonQuery("RELEASE ins")
        Catch
            NonQuery("ROLLBACK TO ins")
            NonQuery("RELEASE ins")
            Throw
        End Try
        Return rows.Count
    End Function

    Private Shared Function CoerceValue(v As Object, declType As String) As Object
        If TsqlValue.IsNull(v) OrElse declType Is Nothing Then Return v
        Select Case Translator.TypeKind(declType)
            Case "dt" : Return TsqlValue.ToDateText(v)
            Case "bit" : Return TsqlValue.ToBit(v)
            Case "int", "float" : Return TsqlValue.ToNumber(v)
            Case "str" : Return TsqlValue.ToStr(v)
        End Select
        Return v
    End Function

    ' SQL that stores an expression the way a column of the given type would hold it.
    Private Shared Function CoerceSql(tr As Translator, e As ScalarExpression, declType As String) As String
        Dim sql = tr.Expr(e)
        If declType Is Nothing OrElse TypeOf e Is NullLiteral Then Return sql
        Dim st = tr.StaticType(e)
        Select Case Translator.TypeKind(declType)
            Case "dt" : If st <> "dt" Then Return "tsql_todt(" & sql & ")"
            Case "bit" : Return "tsql_tobit(" & sql & ")"
            Case "int", "float" : If st <> "int" AndAlso st <> "float" AndAlso st <> "bit" Then Return "tsql_num(" & sql & ")"
            Case "str"
                If st = "dt" Then Return "tsql_convert(" & sql & ", 'varchar', 30, 0, 1)"
                If st = "float" Then Return "tsql_tostr(" & sql & ")"
        End Select
        Return sql
    End Function

    ' ---------- INSERT / UPDATE / DELETE ----------

    Private Sub ExecInsert(s As InsertStatement)
        Dim spec = s.InsertSpecification
        Dim table = Translator.TargetName(spec.Target)
        Dim all = TableColumns(table)
        Dim cols As List(Of String)
        If spec.Columns.Count > 0 Then
            cols = spec.Columns.Select(Function(c) c.MultiPartIdentifier.Identifiers.Last().Value).ToList()
        Else
            cols = all.Where(Function(c) c.Value <> "IDENTITY").Select(Function(c) c.Key).ToList()
        End If
        Dim types = cols.Select(Function(c)
                                    Dim m = all.FirstOrDefault(Function(x) String.Equals(x.Key, c, StringComparison.OrdinalIgnoreCase))
                                    If m.Key Is Nothing Then Throw New TsqlError(207, "Invalid column name '" & c & "'.")
                                    Return m.Value
                                End Function).ToList()
        Dim count As Integer
        Dim tr As New Translator(Me)
        Select Case True
            Case TypeOf spec.InsertSource Is ValuesInsertSource
                Dim v = CType(spec.InsertSource, ValuesInsertSource)
                If v.IsDefaultValues Then
                    count = NonQuery("INSERT INTO " & Translator.Q(table) & " DEFAULT VALUES")
                Else
                    Dim rows As New List(Of String)
                    For Each rv In v.RowValues
                        ' Error 110 is raised for a mismatch in either direction. SQL Server uses
                        ' 110 only when there are more values than columns and error 109 when
                        ' there are fewer.
                        If rv.ColumnValues.Count <> cols.Count Then Throw New TsqlError(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause.")
                        rows.Add("(" & String.Join(", ", rv.ColumnValues.Select(Function(x, i) CoerceSql(tr, x, types(i)))) & ")")
                    Next
                    Dim sql = "INSERT INTO " & Translator.Q(table) & " (" & String.Join(", ", cols.Select(Function(c) Translator.Q(c))) & ") VALUES " & String.Join(", ", rows)
                    count = NonQuery(sql, tr.UsedVars)
                End If
            Case TypeOf spec.InsertSource Is SelectInsertSource
                Dim q = CType(spec.InsertSource, SelectInsertSource).Select
                Dim rs = RunQuery(tr.Query(q, False), tr.UsedVars, Hints(q, tr))
                count = InsertRows(table, cols, rs.Rows)
            Case TypeOf spec.InsertSource Is ExecuteInsertSource
                Dim saved = capture
                capture = New List(Of ResultSet)
                Dim sets As List(Of ResultSet)
                Try
                    ExecExecuteSpec(CType(spec.InsertSource, ExecuteInsertSource).Execute)
                    sets = capture
                Finally
                    capture = saved
                End Try
                For Each rs In sets
                    count += InsertRows(table, cols, rs.Rows)
                Next
            Case Else
                Throw New TsqlError(40000, "The SQL Server stand-in does not handle this INSERT source.")
        End Select
        RowCount = count
        Done(&HC3, count, True)
    End Sub

    Private Function SetList(tr As Translator, clauses As IList(Of SetClause), all As List(Of KeyValuePair(Of String, String)), qualifier As String) As List(Of KeyValuePair(Of String, String))
        Dim l As New List(Of KeyValuePair(Of String, String))
        For Each c In clauses
            Dim a = TryCast(c, AssignmentSetClause)
            If a Is Nothing OrElse a.Column Is Nothing Then Throw New TsqlError(40000, "The SQL Server stand-in does not handle this SET clause.")
            Dim col = a.Column.MultiPartIdentifier.Identifiers.Last().Value
            Dim m = all.FirstOrDefault(Function(x) String.Equals(x.Key, col, StringComparison.OrdinalIgnoreCase))
            If m.Key Is Nothing Then Throw New TsqlError(207, "Invalid column name '" & col & "'.")
            Dim sql = CoerceSql(tr, a.NewValue, m.Value)
            Dim cur = If(qualifier Is Nothing, Translator.Q(col), Translator.Q(qualifier) & "." & Translator.Q(col))
            Select Case a.AssignmentKind
                Case AssignmentKind.AddEquals : sql = "tsql_add(" & cur & ", " & sql & ")"
                Case AssignmentKind.SubtractEquals : sql = "(" & cur & " - " & sql & ")"
                Case AssignmentKind.MultiplyEquals : sql = "(" & cur & " * " & sql & ")"
                Case AssignmentKind.DivideEquals : sql = "(" & cur & " / " & sql & ")"
            End Select
            l.Add(New KeyValuePair(Of String, String)(col, sql))
        Next
        Return l
    End Function

    Private Sub ExecUpdate(s As UpdateStatement)
        Dim spec = s.UpdateSpecification
        Dim target = Translator.TargetName(spec.Target)
        Dim tr As New Translator(Me)
        Dim sql As String
        Dim table = target, aliasName As String = Nothing
        If spec.FromClause IsNot Nothing AndAlso Translator.FindInFrom(spec.FromClause.TableReferences, target, table, aliasName) Then
            Dim all = TableColumns(table)
            Dim fromSql = tr.From(spec.FromClause)
            Dim whereSql = If(spec.WhereClause IsNot Nothing, tr.Where(spec.WhereClause), "1 = 1")
            Dim sets = SetList(tr, spec.SetClauses, all, aliasName)
            sql = "UPDATE " & Translator.Q(table) & " AS [__u] SET " & String.Join(", ", sets.Select(Function(x) Translator.Q(x.Key) &
                " = (SELECT " & x.Value & " FROM " & fromSql & " WHERE (" & whereSql & ") AND " & Translator.Q(aliasName) & ".rowid = [__u].rowid LIMIT 1)")) &
                " WHERE [__u].rowid IN (SELECT " & Translator.Q(aliasName) & ".rowid FROM " & fromSql & " WHERE " & whereSql & ")"
        Else
            Dim all = TableColumns(table)
            Dim sets = SetList(tr, spec.SetClauses, all, Nothing)
            sql = "UPDATE " & Translator.Q(table) & " SET " & String.Join(", ", sets.Select(Function(x) Translator.Q(x.Key) & " = " & x.Value))
            If spec.FromClause IsNot Nothing Then sql &= " FROM " & tr.From(spec.FromClause)
            If spec.WhereClause IsNot Nothing Then sql &= " WHERE " & tr.Where(spec.WhereClause)
        End If
        Dim count = NonQuery(sql, tr.UsedVars)
        RowCount = count
        Done(&HC5, count, True)
    End Sub

    Private Sub ExecDelete(s As DeleteStatement)
        Dim spec = s.DeleteSpecification
        Dim target = Translator.TargetName(spec.Target)
        Dim tr As New Translator(Me)
        Dim sql As String
        Dim table = target, aliasName As String = Nothing
        If spec.FromClause IsNot Nothing Then
            Dim fromSql = tr.From(spec.FromClause)
            If Not Translator.FindInFrom(spec.FromClause.TableReferences, target, table, aliasName) Then
                aliasName = target : fromSql = Translator.Q(target) & ", " & fromSql
            End If
            sql = "DELETE FROM " & Translator.Q(table) & " WHERE rowid IN (SELECT " & Translator.Q(aliasName) & ".rowid FROM " & fromSql &
                If(spec.WhereClause IsNot Nothing, " WHERE " & tr.Where(spec.WhereClause), "") & ")"
        Else
            sql = "DELETE FROM " & Translator.Q(table)
            If spec.WhereClause IsNot Nothing Then sql &= " WHERE " & tr.Where(spec.WhereClause)
        End If
        Dim count = NonQuery(sql, tr.UsedVars)
        RowCount = count
        Done(&HC4, count, True)
    End Sub

    ' ---------- DDL ----------

    Private Function ColumnSql(cd As ColumnDefinition, identityKey As Boolean) As String
        If cd.DataType Is Nothing Then Throw New TsqlError(40000, "The SQL Server stand-in does not handle computed columns.")
        Dim tr As New Translator(Me)
        Dim sb As New StringBuilder(Translator.Q(cd.ColumnIdentifier.Value))
        If cd.IdentityOptions IsNot Nothing Then
            ' IDENTITY seed and increment are ignored. The first identity column counts up through
            ' SQLite's AUTOINCREMENT, and any further identity column becomes a plain INTEGER,
            ' whereas SQL Server honours IDENTITY(seed, increment) and refuses a second identity
            ' column with error 2744.
            sb.Append(If(identityKey, " INTEGER PRIMARY KEY AUTOINCREMENT", " INTEGER"))
            Return sb.ToString()
        End If
        Dim t = Translator.TypeText(cd.DataType)
        sb.Append(" ").Append(t)
        If Translator.TypeKind(t) = "str" Then sb.Append(" COLLATE TSQL")
        ' Only NOT NULL and PRIMARY KEY/UNIQUE column constraints are carried over. CHECK and
        ' FOREIGN KEY constraints are left out without notice, so they are not enforced as they
        ' would be in SQL Server.
        For Each c In cd.Constraints
            If TypeOf c Is NullableConstraintDefinition AndAlso Not CType(c, NullableConstraintDefinition).Nullable Then sb.Append(" NOT NULL")
            If TypeOf c Is UniqueConstraintDefinition Then sb.Append(If(CType(c, UniqueConstraintDefinition).IsPrimaryKey AndAlso Not identityKey, " PRIMARY KEY", " UNIQUE"))
        Next
        If cd.DefaultConstraint IsNot Nothing Then sb.Append(" DEFAULT (").Append(tr.Expr(cd.DefaultConstraint.Expression)).Append(")")
        Return sb.ToString()
    End Function

    Private Sub CreateTable(name As String, def As TableDefinition, isVariable As Boolean)
        Dim temp = isVariable OrElse name.StartsWith("#")
        Dim hasIdentity = def.ColumnDefinitions.Any(Function(c) c.IdentityOptions IsNot Nothing)
        Dim parts As New List(Of String)
        Dim identityUsed = False
        For Each cd In def.ColumnDefinitions
            Dim idKey = cd.IdentityOptions IsNot Nothing AndAlso Not identityUsed
            If idKey Then identityUsed = True
            parts.Add(ColumnSql(cd, idKey))
        Next
        ' Table-level CHECK and FOREIGN KEY constraints are likewise left out; only PRIMARY KEY
        ' and UNIQUE become SQLite constraints.
        For Each c In def.TableConstraints
            If TypeOf c Is UniqueConstraintDefinition Then
                Dim u = CType(c, UniqueConstraintDefinition)
                Dim cols = String.Join(", ", u.Columns.Select(Function(x) Translator.Q(x.Column.MultiPartIdentifier.Identifiers.Last().Value)))
                parts.Add(If(u.IsPrimaryKey AndAlso Not hasIdentity, "PRIMARY KEY (", "UNIQUE (") & cols & ")")
            End If
        Next
        ' Redeclaring a table variable drops any temp table of that name, and all scopes share one
        ' name space, so a procedure that declares @t replaces its caller's @t. In SQL Server each
        ' batch or module has its own table variables, and declaring one twice is an error.
        If isVariable Then NonQuery("DROP TABLE IF EXISTS temp." & Translator.Q(name))
        NonQuery("CREATE " & If(temp, "TEMP ", "") & "TABLE " & Translator.Q(name) & " (" & String.Join(", ", parts) & ")")
        ' Temp tables and table variables created at batch level (depth 0) are not recorded for
        ' dropping. Their tables stay in the session until Reset or a DROP, while SQL Server ends
        ' a table variable with its batch.
        If temp AndAlso depth > 0 Then frame.Temps.Add(name)
        SchemaChanged(temp)
    End Sub

    Private Sub CreateView(v As ViewStatementBody)
        Dim name = Translator.ObjName(v.SchemaObjectName)
        Dim tr As New Translator(Me)
        ' ALTER VIEW drops and recreates the view even when no view exists, so it acts like
        ' CREATE, where SQL Server reports that the object does not exist.
        If Not TypeOf v Is CreateViewStatement OrElse TypeOf v Is CreateOrAlterViewStatement Then NonQuery("DROP VIEW IF EXISTS " & Translator.Q(name))
        Dim cols = If(v.Columns.Count > 0, "(" & String.Join(", ", v.Columns.Select(Function(c) Translator.Q(c.Value))) & ")", "")
        Dim sql = "CREATE VIEW " & Translator.Q(name) & cols & " AS " & WithClause(v.SelectStatement.WithCtesAndXmlNamespaces, tr) & tr.Query(v.SelectStatement.QueryExpression, False)
        If tr.UsedVars.Count > 0 Then Throw New TsqlError(40000, "A view cannot use variables.")
        NonQuery(sql)
        SchemaChanged(False)
    End Sub

    Private Sub SaveModule(st As TSqlStatement)
        Dim text = batchText.Substring(st.StartOffset, st.FragmentLength)
        Dim m = Server.BuildModule(st)
        ' ALTER PROCEDURE and ALTER FUNCTION are handled like CREATE OR ALTER, so a missing module
        ' is created instead of raising the missing-object error SQL Server gives.
        Dim replace = Not (TypeOf st Is CreateProcedureStatement OrElse TypeOf st Is CreateFunctionStatement) OrElse
            TypeOf st Is CreateOrAlterProcedureStatement OrElse TypeOf st Is CreateOrAlterFunctionStatement
        If Not replace AndAlso srv.FindModule(m.Name) IsNot Nothing Then
            Throw New TsqlError(2714, "There is already an object named '" & m.Name & "' in the database.")
        End If
        srv.SaveModule(m, text)
    End Sub

    ' ---------- EXEC, procedures, functions ----------

    Private Sub ExecExecute(s As ExecuteStatement)
        ExecExecuteSpec(s.ExecuteSpecification)
    End Sub

    Private Sub ExecExecuteSpec(spec As ExecuteSpecification)
        Dim entity = spec.ExecutableEntity
        If TypeOf entity Is ExecutableStringList Then
            Dim l = CType(entity, ExecutableStringList)
            Dim text = String.Concat(l.Strings.Select(Function(x) TsqlValue.ToStr(Eval(x))))
            RunDynamic(text, Nothing)
            Return
        End If
        Dim pr = CType(entity, ExecutableProcedureReference)
        Dim name As String
        If pr.ProcedureReference.ProcedureReference IsNot Nothing Then
            name = Translator.ObjName(pr.ProcedureReference.ProcedureReference.Name)
        Else
            name = TsqlValue.ToStr(Eval(pr.ProcedureReference.ProcedureVariable)).Split("."c).Last().Trim("["c, "]"c)
        End If
        Dim pos As New List(Of Object), named As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each p In pr.Parameters
            If TypeOf p.ParameterValue Is DefaultLiteral Then
                If p.Variable Is Nothing Then pos.Add(DefaultMarker)
                Continue For
            End If
            Dim v = Eval(p.ParameterValue)
            If p.Variable IsNot Nothing Then named(p.Variable.Name) = v Else pos.Add(v)
        Next
        Dim ret As Object
        If String.Equals(name, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            ' The @params definition is never read. Every named argument starting with @ becomes
            ' an untyped variable in the dynamic batch, and OUTPUT parameters are not copied back,
            ' unlike sp_executesql in SQL Server.
            Dim stmt = TsqlValue.ToStr(If(pos.Count > 0, pos(0), If(named.ContainsKey("@stmt"), named("@stmt"), "")))
            RunDynamic(stmt, named)
            ret = 0L
        Else
            ret = RunProcedure(name, pos, named)
        End If
        If spec.Variable IsNot Nothing Then Assign(frame.Vars(spec.Variable.Name), If(ret, 0L))
    End Sub

    Private Shared ReadOnly DefaultMarker As New Object

    Private Sub RunDynamic(text As String, vars As Dictionary(Of String, Object))
        Dim outer = frame
        Dim inner As New Frame
        If vars IsNot Nothing Then
            For Each kv In vars
                If kv.Key.StartsWith("@") Then inner.Vars(kv.Key) = New VarSlot With {.Value = kv.Value, .TypeName = "sql_variant", .Len = -1, .Kind = ""}
            Next
        End If
        Dim oldText = batchText
        Dim outerNoCount = noCount
        frame = inner : depth += 1 : batchText = text
        Try
            For Each b In Parse(text).Batches
                For Each st In b.Statements
                    Exec(st)
                Next
            Next
        Catch ex As ReturnSignal
        Finally
            DropFrameTemps(inner)
            frame = outer : depth -= 1 : batchText = oldText : noCount = outerNoCount
        End Try
    End Sub

    Private Sub DropFrameTemps(f As Frame)
        For Each t In f.Temps
            Try
                NonQuery("DROP TABLE IF EXISTS temp." & Translator.Q(t))
            Catch
            End Try
        Next
        If f.Temps.Count > 0 Then localVersion += 1
    End Sub

    Private Function BindParams(m As ModuleDef, pos As List(Of Object), named As Dictionary(Of String, Object)) As Frame
        Dim f As New Frame
        If pos.Count > m.Params.Count Then
            Throw New TsqlError(8144, "Procedure or function " & m.Name & " has too many arguments specified.")
        End If
        If named IsNot Nothing Then
            For Each k In named.Keys
                If Not m.Params.Any(Function(x) String.Equals(x.Name, k, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New TsqlError(8145, k & " is not a parameter for procedure " & m.Name & ".")
                End If
            Next
        End If
        For i = 0 To m.Params.Count - 1
            Dim p = m.Params(i)
            Dim slot As New VarSlot With {.TypeName = p.TypeName, .Len = p.Len, .Scale = p.Scale, .Kind = Translator.TypeKind(p.TypeName)}
            Dim v As Object = Nothing
            Dim given = False
            If named IsNot Nothing AndAlso named.ContainsKey(p.Name) Then
                v = named(p.Name) : given = True
            ElseIf i < pos.Count AndAlso pos(i) IsNot DefaultMarker Then
                v = pos(i) : given = True
            End If
            If Not given Then
                If p.DefaultValue Is Nothing Then
                    Throw New TsqlError(201, "Procedure or function '" & m.Name & "' expects parameter '" & p.Name & "', which was not supplied.")
                End If
                v = Eval(p.DefaultValue)
            End If
            slot.Value = ConvertFor(v, slot.TypeName, slot.Len, slot.Scale)
            f.Vars(p.Name) = slot
        Next
        Return f
    End Function

    ''' <summary>
    ''' Parameters marked OUTPUT are not written back to the caller's variables, because only the
    ''' return value leaves this method; SQL Server copies OUTPUT parameters back.
    ''' </summary>
    Public Function RunProcedure(name As String, pos As List(Of Object), named As Dictionary(Of String, Object)) As Object
        Dim m = srv.FindModule(name)
        If m Is Nothing OrElse m.IsFunction Then Throw New TsqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim f = BindParams(m, pos, named)
        Dim outer = frame
        Dim outerNoCount = noCount
        frame = f : depth += 1
        Dim ret As Object = 0L
        Try
            For Each st In m.Body
                Exec(st)
            Next
        Catch ex As ReturnSignal
            If ex.Value IsNot Nothing Then ret = ex.Value
        Finally
            DropFrameTemps(f)
            frame = outer : depth -= 1 : noCount = outerNoCount
        End Try
        Return ret
    End Function

    Private Function CallFunction(name As String, args As Object()) As Object
        Dim m = srv.FindModule(name)
        If m Is Nothing Then Throw New TsqlError(4121, "Cannot find either column ""dbo"" or the user-defined function """ & name & """.")
        Dim pos = args.Select(Function(a) If(TypeOf a Is DBNull, Nothing, a)).ToList()
        ' An argument left out of a function call takes the parameter's default here, whereas SQL
        ' Server requires every argument of a scalar function, with DEFAULT written for the ones
        ' that should use their default.
        Dim f = BindParams(m, pos, Nothing)
        Dim outer = frame
        Dim outerCapture = capture
        frame = f : depth += 1 : inFunction += 1
        Dim ret As Object = Nothing
        Try
            For Each st In m.Body
                Exec(st)
            Next
        Catch ex As ReturnSignal
            ret = ex.Value
        Finally
            frame = outer : depth -= 1 : inFunction -= 1 : capture = outerCapture
        End Try
        If m.ReturnType IsNot Nothing Then ret = ConvertFor(ret, m.ReturnType.TypeName, m.ReturnType.Len, m.ReturnType.Scale)
        Return TsqlValue.ForSqlite(ret)
    End Function
End Class
