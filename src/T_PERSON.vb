''' <summary>
''' Keeps one shared user record, D_PERSON, and fills it from the CALDANOR4411 table. Both
''' SEARCH_PERSON overloads run a query, copy the first returned row into D_PERSON through
''' MOVE_PERSON, and empty it with CLEAR_PERSON when no row comes back. SEARCH_POTCD and
''' CHECK_PERSON only look up an employee number and leave D_PERSON untouched. Each routine catches
''' its own exceptions, shows them in a message box and returns a failure value instead of throwing.
''' </summary>
Module T_PERSON
    Structure T_PERSON_AREA
        Dim SANO As String                      '사용자 사번
        Dim SNAME As String                     '사용자 성명
        Dim BUSEO As String                     '부서명칭
    End Structure
    Public D_PERSON As T_PERSON_AREA       '사용자 정보 저장소


    Function SEARCH_PERSON(ByVal SANO As String) As Boolean
        Try
            Dim strSel As String

            ' The department name comes from CALDANOR7171 rows with K7171_KSEL '905', reached
            ' through the person's group in CALDANOR9992. Both joins are LEFT joins, so a person
            ' with no group still returns a row, with a null K4411_BUSEO alias.
            strSel = "  SELECT A.k4411_name, A.k4411_sano, C.K7171_KNAME AS K4411_BUSEO "
            strSel = strSel & "FROM CALDANOR4411 A "
            strSel = strSel & "LEFT JOIN CALDANOR9992 B "
            strSel = strSel & " ON  A.K4411_SANO = B.K9992_SANO "
            strSel = strSel & "LEFT JOIN CALDANOR7171 C   "
            strSel = strSel & " ON  B.K9992_GROUP = C.K7171_KCODE  "
            strSel = strSel & " AND C.K7171_KSEL = '905'   "
            strSel = strSel & "WHERE K4411_SANO = @SANO "

            Dim dcm As New SqlClient.SqlCommand(strSel, cn)
            ' A Nothing argument is bound as an empty string, so the parameter always carries a
            ' value.
            dcm.Parameters.AddWithValue("@SANO", If(SANO, ""))

            Using drPERSON As SqlClient.SqlDataReader = dcm.ExecuteReader

            ' Without this clear, a failed lookup would leave the previous person's data in
            ' D_PERSON.
            If Not drPERSON.HasRows Then
                CLEAR_PERSON()
                drPERSON.Close()
                Return False
            End If


            ' Only the first row is copied.
            drPERSON.Read()
            MOVE_PERSON(drPERSON)
            drPERSON.Close()

            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_PERSON")
            Return False
        End Try
    End Function

    Function SEARCH_POTCD(ByVal SANO As String)
        Try
            Dim strSel As String

            ' Example: if the person's K4411_BUSEO is 'X' and CALDANOR4471 has code 'X' with SEL
            ' '01', POTCD is 'X'. Otherwise the left join yields null, and ISNULL turns it into
            ' ''.
            strSel = "  SELECT ISNULL(B.K4471_CODE,'') AS POTCD "
            strSel = strSel & "FROM CALDANOR4411 A "
            strSel = strSel & "LEFT JOIN CALDANOR4471 B "
            strSel = strSel & "ON  A.K4411_BUSEO = B.K4471_CODE AND B.K4471_SEL = '01' "
            strSel = strSel & "WHERE A.K4411_SANO = @SANO "

            Dim dcm As New SqlClient.SqlCommand(strSel, cn)
            dcm.Parameters.AddWithValue("@SANO", If(SANO, ""))

            ' An unknown employee number gives no row, so ExecuteScalar returns Nothing rather
            ' than DBNull, and the function returns Nothing instead of "". The query then runs a
            ' second time to produce the return value.
            If IsDBNull(dcm.ExecuteScalar) Then
                Return ""
            End If

            Return dcm.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_POTCD")
            Return ""
        End Try
    End Function

    Function SEARCH_PERSON(ByVal CondUse As Boolean, Optional Condition As String = "") As Boolean
        Try
            Dim strSel As String

            ' Condition is appended verbatim after the table name, so it must carry its own clause
            ' keyword such as WHERE. strSel starts as Nothing, which concatenates as an empty
            ' string.
            If CondUse Then
                strSel += " SELECT * FROM CALDANOR4411 " + Condition
            Else
                strSel += " SELECT * FROM CALDANOR4411 "
            End If

            Dim dcm As New SqlClient.SqlCommand(strSel, cn)

            Using drPERSON As SqlClient.SqlDataReader = dcm.ExecuteReader

            If Not drPERSON.HasRows Then
                CLEAR_PERSON()
                drPERSON.Close()
                Return False
            End If

            ' Here K4411_BUSEO is the table's own column, not the joined department name, so
            ' D_PERSON.BUSEO holds different content depending on which overload filled it.
            drPERSON.Read()
            MOVE_PERSON(drPERSON)

            drPERSON.Close()

            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_PERSON")
            Return False
        End Try
    End Function

    Sub CLEAR_PERSON()
        Try
            D_PERSON.SANO = ""
            D_PERSON.SNAME = ""
            D_PERSON.BUSEO = ""
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_PERSON")
        End Try
    End Sub

    ''' <summary>
    ''' Trims each field of the caller's record in place and turns any empty field into a single
    ''' space.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xPERSON As T_PERSON_AREA)
        Try
            xPERSON.SANO = Trim(xPERSON.SANO)
            xPERSON.SNAME = Trim(xPERSON.SNAME)
            xPERSON.BUSEO = Trim(xPERSON.BUSEO)


            If Trim(xPERSON.SANO) = "" Then
                xPERSON.SANO = Space(1)
            End If
            If Trim(xPERSON.SNAME) = "" Then
                xPERSON.SNAME = Space(1)
            End If
            If Trim(xPERSON.BUSEO) = "" Then
                xPERSON.BUSEO = Space(1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Clearing first means a null column leaves that field as "" rather than a value from an
    ''' earlier person. The lowercase column names of the first query still match, because the
    ''' reader's name lookup falls back to a case-insensitive match.
    ''' </summary>
    Sub MOVE_PERSON(ByVal drPERSON As SqlClient.SqlDataReader)
        Try
            CLEAR_PERSON()

            If IsDBNull(drPERSON("K4411_SANO")) = False Then
                D_PERSON.SANO = Trim(drPERSON("K4411_SANO"))
            End If
            If IsDBNull(drPERSON("K4411_NAME")) = False Then
                D_PERSON.SNAME = Trim(drPERSON("K4411_NAME"))
            End If
            If IsDBNull(drPERSON("K4411_BUSEO")) = False Then
                D_PERSON.BUSEO = Trim(drPERSON("K4411_BUSEO"))
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same copy as the reader version, for a DataRow taken from a filled table.
    ''' </summary>
    Sub MOVE_PERSON(ByVal rPERSON As DataRow)
        Try
            CLEAR_PERSON()

            If IsDBNull(rPERSON("K4411_SANO")) = False Then
                D_PERSON.SANO = Trim(rPERSON("K4411_SANO"))
            End If
            If IsDBNull(rPERSON("K4411_NAME")) = False Then
                D_PERSON.SNAME = Trim(rPERSON("K4411_NAME"))
            End If
            If IsDBNull(rPERSON("K4411_BUSEO")) = False Then
                D_PERSON.BUSEO = Trim(rPERSON("K4411_BUSEO"))
            End If


        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_PERSON")
        End Try
    End Sub

    ''' <summary>
    ''' Tests only whether a row exists for the employee number. D_PERSON is not changed.
    ''' </summary>
    Function CHECK_PERSON(ByVal SANO As String) As Boolean
        Try
            Dim strSel As String

            strSel = "  SELECT * "
            strSel = strSel & "FROM CALDANOR4411 "
            strSel = strSel & "WHERE K4411_SANO = @SANO "

            Dim dcm As New SqlClient.SqlCommand(strSel, cn)
            dcm.Parameters.AddWithValue("@SANO", If(SANO, ""))
            Dim drPERSON As SqlClient.SqlDataReader

            drPERSON = dcm.ExecuteReader

            If Not drPERSON.HasRows Then
                drPERSON.Close()
                Return False
            End If

            drPERSON.Close()

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, , "CHECK_PERSON")
            Return False
        End Try
    End Function

End Module
