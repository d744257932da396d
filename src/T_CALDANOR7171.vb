''' <summary>
''' Loads, writes and aggregates rows of the T_CALDANOR7171 table by building SQL text and running
''' it on cn, with one module-level record, D_CALDANOR7171, as the shared read buffer. The SEARCH
''' overloads fill that buffer through MOVE_CALDANOR7171, which always empties it first with
''' CLEAR_CALDANOR7171. INSERT, UPDATE and DELETE take a record by value and return the affected row
''' count, or -1 after an error box. Before writing, NULL_ZERO trims the passed copy and turns
''' blanks into one space, and QuoteText doubles apostrophes. Except QuoteText, each method catches
''' its own exceptions and shows them with MsgBox; only MAX rethrows.
''' </summary>
Module T_CALDANOR7171

    ''' <summary>
    ''' One row of T_CALDANOR7171, with every column held as a String, including the insert and
    ''' update stamps. Each field name equals the column name that MOVE_CALDANOR7171 reads it from
    ''' and that INSERT and UPDATE write it to, so renaming a field means changing the matching text
    ''' in all of those methods. A freshly declared instance holds Nothing in every field until
    ''' CLEAR_CALDANOR7171 or NULL_ZERO runs on it.
    ''' </summary>
    Public Structure T_CALDANOR7171_AREA
        ''' <summary>
        ''' K7171_KSEL and K7171_KCODE together identify a row: the key SEARCH overload, UPDATE and
        ''' key DELETE all filter on exactly these two columns, and UPDATE never changes them.
        ''' </summary>
        Dim K7171_KSEL As String
        Dim K7171_KCODE As String
        Dim K7171_DEV As String
        Dim K7171_KNAME As String
        Dim K7171_ENAME1 As String
        Dim K7171_ENAME2 As String
        Dim K7171_KSNAME As String
        Dim K7171_KCHK1 As String
        Dim K7171_KCHK2 As String
        Dim K7171_KCHK3 As String
        Dim K7171_KCHK4 As String
        Dim K7171_KCHK5 As String
        Dim K7171_KCHK6 As String
        Dim K7171_KCHK7 As String
        Dim K7171_KCHK8 As String
        Dim K7171_KCHK9 As String
        Dim K7171_KCHK10 As String
        Dim K7171_KCHR1 As String
        Dim K7171_KCHR2 As String
        Dim K7171_KCHR3 As String
        Dim K7171_KCHR4 As String
        Dim K7171_KCHR5 As String
        Dim K7171_KCHR6 As String
        Dim K7171_KCHR7 As String
        Dim K7171_KCHR8 As String
        Dim K7171_KCHR9 As String
        Dim K7171_KCHR10 As String
        Dim K7171_KCHK13 As String
        Dim K7171_KREM1 As String
        Dim K7171_KREM2 As String
        Dim K7171_KREM3 As String
        Dim K7171_KREM4 As String
        Dim K7171_KREM5 As String
        Dim K7171_KREM6 As String
        Dim K7171_KREM7 As String
        Dim K7171_KREM8 As String
        Dim K7171_KREM9 As String
        Dim K7171_KREM10 As String
        Dim K7171_XCHK As String
        Dim K7171_DEVP As String
        Dim K7171_EDICODE As String
        Dim K7171_KCHK11 As String
        Dim K7171_KCHK12 As String
        Dim K7171_EName As String
        Dim K7171_PROCESS As String
        Dim K7171_KCHK17 As String
        Dim K7171_KCHK14 As String
        Dim K7171_KCHK15 As String
        Dim K7171_KCHK16 As String
        ''' <summary>
        ''' Of the four stamp fields below, INSERT reads only INS_SCODE, because INS_DATE is always
        ''' set by the server's GETDATE(). UPDATE reads neither UP_DATE nor UP_SCODE from the
        ''' record; it writes GETDATE() and Pub.SAN instead. These four fields therefore matter
        ''' mostly as values read back by MOVE.
        ''' </summary>
        Dim SCM_PRCCD As String
        Dim INS_DATE As String
        Dim INS_SCODE As String
        Dim UP_DATE As String
        Dim UP_SCODE As String
        Dim K1091 As String
        Dim ORDER_SHEET_SEPERATE As String
        Dim ORDER_SHEET_SEPERATE_NAME As String
        Dim ORDER_SHEET As String
        Dim ORDER_SHEET_NAME As String
        Dim ORDER_SHEET_DEPT As String
        Dim ORDER_SHEET_DEPT_NAME As String
        Dim K7171_KCHK18 As String
        Dim K7171_KCHK19 As String
        Dim K7171_KCHK20 As String
        Dim K7171_KCHK21 As String
        Dim K7171_KCHK22 As String
        Dim K7171_KCHK23 As String
        Dim ORDER_SHEET_SEPERATE_NAME_VN As String
    End Structure

    ''' <summary>
    ''' Shared buffer that every SEARCH call and every MOVE call overwrites. Callers read the loaded
    ''' row from here after SEARCH returns True. Because there is one buffer for the whole module, a
    ''' second SEARCH replaces the first result, so copy the structure out if two rows are needed at
    ''' once.
    ''' </summary>
    Public D_CALDANOR7171 As T_CALDANOR7171_AREA

    ''' <summary>
    ''' Doubles each apostrophe so a value keeps its place inside a single-quoted SQL literal.
    ''' Example: the text it's becomes it''s, which the server reads back as it's. Every record
    ''' value and key in this module passes through here. The Field and Condition arguments of the
    ''' other methods do not.
    ''' </summary>
    Private Function QuoteText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Looks up one row by its two key values and loads it into D_CALDANOR7171. Returns True when a
    ''' row was found and copied, and False when no row matches or the query fails. The keys are
    ''' compared as given, with no trimming, unlike UPDATE, which trims its keys through NULL_ZERO.
    ''' </summary>
    Public Function SEARCH_CALDANOR7171(ByVal KSEL As String, _
                                   ByVal KCODE As String) As Boolean
        Try
            ' SELECT * is fine here because MOVE_CALDANOR7171 picks columns by name. Any extra
            ' column is ignored. Any column that MOVE names but the table lacks makes MOVE fail
            ' partway.
            Dim SQL As String = " SELECT * FROM T_CALDANOR7171 "
            SQL = SQL & "   WHERE K7171_KSEL		 = '" & QuoteText(KSEL) & "' "
            SQL = SQL & "   AND K7171_KCODE		 = '" & QuoteText(KCODE) & "' "

            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)
            ' The Using block disposes the reader on every exit path, including the early Return
            ' False below, so the explicit Close calls are only an early release.
            Using SQLREADER As SqlClient.SqlDataReader = SQLCMD.ExecuteReader
            ' With no match, the buffer is emptied so the caller cannot mistake the previous
            ' search result for this one. D_CALDANOR7171 then holds empty strings in every field.
            If SQLREADER.HasRows = False Then
                CLEAR_CALDANOR7171()
                SQLREADER.Close()
                Return False
            End If
            ' Only the first row is read. The statement has no ORDER BY, so when several rows
            ' share the same key pair, the server decides which one is loaded.
            SQLREADER.Read()

            ' MOVE_CALDANOR7171 catches its own errors, so this method still returns True when a
            ' column could not be copied. In that case the fields after the failing column stay
            ' empty.
            MOVE_CALDANOR7171(SQLREADER)

            SQLREADER.Close()
            Return True
            End Using
        Catch ex As Exception
            ' Errors raised before MOVE, such as a failed connection or bad SQL, leave
            ' D_CALDANOR7171 untouched. It still holds whatever the last successful load or clear
            ' put there, while the method returns False.
            MsgBox(ex.Message, , "SEARCH_CALDANOR7171")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same load as the key overload, but the filter is raw SQL supplied by the caller. When
    ''' CondUse is False, Condition is ignored and the first row of the whole table is loaded.
    ''' Example: SEARCH_CALDANOR7171(True, "WHERE K7171_KSEL = '1' ORDER BY K7171_KCODE") loads the
    ''' lowest code under that selector.
    ''' </summary>
    Public Function SEARCH_CALDANOR7171(ByVal CondUse As Boolean, _
            Optional ByVal Condition As String = "") As Boolean
        Try
            Dim SQL As String
            If CondUse = True Then
                ' Condition is appended verbatim after the table name and its trailing space. It
                ' must therefore start with a clause keyword such as WHERE or ORDER BY, and its
                ' own literals must already have their apostrophes doubled. An empty Condition
                ' with CondUse True gives the same query as the Else branch.
                SQL = " SELECT * FROM T_CALDANOR7171 " & Condition
            Else
                SQL = " SELECT * FROM T_CALDANOR7171 "
            End If

            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)
            Using SQLREADER As SqlClient.SqlDataReader = SQLCMD.ExecuteReader
            If SQLREADER.HasRows = False Then
                CLEAR_CALDANOR7171()
                SQLREADER.Close()
                Return False
            End If
            ' Only the first row of the result is used, so an ORDER BY in Condition is the only
            ' way to control which match is loaded.
            SQLREADER.Read()

            MOVE_CALDANOR7171(SQLREADER)

            SQLREADER.Close()
            Return True
            End Using
        Catch ex As Exception
            ' On failure, the caller sees False, the same result as for no match. Only the message
            ' box tells the two apart, and the buffer is not cleared on this path.
            MsgBox(ex.Message, , "SEARCH_CALDANOR7171")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one row from the given record and returns the number of rows inserted, or -1 after an
    ''' error message. The record arrives as a copy because the parameter is ByVal on a Structure,
    ''' so the trimming and blank-filling below never reach the caller's variable.
    ''' </summary>
    Public Function INSERT_CALDANOR7171(ByVal zCALDANOR7171 As T_CALDANOR7171_AREA) As Integer
        Try
            ' Normalizes the local copy. After this call every field is trimmed, and any field
            ' that was empty, all spaces or Nothing holds exactly one space, so no value below is
            ' ever an empty literal.
            NULL_ZERO(zCALDANOR7171)

            Dim SQL As String

            ' The column list and the VALUES list are matched by position, so adding, removing or
            ' moving a column needs the same edit in both lists. UP_DATE and UP_SCODE are
            ' deliberately not listed, so a new row gets whatever the table gives those columns
            ' when they are omitted.
            SQL = " INSERT INTO T_CALDANOR7171 "
            SQL = SQL & " ( "
            SQL = SQL & " K7171_KSEL, "
            SQL = SQL & " K7171_KCODE, "
            SQL = SQL & " K7171_DEV, "
            SQL = SQL & " K7171_KNAME, "
            SQL = SQL & " K7171_ENAME1, "
            SQL = SQL & " K7171_ENAME2, "
            SQL = SQL & " K7171_KSNAME, "
            SQL = SQL & " K7171_KCHK1, "
            SQL = SQL & " K7171_KCHK2, "
            SQL = SQL & " K7171_KCHK3, "
            SQL = SQL & " K7171_KCHK4, "
            SQL = SQL & " K7171_KCHK5, "
            SQL = SQL & " K7171_KCHK6, "
            SQL = SQL & " K7171_KCHK7, "
            SQL = SQL & " K7171_KCHK8, "
            SQL = SQL & " K7171_KCHK9, "
            SQL = SQL & " K7171_KCHK10, "
            SQL = SQL & " K7171_KCHR1, "
            SQL = SQL & " K7171_KCHR2, "
            SQL = SQL & " K7171_KCHR3, "
            SQL = SQL & " K7171_KCHR4, "
            SQL = SQL & " K7171_KCHR5, "
            SQL = SQL & " K7171_KCHR6, "
            SQL = SQL & " K7171_KCHR7, "
            SQL = SQL & " K7171_KCHR8, "
            SQL = SQL & " K7171_KCHR9, "
            SQL = SQL & " K7171_KCHR10, "
            SQL = SQL & " K7171_KCHK13, "
            SQL = SQL & " K7171_KREM1, "
            SQL = SQL & " K7171_KREM2, "
            SQL = SQL & " K7171_KREM3, "
            SQL = SQL & " K7171_KREM4, "
            SQL = SQL & " K7171_KREM5, "
            SQL = SQL & " K7171_KREM6, "
            SQL = SQL & " K7171_KREM7, "
            SQL = SQL & " K7171_KREM8, "
            SQL = SQL & " K7171_KREM9, "
            SQL = SQL & " K7171_KREM10, "
            SQL = SQL & " K7171_XCHK, "
            SQL = SQL & " K7171_DEVP, "
            SQL = SQL & " K7171_EDICODE, "
            SQL = SQL & " K7171_KCHK11, "
            SQL = SQL & " K7171_KCHK12, "
            SQL = SQL & " K7171_EName, "
            SQL = SQL & " K7171_PROCESS, "
            SQL = SQL & " K7171_KCHK17, "
            SQL = SQL & " K7171_KCHK14, "
            SQL = SQL & " K7171_KCHK15, "
            SQL = SQL & " K7171_KCHK16, "
            SQL = SQL & " SCM_PRCCD, "
            SQL = SQL & " K1091, "
            SQL = SQL & " ORDER_SHEET_SEPERATE, "
            SQL = SQL & " ORDER_SHEET_SEPERATE_NAME, "
            SQL = SQL & " ORDER_SHEET, "
            SQL = SQL & " ORDER_SHEET_NAME, "
            SQL = SQL & " ORDER_SHEET_DEPT, "
            SQL = SQL & " ORDER_SHEET_DEPT_NAME, "
            SQL = SQL & " K7171_KCHK18, "
            SQL = SQL & " K7171_KCHK19, "
            SQL = SQL & " K7171_KCHK20, "
            SQL = SQL & " K7171_KCHK21, "
            SQL = SQL & " K7171_KCHK22, "
            SQL = SQL & " K7171_KCHK23, "
            ' The audit columns INS_DATE and INS_SCODE come last in the list, matching the
            ' GETDATE() and INS_SCODE values at the end of VALUES.
            SQL = SQL & " ORDER_SHEET_SEPERATE_NAME_VN,  "
            SQL = SQL & " INS_DATE, "
            SQL = SQL & " INS_SCODE "
            SQL = SQL & " ) VALUES ( "

            ' Every value is sent as a quoted string literal, so the server converts it to each
            ' column's own type. A non-numeric text in a numeric column makes the statement fail
            ' and the method return -1.
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KSEL) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCODE) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_DEV) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KNAME) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_ENAME1) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_ENAME2) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KSNAME) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK1) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK2) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK3) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK4) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK5) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK6) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK7) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK8) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK9) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK10) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR1) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR2) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR3) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR4) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR5) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR6) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR7) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR8) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR9) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHR10) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK13) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM1) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM2) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM3) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM4) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM5) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM6) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM7) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM8) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM9) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KREM10) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_XCHK) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_DEVP) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_EDICODE) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK11) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK12) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_EName) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_PROCESS) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK17) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK14) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK15) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK16) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.SCM_PRCCD) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K1091) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.ORDER_SHEET_SEPERATE) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.ORDER_SHEET_SEPERATE_NAME) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.ORDER_SHEET) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.ORDER_SHEET_NAME) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.ORDER_SHEET_DEPT) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.ORDER_SHEET_DEPT_NAME) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK18) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK19) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK20) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK21) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK22) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.K7171_KCHK23) & "', "
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN) & "', "
            ' The insert time comes from the database server's clock, not from the record;
            ' whatever the caller put in INS_DATE is ignored.
            SQL = SQL & "  GETDATE(), "
            ' INS_SCODE is taken from the record, so the caller must fill it. If left blank,
            ' NULL_ZERO turns it into a single space.
            SQL = SQL & "  '" & QuoteText(zCALDANOR7171.INS_SCODE) & "' "
            SQL = SQL & " ) "

            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            ' ExecuteNonQuery reports the affected rows, so a normal insert returns 1. If the
            ' table rejects the row, for example through a constraint, the exception goes to the
            ' Catch, and the caller receives -1 instead of a count.
            Dim G_Row As Integer = SQLCMD.ExecuteNonQuery()

            Return G_Row
        Catch ex As Exception
            ' -1 is the only failure signal besides the message box, so callers should test for a
            ' negative result rather than for zero.
            MsgBox(ex.Message, , "INSERT_CALDANOR7171")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the row whose two key columns match the record, and returns the number of rows
    ''' changed, 0 when no row has that key, or -1 after an error message. The record is a ByVal
    ''' copy, so the normalizing done by NULL_ZERO stays local to this call.
    ''' </summary>
    Public Function UPDATE_CALDANOR7171(ByVal zCALDANOR7171 As T_CALDANOR7171_AREA) As Integer
        Try
            ' Trimming also applies to the two key fields used in the WHERE clause. A key entered
            ' as " A1 " looks for A1, and an empty key looks for a single space.
            NULL_ZERO(zCALDANOR7171)

            ' The SET list covers every column except the two keys, K7171_PROCESS, INS_DATE and
            ' INS_SCODE, so those keep their stored values. Every listed column is overwritten, so
            ' a field left empty in the record stores one space rather than keeping its old value.
            ' Start from a record loaded by SEARCH when changing only some fields.
            Dim SQL As String = " UPDATE T_CALDANOR7171 SET "
            SQL = SQL & "    K7171_DEV      = '" & QuoteText(zCALDANOR7171.K7171_DEV) & "', "
            SQL = SQL & "    K7171_KNAME      = '" & QuoteText(zCALDANOR7171.K7171_KNAME) & "', "
            SQL = SQL & "    K7171_ENAME1      = '" & QuoteText(zCALDANOR7171.K7171_ENAME1) & "', "
            SQL = SQL & "    K7171_ENAME2      = '" & QuoteText(zCALDANOR7171.K7171_ENAME2) & "', "
            SQL = SQL & "    K7171_KSNAME      = '" & QuoteText(zCALDANOR7171.K7171_KSNAME) & "', "
            SQL = SQL & "    K7171_KCHK1      = '" & QuoteText(zCALDANOR7171.K7171_KCHK1) & "', "
            SQL = SQL & "    K7171_KCHK2      = '" & QuoteText(zCALDANOR7171.K7171_KCHK2) & "', "
            SQL = SQL & "    K7171_KCHK3      = '" & QuoteText(zCALDANOR7171.K7171_KCHK3) & "', "
            SQL = SQL & "    K7171_KCHK4      = '" & QuoteText(zCALDANOR7171.K7171_KCHK4) & "', "
            SQL = SQL & "    K7171_KCHK5      = '" & QuoteText(zCALDANOR7171.K7171_KCHK5) & "', "
            SQL = SQL & "    K7171_KCHK6      = '" & QuoteText(zCALDANOR7171.K7171_KCHK6) & "', "
            SQL = SQL & "    K7171_KCHK7      = '" & QuoteText(zCALDANOR7171.K7171_KCHK7) & "', "
            SQL = SQL & "    K7171_KCHK8      = '" & QuoteText(zCALDANOR7171.K7171_KCHK8) & "', "
            SQL = SQL & "    K7171_KCHK9      = '" & QuoteText(zCALDANOR7171.K7171_KCHK9) & "', "
            SQL = SQL & "    K7171_KCHK10      = '" & QuoteText(zCALDANOR7171.K7171_KCHK10) & "', "
            SQL = SQL & "    K7171_KCHR1      = '" & QuoteText(zCALDANOR7171.K7171_KCHR1) & "', "
            SQL = SQL & "    K7171_KCHR2      = '" & QuoteText(zCALDANOR7171.K7171_KCHR2) & "', "
            SQL = SQL & "    K7171_KCHR3      = '" & QuoteText(zCALDANOR7171.K7171_KCHR3) & "', "
            SQL = SQL & "    K7171_KCHR4      = '" & QuoteText(zCALDANOR7171.K7171_KCHR4) & "', "
            SQL = SQL & "    K7171_KCHR5      = '" & QuoteText(zCALDANOR7171.K7171_KCHR5) & "', "
            SQL = SQL & "    K7171_KCHR6      = '" & QuoteText(zCALDANOR7171.K7171_KCHR6) & "', "
            SQL = SQL & "    K7171_KCHR7      = '" & QuoteText(zCALDANOR7171.K7171_KCHR7) & "', "
            SQL = SQL & "    K7171_KCHR8      = '" & QuoteText(zCALDANOR7171.K7171_KCHR8) & "', "
            SQL = SQL & "    K7171_KCHR9      = '" & QuoteText(zCALDANOR7171.K7171_KCHR9) & "', "
            SQL = SQL & "    K7171_KCHR10      = '" & QuoteText(zCALDANOR7171.K7171_KCHR10) & "', "
            SQL = SQL & "    K7171_KCHK13      = '" & QuoteText(zCALDANOR7171.K7171_KCHK13) & "', "
            SQL = SQL & "    K7171_KREM1      = '" & QuoteText(zCALDANOR7171.K7171_KREM1) & "', "
            SQL = SQL & "    K7171_KREM2      = '" & QuoteText(zCALDANOR7171.K7171_KREM2) & "', "
            SQL = SQL & "    K7171_KREM3      = '" & QuoteText(zCALDANOR7171.K7171_KREM3) & "', "
            SQL = SQL & "    K7171_KREM4      = '" & QuoteText(zCALDANOR7171.K7171_KREM4) & "', "
            SQL = SQL & "    K7171_KREM5      = '" & QuoteText(zCALDANOR7171.K7171_KREM5) & "', "
            SQL = SQL & "    K7171_KREM6      = '" & QuoteText(zCALDANOR7171.K7171_KREM6) & "', "
            SQL = SQL & "    K7171_KREM7      = '" & QuoteText(zCALDANOR7171.K7171_KREM7) & "', "
            SQL = SQL & "    K7171_KREM8      = '" & QuoteText(zCALDANOR7171.K7171_KREM8) & "', "
            SQL = SQL & "    K7171_KREM9      = '" & QuoteText(zCALDANOR7171.K7171_KREM9) & "', "
            SQL = SQL & "    K7171_KREM10      = '" & QuoteText(zCALDANOR7171.K7171_KREM10) & "', "
            SQL = SQL & "    K7171_XCHK      = '" & QuoteText(zCALDANOR7171.K7171_XCHK) & "', "
            SQL = SQL & "    K7171_DEVP      = '" & QuoteText(zCALDANOR7171.K7171_DEVP) & "', "
            SQL = SQL & "    K7171_EDICODE      = '" & QuoteText(zCALDANOR7171.K7171_EDICODE) & "', "
            SQL = SQL & "    K7171_KCHK11      = '" & QuoteText(zCALDANOR7171.K7171_KCHK11) & "', "
            SQL = SQL & "    K7171_KCHK12      = '" & QuoteText(zCALDANOR7171.K7171_KCHK12) & "', "
            SQL = SQL & "    K7171_EName      = '" & QuoteText(zCALDANOR7171.K7171_EName) & "', "
            SQL = SQL & "    K7171_KCHK17      = '" & QuoteText(zCALDANOR7171.K7171_KCHK17) & "', "
            SQL = SQL & "    K7171_KCHK14      = '" & QuoteText(zCALDANOR7171.K7171_KCHK14) & "', "
            SQL = SQL & "    K7171_KCHK15      = '" & QuoteText(zCALDANOR7171.K7171_KCHK15) & "', "
            SQL = SQL & "    K7171_KCHK16      = '" & QuoteText(zCALDANOR7171.K7171_KCHK16) & "', "
            SQL = SQL & "    SCM_PRCCD      = '" & QuoteText(zCALDANOR7171.SCM_PRCCD) & "', "

            ' The update stamp is set by the server clock and by Pub.SAN, not by the record's
            ' UP_DATE or UP_SCODE. A caller cannot choose these two values through this method.
            SQL = SQL & "    UP_DATE      =   GETDATE(),    "
            SQL = SQL & "    UP_SCODE     = '" & QuoteText(Pub.SAN) & "', "

            SQL = SQL & "    K1091      = '" & QuoteText(zCALDANOR7171.K1091) & "', "
            SQL = SQL & "    ORDER_SHEET_SEPERATE      = '" & QuoteText(zCALDANOR7171.ORDER_SHEET_SEPERATE) & "', "
            SQL = SQL & "    ORDER_SHEET_SEPERATE_NAME      = '" & QuoteText(zCALDANOR7171.ORDER_SHEET_SEPERATE_NAME) & "', "
            SQL = SQL & "    ORDER_SHEET      = '" & QuoteText(zCALDANOR7171.ORDER_SHEET) & "', "
            SQL = SQL & "    ORDER_SHEET_NAME      = '" & QuoteText(zCALDANOR7171.ORDER_SHEET_NAME) & "', "
            SQL = SQL & "    ORDER_SHEET_DEPT      = '" & QuoteText(zCALDANOR7171.ORDER_SHEET_DEPT) & "', "
            SQL = SQL & "    ORDER_SHEET_DEPT_NAME      = '" & QuoteText(zCALDANOR7171.ORDER_SHEET_DEPT_NAME) & "', "
            SQL = SQL & "    K7171_KCHK18      = '" & QuoteText(zCALDANOR7171.K7171_KCHK18) & "', "
            SQL = SQL & "    K7171_KCHK19      = '" & QuoteText(zCALDANOR7171.K7171_KCHK19) & "', "
            SQL = SQL & "    K7171_KCHK20      = '" & QuoteText(zCALDANOR7171.K7171_KCHK20) & "', "
            SQL = SQL & "    K7171_KCHK21      = '" & QuoteText(zCALDANOR7171.K7171_KCHK21) & "', "
            SQL = SQL & "    K7171_KCHK22      = '" & QuoteText(zCALDANOR7171.K7171_KCHK22) & "', "
            SQL = SQL & "    K7171_KCHK23      = '" & QuoteText(zCALDANOR7171.K7171_KCHK23) & "', "
            ' This is the last SET item, so it has no trailing comma. A column added after it must
            ' move the comma accordingly, or the statement fails and returns -1.
            SQL = SQL & "    ORDER_SHEET_SEPERATE_NAME_VN      = '" & QuoteText(zCALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN) & "' "

            ' The row is matched on both key columns. SQL Server ignores trailing spaces when
            ' comparing strings with =, so the single space put in for an empty key also matches a
            ' stored empty string.
            SQL = SQL & "    WHERE K7171_KSEL		 = '" & QuoteText(zCALDANOR7171.K7171_KSEL) & "' "
            SQL = SQL & "    AND K7171_KCODE		 = '" & QuoteText(zCALDANOR7171.K7171_KCODE) & "' "

            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            ' A count of 0 is not treated as an error. No message appears when the key does not
            ' exist, so callers that need the row to exist must check for 0 themselves.
            Dim G_Row As Integer = SQLCMD.ExecuteNonQuery()

            Return G_Row
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_CALDANOR7171")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Removes the rows whose two key columns match the record, and returns how many were deleted,
    ''' or -1 after an error message. Unlike INSERT and UPDATE, it does not call NULL_ZERO, so the
    ''' keys are used exactly as stored in the record, without trimming or blank-to-space
    ''' substitution.
    ''' </summary>
    Public Function DELETE_CALDANOR7171(ByVal zCALDANOR7171 As T_CALDANOR7171_AREA) As Integer
        Try

            Dim SQL As String = " DELETE FROM T_CALDANOR7171 "
            ' Only the two key fields of the record are read. All other fields may hold anything,
            ' so a record loaded by SEARCH can be passed straight in.
            SQL = SQL & "   WHERE K7171_KSEL		 = '" & QuoteText(zCALDANOR7171.K7171_KSEL) & "' "
            SQL = SQL & "   AND K7171_KCODE		 = '" & QuoteText(zCALDANOR7171.K7171_KCODE) & "' "

            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            ' Returns 0 when no row has the key, without any message, the same as UPDATE.
            Dim G_Row As Integer = SQLCMD.ExecuteNonQuery()

            Return G_Row
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CALDANOR7171")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes with a caller-written clause and returns the number of rows removed. When CondUse is
    ''' False, or when Condition is empty, the statement has no WHERE clause and removes every row
    ''' in T_CALDANOR7171.
    ''' </summary>
    Public Function DELETE_CALDANOR7171(ByVal CondUse As Boolean, _
                        Optional ByVal Condition As String = "") As Integer
        Try
            Dim SQL As String
            If CondUse = True Then
                ' Condition is appended verbatim, so it must begin with WHERE and carry its own
                ' quoting. Example: DELETE_CALDANOR7171(True, "WHERE K7171_KSEL = '2'") removes
                ' every code under selector 2.
                SQL = " DELETE FROM T_CALDANOR7171 " & Condition
            Else
                SQL = " DELETE FROM T_CALDANOR7171 "
            End If

            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            Dim G_Row As Integer = SQLCMD.ExecuteNonQuery()

            Return G_Row
        Catch ex As Exception
            ' On failure, nothing is deleted by this call, and the caller receives -1 instead of a
            ' count.
            MsgBox(ex.Message, , "DELETE_CALDANOR7171")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Resets every field of the shared buffer D_CALDANOR7171 to an empty string. SEARCH calls it
    ''' on a miss, and both MOVE overloads call it before copying, so fields not filled from a row
    ''' never keep an earlier row's data.
    ''' </summary>
    Public Sub CLEAR_CALDANOR7171()
        Try
            ' Fields become "" rather than Nothing. Code that reads the buffer after a clear can
            ' therefore call string methods on any field without a null check.
            D_CALDANOR7171.K7171_KSEL = ""
            D_CALDANOR7171.K7171_KCODE = ""
            D_CALDANOR7171.K7171_DEV = ""
            D_CALDANOR7171.K7171_KNAME = ""
            D_CALDANOR7171.K7171_ENAME1 = ""
            D_CALDANOR7171.K7171_ENAME2 = ""
            D_CALDANOR7171.K7171_KSNAME = ""
            D_CALDANOR7171.K7171_KCHK1 = ""
            D_CALDANOR7171.K7171_KCHK2 = ""
            D_CALDANOR7171.K7171_KCHK3 = ""
            D_CALDANOR7171.K7171_KCHK4 = ""
            D_CALDANOR7171.K7171_KCHK5 = ""
            D_CALDANOR7171.K7171_KCHK6 = ""
            D_CALDANOR7171.K7171_KCHK7 = ""
            D_CALDANOR7171.K7171_KCHK8 = ""
            D_CALDANOR7171.K7171_KCHK9 = ""
            D_CALDANOR7171.K7171_KCHK10 = ""
            D_CALDANOR7171.K7171_KCHR1 = ""
            D_CALDANOR7171.K7171_KCHR2 = ""
            D_CALDANOR7171.K7171_KCHR3 = ""
            D_CALDANOR7171.K7171_KCHR4 = ""
            D_CALDANOR7171.K7171_KCHR5 = ""
            D_CALDANOR7171.K7171_KCHR6 = ""
            D_CALDANOR7171.K7171_KCHR7 = ""
            D_CALDANOR7171.K7171_KCHR8 = ""
            D_CALDANOR7171.K7171_KCHR9 = ""
            D_CALDANOR7171.K7171_KCHR10 = ""
            D_CALDANOR7171.K7171_KCHK13 = ""
            D_CALDANOR7171.K7171_KREM1 = ""
            D_CALDANOR7171.K7171_KREM2 = ""
            D_CALDANOR7171.K7171_KREM3 = ""
            D_CALDANOR7171.K7171_KREM4 = ""
            D_CALDANOR7171.K7171_KREM5 = ""
            D_CALDANOR7171.K7171_KREM6 = ""
            D_CALDANOR7171.K7171_KREM7 = ""
            D_CALDANOR7171.K7171_KREM8 = ""
            D_CALDANOR7171.K7171_KREM9 = ""
            D_CALDANOR7171.K7171_KREM10 = ""
            D_CALDANOR7171.K7171_XCHK = ""
            D_CALDANOR7171.K7171_DEVP = ""
            D_CALDANOR7171.K7171_EDICODE = ""
            D_CALDANOR7171.K7171_KCHK11 = ""
            D_CALDANOR7171.K7171_KCHK12 = ""
            D_CALDANOR7171.K7171_EName = ""
            D_CALDANOR7171.K7171_PROCESS = ""
            D_CALDANOR7171.K7171_KCHK17 = ""
            D_CALDANOR7171.K7171_KCHK14 = ""
            D_CALDANOR7171.K7171_KCHK15 = ""
            D_CALDANOR7171.K7171_KCHK16 = ""
            D_CALDANOR7171.SCM_PRCCD = ""
            D_CALDANOR7171.INS_DATE = ""
            D_CALDANOR7171.INS_SCODE = ""
            D_CALDANOR7171.UP_DATE = ""
            D_CALDANOR7171.UP_SCODE = ""
            D_CALDANOR7171.K1091 = ""
            D_CALDANOR7171.ORDER_SHEET_SEPERATE = ""
            D_CALDANOR7171.ORDER_SHEET_SEPERATE_NAME = ""
            D_CALDANOR7171.ORDER_SHEET = ""
            D_CALDANOR7171.ORDER_SHEET_NAME = ""
            D_CALDANOR7171.ORDER_SHEET_DEPT = ""
            D_CALDANOR7171.ORDER_SHEET_DEPT_NAME = ""
            D_CALDANOR7171.K7171_KCHK18 = ""
            D_CALDANOR7171.K7171_KCHK19 = ""
            D_CALDANOR7171.K7171_KCHK20 = ""
            D_CALDANOR7171.K7171_KCHK21 = ""
            D_CALDANOR7171.K7171_KCHK22 = ""
            D_CALDANOR7171.K7171_KCHK23 = ""
            D_CALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN = ""

        Catch ex As Exception
            ' The assignments here cannot realistically fail, so this handler only shows a
            ' message; the buffer may be partly cleared if it ever runs.
            MsgBox(ex.Message, , "CLEAR_CALDANOR7171")
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a record for INSERT or UPDATE in two passes over every field. The first pass trims
    ''' surrounding spaces, the second replaces each empty result with one space. ByRef lets it
    ''' change the caller's variable, which for INSERT and UPDATE is their own local copy. Because
    ''' this pass sets each field, the record leaves with no Nothing or empty value.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xCALDANOR7171 As T_CALDANOR7171_AREA)
        Try

            ' Trim pass. VB's Trim returns an empty string for Nothing, so an unset field reaches
            ' the second pass as "" instead of raising an error. Example: "  AB " becomes "AB".
            xCALDANOR7171.K7171_KSEL = Trim(xCALDANOR7171.K7171_KSEL)
            xCALDANOR7171.K7171_KCODE = Trim(xCALDANOR7171.K7171_KCODE)
            xCALDANOR7171.K7171_DEV = Trim(xCALDANOR7171.K7171_DEV)
            xCALDANOR7171.K7171_KNAME = Trim(xCALDANOR7171.K7171_KNAME)
            xCALDANOR7171.K7171_ENAME1 = Trim(xCALDANOR7171.K7171_ENAME1)
            xCALDANOR7171.K7171_ENAME2 = Trim(xCALDANOR7171.K7171_ENAME2)
            xCALDANOR7171.K7171_KSNAME = Trim(xCALDANOR7171.K7171_KSNAME)
            xCALDANOR7171.K7171_KCHK1 = Trim(xCALDANOR7171.K7171_KCHK1)
            xCALDANOR7171.K7171_KCHK2 = Trim(xCALDANOR7171.K7171_KCHK2)
            xCALDANOR7171.K7171_KCHK3 = Trim(xCALDANOR7171.K7171_KCHK3)
            xCALDANOR7171.K7171_KCHK4 = Trim(xCALDANOR7171.K7171_KCHK4)
            xCALDANOR7171.K7171_KCHK5 = Trim(xCALDANOR7171.K7171_KCHK5)
            xCALDANOR7171.K7171_KCHK6 = Trim(xCALDANOR7171.K7171_KCHK6)
            xCALDANOR7171.K7171_KCHK7 = Trim(xCALDANOR7171.K7171_KCHK7)
            xCALDANOR7171.K7171_KCHK8 = Trim(xCALDANOR7171.K7171_KCHK8)
            xCALDANOR7171.K7171_KCHK9 = Trim(xCALDANOR7171.K7171_KCHK9)
            xCALDANOR7171.K7171_KCHK10 = Trim(xCALDANOR7171.K7171_KCHK10)
            xCALDANOR7171.K7171_KCHR1 = Trim(xCALDANOR7171.K7171_KCHR1)
            xCALDANOR7171.K7171_KCHR2 = Trim(xCALDANOR7171.K7171_KCHR2)
            xCALDANOR7171.K7171_KCHR3 = Trim(xCALDANOR7171.K7171_KCHR3)
            xCALDANOR7171.K7171_KCHR4 = Trim(xCALDANOR7171.K7171_KCHR4)
            xCALDANOR7171.K7171_KCHR5 = Trim(xCALDANOR7171.K7171_KCHR5)
            xCALDANOR7171.K7171_KCHR6 = Trim(xCALDANOR7171.K7171_KCHR6)
            xCALDANOR7171.K7171_KCHR7 = Trim(xCALDANOR7171.K7171_KCHR7)
            xCALDANOR7171.K7171_KCHR8 = Trim(xCALDANOR7171.K7171_KCHR8)
            xCALDANOR7171.K7171_KCHR9 = Trim(xCALDANOR7171.K7171_KCHR9)
            xCALDANOR7171.K7171_KCHR10 = Trim(xCALDANOR7171.K7171_KCHR10)
            xCALDANOR7171.K7171_KCHK13 = Trim(xCALDANOR7171.K7171_KCHK13)
            xCALDANOR7171.K7171_KREM1 = Trim(xCALDANOR7171.K7171_KREM1)
            xCALDANOR7171.K7171_KREM2 = Trim(xCALDANOR7171.K7171_KREM2)
            xCALDANOR7171.K7171_KREM3 = Trim(xCALDANOR7171.K7171_KREM3)
            xCALDANOR7171.K7171_KREM4 = Trim(xCALDANOR7171.K7171_KREM4)
            xCALDANOR7171.K7171_KREM5 = Trim(xCALDANOR7171.K7171_KREM5)
            xCALDANOR7171.K7171_KREM6 = Trim(xCALDANOR7171.K7171_KREM6)
            xCALDANOR7171.K7171_KREM7 = Trim(xCALDANOR7171.K7171_KREM7)
            xCALDANOR7171.K7171_KREM8 = Trim(xCALDANOR7171.K7171_KREM8)
            xCALDANOR7171.K7171_KREM9 = Trim(xCALDANOR7171.K7171_KREM9)
            xCALDANOR7171.K7171_KREM10 = Trim(xCALDANOR7171.K7171_KREM10)
            xCALDANOR7171.K7171_XCHK = Trim(xCALDANOR7171.K7171_XCHK)
            xCALDANOR7171.K7171_DEVP = Trim(xCALDANOR7171.K7171_DEVP)
            xCALDANOR7171.K7171_EDICODE = Trim(xCALDANOR7171.K7171_EDICODE)
            xCALDANOR7171.K7171_KCHK11 = Trim(xCALDANOR7171.K7171_KCHK11)
            xCALDANOR7171.K7171_KCHK12 = Trim(xCALDANOR7171.K7171_KCHK12)
            xCALDANOR7171.K7171_EName = Trim(xCALDANOR7171.K7171_EName)
            xCALDANOR7171.K7171_PROCESS = Trim(xCALDANOR7171.K7171_PROCESS)
            xCALDANOR7171.K7171_KCHK17 = Trim(xCALDANOR7171.K7171_KCHK17)
            xCALDANOR7171.K7171_KCHK14 = Trim(xCALDANOR7171.K7171_KCHK14)
            xCALDANOR7171.K7171_KCHK15 = Trim(xCALDANOR7171.K7171_KCHK15)
            xCALDANOR7171.K7171_KCHK16 = Trim(xCALDANOR7171.K7171_KCHK16)
            xCALDANOR7171.SCM_PRCCD = Trim(xCALDANOR7171.SCM_PRCCD)
            xCALDANOR7171.INS_DATE = Trim(xCALDANOR7171.INS_DATE)
            xCALDANOR7171.INS_SCODE = Trim(xCALDANOR7171.INS_SCODE)
            xCALDANOR7171.UP_DATE = Trim(xCALDANOR7171.UP_DATE)
            xCALDANOR7171.UP_SCODE = Trim(xCALDANOR7171.UP_SCODE)
            xCALDANOR7171.K1091 = Trim(xCALDANOR7171.K1091)
            xCALDANOR7171.ORDER_SHEET_SEPERATE = Trim(xCALDANOR7171.ORDER_SHEET_SEPERATE)
            xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME = Trim(xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME)
            xCALDANOR7171.ORDER_SHEET = Trim(xCALDANOR7171.ORDER_SHEET)
            xCALDANOR7171.ORDER_SHEET_NAME = Trim(xCALDANOR7171.ORDER_SHEET_NAME)
            xCALDANOR7171.ORDER_SHEET_DEPT = Trim(xCALDANOR7171.ORDER_SHEET_DEPT)
            xCALDANOR7171.ORDER_SHEET_DEPT_NAME = Trim(xCALDANOR7171.ORDER_SHEET_DEPT_NAME)
            xCALDANOR7171.K7171_KCHK18 = Trim(xCALDANOR7171.K7171_KCHK18)
            xCALDANOR7171.K7171_KCHK19 = Trim(xCALDANOR7171.K7171_KCHK19)
            xCALDANOR7171.K7171_KCHK20 = Trim(xCALDANOR7171.K7171_KCHK20)
            xCALDANOR7171.K7171_KCHK21 = Trim(xCALDANOR7171.K7171_KCHK21)
            xCALDANOR7171.K7171_KCHK22 = Trim(xCALDANOR7171.K7171_KCHK22)
            xCALDANOR7171.K7171_KCHK23 = Trim(xCALDANOR7171.K7171_KCHK23)
            xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN = Trim(xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN)

            ' Blank pass: any field that is empty after trimming becomes a single space. Example:
            ' a field holding "   " trims to "" and leaves as " ", while "AB" passes through
            ' unchanged. As a result, every column written by INSERT or UPDATE receives at least
            ' one character.
            If Trim(xCALDANOR7171.K7171_KSEL) = "" Then
                xCALDANOR7171.K7171_KSEL = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCODE) = "" Then
                xCALDANOR7171.K7171_KCODE = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_DEV) = "" Then
                xCALDANOR7171.K7171_DEV = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KNAME) = "" Then
                xCALDANOR7171.K7171_KNAME = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_ENAME1) = "" Then
                xCALDANOR7171.K7171_ENAME1 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_ENAME2) = "" Then
                xCALDANOR7171.K7171_ENAME2 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KSNAME) = "" Then
                xCALDANOR7171.K7171_KSNAME = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK1) = "" Then
                xCALDANOR7171.K7171_KCHK1 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK2) = "" Then
                xCALDANOR7171.K7171_KCHK2 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK3) = "" Then
                xCALDANOR7171.K7171_KCHK3 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK4) = "" Then
                xCALDANOR7171.K7171_KCHK4 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK5) = "" Then
                xCALDANOR7171.K7171_KCHK5 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK6) = "" Then
                xCALDANOR7171.K7171_KCHK6 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK7) = "" Then
                xCALDANOR7171.K7171_KCHK7 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK8) = "" Then
                xCALDANOR7171.K7171_KCHK8 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK9) = "" Then
                xCALDANOR7171.K7171_KCHK9 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK10) = "" Then
                xCALDANOR7171.K7171_KCHK10 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR1) = "" Then
                xCALDANOR7171.K7171_KCHR1 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR2) = "" Then
                xCALDANOR7171.K7171_KCHR2 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR3) = "" Then
                xCALDANOR7171.K7171_KCHR3 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR4) = "" Then
                xCALDANOR7171.K7171_KCHR4 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR5) = "" Then
                xCALDANOR7171.K7171_KCHR5 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR6) = "" Then
                xCALDANOR7171.K7171_KCHR6 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR7) = "" Then
                xCALDANOR7171.K7171_KCHR7 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR8) = "" Then
                xCALDANOR7171.K7171_KCHR8 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR9) = "" Then
                xCALDANOR7171.K7171_KCHR9 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHR10) = "" Then
                xCALDANOR7171.K7171_KCHR10 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK13) = "" Then
                xCALDANOR7171.K7171_KCHK13 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM1) = "" Then
                xCALDANOR7171.K7171_KREM1 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM2) = "" Then
                xCALDANOR7171.K7171_KREM2 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM3) = "" Then
                xCALDANOR7171.K7171_KREM3 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM4) = "" Then
                xCALDANOR7171.K7171_KREM4 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM5) = "" Then
                xCALDANOR7171.K7171_KREM5 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM6) = "" Then
                xCALDANOR7171.K7171_KREM6 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM7) = "" Then
                xCALDANOR7171.K7171_KREM7 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM8) = "" Then
                xCALDANOR7171.K7171_KREM8 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM9) = "" Then
                xCALDANOR7171.K7171_KREM9 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KREM10) = "" Then
                xCALDANOR7171.K7171_KREM10 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_XCHK) = "" Then
                xCALDANOR7171.K7171_XCHK = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_DEVP) = "" Then
                xCALDANOR7171.K7171_DEVP = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_EDICODE) = "" Then
                xCALDANOR7171.K7171_EDICODE = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK11) = "" Then
                xCALDANOR7171.K7171_KCHK11 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK12) = "" Then
                xCALDANOR7171.K7171_KCHK12 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_EName) = "" Then
                xCALDANOR7171.K7171_EName = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_PROCESS) = "" Then
                xCALDANOR7171.K7171_PROCESS = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK17) = "" Then
                xCALDANOR7171.K7171_KCHK17 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK14) = "" Then
                xCALDANOR7171.K7171_KCHK14 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK15) = "" Then
                xCALDANOR7171.K7171_KCHK15 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK16) = "" Then
                xCALDANOR7171.K7171_KCHK16 = Space(1)
            End If
            If Trim(xCALDANOR7171.SCM_PRCCD) = "" Then
                xCALDANOR7171.SCM_PRCCD = Space(1)
            End If
            If Trim(xCALDANOR7171.INS_DATE) = "" Then
                xCALDANOR7171.INS_DATE = Space(1)
            End If
            If Trim(xCALDANOR7171.INS_SCODE) = "" Then
                xCALDANOR7171.INS_SCODE = Space(1)
            End If
            If Trim(xCALDANOR7171.UP_DATE) = "" Then
                xCALDANOR7171.UP_DATE = Space(1)
            End If
            If Trim(xCALDANOR7171.UP_SCODE) = "" Then
                xCALDANOR7171.UP_SCODE = Space(1)
            End If
            If Trim(xCALDANOR7171.K1091) = "" Then
                xCALDANOR7171.K1091 = Space(1)
            End If
            If Trim(xCALDANOR7171.ORDER_SHEET_SEPERATE) = "" Then
                xCALDANOR7171.ORDER_SHEET_SEPERATE = Space(1)
            End If
            If Trim(xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME) = "" Then
                xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME = Space(1)
            End If
            If Trim(xCALDANOR7171.ORDER_SHEET) = "" Then
                xCALDANOR7171.ORDER_SHEET = Space(1)
            End If
            If Trim(xCALDANOR7171.ORDER_SHEET_NAME) = "" Then
                xCALDANOR7171.ORDER_SHEET_NAME = Space(1)
            End If
            If Trim(xCALDANOR7171.ORDER_SHEET_DEPT) = "" Then
                xCALDANOR7171.ORDER_SHEET_DEPT = Space(1)
            End If
            If Trim(xCALDANOR7171.ORDER_SHEET_DEPT_NAME) = "" Then
                xCALDANOR7171.ORDER_SHEET_DEPT_NAME = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK18) = "" Then
                xCALDANOR7171.K7171_KCHK18 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK19) = "" Then
                xCALDANOR7171.K7171_KCHK19 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK20) = "" Then
                xCALDANOR7171.K7171_KCHK20 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK21) = "" Then
                xCALDANOR7171.K7171_KCHK21 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK22) = "" Then
                xCALDANOR7171.K7171_KCHK22 = Space(1)
            End If
            If Trim(xCALDANOR7171.K7171_KCHK23) = "" Then
                xCALDANOR7171.K7171_KCHK23 = Space(1)
            End If
            If Trim(xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN) = "" Then
                xCALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN = Space(1)
            End If
        Catch ex As Exception
            ' If this handler ever runs, later fields may still be untrimmed or empty, and the
            ' caller goes on to build its SQL with them.
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row of an open data reader into D_CALDANOR7171. The caller must already
    ''' have called Read, as SEARCH does; this method never advances the reader. Columns are fetched
    ''' by name, so the result must contain every column listed here, while column order does not
    ''' matter.
    ''' </summary>
    Public Sub MOVE_CALDANOR7171(ByVal drCALDANOR7171 As SqlClient.SqlDataReader)
        Try
            ' Clearing first means a NULL column leaves its field as "", not the value from the
            ' previously loaded row.
            CLEAR_CALDANOR7171()

            ' Each column is copied only when it is not NULL. NULL columns keep the empty string
            ' set by the clear, so after a load a field holds either trimmed text or "".
            If IsDBNull(drCALDANOR7171!K7171_KSEL) = False Then
                ' Trim receives the column value as an Object and converts it to a String, so a
                ' numeric column arrives as its text form. Surrounding spaces, including the
                ' padding of fixed-width character columns, are removed.
                D_CALDANOR7171.K7171_KSEL = Trim(drCALDANOR7171!K7171_KSEL)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCODE) = False Then
                D_CALDANOR7171.K7171_KCODE = Trim(drCALDANOR7171!K7171_KCODE)
            End If
            If IsDBNull(drCALDANOR7171!K7171_DEV) = False Then
                D_CALDANOR7171.K7171_DEV = Trim(drCALDANOR7171!K7171_DEV)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KNAME) = False Then
                D_CALDANOR7171.K7171_KNAME = Trim(drCALDANOR7171!K7171_KNAME)
            End If
            If IsDBNull(drCALDANOR7171!K7171_ENAME1) = False Then
                D_CALDANOR7171.K7171_ENAME1 = Trim(drCALDANOR7171!K7171_ENAME1)
            End If
            If IsDBNull(drCALDANOR7171!K7171_ENAME2) = False Then
                D_CALDANOR7171.K7171_ENAME2 = Trim(drCALDANOR7171!K7171_ENAME2)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KSNAME) = False Then
                D_CALDANOR7171.K7171_KSNAME = Trim(drCALDANOR7171!K7171_KSNAME)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK1) = False Then
                D_CALDANOR7171.K7171_KCHK1 = Trim(drCALDANOR7171!K7171_KCHK1)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK2) = False Then
                D_CALDANOR7171.K7171_KCHK2 = Trim(drCALDANOR7171!K7171_KCHK2)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK3) = False Then
                D_CALDANOR7171.K7171_KCHK3 = Trim(drCALDANOR7171!K7171_KCHK3)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK4) = False Then
                D_CALDANOR7171.K7171_KCHK4 = Trim(drCALDANOR7171!K7171_KCHK4)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK5) = False Then
                D_CALDANOR7171.K7171_KCHK5 = Trim(drCALDANOR7171!K7171_KCHK5)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK6) = False Then
                D_CALDANOR7171.K7171_KCHK6 = Trim(drCALDANOR7171!K7171_KCHK6)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK7) = False Then
                D_CALDANOR7171.K7171_KCHK7 = Trim(drCALDANOR7171!K7171_KCHK7)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK8) = False Then
                D_CALDANOR7171.K7171_KCHK8 = Trim(drCALDANOR7171!K7171_KCHK8)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK9) = False Then
                D_CALDANOR7171.K7171_KCHK9 = Trim(drCALDANOR7171!K7171_KCHK9)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK10) = False Then
                D_CALDANOR7171.K7171_KCHK10 = Trim(drCALDANOR7171!K7171_KCHK10)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR1) = False Then
                D_CALDANOR7171.K7171_KCHR1 = Trim(drCALDANOR7171!K7171_KCHR1)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR2) = False Then
                D_CALDANOR7171.K7171_KCHR2 = Trim(drCALDANOR7171!K7171_KCHR2)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR3) = False Then
                D_CALDANOR7171.K7171_KCHR3 = Trim(drCALDANOR7171!K7171_KCHR3)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR4) = False Then
                D_CALDANOR7171.K7171_KCHR4 = Trim(drCALDANOR7171!K7171_KCHR4)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR5) = False Then
                D_CALDANOR7171.K7171_KCHR5 = Trim(drCALDANOR7171!K7171_KCHR5)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR6) = False Then
                D_CALDANOR7171.K7171_KCHR6 = Trim(drCALDANOR7171!K7171_KCHR6)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR7) = False Then
                D_CALDANOR7171.K7171_KCHR7 = Trim(drCALDANOR7171!K7171_KCHR7)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR8) = False Then
                D_CALDANOR7171.K7171_KCHR8 = Trim(drCALDANOR7171!K7171_KCHR8)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR9) = False Then
                D_CALDANOR7171.K7171_KCHR9 = Trim(drCALDANOR7171!K7171_KCHR9)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHR10) = False Then
                D_CALDANOR7171.K7171_KCHR10 = Trim(drCALDANOR7171!K7171_KCHR10)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK13) = False Then
                D_CALDANOR7171.K7171_KCHK13 = Trim(drCALDANOR7171!K7171_KCHK13)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM1) = False Then
                D_CALDANOR7171.K7171_KREM1 = Trim(drCALDANOR7171!K7171_KREM1)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM2) = False Then
                D_CALDANOR7171.K7171_KREM2 = Trim(drCALDANOR7171!K7171_KREM2)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM3) = False Then
                D_CALDANOR7171.K7171_KREM3 = Trim(drCALDANOR7171!K7171_KREM3)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM4) = False Then
                D_CALDANOR7171.K7171_KREM4 = Trim(drCALDANOR7171!K7171_KREM4)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM5) = False Then
                D_CALDANOR7171.K7171_KREM5 = Trim(drCALDANOR7171!K7171_KREM5)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM6) = False Then
                D_CALDANOR7171.K7171_KREM6 = Trim(drCALDANOR7171!K7171_KREM6)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM7) = False Then
                D_CALDANOR7171.K7171_KREM7 = Trim(drCALDANOR7171!K7171_KREM7)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM8) = False Then
                D_CALDANOR7171.K7171_KREM8 = Trim(drCALDANOR7171!K7171_KREM8)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM9) = False Then
                D_CALDANOR7171.K7171_KREM9 = Trim(drCALDANOR7171!K7171_KREM9)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KREM10) = False Then
                D_CALDANOR7171.K7171_KREM10 = Trim(drCALDANOR7171!K7171_KREM10)
            End If
            If IsDBNull(drCALDANOR7171!K7171_XCHK) = False Then
                D_CALDANOR7171.K7171_XCHK = Trim(drCALDANOR7171!K7171_XCHK)
            End If
            If IsDBNull(drCALDANOR7171!K7171_DEVP) = False Then
                D_CALDANOR7171.K7171_DEVP = Trim(drCALDANOR7171!K7171_DEVP)
            End If
            If IsDBNull(drCALDANOR7171!K7171_EDICODE) = False Then
                D_CALDANOR7171.K7171_EDICODE = Trim(drCALDANOR7171!K7171_EDICODE)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK11) = False Then
                D_CALDANOR7171.K7171_KCHK11 = Trim(drCALDANOR7171!K7171_KCHK11)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK12) = False Then
                D_CALDANOR7171.K7171_KCHK12 = Trim(drCALDANOR7171!K7171_KCHK12)
            End If
            If IsDBNull(drCALDANOR7171!K7171_EName) = False Then
                D_CALDANOR7171.K7171_EName = Trim(drCALDANOR7171!K7171_EName)
            End If
            If IsDBNull(drCALDANOR7171!K7171_PROCESS) = False Then
                D_CALDANOR7171.K7171_PROCESS = Trim(drCALDANOR7171!K7171_PROCESS)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK17) = False Then
                D_CALDANOR7171.K7171_KCHK17 = Trim(drCALDANOR7171!K7171_KCHK17)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK14) = False Then
                D_CALDANOR7171.K7171_KCHK14 = Trim(drCALDANOR7171!K7171_KCHK14)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK15) = False Then
                D_CALDANOR7171.K7171_KCHK15 = Trim(drCALDANOR7171!K7171_KCHK15)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK16) = False Then
                D_CALDANOR7171.K7171_KCHK16 = Trim(drCALDANOR7171!K7171_KCHK16)
            End If
            If IsDBNull(drCALDANOR7171!SCM_PRCCD) = False Then
                D_CALDANOR7171.SCM_PRCCD = Trim(drCALDANOR7171!SCM_PRCCD)
            End If
            ' If INS_DATE and UP_DATE are date columns, the conversion to String produces text in
            ' the current culture's date format. Code that parses these fields back must use the
            ' same culture.
            If IsDBNull(drCALDANOR7171!INS_DATE) = False Then
                D_CALDANOR7171.INS_DATE = Trim(drCALDANOR7171!INS_DATE)
            End If
            If IsDBNull(drCALDANOR7171!INS_SCODE) = False Then
                D_CALDANOR7171.INS_SCODE = Trim(drCALDANOR7171!INS_SCODE)
            End If
            If IsDBNull(drCALDANOR7171!UP_DATE) = False Then
                D_CALDANOR7171.UP_DATE = Trim(drCALDANOR7171!UP_DATE)
            End If
            If IsDBNull(drCALDANOR7171!UP_SCODE) = False Then
                D_CALDANOR7171.UP_SCODE = Trim(drCALDANOR7171!UP_SCODE)
            End If
            If IsDBNull(drCALDANOR7171!K1091) = False Then
                D_CALDANOR7171.K1091 = Trim(drCALDANOR7171!K1091)
            End If
            If IsDBNull(drCALDANOR7171!ORDER_SHEET_SEPERATE) = False Then
                D_CALDANOR7171.ORDER_SHEET_SEPERATE = Trim(drCALDANOR7171!ORDER_SHEET_SEPERATE)
            End If
            If IsDBNull(drCALDANOR7171!ORDER_SHEET_SEPERATE_NAME) = False Then
                D_CALDANOR7171.ORDER_SHEET_SEPERATE_NAME = Trim(drCALDANOR7171!ORDER_SHEET_SEPERATE_NAME)
            End If
            If IsDBNull(drCALDANOR7171!ORDER_SHEET) = False Then
                D_CALDANOR7171.ORDER_SHEET = Trim(drCALDANOR7171!ORDER_SHEET)
            End If
            If IsDBNull(drCALDANOR7171!ORDER_SHEET_NAME) = False Then
                D_CALDANOR7171.ORDER_SHEET_NAME = Trim(drCALDANOR7171!ORDER_SHEET_NAME)
            End If
            If IsDBNull(drCALDANOR7171!ORDER_SHEET_DEPT) = False Then
                D_CALDANOR7171.ORDER_SHEET_DEPT = Trim(drCALDANOR7171!ORDER_SHEET_DEPT)
            End If
            If IsDBNull(drCALDANOR7171!ORDER_SHEET_DEPT_NAME) = False Then
                D_CALDANOR7171.ORDER_SHEET_DEPT_NAME = Trim(drCALDANOR7171!ORDER_SHEET_DEPT_NAME)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK18) = False Then
                D_CALDANOR7171.K7171_KCHK18 = Trim(drCALDANOR7171!K7171_KCHK18)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK19) = False Then
                D_CALDANOR7171.K7171_KCHK19 = Trim(drCALDANOR7171!K7171_KCHK19)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK20) = False Then
                D_CALDANOR7171.K7171_KCHK20 = Trim(drCALDANOR7171!K7171_KCHK20)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK21) = False Then
                D_CALDANOR7171.K7171_KCHK21 = Trim(drCALDANOR7171!K7171_KCHK21)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK22) = False Then
                D_CALDANOR7171.K7171_KCHK22 = Trim(drCALDANOR7171!K7171_KCHK22)
            End If
            If IsDBNull(drCALDANOR7171!K7171_KCHK23) = False Then
                D_CALDANOR7171.K7171_KCHK23 = Trim(drCALDANOR7171!K7171_KCHK23)
            End If
            If IsDBNull(drCALDANOR7171!ORDER_SHEET_SEPERATE_NAME_VN) = False Then
                D_CALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN = Trim(drCALDANOR7171!ORDER_SHEET_SEPERATE_NAME_VN)
            End If
        Catch ex As Exception
            ' A missing column name or a failed conversion stops the copy at that column. Fields
            ' from that point on stay "", and callers such as SEARCH are not told.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload, but from a DataRow, for rows already held in a
    ''' DataTable. Each column is looked up by name on the row, so the table behind the row must
    ''' contain every column listed here.
    ''' </summary>
    Public Sub MOVE_CALDANOR7171(ByVal rCALDANOR7171 As DataRow)
        Try
            ' Clearing first keeps NULL columns in this row from showing values left over from an
            ' earlier load.
            CLEAR_CALDANOR7171()

            ' The same rule as the reader overload applies here: NULL stays "", and any other
            ' value is converted to a String and trimmed.
            If IsDBNull(rCALDANOR7171!K7171_KSEL) = False Then
                D_CALDANOR7171.K7171_KSEL = Trim(rCALDANOR7171!K7171_KSEL)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCODE) = False Then
                D_CALDANOR7171.K7171_KCODE = Trim(rCALDANOR7171!K7171_KCODE)
            End If
            If IsDBNull(rCALDANOR7171!K7171_DEV) = False Then
                D_CALDANOR7171.K7171_DEV = Trim(rCALDANOR7171!K7171_DEV)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KNAME) = False Then
                D_CALDANOR7171.K7171_KNAME = Trim(rCALDANOR7171!K7171_KNAME)
            End If
            If IsDBNull(rCALDANOR7171!K7171_ENAME1) = False Then
                D_CALDANOR7171.K7171_ENAME1 = Trim(rCALDANOR7171!K7171_ENAME1)
            End If
            If IsDBNull(rCALDANOR7171!K7171_ENAME2) = False Then
                D_CALDANOR7171.K7171_ENAME2 = Trim(rCALDANOR7171!K7171_ENAME2)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KSNAME) = False Then
                D_CALDANOR7171.K7171_KSNAME = Trim(rCALDANOR7171!K7171_KSNAME)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK1) = False Then
                D_CALDANOR7171.K7171_KCHK1 = Trim(rCALDANOR7171!K7171_KCHK1)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK2) = False Then
                D_CALDANOR7171.K7171_KCHK2 = Trim(rCALDANOR7171!K7171_KCHK2)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK3) = False Then
                D_CALDANOR7171.K7171_KCHK3 = Trim(rCALDANOR7171!K7171_KCHK3)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK4) = False Then
                D_CALDANOR7171.K7171_KCHK4 = Trim(rCALDANOR7171!K7171_KCHK4)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK5) = False Then
                D_CALDANOR7171.K7171_KCHK5 = Trim(rCALDANOR7171!K7171_KCHK5)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK6) = False Then
                D_CALDANOR7171.K7171_KCHK6 = Trim(rCALDANOR7171!K7171_KCHK6)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK7) = False Then
                D_CALDANOR7171.K7171_KCHK7 = Trim(rCALDANOR7171!K7171_KCHK7)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK8) = False Then
                D_CALDANOR7171.K7171_KCHK8 = Trim(rCALDANOR7171!K7171_KCHK8)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK9) = False Then
                D_CALDANOR7171.K7171_KCHK9 = Trim(rCALDANOR7171!K7171_KCHK9)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK10) = False Then
                D_CALDANOR7171.K7171_KCHK10 = Trim(rCALDANOR7171!K7171_KCHK10)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR1) = False Then
                D_CALDANOR7171.K7171_KCHR1 = Trim(rCALDANOR7171!K7171_KCHR1)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR2) = False Then
                D_CALDANOR7171.K7171_KCHR2 = Trim(rCALDANOR7171!K7171_KCHR2)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR3) = False Then
                D_CALDANOR7171.K7171_KCHR3 = Trim(rCALDANOR7171!K7171_KCHR3)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR4) = False Then
                D_CALDANOR7171.K7171_KCHR4 = Trim(rCALDANOR7171!K7171_KCHR4)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR5) = False Then
                D_CALDANOR7171.K7171_KCHR5 = Trim(rCALDANOR7171!K7171_KCHR5)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR6) = False Then
                D_CALDANOR7171.K7171_KCHR6 = Trim(rCALDANOR7171!K7171_KCHR6)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR7) = False Then
                D_CALDANOR7171.K7171_KCHR7 = Trim(rCALDANOR7171!K7171_KCHR7)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR8) = False Then
                D_CALDANOR7171.K7171_KCHR8 = Trim(rCALDANOR7171!K7171_KCHR8)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR9) = False Then
                D_CALDANOR7171.K7171_KCHR9 = Trim(rCALDANOR7171!K7171_KCHR9)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHR10) = False Then
                D_CALDANOR7171.K7171_KCHR10 = Trim(rCALDANOR7171!K7171_KCHR10)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK13) = False Then
                D_CALDANOR7171.K7171_KCHK13 = Trim(rCALDANOR7171!K7171_KCHK13)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM1) = False Then
                D_CALDANOR7171.K7171_KREM1 = Trim(rCALDANOR7171!K7171_KREM1)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM2) = False Then
                D_CALDANOR7171.K7171_KREM2 = Trim(rCALDANOR7171!K7171_KREM2)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM3) = False Then
                D_CALDANOR7171.K7171_KREM3 = Trim(rCALDANOR7171!K7171_KREM3)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM4) = False Then
                D_CALDANOR7171.K7171_KREM4 = Trim(rCALDANOR7171!K7171_KREM4)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM5) = False Then
                D_CALDANOR7171.K7171_KREM5 = Trim(rCALDANOR7171!K7171_KREM5)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM6) = False Then
                D_CALDANOR7171.K7171_KREM6 = Trim(rCALDANOR7171!K7171_KREM6)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM7) = False Then
                D_CALDANOR7171.K7171_KREM7 = Trim(rCALDANOR7171!K7171_KREM7)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM8) = False Then
                D_CALDANOR7171.K7171_KREM8 = Trim(rCALDANOR7171!K7171_KREM8)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM9) = False Then
                D_CALDANOR7171.K7171_KREM9 = Trim(rCALDANOR7171!K7171_KREM9)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KREM10) = False Then
                D_CALDANOR7171.K7171_KREM10 = Trim(rCALDANOR7171!K7171_KREM10)
            End If
            If IsDBNull(rCALDANOR7171!K7171_XCHK) = False Then
                D_CALDANOR7171.K7171_XCHK = Trim(rCALDANOR7171!K7171_XCHK)
            End If
            If IsDBNull(rCALDANOR7171!K7171_DEVP) = False Then
                D_CALDANOR7171.K7171_DEVP = Trim(rCALDANOR7171!K7171_DEVP)
            End If
            If IsDBNull(rCALDANOR7171!K7171_EDICODE) = False Then
                D_CALDANOR7171.K7171_EDICODE = Trim(rCALDANOR7171!K7171_EDICODE)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK11) = False Then
                D_CALDANOR7171.K7171_KCHK11 = Trim(rCALDANOR7171!K7171_KCHK11)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK12) = False Then
                D_CALDANOR7171.K7171_KCHK12 = Trim(rCALDANOR7171!K7171_KCHK12)
            End If
            If IsDBNull(rCALDANOR7171!K7171_EName) = False Then
                D_CALDANOR7171.K7171_EName = Trim(rCALDANOR7171!K7171_EName)
            End If
            If IsDBNull(rCALDANOR7171!K7171_PROCESS) = False Then
                D_CALDANOR7171.K7171_PROCESS = Trim(rCALDANOR7171!K7171_PROCESS)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK17) = False Then
                D_CALDANOR7171.K7171_KCHK17 = Trim(rCALDANOR7171!K7171_KCHK17)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK14) = False Then
                D_CALDANOR7171.K7171_KCHK14 = Trim(rCALDANOR7171!K7171_KCHK14)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK15) = False Then
                D_CALDANOR7171.K7171_KCHK15 = Trim(rCALDANOR7171!K7171_KCHK15)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK16) = False Then
                D_CALDANOR7171.K7171_KCHK16 = Trim(rCALDANOR7171!K7171_KCHK16)
            End If
            If IsDBNull(rCALDANOR7171!SCM_PRCCD) = False Then
                D_CALDANOR7171.SCM_PRCCD = Trim(rCALDANOR7171!SCM_PRCCD)
            End If
            ' If INS_DATE is a date column, it becomes text in the current culture's format, the
            ' same as the reader overload.
            If IsDBNull(rCALDANOR7171!INS_DATE) = False Then
                D_CALDANOR7171.INS_DATE = Trim(rCALDANOR7171!INS_DATE)
            End If
            If IsDBNull(rCALDANOR7171!INS_SCODE) = False Then
                D_CALDANOR7171.INS_SCODE = Trim(rCALDANOR7171!INS_SCODE)
            End If
            If IsDBNull(rCALDANOR7171!UP_DATE) = False Then
                D_CALDANOR7171.UP_DATE = Trim(rCALDANOR7171!UP_DATE)
            End If
            If IsDBNull(rCALDANOR7171!UP_SCODE) = False Then
                D_CALDANOR7171.UP_SCODE = Trim(rCALDANOR7171!UP_SCODE)
            End If
            If IsDBNull(rCALDANOR7171!K1091) = False Then
                D_CALDANOR7171.K1091 = Trim(rCALDANOR7171!K1091)
            End If
            If IsDBNull(rCALDANOR7171!ORDER_SHEET_SEPERATE) = False Then
                D_CALDANOR7171.ORDER_SHEET_SEPERATE = Trim(rCALDANOR7171!ORDER_SHEET_SEPERATE)
            End If
            If IsDBNull(rCALDANOR7171!ORDER_SHEET_SEPERATE_NAME) = False Then
                D_CALDANOR7171.ORDER_SHEET_SEPERATE_NAME = Trim(rCALDANOR7171!ORDER_SHEET_SEPERATE_NAME)
            End If
            If IsDBNull(rCALDANOR7171!ORDER_SHEET) = False Then
                D_CALDANOR7171.ORDER_SHEET = Trim(rCALDANOR7171!ORDER_SHEET)
            End If
            If IsDBNull(rCALDANOR7171!ORDER_SHEET_NAME) = False Then
                D_CALDANOR7171.ORDER_SHEET_NAME = Trim(rCALDANOR7171!ORDER_SHEET_NAME)
            End If
            If IsDBNull(rCALDANOR7171!ORDER_SHEET_DEPT) = False Then
                D_CALDANOR7171.ORDER_SHEET_DEPT = Trim(rCALDANOR7171!ORDER_SHEET_DEPT)
            End If
            If IsDBNull(rCALDANOR7171!ORDER_SHEET_DEPT_NAME) = False Then
                D_CALDANOR7171.ORDER_SHEET_DEPT_NAME = Trim(rCALDANOR7171!ORDER_SHEET_DEPT_NAME)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK18) = False Then
                D_CALDANOR7171.K7171_KCHK18 = Trim(rCALDANOR7171!K7171_KCHK18)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK19) = False Then
                D_CALDANOR7171.K7171_KCHK19 = Trim(rCALDANOR7171!K7171_KCHK19)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK20) = False Then
                D_CALDANOR7171.K7171_KCHK20 = Trim(rCALDANOR7171!K7171_KCHK20)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK21) = False Then
                D_CALDANOR7171.K7171_KCHK21 = Trim(rCALDANOR7171!K7171_KCHK21)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK22) = False Then
                D_CALDANOR7171.K7171_KCHK22 = Trim(rCALDANOR7171!K7171_KCHK22)
            End If
            If IsDBNull(rCALDANOR7171!K7171_KCHK23) = False Then
                D_CALDANOR7171.K7171_KCHK23 = Trim(rCALDANOR7171!K7171_KCHK23)
            End If
            If IsDBNull(rCALDANOR7171!ORDER_SHEET_SEPERATE_NAME_VN) = False Then
                D_CALDANOR7171.ORDER_SHEET_SEPERATE_NAME_VN = Trim(rCALDANOR7171!ORDER_SHEET_SEPERATE_NAME_VN)
            End If
        Catch ex As Exception
            ' If any column is missing from the row, the fields from that column onward stay "",
            ' and the caller only sees this message.
            MsgBox(ex.Message, , "MOVE_CALDANOR7171")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows in T_CALDANOR7171, or only the rows selected by Condition when
    ''' CondUse is True. Returns -1 after an error message. Condition is appended after the table
    ''' name, so it must begin with WHERE. Example: COUNT_CALDANOR7171(True, "WHERE K7171_KSEL =
    ''' '1'") counts one selector's codes.
    ''' </summary>
    Public Function COUNT_CALDANOR7171(ByVal CondUse As Boolean, _
                        Optional ByVal Condition As String = "") As Integer
        Try
            Dim SQL As String
            If CondUse = True Then
                ' COUNT(*) already yields 0 for no matching rows. ISNULL only guards the value
                ' before it reaches the DBNull test below.
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_CALDANOR7171 " & Condition
            Else
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_CALDANOR7171 "
            End If

            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            ' ExecuteScalar runs here and again in the Else branch, so the query reaches the
            ' server twice and the returned number comes from the second run.
            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return -1
            Else
                ' The scalar is an Object and is converted to the declared Integer return type on
                ' the way out.
                Return SQLCMD.ExecuteScalar
            End If
        Catch ex As Exception
            ' -1 marks failure, which cannot be confused with a real count because counts are
            ' never negative.
            MsgBox(ex.Message, , "COUNT_CALDANOR7171")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the largest value of Field, optionally filtered by Condition, as an untyped Object
    ''' because no return type is declared. Field is placed inside MAX( ) as raw SQL, so it can be
    ''' any column name or expression of T_CALDANOR7171.
    ''' </summary>
    Public Function MAX_CALDANOR7171(ByVal Field As String, _
                       Optional ByVal Condition As String = "")
        Try
            ' ISNULL turns the NULL that MAX yields on no matching rows into '0', converted by the
            ' server to the column's type. Example: on an empty table, MAX of a character column
            ' returns "0", and MAX of an integer column returns 0.
            Dim SQL As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_CALDANOR7171 " & Condition
            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            ' The query runs twice, once for this test and once for the returned value in the Else
            ' branch.
            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return "0"
            Else
                Return SQLCMD.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_CALDANOR7171")
            ' Unlike the other methods here, the error is shown and then passed on, so callers of
            ' MAX must handle the exception themselves.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the smallest value of Field, optionally filtered by Condition, as an untyped Object.
    ''' It follows the same rules as MAX: Field and Condition are raw SQL, and no matching rows
    ''' gives '0' in the column's type.
    ''' </summary>
    Public Function MIN_CALDANOR7171(ByVal Field As String, _
                       Optional ByVal Condition As String = "")
        Try
            ' ISNULL supplies '0' when no row matches, so an empty result and a real minimum of
            ' zero return the same value.
            Dim SQL As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_CALDANOR7171 " & Condition
            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            ' As in COUNT and MAX, ExecuteScalar runs once for this test and again for the
            ' returned value.
            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return "0"
            Else
                Return SQLCMD.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_CALDANOR7171")
            ' Failures also return "0" after the message, so the caller cannot distinguish an
            ' error from a genuine minimum of 0 without watching for the message box.
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Returns the total of Field over the rows selected by Condition, converted to Integer. It
    ''' returns 0 for no matching rows and 0 after an error message. Field must be a numeric column
    ''' or expression, because a character column makes SUM fail and the method return 0.
    ''' </summary>
    Public Function SUM_CALDANOR7171(ByVal Field As String, _
                       Optional ByVal Condition As String = "") As Integer
        Try
            ' ISNULL gives '0' when no row matches, which the server converts to the numeric type
            ' of the sum.
            Dim SQL As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_CALDANOR7171 " & Condition
            Dim SQLCMD As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return 0
            Else
                ' The Object is converted to Integer with VB's rounding to the nearest even
                ' number, so a total of 12.5 returns 12 and 13.5 returns 14. A total beyond the
                ' Integer range throws, which the Catch turns into 0.
                Return SQLCMD.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_CALDANOR7171")
            ' Zero is returned both for real empty totals and for failures; only the message box
            ' distinguishes them.
            Return 0
        End Try
    End Function

End Module
