Option Strict Off
Option Explicit On
''' <summary>
''' Reads and writes rows of the T_PGLIST table through SqlClient commands and keeps one current
''' record in the module-wide D_PGLIST structure. When a SEARCH_PGLIST overload finds rows, it
''' passes the first row to MOVE_PGLIST, which resets D_PGLIST through CLEAR_PGLIST and copies each
''' non-null column into it, trimmed. When no row matches, the overload clears D_PGLIST and returns
''' False, so callers must check the result before they read the structure. INSERT_PGLIST and
''' UPDATE_PGLIST first normalize their own copy of the record with NULL_ZERO, while DELETE_PGLIST
''' uses the values as given. Every routine catches its own exceptions and shows the message in a
''' message box; the functions then return a fallback value, except MAX_PGLIST, which rethrows.
''' </summary>
Module T_PGLIST
    '****************************************************************************************
    ' Table: T_PGLIST
    '****************************************************************************************
    Structure T_PGLIST_AREA
        ''' <summary>
        ''' Every column is held as a String, SORT included, so numeric columns read from the
        ''' database arrive here as their text form.
        ''' </summary>
        Dim POTCD As String
        Dim TEAM As String
        Dim GRPCD_MENU As String
        Dim PRGTAG As String
        Dim PRGNAME_K As String
        Dim PRGNODE As String
        Dim SORT As String
        Dim XCHK As String
    End Structure
    ''' <summary>
    ''' This is the single shared current record. The SEARCH and MOVE routines overwrite it and
    ''' CLEAR_PGLIST blanks it, so a second search replaces whatever an earlier caller loaded.
    ''' </summary>
    Public D_PGLIST As T_PGLIST_AREA
    '****************************************************************************************
    '   함수 : SEARCH_PGLIST
    '****************************************************************************************
    Public Function SEARCH_PGLIST(ByVal GRPCD_MENU As String) As Boolean
        ' Only the first row in SORT order is loaded into D_PGLIST, even when several rows share
        ' the menu group. The result is True if at least one row matched.
        Try
            Dim SQL As String = " SELECT * FROM T_PGLIST " & vbNewLine
            SQL = SQL & " WHERE GRPCD_MENU		 = @GRPCD_MENU " & vbNewLine
            SQL = SQL & " ORDER BY SORT " & vbNewLine
            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            ' A Nothing argument is sent as an empty string, so it matches rows whose GRPCD_MENU
            ' is empty rather than failing.
            cmdSQL.Parameters.AddWithValue("@GRPCD_MENU", If(GRPCD_MENU, ""))
            Using drSQL As SqlClient.SqlDataReader = cmdSQL.ExecuteReader()

            ' Clearing here stops a failed search from leaving the previous record in D_PGLIST. A
            ' caller that gets False therefore sees all eight fields as empty strings.
            If drSQL.HasRows = False Then
                CLEAR_PGLIST()
                drSQL.Close()
                Return False
            End If

            ' The reader is positioned on the first row before MOVE_PGLIST, because MOVE_PGLIST
            ' reads columns by name from the current row.
            drSQL.Read()
            MOVE_PGLIST(drSQL)
            drSQL.Close()
            Return True
            End Using
        Catch ex As Exception
            ' If the query itself throws, D_PGLIST is left untouched, unlike the no-rows path,
            ' which clears it.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_PGLIST")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Condition is inserted word for word between the table name and ORDER BY. It must therefore
    ''' start with its own WHERE clause and must not contain an ORDER BY. When CondUse is False,
    ''' Condition is ignored and the first row of the whole table by SORT is loaded.
    ''' </summary>
    Public Function SEARCH_PGLIST(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Dim SQL As String
        Try
            If CondUse = True Then
                SQL = " SELECT * FROM T_PGLIST " & Condition
                SQL = SQL & " ORDER BY SORT " & vbNewLine
            Else
                SQL = " SELECT * FROM T_PGLIST "
                SQL = SQL & " ORDER BY SORT " & vbNewLine
            End If


            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            Using drSQL As SqlClient.SqlDataReader = cmdSQL.ExecuteReader()

            If drSQL.HasRows = False Then
                CLEAR_PGLIST()
                drSQL.Close()
                Return False
            End If

            drSQL.Read()
            MOVE_PGLIST(drSQL)
            drSQL.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_PGLIST")
            Return False
        End Try
    End Function

    '****************************************************************************************
    '   함수 : SEARCH_PGLIST
    '****************************************************************************************
    Public Function SEARCH_PGLIST(ByVal GRPCD_MENU As String, ByVal PRGNODE As String, ByVal SORT1 As String, ByVal SORT2 As String) As Boolean

        Try
            ' This query joins to T_PGLIST_RPT_BASIC and takes PRGTAG, PRGNODE and SORT from that
            ' table. It builds a display name PRGNAME_K instead of reading the stored one.
            Dim SQL As String = " SELECT TOP 1 A.POTCD, A.TEAM, A.GRPCD_MENU, B.PRGTAG, B.MENUNO, "
            ' Menu number and report number are added only when they are non-empty. For example,
            ' MENUNO '3', PRGNAME 'Sales' and RPTNO 'R1' give '3. Sales(R1)'. With no RPTNO the
            ' result is '3. Sales', with only RPTNO it is 'Sales(R1)', and otherwise it is PRGNAME
            ' alone.
            SQL = SQL & " CASE WHEN MENUNO <> '' AND RPTNO <> '' THEN MENUNO + '. ' + PRGNAME + '(' + RPTNO + ')'" & vbNewLine &
                "						  WHEN MENUNO <> '' THEN MENUNO + '. ' + PRGNAME" & vbNewLine &
                "						  WHEN RPTNO <> '' THEN PRGNAME + '(' + RPTNO + ')'" & vbNewLine &
                "						  ELSE PRGNAME" & vbNewLine &
                "						  END AS PRGNAME_K, B.PRGNAME, B.RPTNO, B.PRGNODE, B.SORT, A.XCHK " & vbNewLine
            ' The selected columns include every name MOVE_PGLIST looks up. The extra MENUNO,
            ' PRGNAME and RPTNO columns are read back by no routine here.
            SQL = SQL & " FROM T_PGLIST A JOIN T_PGLIST_RPT_BASIC B on A.PRGTAG = B.PRGTAG " & vbNewLine
            SQL = SQL & " WHERE GRPCD_MENU	= @GRPCD_MENU " & vbNewLine
            SQL = SQL & " AND B.PRGNODE		= @PRGNODE " & vbNewLine
            ' Both SORT bounds are exclusive. With SORT1 '10' and SORT2 '20', rows whose SORT
            ' equals 10 or 20 are skipped, and TOP 1 with ORDER BY B.SORT picks the lowest value
            ' in between.
            SQL = SQL & " AND B.SORT			> @SORT1 " & vbNewLine
            SQL = SQL & " AND B.SORT			< @SORT2 " & vbNewLine
            SQL = SQL & " ORDER BY B.SORT " & vbNewLine

            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            cmdSQL.Parameters.AddWithValue("@GRPCD_MENU", If(GRPCD_MENU, ""))
            cmdSQL.Parameters.AddWithValue("@PRGNODE", If(PRGNODE, ""))
            cmdSQL.Parameters.AddWithValue("@SORT1", If(SORT1, ""))
            cmdSQL.Parameters.AddWithValue("@SORT2", If(SORT2, ""))
            Using drSQL As SqlClient.SqlDataReader = cmdSQL.ExecuteReader()

            If drSQL.HasRows = False Then
                CLEAR_PGLIST()
                drSQL.Close()
                Return False
            End If

            drSQL.Read()
            MOVE_PGLIST(drSQL)
            drSQL.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_PGLIST")
            Return False
        End Try
    End Function
    '****************************************************************************************
    '   함수 : INSERT_PGLIST
    '****************************************************************************************
    Public Function INSERT_PGLIST(ByVal zPGLIST As T_PGLIST_AREA) As Integer
        Try
            ' NULL_ZERO changes only this procedure's copy, because the structure was passed
            ' ByVal; the caller's record keeps its original values. After this call no field is
            ' Nothing, and blank fields hold a single space, or 0 for SORT.
            NULL_ZERO(zPGLIST)

            Dim SQL As String = " INSERT INTO T_PGLIST " & vbNewLine
            SQL = SQL & " ( " & vbNewLine
            ' POTCD and TEAM are normalized but not written, so the insert leaves those two
            ' columns to the table's defaults.
            SQL = SQL & " GRPCD_MENU," & vbNewLine
            SQL = SQL & " PRGTAG," & vbNewLine
            SQL = SQL & " PRGNAME_K," & vbNewLine
            SQL = SQL & " PRGNODE, " & vbNewLine
            SQL = SQL & " SORT, " & vbNewLine
            SQL = SQL & " XCHK " & vbNewLine
            SQL = SQL & " ) VALUES ( " & vbNewLine
            SQL = SQL & "  @GRPCD_MENU,  " & vbNewLine
            SQL = SQL & "  @PRGTAG, " & vbNewLine
            SQL = SQL & "  @PRGNAME_K, " & vbNewLine
            SQL = SQL & "  @PRGNODE, " & vbNewLine
            SQL = SQL & "   @SORT , " & vbNewLine
            SQL = SQL & "  @XCHK  " & vbNewLine
            SQL = SQL & " ) "

            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            cmdSQL.Parameters.AddWithValue("@GRPCD_MENU", If(zPGLIST.GRPCD_MENU, ""))
            cmdSQL.Parameters.AddWithValue("@PRGTAG", If(zPGLIST.PRGTAG, ""))
            cmdSQL.Parameters.AddWithValue("@PRGNAME_K", If(zPGLIST.PRGNAME_K, ""))
            cmdSQL.Parameters.AddWithValue("@PRGNODE", If(zPGLIST.PRGNODE, ""))
            cmdSQL.Parameters.AddWithValue("@SORT", If(zPGLIST.SORT, ""))
            cmdSQL.Parameters.AddWithValue("@XCHK", If(zPGLIST.XCHK, ""))
            ' The return value is the affected-row count from ExecuteNonQuery, normally 1. The
            ' value -1 from the handler below marks an error.
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_PGLIST")
            Return -1
        End Try
    End Function

    '****************************************************************************************
    '   함수 : UPDATE_PGLIST
    '****************************************************************************************
    Public Function UPDATE_PGLIST(ByVal zPGLIST As T_PGLIST_AREA) As Integer
        Try
            NULL_ZERO(zPGLIST)

            Dim SQL As String = " UPDATE T_PGLIST SET " & vbNewLine
            ' XCHK is the only column changed. GRPCD_MENU plus PRGTAG act as the row key, and a
            ' blank key has already become a single space through NULL_ZERO.
            SQL = SQL & "   XCHK			= @XCHK " & vbNewLine
            SQL = SQL & " WHERE GRPCD_MENU	= @GRPCD_MENU " & vbNewLine
            SQL = SQL & " AND PRGTAG		= @PRGTAG " & vbNewLine

            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            cmdSQL.Parameters.AddWithValue("@XCHK", If(zPGLIST.XCHK, ""))
            cmdSQL.Parameters.AddWithValue("@GRPCD_MENU", If(zPGLIST.GRPCD_MENU, ""))
            cmdSQL.Parameters.AddWithValue("@PRGTAG", If(zPGLIST.PRGTAG, ""))
            ' The return value is the number of rows updated. It is 0 when no row has that key
            ' pair, and -1 when an exception occurred.
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_PGLIST")
            Return -1
        End Try
    End Function

    '****************************************************************************************
    '   함수 : DELETE_PGLIST
    '****************************************************************************************
    Public Function DELETE_PGLIST(ByVal zPGLIST As T_PGLIST_AREA) As Integer
        Try
            ' Unlike insert and update, no NULL_ZERO step runs here, so key values are sent
            ' untrimmed and Nothing becomes an empty string.
            Dim SQL As String = " DELETE FROM T_PGLIST " & vbNewLine
            SQL = SQL & " WHERE GRPCD_MENU	= @GRPCD_MENU " & vbNewLine
            SQL = SQL & " AND PRGTAG		= @PRGTAG " & vbNewLine

            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            cmdSQL.Parameters.AddWithValue("@GRPCD_MENU", If(zPGLIST.GRPCD_MENU, ""))
            cmdSQL.Parameters.AddWithValue("@PRGTAG", If(zPGLIST.PRGTAG, ""))
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_PGLIST")
            Return -1
        End Try
    End Function

    Public Function DELETE_PGLIST(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Dim SQL As String
        Try
            ' With CondUse False this deletes every row of T_PGLIST, whatever Condition holds.
            ' With CondUse True, Condition is appended unchanged and must supply the WHERE
            ' keyword.
            If CondUse = True Then
                SQL = " DELETE FROM T_PGLIST " & Condition
            Else
                SQL = " DELETE FROM T_PGLIST "
            End If

            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            ' The return value is the deleted-row count, or -1 after an error.
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_PGLIST")
            Return -1
        End Try
    End Function
    '****************************************************************************************
    '   클리어 : CLEAR_PGLIST
    '****************************************************************************************
    Public Sub CLEAR_PGLIST()
        Try
            ' Fields are reset to empty strings, not to the single spaces NULL_ZERO uses, so a
            ' cleared record and a normalized blank one compare differently.
            D_PGLIST.POTCD = ""
            D_PGLIST.TEAM = ""
            D_PGLIST.GRPCD_MENU = ""
            D_PGLIST.PRGTAG = ""
            D_PGLIST.PRGNAME_K = ""
            D_PGLIST.PRGNODE = ""
            D_PGLIST.SORT = ""
            D_PGLIST.XCHK = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_PGLIST")
        End Try
    End Sub

    '****************************************************************************************
    '   Null -> Blank
    '****************************************************************************************
    Private Sub NULL_ZERO(ByRef xPGLIST As T_PGLIST_AREA)
        Try
            ' Trim turns Nothing into an empty string, so every field is non-null from this point
            ' on. For example, "  A1 " becomes "A1".
            xPGLIST.POTCD = Trim(xPGLIST.POTCD)
            xPGLIST.TEAM = Trim(xPGLIST.TEAM)
            xPGLIST.GRPCD_MENU = Trim(xPGLIST.GRPCD_MENU)
            xPGLIST.PRGTAG = Trim(xPGLIST.PRGTAG)
            xPGLIST.PRGNAME_K = Trim(xPGLIST.PRGNAME_K)
            xPGLIST.PRGNODE = Trim(xPGLIST.PRGNODE)
            xPGLIST.SORT = Trim(xPGLIST.SORT)
            xPGLIST.XCHK = Trim(xPGLIST.XCHK)


            ' Blank text fields are replaced by one space. For example, "   " trims to "" and is
            ' then stored as " ", so the insert never writes an empty string for these columns.
            If Trim(xPGLIST.POTCD) = "" Then
                xPGLIST.POTCD = Space(1)
            End If

            If Trim(xPGLIST.TEAM) = "" Then
                xPGLIST.TEAM = Space(1)
            End If

            If Trim(xPGLIST.GRPCD_MENU) = "" Then
                xPGLIST.GRPCD_MENU = Space(1)
            End If

            If Trim(xPGLIST.PRGTAG) = "" Then
                xPGLIST.PRGTAG = Space(1)
            End If

            If Trim(xPGLIST.PRGNAME_K) = "" Then
                xPGLIST.PRGNAME_K = Space(1)
            End If

            If Trim(xPGLIST.PRGNODE) = "" Then
                xPGLIST.PRGNODE = Space(1)
            End If

            If Trim(xPGLIST.SORT) = "" Then
                ' With Option Strict Off, the integer 0 is converted to the string "0" before it
                ' is stored in the String field SORT.
                xPGLIST.SORT = 0
            End If

            If Trim(xPGLIST.XCHK) = "" Then
                xPGLIST.XCHK = Space(1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub

    '****************************************************************************************
    '   함수 : MOVE_PGLIST
    '   파라메타 정보
    '       1. SqlDataReader
    '****************************************************************************************
    Public Sub MOVE_PGLIST(ByVal drPGLIST As SqlClient.SqlDataReader)
        Try
            ' Clearing first guarantees that any column holding DBNull ends up as an empty string,
            ' not as a value left over from the previous record.
            CLEAR_PGLIST()
            ' The reader must already be on a row, and every one of the eight column names must
            ' exist in the result set. A missing column raises an exception that the handler below
            ' reports, leaving the fields filled up to that point.
            If IsDBNull(drPGLIST("POTCD")) = False Then
                ' With Option Strict Off, Trim converts the column object to text, so a numeric
                ' value such as 5 is stored as "5".
                D_PGLIST.POTCD = Trim(drPGLIST("POTCD"))
            End If

            If IsDBNull(drPGLIST("TEAM")) = False Then
                D_PGLIST.TEAM = Trim(drPGLIST("TEAM"))
            End If

            If IsDBNull(drPGLIST("GRPCD_MENU")) = False Then
                D_PGLIST.GRPCD_MENU = Trim(drPGLIST("GRPCD_MENU"))
            End If

            If IsDBNull(drPGLIST("PRGTAG")) = False Then
                D_PGLIST.PRGTAG = Trim(drPGLIST("PRGTAG"))
            End If

            If IsDBNull(drPGLIST("PRGNAME_K")) = False Then
                D_PGLIST.PRGNAME_K = Trim(drPGLIST("PRGNAME_K"))
            End If

            If IsDBNull(drPGLIST("PRGNODE")) = False Then
                D_PGLIST.PRGNODE = Trim(drPGLIST("PRGNODE"))
            End If

            If IsDBNull(drPGLIST("SORT")) = False Then
                D_PGLIST.SORT = Trim(drPGLIST("SORT"))
            End If

            If IsDBNull(drPGLIST("XCHK")) = False Then
                D_PGLIST.XCHK = Trim(drPGLIST("XCHK"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' This overload does the same field-by-field copy for a row that is already loaded in a
    ''' DataTable, so no open reader is needed.
    ''' </summary>
    Public Sub MOVE_PGLIST(ByVal rPGLIST As DataRow)
        Try
            CLEAR_PGLIST()
            If IsDBNull(rPGLIST("POTCD")) = False Then
                D_PGLIST.POTCD = Trim(rPGLIST("POTCD"))
            End If

            If IsDBNull(rPGLIST("TEAM")) = False Then
                D_PGLIST.TEAM = Trim(rPGLIST("TEAM"))
            End If

            If IsDBNull(rPGLIST("GRPCD_MENU")) = False Then
                D_PGLIST.GRPCD_MENU = Trim(rPGLIST("GRPCD_MENU"))
            End If

            If IsDBNull(rPGLIST("PRGTAG")) = False Then
                D_PGLIST.PRGTAG = Trim(rPGLIST("PRGTAG"))
            End If

            If IsDBNull(rPGLIST("PRGNAME_K")) = False Then
                D_PGLIST.PRGNAME_K = Trim(rPGLIST("PRGNAME_K"))
            End If

            If IsDBNull(rPGLIST("PRGNODE")) = False Then
                D_PGLIST.PRGNODE = Trim(rPGLIST("PRGNODE"))
            End If

            If IsDBNull(rPGLIST("SORT")) = False Then
                D_PGLIST.SORT = Trim(rPGLIST("SORT"))
            End If

            If IsDBNull(rPGLIST("XCHK")) = False Then
                D_PGLIST.XCHK = Trim(rPGLIST("XCHK"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_PGLIST")
        End Try
    End Sub
    '****************************************************************************************
    '   Function : COUNT_PGLIST
    '****************************************************************************************
    Public Function COUNT_PGLIST(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Dim SQL As String
        Try
            If CondUse = True Then
                ' COUNT(*) returns 0 rather than NULL for an empty match, so the DBNull branch
                ' below is reached only if the query yields no value at all. Condition must begin
                ' with WHERE, as in the other condition overloads.
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_PGLIST " & Condition
            Else
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_PGLIST "
            End If

            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return -1
            Else
                ' The scalar is an Object and is converted to Integer implicitly under Option
                ' Strict Off.
                Return cmdSQL.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "COUNT_PGLIST")
            Return -1
        End Try
    End Function
    '****************************************************************************************
    '   Function : MAX_PGLIST
    '****************************************************************************************
    Public Function MAX_PGLIST(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            ' Field is inserted into the SQL as a column expression, not as a parameter, so it
            ' must be a valid expression on T_PGLIST. When no row matches, MAX yields NULL and
            ' ISNULL replaces it with '0'.
            Dim SQL As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PGLIST " & Condition
            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return "0"
            Else
                Return cmdSQL.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MAX_PGLIST")
            ' After showing the message, the exception is rethrown to the caller. MIN_PGLIST
            ' instead returns "0" on error.
            Throw
        End Try
    End Function

    '****************************************************************************************
    '   Function : MIN_PGLIST
    '****************************************************************************************
    Public Function MIN_PGLIST(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            ' This works like MAX_PGLIST: the same Field and Condition rules apply, and '0' comes
            ' back when no row matches.
            Dim SQL As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PGLIST " & Condition
            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return "0"
            Else
                Return cmdSQL.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MIN_PGLIST")
            Return "0"
        End Try
    End Function

    '****************************************************************************************
    '   Function : SUM_PGLIST
    '****************************************************************************************
    Public Function SUM_PGLIST(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Try
            ' The sum is returned as an Integer through implicit conversion, so a sum of 0 and an
            ' error both show up as 0 to the caller.
            Dim SQL As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PGLIST " & Condition
            Dim cmdSQL As New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return 0
            Else
                Return cmdSQL.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SUM_PGLIST")
            Return 0
        End Try
    End Function
End Module
