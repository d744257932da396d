''' <summary>
''' Maps the T_DECISION table, keyed by SJCODE, SANO and DCODE, onto the module-wide D_DECISION
''' structure and wraps its SQL reads, writes and aggregates. The lookup functions run a SELECT,
''' read at most the first row, and copy it into D_DECISION through MOVE_DECISION, or blank
''' D_DECISION through CLEAR_DECISION when nothing matches, so callers should read D_DECISION only
''' after checking the Boolean result. Inserts and updates pass a copy of the caller's structure
''' through NULL_ZERO before binding parameters, while deletes bind the key as given. Errors are
''' shown in a message box and turned into a sentinel return value, except in MAX_DECISION, which
''' rethrows.
''' </summary>
Module T_DECISION
    ''''''''''''''''''''''''''' T_DECISION 용 구조체 '''''''''''''''''''''''''''
    Public D_DECISION As T_DECISION_AREA

    ''' <summary>
    ''' SJCODE, SANO and DCODE form the key used by the WHERE clauses of search, update and delete;
    ''' DNAME, XCHK and REMK are the columns an update rewrites.
    ''' </summary>
    Public Structure T_DECISION_AREA
        Public SJCODE As String
        Public SANO As String
        Public DCODE As String
        Public DNAME As String
        Public XCHK As String
        Public REMK As String
    End Structure

    ''' <summary>
    ''' A Nothing argument is bound as an empty string; unlike the write methods, no trimming or
    ''' blank-to-space change is applied here.
    ''' </summary>
    Public Function SEARCH_DECISION(SJCODE As String, SANO As String, DCODE As String) As Boolean
        Try
            Dim SQL As String = " SELECT * FROM T_DECISION "

            SQL += " WHERE SJCODE		 = @SJCODE "
            SQL += "   AND SANO		 = @SANO "
            SQL += "   AND DCODE		 = @DCODE "

            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)
            cmdDECISION.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            cmdDECISION.Parameters.AddWithValue("@SANO", If(SANO, ""))
            cmdDECISION.Parameters.AddWithValue("@DCODE", If(DCODE, ""))
            Using drDECISION As SqlClient.SqlDataReader = cmdDECISION.ExecuteReader

            If Not drDECISION.HasRows Then       '해당하는 데이터 행이 없으면
                Call T_DECISION.CLEAR_DECISION() '변수 클리어
                drDECISION.Close()               '데이터 READER를 닫는다
                Return False

            Else

                ' Only the first row is read; any further rows sharing the key are ignored.
                drDECISION.Read()                   '읽을 데이터가 있으면 읽는다
                Call T_DECISION.MOVE_DECISION(drDECISION) '변수에 옮긴다
                drDECISION.Close()                  '데이타 READER를 닫는다
                Return True
            End If
            End Using
        Catch ex As Exception
            ' A database error returns False, which the caller cannot tell apart from "no row".
            MsgBox(ex.Message, , "SEARCH_DECISION")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Condition is appended verbatim after the table name, so it must carry its own WHERE, e.g. "
    ''' WHERE SJCODE = 'A'"; with CondUse False the whole table is read and D_DECISION gets
    ''' whichever row the server returns first.
    ''' </summary>
    Public Function SEARCH_DECISION(CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim SQL As String

            If CondUse Then
                SQL = " SELECT * FROM T_DECISION " + Condition
            Else
                SQL = " SELECT * FROM T_DECISION "
            End If

            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)
            Using drDECISION As SqlClient.SqlDataReader = cmdDECISION.ExecuteReader

            If Not drDECISION.HasRows Then       '해당하는 데이터 행이 없으면
                Call T_DECISION.CLEAR_DECISION() '변수 클리어
                drDECISION.Close()               '데이터 READER를 닫는다
                Return False

            Else
                drDECISION.Read()                   '읽을 데이터가 있으면 읽는다
                Call T_DECISION.MOVE_DECISION(drDECISION) '변수에 옮긴다
                drDECISION.Close()                  '데이타 READER를 닫는다
                Return True
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_DECISION")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns rows inserted (1 on success) or -1 after an error such as a duplicate key. zDECISION
    ''' is passed by value, so NULL_ZERO works on a copy and the caller's structure is unchanged.
    ''' </summary>
    Public Function INSERT_DECISION(ByVal zDECISION As T_DECISION_AREA) As Int32
        Try
            ' After this call every field is trimmed and any blank one is a single space, e.g.
            ' DNAME "  " or Nothing is stored as " "; the If(...,"") fallbacks below therefore
            ' never take effect.
            Call T_DECISION.NULL_ZERO(zDECISION)

            Dim SQL As String = " INSERT INTO T_DECISION "

            SQL += " ( "
            SQL += " SJCODE,"
            SQL += " SANO,"
            SQL += " DCODE,"
            SQL += " DNAME,"
            SQL += " XCHK,"
            SQL += " REMK "
            SQL += " ) VALUES ( "

            SQL += "  @SJCODE, "
            SQL += "  @SANO, "
            SQL += "  @DCODE, "
            SQL += "  @DNAME, "
            SQL += "  @XCHK, "
            SQL += "  @REMK  "
            SQL += " ) "

            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)
            cmdDECISION.Parameters.AddWithValue("@SJCODE", If(zDECISION.SJCODE, ""))
            cmdDECISION.Parameters.AddWithValue("@SANO", If(zDECISION.SANO, ""))
            cmdDECISION.Parameters.AddWithValue("@DCODE", If(zDECISION.DCODE, ""))
            cmdDECISION.Parameters.AddWithValue("@DNAME", If(zDECISION.DNAME, ""))
            cmdDECISION.Parameters.AddWithValue("@XCHK", If(zDECISION.XCHK, ""))
            cmdDECISION.Parameters.AddWithValue("@REMK", If(zDECISION.REMK, ""))

            Return cmdDECISION.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_DECISION")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the three non-key columns of the matching row; returns rows affected, 0 when no row
    ''' matches, or -1 after an error. Key fields also go through NULL_ZERO, so a blank key is bound
    ''' as " ", the same value INSERT_DECISION stored.
    ''' </summary>
    Public Function UPDATE_DECISION(ByVal zDECISION As T_DECISION_AREA) As Int32
        Try
            Call T_DECISION.NULL_ZERO(zDECISION)

            Dim SQL As String = " UPDATE T_DECISION SET "

            SQL += "    DNAME      = @DNAME, "
            SQL += "    XCHK      = @XCHK, "
            SQL += "    REMK      = @REMK  "

            SQL += " WHERE SJCODE		 = @SJCODE "
            SQL += "   AND SANO		 = @SANO "
            SQL += "   AND DCODE		 = @DCODE "

            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)
            cmdDECISION.Parameters.AddWithValue("@DNAME", If(zDECISION.DNAME, ""))
            cmdDECISION.Parameters.AddWithValue("@XCHK", If(zDECISION.XCHK, ""))
            cmdDECISION.Parameters.AddWithValue("@REMK", If(zDECISION.REMK, ""))
            ' SqlClient binds parameters by name, so adding the key parameters after the SET
            ' values is harmless.
            cmdDECISION.Parameters.AddWithValue("@SJCODE", If(zDECISION.SJCODE, ""))
            cmdDECISION.Parameters.AddWithValue("@SANO", If(zDECISION.SANO, ""))
            cmdDECISION.Parameters.AddWithValue("@DCODE", If(zDECISION.DCODE, ""))

            Return cmdDECISION.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_DECISION")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' No NULL_ZERO here: key values are bound exactly as given, except Nothing becomes an empty
    ''' string; returns rows deleted, 0 if none, or -1 on error.
    ''' </summary>
    Public Function DELETE_DECISION(ByVal zDECISION As T_DECISION_AREA) As Int32
        Try
            Dim SQL As String = " DELETE FROM T_DECISION "

            SQL += " WHERE SJCODE		 = @SJCODE "
            SQL += "   AND SANO		 = @SANO "
            SQL += "   AND DCODE		 = @DCODE "

            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)
            cmdDECISION.Parameters.AddWithValue("@SJCODE", If(zDECISION.SJCODE, ""))
            cmdDECISION.Parameters.AddWithValue("@SANO", If(zDECISION.SANO, ""))
            cmdDECISION.Parameters.AddWithValue("@DCODE", If(zDECISION.DCODE, ""))

            Return cmdDECISION.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_DECISION")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse False every row of T_DECISION is deleted; Condition must begin with WHERE
    ''' because it is appended directly.
    ''' </summary>
    Public Function DELETE_DECISION(CondUse As Boolean, Optional ByVal Condition As String = "") As Int32
        Try
            Dim SQL As String

            If CondUse Then
                SQL = " DELETE FROM T_DECISION " + Condition
            Else
                SQL = " DELETE FROM T_DECISION "
            End If

            Return New SqlClient.SqlCommand(SQL, cn).ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_DECISION")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Called before every copy into D_DECISION and whenever a search finds nothing, so fields left
    ''' unset read as empty strings rather than Nothing.
    ''' </summary>
    Public Sub CLEAR_DECISION()
        Try
            D_DECISION.SJCODE = ""
            D_DECISION.SANO = ""
            D_DECISION.DCODE = ""
            D_DECISION.DNAME = ""
            D_DECISION.XCHK = ""
            D_DECISION.REMK = ""
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_DECISION")
        End Try
    End Sub

    ''' <summary>
    ''' ByRef so the changes reach the caller's copy; fields are trimmed first, then any that end up
    ''' empty become one space.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xDECISION As T_DECISION_AREA)
        Try
            xDECISION.SJCODE = Trim(xDECISION.SJCODE)
            xDECISION.SANO = Trim(xDECISION.SANO)
            xDECISION.DCODE = Trim(xDECISION.DCODE)
            xDECISION.DNAME = Trim(xDECISION.DNAME)
            xDECISION.XCHK = Trim(xDECISION.XCHK)
            xDECISION.REMK = Trim(xDECISION.REMK)

            If Trim(xDECISION.SJCODE) = "" Then
                xDECISION.SJCODE = Space(1)
            End If
            If Trim(xDECISION.SANO) = "" Then
                xDECISION.SANO = Space(1)
            End If
            If Trim(xDECISION.DCODE) = "" Then
                xDECISION.DCODE = Space(1)
            End If
            If Trim(xDECISION.DNAME) = "" Then
                xDECISION.DNAME = Space(1)
            End If
            If Trim(xDECISION.XCHK) = "" Then
                xDECISION.XCHK = Space(1)
            End If
            If Trim(xDECISION.REMK) = "" Then
                xDECISION.REMK = Space(1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' The caller must already have called Read. DBNull columns are skipped and keep the empty
    ''' string from CLEAR_DECISION, and every value is trimmed, so a stored single-space blank comes
    ''' back as an empty string.
    ''' </summary>
    Sub MOVE_DECISION(ByVal drDECISION As SqlClient.SqlDataReader)
        Try
            Call T_DECISION.CLEAR_DECISION()

            If Not IsDBNull(drDECISION.Item("SJCODE")) Then
                D_DECISION.SJCODE = Trim(drDECISION.Item("SJCODE"))
            End If
            If Not IsDBNull(drDECISION.Item("SANO")) Then
                D_DECISION.SANO = Trim(drDECISION.Item("SANO"))
            End If
            If Not IsDBNull(drDECISION.Item("DCODE")) Then
                D_DECISION.DCODE = Trim(drDECISION.Item("DCODE"))
            End If
            If Not IsDBNull(drDECISION.Item("DNAME")) Then
                D_DECISION.DNAME = Trim(drDECISION.Item("DNAME"))
            End If
            If Not IsDBNull(drDECISION.Item("XCHK")) Then
                D_DECISION.XCHK = Trim(drDECISION.Item("XCHK"))
            End If
            If Not IsDBNull(drDECISION.Item("REMK")) Then
                D_DECISION.REMK = Trim(drDECISION.Item("REMK"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same copy for a DataRow; an unknown column name raises an error that is caught and shown,
    ''' leaving the fields copied before it in place.
    ''' </summary>
    Public Sub MOVE_DECISION(ByVal rDECISION As DataRow)
        Try
            Call T_DECISION.CLEAR_DECISION()

            If Not IsDBNull(rDECISION.Item("SJCODE")) Then
                D_DECISION.SJCODE = Trim(rDECISION.Item("SJCODE"))
            End If
            If Not IsDBNull(rDECISION.Item("SANO")) Then
                D_DECISION.SANO = Trim(rDECISION.Item("SANO"))
            End If
            If Not IsDBNull(rDECISION.Item("DCODE")) Then
                D_DECISION.DCODE = Trim(rDECISION.Item("DCODE"))
            End If
            If Not IsDBNull(rDECISION.Item("DNAME")) Then
                D_DECISION.DNAME = Trim(rDECISION.Item("DNAME"))
            End If
            If Not IsDBNull(rDECISION.Item("XCHK")) Then
                D_DECISION.XCHK = Trim(rDECISION.Item("XCHK"))
            End If
            If Not IsDBNull(rDECISION.Item("REMK")) Then
                D_DECISION.REMK = Trim(rDECISION.Item("REMK"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_DECISION")
        End Try
    End Sub

    '조건에 맞는 자료수를 계산
    Public Function COUNT_DECISION(CondUse As Boolean, Optional ByVal Condition As String = "") As Int32
        Try
            Dim SQL As String

            If CondUse Then
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_DECISION " + Condition
            Else
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_DECISION "
            End If

            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)

            ' The query runs once for this test and again for the returned value; COUNT(*) never
            ' yields NULL, so -1 comes only from the Catch.
            If IsDBNull(cmdDECISION.ExecuteScalar) Then
                Return -1
            Else
                Return cmdDECISION.ExecuteScalar
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_DECISION")
            Return -1
        End Try
    End Function

    '조건에 맞는 MAX값을 계산
    Public Function MAX_DECISION(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            ' Field is spliced in as a column name or expression; when no rows match, MAX yields
            ' NULL and ISNULL substitutes '0', converted to the column's type, e.g. 0 for an
            ' integer column.
            Dim SQL As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_DECISION " & Condition
            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(cmdDECISION.ExecuteScalar) Then
                Return "0"
            Else
                Return cmdDECISION.ExecuteScalar
            End If
        Catch ex As Exception
            ' Unlike the other helpers, the error is shown and then rethrown, so callers of
            ' MAX_DECISION must handle it.
            MsgBox(ex.Message, , "MAX_DECISION")
            Throw
        End Try
    End Function

    '조건에 맞는 MIN값을 계산
    Public Function MIN_DECISION(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            ' Same shape as MAX_DECISION, but an error returns "0", so a failure looks like a
            ' minimum of 0.
            Dim SQL As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_DECISION " & Condition
            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(cmdDECISION.ExecuteScalar) Then
                Return "0"
            Else
                Return cmdDECISION.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_DECISION")
            Return "0"
        End Try
    End Function

    '조건에 맞는 SUM값을 계산
    Public Function SUM_DECISION(ByVal Field As String, Optional ByVal Condition As String = "") As Int32
        Try
            ' The scalar is converted implicitly to Int32 on return: a sum of 12.6 becomes 13, and
            ' a sum beyond the Int32 range overflows and the Catch returns 0.
            Dim SQL As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_DECISION " & Condition
            Dim cmdDECISION As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(cmdDECISION.ExecuteScalar) Then
                Return 0
            Else
                Return cmdDECISION.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_DECISION")
            Return 0
        End Try
    End Function

End Module
