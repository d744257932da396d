' Stand-in for Microsoft SQL Server: turns parsed T-SQL (ScriptDom) into SQLite SQL.
' Every name form (T_X, dbo.T_X, DB.DBO.T_X, SERVER.DB.DBO.T_X, [T_X]) maps to the one database.
Public Class Translator
    Private ReadOnly ses As Session
    Public ReadOnly UsedVars As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private noName As Integer

    Public Sub New(s As Session)
        ses = s
    End Sub

    Public Shared Function Q(name As String) As String
        Return "[" & name & "]"
    End Function

    Public Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Public Shared Function ObjName(n As SchemaObjectName) As String
        Return n.BaseIdentifier.Value
    End Function

    Private Shared Function NotSupported(what As String) As Exception
        Return New TsqlError(40000, "The SQL Server stand-in does not handle " & what & ".")
    End Function

    ' ---------- static types: "str", "int", "float", "dt", "bit" or "" (unknown) ----------

    Public Shared Function TypeKind(name As String) As String
        Dim t = name.ToLowerInvariant()
        If t.Contains("char") OrElse t.Contains("text") OrElse t = "sysname" OrElse t = "xml" OrElse t = "uniqueidentifier" Then Return "str"
        If t = "bit" Then Return "bit"
        If t.Contains("int") Then Return "int"
        If t.Contains("date") OrElse t.Contains("time") Then Return "dt"
        If t.Contains("float") OrElse t.Contains("real") OrElse t.Contains("dec") OrElse t.Contains("num") OrElse t.Contains("money") OrElse t.Contains("double") Then Return "float"
        Return ""
    End Function

    Public Shared Function TypeName(dt As DataTypeReference, ByRef len As Long, ByRef scale As Long) As String
        len = 0 : scale = 0
        If TypeOf dt Is SqlDataTypeReference Then
            Dim s = CType(dt, SqlDataTypeReference)
            Dim name = s.SqlDataTypeOption.ToString().ToLowerInvariant()
            If s.Parameters.Count > 0 Then
                If TypeOf s.Parameters(0) Is MaxLiteral Then len = -1 Else Long.TryParse(s.Parameters(0).Value, len)
            End If
            If s.Parameters.Count > 1 Then Long.TryParse(s.Parameters(1).Value, scale)
            Return name
        End If
        Dim n = dt.Name.BaseIdentifier.Value.ToLowerInvariant()
        If n = "sysname" Then len = 128 : Return "nvarchar"
        Return n
    End Function

    Public Shared Function TypeText(dt As DataTypeReference) As String
        Dim len As Long, scale As Long
        Dim name = TypeName(dt, len, scale).ToUpperInvariant()
        If len > 0 AndAlso (TypeKind(name) = "str" OrElse TypeKind(name) = "float") Then
            If scale > 0 Then Return name & "(" & len & "," & scale & ")"
            Return name & "(" & len & ")"
        End If
        Return name
    End Function

    Public Function StaticType(e As ScalarExpression) As String
        Select Case True
            Case e Is Nothing : Return ""
            Case TypeOf e Is StringLiteral : Return "str"
            Case TypeOf e Is IntegerLiteral : Return "int"
            Case TypeOf e Is NumericLiteral, TypeOf e Is RealLiteral, TypeOf e Is MoneyLiteral : Return "float"
            Case TypeOf e Is ColumnReferenceExpression
                Dim c = CType(e, ColumnReferenceExpression)
                If c.MultiPartIdentifier Is Nothing Then Return ""
                Return ses.ColumnKind(c.MultiPartIdentifier.Identifiers.Last().Value)
            Case TypeOf e Is VariableReference : Return ses.VarKind(CType(e, VariableReference).Name)
            Case TypeOf e Is ParenthesisExpression : Return StaticType(CType(e, ParenthesisExpression).Expression)
            Case TypeOf e Is UnaryExpression : Return StaticType(CType(e, UnaryExpression).Expression)
            Case TypeOf e Is BinaryExpression
                Dim b = CType(e, BinaryExpression)
                Dim ta = StaticType(b.FirstExpression), tb = StaticType(b.SecondExpression)
                If b.BinaryExpressionType = BinaryExpressionType.Add OrElse b.BinaryExpressionType = BinaryExpressionType.Subtract Then
                    If ta = "dt" OrElse tb = "dt" Then Return "dt"
                End If
                If b.BinaryExpressionType = BinaryExpressionType.Add AndAlso ta = "str" AndAlso tb = "str" Then Return "str"
                If ta = "float" OrElse tb = "float" Then Return "float"
                If ta = "int" AndAlso (tb = "int" OrElse tb = "str" OrElse tb = "bit") Then Return "int"
                If tb = "int" AndAlso (ta = "str" OrElse ta = "bit") Then Return "int"
                Return ""
            Case TypeOf e Is CastCall : Return TypeKind(TypeName(CType(e, CastCall).DataType, 0, 0))
            Case TypeOf e Is ConvertCall : Return TypeKind(TypeName(CType(e, ConvertCall).DataType, 0, 0))
            Case TypeOf e Is TryCastCall : Return TypeKind(TypeName(CType(e, TryCastCall).DataType, 0, 0))
            Case TypeOf e Is TryConvertCall : Return TypeKind(TypeName(CType(e, TryConvertCall).DataType, 0, 0))
            Case TypeOf e Is LeftFunctionCall, TypeOf e Is RightFunctionCall : Return "str"
            Case TypeOf e Is ParameterlessCall
                Return If(CType(e, ParameterlessCall).ParameterlessCallType = ParameterlessCallType.CurrentTimestamp, "dt", "str")
            Case TypeOf e Is SearchedCaseExpression
                Dim c = CType(e, SearchedCaseExpression)
                For Each w In c.WhenClauses
                    Dim t = StaticType(w.ThenExpression)
                    If t <> "" Then Return t
                Next
                Return StaticType(c.ElseExpression)
            Case TypeOf e Is SimpleCaseExpression
                Dim c = CType(e, SimpleCaseExpression)
                For Each w In c.WhenClauses
                    Dim t = StaticType(w.ThenExpression)
                    If t <> "" Then Return t
                Next
                Return StaticType(c.ElseExpression)
            Case TypeOf e Is CoalesceExpression
                For Each x In CType(e, CoalesceExpression).Expressions
                    Dim t = StaticType(x)
                    If t <> "" Then Return t
                Next
                Return ""
            Case TypeOf e Is NullIfExpression : Return StaticType(CType(e, NullIfExpression).FirstExpression)
            Case TypeOf e Is IIfCall
                Dim t = StaticType(CType(e, IIfCall).ThenExpression)
                Return If(t <> "", t, StaticType(CType(e, IIfCall).ElseExpression))
            Case TypeOf e Is ScalarSubquery
                Dim qs = TryCast(CType(e, ScalarSubquery).QueryExpression, QuerySpecification)
                If qs IsNot Nothing AndAlso qs.SelectElements.Count = 1 AndAlso TypeOf qs.SelectElements(0) Is SelectScalarExpression Then
                    Return StaticType(CType(qs.SelectElements(0), SelectScalarExpression).Expression)
                End If
                Return ""
            Case TypeOf e Is GlobalVariableExpression : Return "int"
            Case TypeOf e Is FunctionCall
                Dim f = CType(e, FunctionCall)
                Dim n = f.FunctionName.Value.ToLowerInvariant()
                Dim udf = ses.FindFunction(n)
                If udf IsNot Nothing Then Return udf.ReturnKind
                Select Case n
                    Case "getdate", "sysdatetime", "getutcdate", "dateadd", "eomonth", "sysutcdatetime", "datefromparts" : Return "dt"
                    Case "datediff", "datepart", "year", "month", "day", "len", "charindex", "count", "count_big", "datalength",
                         "isnumeric", "isdate", "object_id", "row_number", "rank", "dense_rank", "ntile", "ascii", "unicode", "patindex", "sign"
                        Return "int"
                    Case "datename", "substring", "replace", "ltrim", "rtrim", "trim", "upper", "lower", "string_agg", "replicate",
                         "space", "reverse", "stuff", "concat", "format", "str", "db_name", "newid", "char", "nchar", "quotename",
                         "user_name", "suser_sname", "host_name", "app_name", "error_message", "concat_ws"
                        Return "str"
                    Case "isnull", "max", "min", "abs", "floor", "ceiling", "round", "sum", "first_value", "last_value", "lag", "lead"
                        Dim t = If(f.Parameters.Count > 0, StaticType(f.Parameters(0)), "")
                        If n = "sum" AndAlso t <> "int" AndAlso t <> "" Then Return "float"
                        If n = "isnull" AndAlso t = "" AndAlso f.Parameters.Count > 1 Then Return StaticType(f.Parameters(1))
                        Return t
                    Case "avg", "power", "sqrt", "exp", "log", "log10", "pi", "rand", "stdev", "var" : Return "float"
                End Select
                Return ""
        End Select
        Return ""
    End Function

    Private Shared Function IsNum(t As String) As Boolean
        Return t = "int" OrElse t = "float" OrElse t = "bit"
    End Function

    ' ---------- scalar expressions ----------

    Public Function Expr(e As ScalarExpression) As String
        Select Case True
            Case TypeOf e Is ColumnReferenceExpression : Return Column(CType(e, ColumnReferenceExpression))
            Case TypeOf e Is StringLiteral : Return Lit(CType(e, StringLiteral).Value)
            Case TypeOf e Is NullLiteral : Return "NULL"
            Case TypeOf e Is IntegerLiteral, TypeOf e Is NumericLiteral, TypeOf e Is RealLiteral
                Return CType(e, Literal).Value
            Case TypeOf e Is MoneyLiteral : Return CType(e, Literal).Value.TrimStart("$"c)
            Case TypeOf e Is BinaryLiteral
                Dim v = CType(e, Literal).Value
                If v.StartsWith("0x", StringComparison.OrdinalIgnoreCase) Then v = v.Substring(2)
                Return "X'" & v & "'"
            ' DEFAULT becomes NULL here, while SQL Server puts in the column's declared default.
            Case TypeOf e Is DefaultLiteral : Return "NULL"
            Case TypeOf e Is VariableReference
                Dim n = CType(e, VariableReference).Name
                ses.CheckVar(n)
                UsedVars.Add(n)
                Return ses.ParamName(n)
            Case TypeOf e Is GlobalVariableExpression : Return GlobalVar(CType(e, GlobalVariableExpression).Name)
            Case TypeOf e Is ParenthesisExpression : Return "(" & Expr(CType(e, ParenthesisExpression).Expression) & ")"
            Case TypeOf e Is UnaryExpression
                Dim u = CType(e, UnaryExpression)
                Dim op = If(u.UnaryExpressionType = UnaryExpressionType.Negative, "-", If(u.UnaryExpressionType = UnaryExpressionType.BitwiseNot, "~", "+"))
                Return "(" & op & Expr(u.Expression) & ")"
            Case TypeOf e Is BinaryExpression : Return Binary(CType(e, BinaryExpression))
            Case TypeOf e Is FunctionCall : Return Func(CType(e, FunctionCall))
            Case TypeOf e Is LeftFunctionCall
                Dim f = CType(e, LeftFunctionCall)
                Return "tsql_left(" & Expr(f.Parameters(0)) & ", " & Expr(f.Parameters(1)) & ")"
            Case TypeOf e Is RightFunctionCall
                Dim f = CType(e, RightFunctionCall)
                Return "tsql_right(" & Expr(f.Parameters(0)) & ", " & Expr(f.Parameters(1)) & ")"
            Case TypeOf e Is CastCall
                Dim c = CType(e, CastCall)
                Return ConvertSql(c.Parameter, c.DataType, Nothing)
            Case TypeOf e Is ConvertCall
                Dim c = CType(e, ConvertCall)
                Return ConvertSql(c.Parameter, c.DataType, c.Style)
            Case TypeOf e Is TryCastCall
                Dim c = CType(e, TryCastCall)
                Return ConvertSql(c.Parameter, c.DataType, Nothing)
            Case TypeOf e Is TryConvertCall
                Dim c = CType(e, TryConvertCall)
                Return ConvertSql(c.Parameter, c.DataType, c.Style)
            Case TypeOf e Is SearchedCaseExpression
                Dim c = CType(e, SearchedCaseExpression)
                Dim sb As New StringBuilder("CASE")
                For Each w In c.WhenClauses
                    sb.Append(" WHEN ").Append(Pred(w.WhenExpression)).Append(" THEN ").Append(Expr(w.ThenExpression))
                Next
                If c.ElseExpression IsNot Nothing Then sb.Append(" ELSE ").Append(Expr(c.ElseExpression))
                Return sb.Append(" END").ToString()
            Case TypeOf e Is SimpleCaseExpression
                Dim c = CType(e, SimpleCaseExpression)
                Dim input = c.InputExpression
                Dim sb As New StringBuilder("CASE")
                For Each w In c.WhenClauses
                    sb.Append(" WHEN ").Append(Compare(input, w.WhenExpression, "=")).Append(" THEN ").Append(Expr(w.ThenExpression))
                Next
                If c.ElseExpression IsNot Nothing Then sb.Append(" ELSE ").Append(Expr(c.ElseExpression))
                Return sb.Append(" END").ToString()
            Case TypeOf e Is CoalesceExpression
                Return "coalesce(" & String.Join(", ", CType(e, CoalesceExpression).Expressions.Select(Function(x) Expr(x))) & ")"
            Case TypeOf e Is NullIfExpression
                Dim n = CType(e, NullIfExpression)
                Return "nullif(" & Expr(n.FirstExpression) & ", " & Expr(n.SecondExpression) & ")"
            Case TypeOf e Is IIfCall
                Dim c = CType(e, IIfCall)
                Return "CASE WHEN " & Pred(c.Predicate) & " THEN " & Expr(c.ThenExpression) & " ELSE " & Expr(c.ElseExpression) & " END"
            Case TypeOf e Is ScalarSubquery
                Return "(" & Query(CType(e, ScalarSubquery).QueryExpression, False) & ")"
            Case TypeOf e Is ParameterlessCall
                Select Case CType(e, ParameterlessCall).ParameterlessCallType
                    Case ParameterlessCallType.CurrentTimestamp : Return "tsql_getdate()"
                    ' CURRENT_USER, SESSION_USER, SYSTEM_USER and USER all give the login name
                    ' here. SQL Server gives the database user name for CURRENT_USER, SESSION_USER
                    ' and USER, which can differ from the login.
                    Case Else : Return Lit(ses.Login)
                End Select
        End Select
        Throw NotSupported("the expression " & e.GetType().Name)
    End Function

    Private Function GlobalVar(name As String) As String
        Select Case name.ToUpperInvariant()
            Case "@@ROWCOUNT" : Return ses.RowCount.ToString()
            Case "@@IDENTITY" : Return "last_insert_rowid()"
            Case "@@ERROR" : Return ses.LastErrorNumber.ToString()
            Case "@@TRANCOUNT" : Return ses.TranCount.ToString()
            ' Every connection reports 51, whereas SQL Server gives each session its own id.
            Case "@@SPID" : Return "51"
            ' Always -1 here, whatever cursor fetches ran, while SQL Server gives 0 after a
            ' successful FETCH.
            Case "@@FETCH_STATUS" : Return "-1"
            Case "@@DATEFIRST" : Return TsqlValue.DateFirst.ToString()
            Case "@@VERSION" : Return Lit("Microsoft SQL Server 2019 (stand-in)")
            Case "@@SERVERNAME", "@@SERVICENAME" : Return Lit("CALVENEX")
        End Select
        Throw NotSupported(name)
    End Function

    Public Function Column(c As ColumnReferenceExpression) As String
        If c.ColumnType = ColumnType.Wildcard AndAlso c.MultiPartIdentifier Is Nothing Then Return "*"
        Dim ids = c.MultiPartIdentifier.Identifiers
        If ids.Count = 1 Then Return Q(ids(0).Value)
        Return Q(ids(ids.Count - 2).Value) & "." & Q(ids(ids.Count - 1).Value)
    End Function

    Private Function Binary(b As BinaryExpression) As String
        Dim a = Expr(b.FirstExpression), c = Expr(b.SecondExpression)
        Dim ta = StaticType(b.FirstExpression), tc = StaticType(b.SecondExpression)
        Select Case b.BinaryExpressionType
            Case BinaryExpressionType.Add
                If ta = "dt" OrElse tc = "dt" Then Return "tsql_dtadd(" & a & ", " & c & ")"
                If ta = "str" AndAlso tc = "str" Then Return "(" & a & " || " & c & ")"
                If IsNum(ta) AndAlso IsNum(tc) Then Return "(" & a & " + " & c & ")"
                Return "tsql_add(" & a & ", " & c & ")"
            Case BinaryExpressionType.Subtract
                If ta = "dt" Then Return "tsql_dtsub(" & a & ", " & c & ")"
                Return "(" & NumOperand(a, ta) & " - " & NumOperand(c, tc) & ")"
            Case BinaryExpressionType.Multiply : Return "(" & NumOperand(a, ta) & " * " & NumOperand(c, tc) & ")"
            Case BinaryExpressionType.Divide : Return "tsql_div(" & a & ", " & c & ")"
            Case BinaryExpressionType.Modulo : Return "tsql_mod(" & a & ", " & c & ")"
            Case BinaryExpressionType.BitwiseAnd : Return "(" & a & " & " & c & ")"
            Case BinaryExpressionType.BitwiseOr : Return "(" & a & " | " & c & ")"
            Case Else : Return "tsql_xor(" & a & ", " & c & ")"
        End Select
    End Function

    Private Shared Function NumOperand(sql As String, t As String) As String
        If t = "str" OrElse t = "" Then Return "tsql_num(" & sql & ")"
        Return sql
    End Function

    Private Function ConvertSql(value As ScalarExpression, dt As DataTypeReference, style As ScalarExpression) As String
        Dim len As Long, scale As Long
        Dim name = TypeName(dt, len, scale)
        Dim t = StaticType(value)
        Dim src = If(t = "dt", 1, If(t = "" AndAlso Not TypeOf value Is StringLiteral, 2, 0))
        Dim kind = TypeKind(name)
        If kind = "float" AndAlso name <> "float" AndAlso name <> "real" Then len = scale
        Return "tsql_convert(" & Expr(value) & ", " & Lit(name) & ", " & len & ", " & If(style Is Nothing, "-1", Expr(style)) & ", " & src & ")"
    End Function

    Private Shared ReadOnly Renamed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"getdate", "tsql_getdate"}, {"sysdatetime", "tsql_getdate"}, {"getutcdate", "tsql_getutcdate"}, {"sysutcdatetime", "tsql_getutcdate"},
        {"len", "tsql_len"}, {"datalength", "tsql_datalength"}, {"substring", "tsql_substring"}, {"replace", "tsql_replace"},
        {"ltrim", "tsql_ltrim"}, {"rtrim", "tsql_rtrim"}, {"trim", "tsql_trim"}, {"upper", "tsql_upper"}, {"lower", "tsql_lower"},
        {"charindex", "tsql_charindex"}, {"replicate", "tsql_replicate"}, {"space", "tsql_space"}, {"reverse", "tsql_reverse"},
        {"stuff", "tsql_stuff"}, {"concat", "tsql_concat"}, {"isnumeric", "tsql_isnumeric"}, {"isdate", "tsql_isdate"},
        {"floor", "tsql_floor"}, {"ceiling", "tsql_ceiling"}, {"power", "tsql_power"}, {"sqrt", "tsql_sqrt"}, {"sign", "tsql_sign"},
        {"round", "tsql_round"}, {"format", "tsql_format"}, {"str", "tsql_str"}, {"char", "tsql_char"}, {"nchar", "tsql_char"},
        {"ascii", "tsql_ascii"}, {"unicode", "tsql_ascii"}, {"newid", "tsql_newid"}, {"eomonth", "tsql_eomonth"},
        {"object_id", "tsql_object_id"}, {"isnull", "ifnull"}, {"count_big", "count"}, {"string_agg", "group_concat"}}

    Private Function Func(f As FunctionCall) As String
        Dim n = f.FunctionName.Value
        Dim ln = n.ToLowerInvariant()
        Dim args = f.Parameters
        Dim udf = ses.FindFunction(ln)
        If udf IsNot Nothing Then
            Return Q(udf.Name) & "(" & String.Join(", ", args.Select(Function(x) Expr(x))) & ")"
        End If
        Select Case ln
            Case "dateadd", "datediff", "datepart", "datename"
                Dim part = PartArg(args(0))
                Return "tsql_" & ln & "(" & part & ", " & String.Join(", ", args.Skip(1).Select(Function(x) Expr(x))) & ")"
            Case "year", "month", "day"
                Return "tsql_datepart(" & Lit(ln) & ", " & Expr(args(0)) & ")"
            Case "db_name" : Return Lit(ses.Database)
            ' These all give the login name. SQL Server's USER_NAME and CURRENT_USER give the
            ' database user name instead, which can differ from the login, for example dbo for the
            ' database owner.
            Case "user_name", "suser_sname", "suser_name", "current_user", "system_user" : Return Lit(ses.Login)
            Case "host_name" : Return Lit(Environment.MachineName)
            ' Always an empty string, whereas SQL Server returns the application name the client
            ' sent at login.
            Case "app_name" : Return Lit("")
            Case "error_message" : Return Lit(ses.LastErrorMessage)
            Case "error_number" : Return ses.LastErrorNumber.ToString()
            ' Both map to SQLite's last inserted rowid on this connection, so the table argument
            ' of IDENT_CURRENT is ignored. SQL Server's IDENT_CURRENT reports the last identity
            ' value of the named table from any session.
            Case "scope_identity", "ident_current" : Return "last_insert_rowid()"
            Case "pi" : Return "3.141592653589793"
            ' Only brackets are added: a ']' inside the name is not doubled and a second
            ' quote-character argument is ignored. SQL Server's QUOTENAME turns 'a]b' into
            ' '[a]]b]' and honours the quote character.
            Case "quotename" : Return "('[' || " & Expr(args(0)) & " || ']')"
            Case "concat_ws"
                Return "tsql_concat(" & String.Join(", " & Expr(args(0)) & ", ", args.Skip(1).Select(Function(x) Expr(x))) & ")"
        End Select
        Dim name = If(Renamed.ContainsKey(ln), Renamed(ln), ln)
        Dim sb As New StringBuilder(name)
        sb.Append("(")
        If f.UniqueRowFilter = UniqueRowFilter.Distinct Then sb.Append("DISTINCT ")
        If ln = "count" AndAlso args.Count = 1 AndAlso TypeOf args(0) Is ColumnReferenceExpression AndAlso CType(args(0), ColumnReferenceExpression).ColumnType = ColumnType.Wildcard Then
            sb.Append("*")
        Else
            sb.Append(String.Join(", ", args.Select(Function(x) Expr(x))))
        End If
        sb.Append(")")
        ' Only PARTITION BY and ORDER BY are carried over. A ROWS or RANGE frame in the OVER
        ' clause is dropped, so the default frame applies where SQL Server would use the given
        ' one.
        If f.OverClause IsNot Nothing Then sb.Append(Over(f.OverClause))
        Return sb.ToString()
    End Function

    Private Function Over(o As OverClause) As String
        Dim parts As New List(Of String)
        If o.Partitions.Count > 0 Then parts.Add("PARTITION BY " & String.Join(", ", o.Partitions.Select(Function(x) Expr(x))))
        If o.OrderByClause IsNot Nothing Then parts.Add(OrderBy(o.OrderByClause, False))
        Return " OVER (" & String.Join(" ", parts) & ")"
    End Function

    Private Function PartArg(e As ScalarExpression) As String
        If TypeOf e Is ColumnReferenceExpression Then Return Lit(CType(e, ColumnReferenceExpression).MultiPartIdentifier.Identifiers.Last().Value)
        If TypeOf e Is IdentifierLiteral Then Return Lit(CType(e, IdentifierLiteral).Value)
        Return Expr(e)
    End Function

    ' ---------- predicates ----------

    Public Function Pred(b As BooleanExpression) As String
        Select Case True
            Case TypeOf b Is BooleanComparisonExpression
                Dim c = CType(b, BooleanComparisonExpression)
                Dim op As String
                Select Case c.ComparisonType
                    Case BooleanComparisonType.Equals : op = "="
                    Case BooleanComparisonType.GreaterThan : op = ">"
                    Case BooleanComparisonType.LessThan : op = "<"
                    Case BooleanComparisonType.GreaterThanOrEqualTo, BooleanComparisonType.NotLessThan : op = ">="
                    Case BooleanComparisonType.LessThanOrEqualTo, BooleanComparisonType.NotGreaterThan : op = "<="
                    Case Else : op = "<>"
                End Select
                Return Compare(c.FirstExpression, c.SecondExpression, op)
            Case TypeOf b Is BooleanBinaryExpression
                Dim c = CType(b, BooleanBinaryExpression)
                Return "(" & Pred(c.FirstExpression) & If(c.BinaryExpressionType = BooleanBinaryExpressionType.And, " AND ", " OR ") & Pred(c.SecondExpression) & ")"
            Case TypeOf b Is BooleanNotExpression : Return "NOT (" & Pred(CType(b, BooleanNotExpression).Expression) & ")"
            Case TypeOf b Is BooleanParenthesisExpression : Return "(" & Pred(CType(b, BooleanParenthesisExpression).Expression) & ")"
            Case TypeOf b Is BooleanIsNullExpression
                Dim c = CType(b, BooleanIsNullExpression)
                Return "(" & Expr(c.Expression) & If(c.IsNot, " IS NOT NULL)", " IS NULL)")
            Case TypeOf b Is LikePredicate
                Dim c = CType(b, LikePredicate)
                Dim s = "(" & Expr(c.FirstExpression) & If(c.NotDefined, " NOT LIKE ", " LIKE ") & Expr(c.SecondExpression)
                If c.EscapeExpression IsNot Nothing Then s &= " ESCAPE " & Expr(c.EscapeExpression)
                Return s & ")"
            Case TypeOf b Is InPredicate
                Dim c = CType(b, InPredicate)
                Dim left = c.Expression, tl = StaticType(left)
                Dim inner As String
                If c.Subquery IsNot Nothing Then
                    inner = Query(c.Subquery.QueryExpression, False)
                Else
                    inner = String.Join(", ", c.Values.Select(Function(v) Coerced(v, StaticType(v), tl)))
                End If
                Return "(" & Coerced(left, tl, If(c.Values.Count > 0, StaticType(c.Values(0)), "")) & If(c.NotDefined, " NOT IN (", " IN (") & inner & "))"
            Case TypeOf b Is BooleanTernaryExpression
                Dim c = CType(b, BooleanTernaryExpression)
                Dim s = "(" & Compare(c.FirstExpression, c.SecondExpression, ">=") & " AND " & Compare(c.FirstExpression, c.ThirdExpression, "<=") & ")"
                Return If(c.TernaryExpressionType = BooleanTernaryExpressionType.NotBetween, "NOT " & s, s)
            Case TypeOf b Is ExistsPredicate
                Return "EXISTS (" & Query(CType(b, ExistsPredicate).Subquery.QueryExpression, False) & ")"
            Case TypeOf b Is SubqueryComparisonPredicate
                Dim c = CType(b, SubqueryComparisonPredicate)
                If c.ComparisonType = BooleanComparisonType.Equals AndAlso c.SubqueryComparisonPredicateType = SubqueryComparisonPredicateType.Any Then
                    Return "(" & Expr(c.Expression) & " IN (" & Query(c.Subquery.QueryExpression, False) & "))"
                End If
        End Select
        Throw NotSupported("the condition " & b.GetType().Name)
    End Function

    ' SQL Server converts the other side of a comparison to the higher type (datetime, then numbers, then strings).
    Private Function Coerced(e As ScalarExpression, own As String, other As String) As String
        Dim s = Expr(e)
        If other = "dt" AndAlso own <> "dt" Then Return "tsql_todt(" & s & ")"
        If IsNum(other) AndAlso own = "str" Then Return "tsql_num(" & s & ")"
        Return s
    End Function

    Private Function Compare(a As ScalarExpression, b As ScalarExpression, op As String) As String
        Dim ta = StaticType(a), tb = StaticType(b)
        Return "(" & Coerced(a, ta, tb) & " " & op & " " & Coerced(b, tb, ta) & ")"
    End Function

    ' ---------- queries ----------

    Public Function Query(q As QueryExpression, topLevel As Boolean) As String
        Select Case True
            Case TypeOf q Is QuerySpecification : Return Spec(CType(q, QuerySpecification), topLevel)
            Case TypeOf q Is QueryParenthesisExpression
                Dim p = CType(q, QueryParenthesisExpression)
                Dim inner = Query(p.QueryExpression, topLevel)
                If p.OrderByClause Is Nothing AndAlso p.OffsetClause Is Nothing Then Return inner
                Return "SELECT * FROM (" & inner & ")" & OrderBy(p.OrderByClause, True) & Offset(p.OffsetClause, Nothing)
            Case TypeOf q Is BinaryQueryExpression
                Dim b = CType(q, BinaryQueryExpression)
                Dim op As String
                Select Case b.BinaryQueryExpressionType
                    Case BinaryQueryExpressionType.Union : op = If(b.All, " UNION ALL ", " UNION ")
                    Case BinaryQueryExpressionType.Except : op = " EXCEPT "
                    Case Else : op = " INTERSECT "
                End Select
                Dim s = Member(b.FirstQueryExpression, topLevel, True) & op & Member(b.SecondQueryExpression, topLevel, False)
                Return s & OrderBy(b.OrderByClause, True) & Offset(b.OffsetClause, Nothing)
        End Select
        Throw NotSupported("the query " & q.GetType().Name)
    End Function

    ' A member of UNION: SQLite wants plain SELECTs there (no ORDER BY / LIMIT / parentheses).
    Private Function Member(q As QueryExpression, topLevel As Boolean, first As Boolean) As String
        If TypeOf q Is QuerySpecification Then
            Dim s = CType(q, QuerySpecification)
            If s.TopRowFilter Is Nothing AndAlso s.OrderByClause Is Nothing AndAlso s.OffsetClause Is Nothing Then Return Spec(s, topLevel)
        ElseIf TypeOf q Is BinaryQueryExpression AndAlso first Then
            Dim b = CType(q, BinaryQueryExpression)
            If b.OrderByClause Is Nothing AndAlso b.OffsetClause Is Nothing Then Return Query(q, topLevel)
        End If
        Return "SELECT * FROM (" & Query(q, topLevel) & ")"
    End Function

    Private Function OrderBy(o As OrderByClause, compound As Boolean) As String
        If o Is Nothing Then Return ""
        Dim items As New List(Of String)
        For Each el In o.OrderByElements
            Dim s As String
            If compound AndAlso TypeOf el.Expression Is ColumnReferenceExpression Then
                s = Q(CType(el.Expression, ColumnReferenceExpression).MultiPartIdentifier.Identifiers.Last().Value)
            Else
                s = Expr(el.Expression)
            End If
            If el.SortOrder = SortOrder.Descending Then s &= " DESC"
            items.Add(s)
        Next
        Return " ORDER BY " & String.Join(", ", items)
    End Function

    Private Function Offset(o As OffsetClause, top As TopRowFilter) As String
        If o IsNot Nothing Then
            Return " LIMIT " & If(o.FetchExpression IsNot Nothing, Expr(o.FetchExpression), "-1") & " OFFSET " & Expr(o.OffsetExpression)
        End If
        If top IsNot Nothing Then
            ' TOP ... PERCENT adds no limit, so every row comes back where SQL Server returns only
            ' that share of the rows. WITH TIES is not looked at either, so rows tied with the
            ' last one are left out.
            If top.Percent Then
                Return ""
            End If
            Return " LIMIT " & Expr(top.Expression)
        End If
        Return ""
    End Function

    Public Function SelectElement(el As SelectElement, topLevel As Boolean) As String
        Select Case True
            Case TypeOf el Is SelectStarExpression
                Dim s = CType(el, SelectStarExpression)
                If s.Qualifier Is Nothing Then Return "*"
                Return Q(s.Qualifier.Identifiers.Last().Value) & ".*"
            Case TypeOf el Is SelectScalarExpression
                Dim s = CType(el, SelectScalarExpression)
                Dim sql = Expr(s.Expression)
                If s.ColumnName IsNot Nothing Then
                    Dim aliasName = If(s.ColumnName.Identifier IsNot Nothing, s.ColumnName.Identifier.Value, s.ColumnName.Value)
                    Return sql & " AS " & Q(aliasName)
                End If
                If TypeOf s.Expression Is ColumnReferenceExpression Then
                    Dim c = CType(s.Expression, ColumnReferenceExpression)
                    If c.MultiPartIdentifier IsNot Nothing Then Return sql & " AS " & Q(c.MultiPartIdentifier.Identifiers.Last().Value)
                End If
                noName += 1
                Return sql & " AS " & Q(Session.NoNamePrefix & noName)
            Case TypeOf el Is SelectSetVariable
                Dim s = CType(el, SelectSetVariable)
                Return Expr(s.Expression)
        End Select
        Throw NotSupported(el.GetType().Name)
    End Function

    Private Function Spec(s As QuerySpecification, topLevel As Boolean) As String
        Dim sb As New StringBuilder("SELECT ")
        If s.UniqueRowFilter = UniqueRowFilter.Distinct Then sb.Append("DISTINCT ")
        sb.Append(String.Join(", ", s.SelectElements.Select(Function(x) SelectElement(x, topLevel))))
        If s.FromClause IsNot Nothing Then sb.Append(" FROM ").Append(From(s.FromClause))
        If s.WhereClause IsNot Nothing Then sb.Append(" WHERE ").Append(Where(s.WhereClause))
        If s.GroupByClause IsNot Nothing Then
            Dim g As New List(Of String)
            For Each gs In s.GroupByClause.GroupingSpecifications
                If TypeOf gs Is ExpressionGroupingSpecification Then
                    g.Add(Expr(CType(gs, ExpressionGroupingSpecification).Expression))
                Else
                    Throw NotSupported("GROUP BY " & gs.GetType().Name)
                End If
            Next
            sb.Append(" GROUP BY ").Append(String.Join(", ", g))
        End If
        If s.HavingClause IsNot Nothing Then sb.Append(" HAVING ").Append(Pred(s.HavingClause.SearchCondition))
        sb.Append(OrderBy(s.OrderByClause, False))
        sb.Append(Offset(s.OffsetClause, s.TopRowFilter))
        Return sb.ToString()
    End Function

    Public Function Where(w As WhereClause) As String
        If w.SearchCondition Is Nothing Then Throw NotSupported("WHERE CURRENT OF")
        Return Pred(w.SearchCondition)
    End Function

    Public Function From(f As FromClause) As String
        Return String.Join(", ", f.TableReferences.Select(Function(t) Table(t)))
    End Function

    Public Function Table(t As TableReference) As String
        Select Case True
            Case TypeOf t Is NamedTableReference
                Dim n = CType(t, NamedTableReference)
                Dim s = Q(ObjName(n.SchemaObject))
                If n.Alias IsNot Nothing Then s &= " AS " & Q(n.Alias.Value)
                Return s
            Case TypeOf t Is QueryDerivedTable
                Dim d = CType(t, QueryDerivedTable)
                Dim inner = Query(d.QueryExpression, False)
                If d.Columns.Count > 0 Then
                    inner = "WITH [__d](" & String.Join(", ", d.Columns.Select(Function(c) Q(c.Value))) & ") AS (" & inner & ") SELECT * FROM [__d]"
                End If
                Return "(" & inner & ")" & If(d.Alias IsNot Nothing, " AS " & Q(d.Alias.Value), "")
            Case TypeOf t Is QualifiedJoin
                Dim j = CType(t, QualifiedJoin)
                Dim kind As String
                Select Case j.QualifiedJoinType
                    Case QualifiedJoinType.LeftOuter : kind = " LEFT JOIN "
                    Case QualifiedJoinType.RightOuter : kind = " RIGHT JOIN "
                    Case QualifiedJoinType.FullOuter : kind = " FULL JOIN "
                    Case Else : kind = " INNER JOIN "
                End Select
                Return Table(j.FirstTableReference) & kind & Table(j.SecondTableReference) & " ON " & Pred(j.SearchCondition)
            Case TypeOf t Is UnqualifiedJoin
                Dim j = CType(t, UnqualifiedJoin)
                If j.UnqualifiedJoinType = UnqualifiedJoinType.CrossJoin Then Return Table(j.FirstTableReference) & " CROSS JOIN " & Table(j.SecondTableReference)
                Throw NotSupported("CROSS/OUTER APPLY")
            Case TypeOf t Is JoinParenthesisTableReference
                Return "(" & Table(CType(t, JoinParenthesisTableReference).Join) & ")"
            Case TypeOf t Is VariableTableReference
                Dim v = CType(t, VariableTableReference)
                Return Q(v.Variable.Name) & If(v.Alias IsNot Nothing, " AS " & Q(v.Alias.Value), "")
        End Select
        Throw NotSupported("the table source " & t.GetType().Name)
    End Function

    ' The physical table name and aliasName of a DML target.
    Public Shared Function TargetName(t As TableReference) As String
        If TypeOf t Is NamedTableReference Then Return ObjName(CType(t, NamedTableReference).SchemaObject)
        If TypeOf t Is VariableTableReference Then Return CType(t, VariableTableReference).Variable.Name
        Throw NotSupported("the DML target " & t.GetType().Name)
    End Function

    ' Finds in a FROM tree the table that the name (aliasName or table) of an UPDATE/DELETE target stands for.
    Public Shared Function FindInFrom(refs As IEnumerable(Of TableReference), name As String, ByRef table As String, ByRef aliasName As String) As Boolean
        For Each t In refs
            If TypeOf t Is NamedTableReference Then
                Dim n = CType(t, NamedTableReference)
                Dim a = If(n.Alias IsNot Nothing, n.Alias.Value, ObjName(n.SchemaObject))
                If String.Equals(a, name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(ObjName(n.SchemaObject), name, StringComparison.OrdinalIgnoreCase) Then
                    table = ObjName(n.SchemaObject) : aliasName = a
                    Return True
                End If
            ElseIf TypeOf t Is QualifiedJoin Then
                Dim j = CType(t, QualifiedJoin)
                If FindInFrom({j.FirstTableReference, j.SecondTableReference}, name, table, aliasName) Then Return True
            ElseIf TypeOf t Is UnqualifiedJoin Then
                Dim j = CType(t, UnqualifiedJoin)
                If FindInFrom({j.FirstTableReference, j.SecondTableReference}, name, table, aliasName) Then Return True
            ElseIf TypeOf t Is JoinParenthesisTableReference Then
                If FindInFrom({CType(t, JoinParenthesisTableReference).Join}, name, table, aliasName) Then Return True
            End If
        Next
        Return False
    End Function
End Class
