Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' Keeps one record of the T_BASIC table in the shared structure D_BASIC, and reads, writes,
''' deletes and aggregates rows of that table through the connection cn, which must already be open.
''' SEARCH_BASIC fills D_BASIC from the first matching row by way of MOVE_BASIC, and clears it with
''' CLEAR_BASIC when nothing matches, so callers check the Boolean and then read D_BASIC.
''' INSERT_BASIC and UPDATE_BASIC normalise a copy of the caller's structure with NULL_ZERO and bind
''' it with ADD_PARAM_BASIC. DELETE_BASIC binds the key without normalising it. Failures are shown
''' in a message box and reported by a sentinel return value, except in MAX_BASIC, which also
''' rethrows.
''' </summary>
Module T_BASIC
    ''' <summary>
    ''' The single current record shared by every caller of this module. Each successful search or
    ''' MOVE_BASIC call overwrites it completely and a search with no match blanks it, so copy it
    ''' out before the next lookup if it is still needed.
    ''' </summary>
    Public D_BASIC As T_BASIC_AREA

    ''' <summary>
    ''' One row of T_BASIC held as strings. SJCODE, KSEL and KCODE are the three columns every keyed
    ''' search, update and delete matches on; the other twelve fields are data columns.
    ''' </summary>
    Public Structure T_BASIC_AREA
        Dim SJCODE As String
        Dim KSEL As String
        Dim KCODE As String
        Dim KNAME As String
        Dim ENAME1 As String
        Dim ENAME2 As String
        Dim KSNAME As String
        Dim KCHK1 As String
        Dim KCHK2 As String
        Dim KCHK3 As String
        Dim KCHK4 As String
        Dim KCHK5 As String
        Dim SCODE As String
        Dim XCHK As String
        Dim REMK As String
    End Structure

    ''' <summary>
    ''' Looks up the row whose three key columns equal the arguments, copies it into D_BASIC and
    ''' returns True. With no match, D_BASIC is cleared and False is returned. If the query itself
    ''' fails, the message is shown, False is returned and D_BASIC is left as it was.
    ''' </summary>
    Public Function SEARCH_BASIC(ByVal SJCODE As String, ByVal KSEL As String, ByVal KCODE As String) As Boolean
        Try
            Dim strSQL As String
            strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC "
            strSQL = strSQL + " WHERE SJCODE		 = @SJCODE "
            strSQL = strSQL + "   AND KSEL		 = @KSEL "
            strSQL = strSQL + "   AND KCODE		 = @KCODE "

            'Command
            Dim cmd As New SqlCommand(strSQL, cn)
            ' Nothing arguments are sent as an empty string so each parameter carries a value;
            ' such a key can then match only non-NULL column values.
            cmd.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            cmd.Parameters.AddWithValue("@KSEL", If(KSEL, ""))
            cmd.Parameters.AddWithValue("@KCODE", If(KCODE, ""))
            'DataReader
            Using dr As SqlDataReader = cmd.ExecuteReader()

            ' HasRows is tested before Read so that a miss clears D_BASIC instead of leaving the
            ' previous record in place.
            If dr.HasRows = False Then
                Call CLEAR_BASIC()
                dr.Close()
                Return False
            End If

            ' Only the first row is read. If several rows share the key, the rest are ignored, and
            ' with no ORDER BY their order is whatever the server returns.
            dr.Read()
            Call MOVE_BASIC(dr)

            dr.Close()

            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, 0, "SEARCH_BASIC")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Gives the same outcome as the keyed overload, but the filter comes from Condition, which is
    ''' appended verbatim after the table name. It must therefore carry its own clause, for example
    ''' "WHERE KSEL = 'A' ORDER BY KCODE". With CondUse False, Condition is ignored and the first
    ''' row of the whole table is loaded.
    ''' </summary>
    Public Function SEARCH_BASIC(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim strSQL As String
            If CondUse = True Then
                strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC " + Condition
            Else
                strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC "
            End If

            'Command
            Dim cmd As New SqlCommand(strSQL, cn)
            'DataReader
            Using dr As SqlDataReader = cmd.ExecuteReader()

            If dr.HasRows = False Then
                Call CLEAR_BASIC()
                dr.Close()
                Return False
            End If

            dr.Read()
            Call MOVE_BASIC(dr)

            dr.Close()

            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, 0, "SEARCH_BASIC")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Binds all fifteen fields by name, replacing Nothing with an empty string. The SQL text
    ''' decides which of them are used, so DELETE_BASIC's statement refers only to the three key
    ''' parameters.
    ''' </summary>
    Private Sub ADD_PARAM_BASIC(ByVal cmd As SqlCommand, ByVal zBASIC As T_BASIC_AREA)
        cmd.Parameters.AddWithValue("@SJCODE", If(zBASIC.SJCODE, ""))
        cmd.Parameters.AddWithValue("@KSEL", If(zBASIC.KSEL, ""))
        cmd.Parameters.AddWithValue("@KCODE", If(zBASIC.KCODE, ""))
        cmd.Parameters.AddWithValue("@KNAME", If(zBASIC.KNAME, ""))
        cmd.Parameters.AddWithValue("@ENAME1", If(zBASIC.ENAME1, ""))
        cmd.Parameters.AddWithValue("@ENAME2", If(zBASIC.ENAME2, ""))
        cmd.Parameters.AddWithValue("@KSNAME", If(zBASIC.KSNAME, ""))
        cmd.Parameters.AddWithValue("@KCHK1", If(zBASIC.KCHK1, ""))
        cmd.Parameters.AddWithValue("@KCHK2", If(zBASIC.KCHK2, ""))
        cmd.Parameters.AddWithValue("@KCHK3", If(zBASIC.KCHK3, ""))
        cmd.Parameters.AddWithValue("@KCHK4", If(zBASIC.KCHK4, ""))
        cmd.Parameters.AddWithValue("@KCHK5", If(zBASIC.KCHK5, ""))
        cmd.Parameters.AddWithValue("@SCODE", If(zBASIC.SCODE, ""))
        cmd.Parameters.AddWithValue("@XCHK", If(zBASIC.XCHK, ""))
        cmd.Parameters.AddWithValue("@REMK", If(zBASIC.REMK, ""))
    End Sub

    ''' <summary>
    ''' Inserts the structure as a new row and returns ExecuteNonQuery's affected-row count, 1 for a
    ''' single inserted row, or -1 after showing the error.
    ''' </summary>
    Public Function INSERT_BASIC(ByVal zBASIC As T_BASIC_AREA) As Integer
        Try
            ' zBASIC is a ByVal copy, so NULL_ZERO's trimming and blank filling reach the database
            ' but not the caller's structure. For example, a KNAME of "  abc " is stored as "abc"
            ' and an empty REMK as a single space.
            Call NULL_ZERO(zBASIC)
            Dim strSQL As String
            strSQL = " INSERT INTO LANDENIX.GALVORIA.DBO.T_BASIC "
            strSQL += " ( "
            strSQL += " SJCODE,"
            strSQL += " KSEL,"
            strSQL += " KCODE,"
            strSQL += " KNAME,"
            strSQL += " ENAME1,"
            strSQL += " ENAME2,"
            strSQL += " KSNAME,"
            strSQL += " KCHK1,"
            strSQL += " KCHK2,"
            strSQL += " KCHK3,"
            strSQL += " KCHK4,"
            strSQL += " KCHK5,"
            strSQL += " SCODE,"
            strSQL += " XCHK,"
            strSQL += " REMK "
            strSQL += " ) VALUES ( "

            strSQL += "  @SJCODE, "
            strSQL += "  @KSEL, "
            strSQL += "  @KCODE, "
            strSQL += "  @KNAME, "
            strSQL += "  @ENAME1, "
            strSQL += "  @ENAME2, "
            strSQL += "  @KSNAME, "
            strSQL += "  @KCHK1, "
            strSQL += "  @KCHK2, "
            strSQL += "  @KCHK3, "
            strSQL += "  @KCHK4, "
            strSQL += "  @KCHK5, "
            strSQL += "  @SCODE, "
            strSQL += "  @XCHK, "
            strSQL += "  @REMK  "
            strSQL += " ) "

            Dim cmd As New SqlCommand(strSQL, cn)
            Call ADD_PARAM_BASIC(cmd, zBASIC)
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "INSERT_BASIC")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the twelve data columns of the row matching the three key fields and returns how
    ''' many rows changed: 0 when no row has that key, -1 after an error. The key columns appear
    ''' only in the WHERE clause, so this call cannot give a row a new key.
    ''' </summary>
    Public Function UPDATE_BASIC(ByVal zBASIC As T_BASIC_AREA) As Integer

        Try
            ' Normalising here makes the WHERE clause compare trimmed key values, with an empty
            ' key sent as one space, the same form INSERT_BASIC stores.
            Call NULL_ZERO(zBASIC)
            Dim strSQL As String
            'NOTICE USED TABLE
            strSQL = " UPDATE LANDENIX.GALVORIA.DBO.T_BASIC SET "
            strSQL = strSQL & "    KNAME      = @KNAME, "
            strSQL = strSQL & "    ENAME1      = @ENAME1, "
            strSQL = strSQL & "    ENAME2      = @ENAME2, "
            strSQL = strSQL & "    KSNAME      = @KSNAME, "
            strSQL = strSQL & "    KCHK1      = @KCHK1, "
            strSQL = strSQL & "    KCHK2      = @KCHK2, "
            strSQL = strSQL & "    KCHK3      = @KCHK3, "
            strSQL = strSQL & "    KCHK4      = @KCHK4, "
            strSQL = strSQL & "    KCHK5      = @KCHK5, "
            strSQL = strSQL & "    SCODE      = @SCODE, "
            strSQL = strSQL & "    XCHK      = @XCHK, "
            strSQL = strSQL & "    REMK      = @REMK  "
            strSQL = strSQL & " WHERE SJCODE		 = @SJCODE "
            strSQL = strSQL & "   AND KSEL		 = @KSEL "
            strSQL = strSQL & "   AND KCODE		 = @KCODE "

            Dim cmd As New SqlCommand(strSQL, cn)
            Call ADD_PARAM_BASIC(cmd, zBASIC)
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "UPDATE_BASIC")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row matching the structure's three key fields and returns the number removed, 0
    ''' if none matched, -1 on error. Only the key fields of zBASIC affect the result.
    ''' </summary>
    Public Function DELETE_BASIC(ByVal zBASIC As T_BASIC_AREA) As Integer
        Try
            Dim strSQL As String
            strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BASIC "
            strSQL = strSQL + " WHERE SJCODE		 = @SJCODE "
            strSQL = strSQL + "   AND KSEL		 = @KSEL "
            strSQL = strSQL + "   AND KCODE		 = @KCODE "

            Dim cmd As New SqlCommand(strSQL, cn)
            ' No NULL_ZERO call happens here, so the key values are sent exactly as given,
            ' untrimmed, and an empty key goes as an empty string rather than a single space.
            Call ADD_PARAM_BASIC(cmd, zBASIC)
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "DELETE_BASIC")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse True, the Condition text, such as "WHERE KSEL = 'A'", is appended verbatim
    ''' after the table name. With CondUse False, every row of T_BASIC is deleted and any Condition
    ''' supplied is ignored. Returns the number of rows removed, or -1 on error.
    ''' </summary>
    Public Function DELETE_BASIC(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQL As String
            If CondUse = True Then
                strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BASIC " + Condition
            Else
                strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BASIC "
            End If

            Dim cmd As New SqlCommand(strSQL, cn)
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "DELETE_BASIC")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Sets every field of D_BASIC to an empty string rather than Nothing, so callers can compare
    ''' fields with "" straight after a failed search.
    ''' </summary>
    Public Sub CLEAR_BASIC()
        Try
            D_BASIC.SJCODE = ""
            D_BASIC.KSEL = ""
            D_BASIC.KCODE = ""
            D_BASIC.KNAME = ""
            D_BASIC.ENAME1 = ""
            D_BASIC.ENAME2 = ""
            D_BASIC.KSNAME = ""
            D_BASIC.KCHK1 = ""
            D_BASIC.KCHK2 = ""
            D_BASIC.KCHK3 = ""
            D_BASIC.KCHK4 = ""
            D_BASIC.KCHK5 = ""
            D_BASIC.SCODE = ""
            D_BASIC.XCHK = ""
            D_BASIC.REMK = ""
        Catch ex As Exception
            MsgBox(ex.Message, 0, "CLEAR_BASIC")
        End Try
    End Sub

    ''' <summary>
    ''' Trims every field in place, then replaces each field left empty with a single space. Trim
    ''' turns Nothing into "", so an unset field also ends up as " ". For example, a KCHK3 of
    ''' Nothing or "   " becomes " ", while " X " becomes "X".
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xBASIC As T_BASIC_AREA)
        Try
            xBASIC.SJCODE = Trim(xBASIC.SJCODE)
            xBASIC.KSEL = Trim(xBASIC.KSEL)
            xBASIC.KCODE = Trim(xBASIC.KCODE)
            xBASIC.KNAME = Trim(xBASIC.KNAME)
            xBASIC.ENAME1 = Trim(xBASIC.ENAME1)
            xBASIC.ENAME2 = Trim(xBASIC.ENAME2)
            xBASIC.KSNAME = Trim(xBASIC.KSNAME)
            xBASIC.KCHK1 = Trim(xBASIC.KCHK1)
            xBASIC.KCHK2 = Trim(xBASIC.KCHK2)
            xBASIC.KCHK3 = Trim(xBASIC.KCHK3)
            xBASIC.KCHK4 = Trim(xBASIC.KCHK4)
            xBASIC.KCHK5 = Trim(xBASIC.KCHK5)
            xBASIC.SCODE = Trim(xBASIC.SCODE)
            xBASIC.XCHK = Trim(xBASIC.XCHK)
            xBASIC.REMK = Trim(xBASIC.REMK)

            If Trim(xBASIC.SJCODE) = "" Then
                xBASIC.SJCODE = Space(1)
            End If
            If Trim(xBASIC.KSEL) = "" Then
                xBASIC.KSEL = Space(1)
            End If
            If Trim(xBASIC.KCODE) = "" Then
                xBASIC.KCODE = Space(1)
            End If
            If Trim(xBASIC.KNAME) = "" Then
                xBASIC.KNAME = Space(1)
            End If
            If Trim(xBASIC.ENAME1) = "" Then
                xBASIC.ENAME1 = Space(1)
            End If
            If Trim(xBASIC.ENAME2) = "" Then
                xBASIC.ENAME2 = Space(1)
            End If
            If Trim(xBASIC.KSNAME) = "" Then
                xBASIC.KSNAME = Space(1)
            End If
            If Trim(xBASIC.KCHK1) = "" Then
                xBASIC.KCHK1 = Space(1)
            End If
            If Trim(xBASIC.KCHK2) = "" Then
                xBASIC.KCHK2 = Space(1)
            End If
            If Trim(xBASIC.KCHK3) = "" Then
                xBASIC.KCHK3 = Space(1)
            End If
            If Trim(xBASIC.KCHK4) = "" Then
                xBASIC.KCHK4 = Space(1)
            End If
            If Trim(xBASIC.KCHK5) = "" Then
                xBASIC.KCHK5 = Space(1)
            End If
            If Trim(xBASIC.SCODE) = "" Then
                xBASIC.SCODE = Space(1)
            End If
            If Trim(xBASIC.XCHK) = "" Then
                xBASIC.XCHK = Space(1)
            End If
            If Trim(xBASIC.REMK) = "" Then
                xBASIC.REMK = Space(1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, 0, "NULL_ZERO")
        End Try

    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_BASIC, so the caller must already have called Read.
    ''' CLEAR_BASIC runs first so that a NULL column leaves its field as "" instead of a value kept
    ''' from the previous record. Each value passes through Trim, so non-string columns arrive as
    ''' their string form.
    ''' </summary>
    Public Sub MOVE_BASIC(ByVal drBASIC As SqlDataReader)
        Try
            Call CLEAR_BASIC()
            If IsDBNull(drBASIC("SJCODE")) = False Then
                D_BASIC.SJCODE = Trim(drBASIC("SJCODE"))
            End If
            If IsDBNull(drBASIC("KSEL")) = False Then
                D_BASIC.KSEL = Trim(drBASIC("KSEL"))
            End If
            If IsDBNull(drBASIC("KCODE")) = False Then
                D_BASIC.KCODE = Trim(drBASIC("KCODE"))
            End If
            If IsDBNull(drBASIC("KNAME")) = False Then
                D_BASIC.KNAME = Trim(drBASIC("KNAME"))
            End If
            If IsDBNull(drBASIC("ENAME1")) = False Then
                D_BASIC.ENAME1 = Trim(drBASIC("ENAME1"))
            End If
            If IsDBNull(drBASIC("ENAME2")) = False Then
                D_BASIC.ENAME2 = Trim(drBASIC("ENAME2"))
            End If
            If IsDBNull(drBASIC("KSNAME")) = False Then
                D_BASIC.KSNAME = Trim(drBASIC("KSNAME"))
            End If
            If IsDBNull(drBASIC("KCHK1")) = False Then
                D_BASIC.KCHK1 = Trim(drBASIC("KCHK1"))
            End If
            If IsDBNull(drBASIC("KCHK2")) = False Then
                D_BASIC.KCHK2 = Trim(drBASIC("KCHK2"))
            End If
            If IsDBNull(drBASIC("KCHK3")) = False Then
                D_BASIC.KCHK3 = Trim(drBASIC("KCHK3"))
            End If
            If IsDBNull(drBASIC("KCHK4")) = False Then
                D_BASIC.KCHK4 = Trim(drBASIC("KCHK4"))
            End If
            If IsDBNull(drBASIC("KCHK5")) = False Then
                D_BASIC.KCHK5 = Trim(drBASIC("KCHK5"))
            End If
            If IsDBNull(drBASIC("SCODE")) = False Then
                D_BASIC.SCODE = Trim(drBASIC("SCODE"))
            Else
                D_BASIC.SCODE = ""
            End If
            If IsDBNull(drBASIC("XCHK")) = False Then
                D_BASIC.XCHK = Trim(drBASIC("XCHK"))
            End If
            If IsDBNull(drBASIC("REMK")) = False Then
                D_BASIC.REMK = Trim(drBASIC("REMK"))
            End If
        Catch ex As Exception
            ' If a column name is missing from the result set, the lookup throws and the message
            ' is shown. D_BASIC then keeps the columns copied before the failure, with the rest
            ' left empty.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same mapping to a DataRow, so rows of a filled DataTable can be loaded into
    ''' D_BASIC one at a time. Each call replaces the previous contents entirely.
    ''' </summary>
    Public Sub MOVE_BASIC(ByVal rBASIC As DataRow)
        Try
            Call CLEAR_BASIC()
            If IsDBNull(rBASIC("SJCODE")) = False Then
                D_BASIC.SJCODE = Trim(rBASIC("SJCODE"))
            End If
            If IsDBNull(rBASIC("KSEL")) = False Then
                D_BASIC.KSEL = Trim(rBASIC("KSEL"))
            End If
            If IsDBNull(rBASIC("KCODE")) = False Then
                D_BASIC.KCODE = Trim(rBASIC("KCODE"))
            End If
            If IsDBNull(rBASIC("KNAME")) = False Then
                D_BASIC.KNAME = Trim(rBASIC("KNAME"))
            End If
            If IsDBNull(rBASIC("ENAME1")) = False Then
                D_BASIC.ENAME1 = Trim(rBASIC("ENAME1"))
            End If
            If IsDBNull(rBASIC("ENAME2")) = False Then
                D_BASIC.ENAME2 = Trim(rBASIC("ENAME2"))
            End If
            If IsDBNull(rBASIC("KSNAME")) = False Then
                D_BASIC.KSNAME = Trim(rBASIC("KSNAME"))
            End If
            If IsDBNull(rBASIC("KCHK1")) = False Then
                D_BASIC.KCHK1 = Trim(rBASIC("KCHK1"))
            End If
            If IsDBNull(rBASIC("KCHK2")) = False Then
                D_BASIC.KCHK2 = Trim(rBASIC("KCHK2"))
            End If
            If IsDBNull(rBASIC("KCHK3")) = False Then
                D_BASIC.KCHK3 = Trim(rBASIC("KCHK3"))
            End If
            If IsDBNull(rBASIC("KCHK4")) = False Then
                D_BASIC.KCHK4 = Trim(rBASIC("KCHK4"))
            End If
            If IsDBNull(rBASIC("KCHK5")) = False Then
                D_BASIC.KCHK5 = Trim(rBASIC("KCHK5"))
            End If
            If IsDBNull(rBASIC("SCODE")) = False Then
                D_BASIC.SCODE = Trim(rBASIC("SCODE"))
            Else
                D_BASIC.SCODE = ""
            End If
            If IsDBNull(rBASIC("XCHK")) = False Then
                D_BASIC.XCHK = Trim(rBASIC("XCHK"))
            End If
            If IsDBNull(rBASIC("REMK")) = False Then
                D_BASIC.REMK = Trim(rBASIC("REMK"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 0, "MOVE_BASIC")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows matching Condition, or of the whole table when CondUse is False,
    ''' or -1 after an error. Condition must begin with its own WHERE keyword.
    ''' </summary>
    Public Function COUNT_BASIC(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQL As String
            If CondUse = True Then
                strSQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_BASIC " + Condition
            Else
                strSQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_BASIC "
            End If

            Dim cnCount As SqlCommand
            cnCount = New SqlCommand(strSQL, cn)

            ' The query runs twice, once for this null test and again for the value. The returned
            ' count therefore comes from a second round trip and can differ if rows change in
            ' between.
            If IsDBNull(cnCount.ExecuteScalar()) Then
                Return -1
            End If

            ' The scalar comes back as an Object and is converted to Integer on assignment.
            COUNT_BASIC = cnCount.ExecuteScalar()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "COUNT_BASIC")
            COUNT_BASIC = -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the largest value of the column or expression named in Field among rows matching
    ''' Condition; Field is placed into the SQL text as is. When no rows match, ISNULL yields '0' in
    ''' the column's own type, so callers get 0 for a numeric column and "0" for a text column.
    ''' </summary>
    Public Function MAX_BASIC(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim strSQL As String
            ' Condition is appended with no added space, but the preceding text ends with one, so
            ' "WHERE KSEL = 'A'" still forms a valid statement.
            strSQL = " SELECT ISNULL(MAX(" + Field + "), '0') FROM LANDENIX.GALVORIA.DBO.T_BASIC " + Condition

            Dim cnMax As SqlCommand
            cnMax = New SqlCommand(strSQL, cn)

            If IsDBNull(cnMax.ExecuteScalar()) Then
                Return "0"
            End If

            Return cnMax.ExecuteScalar()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "MAX_BASIC")
            ' After showing the message, the exception is rethrown, so callers of MAX_BASIC need
            ' their own handler, unlike callers of MIN_BASIC or SUM_BASIC.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works like MAX_BASIC but with MIN. Here an error is shown and turned into "0", so a caller
    ''' cannot tell a failure from an empty or zero result.
    ''' </summary>
    Public Function MIN_BASIC(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim strSQL As String
            strSQL = " SELECT ISNULL(MIN(" + Field + "), '0') FROM LANDENIX.GALVORIA.DBO.T_BASIC " + Condition

            Dim cnMIN As SqlCommand
            cnMIN = New SqlCommand(strSQL, cn)

            If IsDBNull(cnMIN.ExecuteScalar()) Then
                Return "0"
            End If

            Return cnMIN.ExecuteScalar()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "MIN_BASIC")
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Sums Field over rows matching Condition, giving 0 when nothing matches or after an error.
    ''' The result is converted to Integer, so a decimal sum is rounded to the nearest whole number,
    ''' with halves going to the even one: 2.5 becomes 2 and 3.5 becomes 4. A sum beyond the Integer
    ''' range raises an overflow, which is caught and reported as 0.
    ''' </summary>
    Public Function SUM_BASIC(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQL As String
            strSQL = " SELECT ISNULL(SUM(" + Field + "), '0') FROM LANDENIX.GALVORIA.DBO.T_BASIC " + Condition

            Dim cnSum As SqlCommand
            cnSum = New SqlCommand(strSQL, cn)

            If IsDBNull(cnSum.ExecuteScalar()) Then
                Return 0
            End If

            SUM_BASIC = cnSum.ExecuteScalar()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "SUM_BASIC")
            SUM_BASIC = 0
        End Try
    End Function

End Module
