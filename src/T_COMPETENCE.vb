''' <summary>
''' Keeps one user's permission record from T_COMPETENCE in the shared D_COMPETENCE structure and
''' wraps the table's reads, writes and aggregate queries. The SEARCH_COMPETENCE overloads run a
''' query and, on a hit, pass the first row to MOVE_COMPETENCE. MOVE_COMPETENCE resets D_COMPETENCE
''' through CLEAR_COMPETENCE and then copies each non-null column in trimmed form. INSERT_COMPETENCE
''' and UPDATE_COMPETENCE first normalise their own copy of the record with NULL_ZERO and then bind
''' its values as parameters. CHK_COMPET_DATE reads one column through CHK_COMPET and compares it
''' with what SQLServer_DateCHK returns. Every query runs on cn, and most methods catch their own
''' errors by showing a message box and returning a fallback value.
''' </summary>
Module T_COMPETENCE
    ''' <summary>
    ''' Shared record that MOVE_COMPETENCE fills and CLEAR_COMPETENCE resets; callers read it after
    ''' SEARCH_COMPETENCE returns True.
    ''' </summary>
    Public D_COMPETENCE As T_COMPETENCE_AREA
    Public Structure T_COMPETENCE_AREA
        Public SANO As String                   '사번
        Public ID As String                     'ID
        Public PW As String                     '비밀번호
        Public LVL As Long                      '권한레벨
        Public GRPCD As String                  '소속그룹코드
        Public POTCD As String                  '직책코드
        Public TEAM As String                   '팀
        Public GRPCD_MENU As String             '사용자에 부여된 메뉴의 그룹 코드

        ''' <summary>
        ''' Only UPDATE_COMPETENCE writes these G_ fields. CLEAR_COMPETENCE and MOVE_COMPETENCE
        ''' leave them, and COMPET, untouched, so in D_COMPETENCE they keep whatever was last
        ''' assigned to them, across searches.
        ''' </summary>
        Public G_DYES As String
        Public G_MATERIALS As String
        Public G_PRODUCT As String
        Public G_PRODUCT_MOVE_DATE_ENABLE As String
        Public G_ACCOUNT As String
        Public G_PAYMENT As String
        Public COMPET As String               '권한설정

        Public G_PROFIT_LOSS As String
    End Structure
    Public Function SEARCH_COMPETENCE(SANO As String) As Boolean
        Try
            Dim strSQL As String = " SELECT * FROM T_COMPETENCE " & vbCrLf
            strSQL += " WHERE SANO		 = @SANO " & vbCrLf

            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)
            ' A Nothing SANO is bound as an empty string, so the parameter always carries a value.
            cmdSQL.Parameters.AddWithValue("@SANO", If(SANO, ""))
            Using drCompetence As SqlClient.SqlDataReader = cmdSQL.ExecuteReader()

            ' HasRows is tested before Read, so a miss clears the shared record instead of letting
            ' MOVE_COMPETENCE read a row that does not exist. An exception instead returns False
            ' without clearing, so the previous user's values remain.
            If Not drCompetence.HasRows Then
                Call CLEAR_COMPETENCE()
                Call drCompetence.Close()
                Return False
            End If

            ' Only the first matching row is loaded; any further rows with the same SANO are
            ' ignored.
            Call drCompetence.Read()

            Call MOVE_COMPETENCE(drCompetence)
            Call drCompetence.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_COMPETENCE")
            Return False
        End Try
    End Function
    'T_COMPETENCE테이블 반환
    Public Function SEARCH_COMPETENCE(CondUse As Boolean, Optional Condition As String = "") As Boolean
        ' Loads the first row of a join of CALDANOR9992, CALDANOR4411 and T_COMPETENCE into
        ' D_COMPETENCE. A user needs a row in all three tables, and k4411_xchk must not be '2'.
        Try
            Dim strSQL As String
            ' When CondUse is False, Condition is ignored and the same SELECT runs with no filter.
            If CondUse = True Then
                ' Condition is appended right after the last join, so it must begin with a space
                ' and its own keyword. For example, " WHERE SANO = 'A1'" yields "...ON K9992_SANO
                ' = SANO WHERE SANO = 'A1'". The aliases match the column names MOVE_COMPETENCE
                ' reads, and LVL is always the literal 10 here.
                strSQL = " SELECT '000000' AS SJCODE, K9992_SANO AS SANO, K4411_NAME AS ID, K9992_PW AS PW, K4411_BUSEO AS POTCD, K4411_TEAM AS TEAM  , K9992_GROUP AS GRPCD, 10 AS LVL, GRPCD_MENU FROM  CALDANOR9992 INNER JOIN CALDANOR4411 ON K4411_SANO = K9992_SANO and k4411_xchk <> '2' INNER JOIN T_COMPETENCE ON K9992_SANO = SANO" & Condition
            Else
                strSQL = " SELECT '000000' AS SJCODE, K9992_SANO AS SANO, K4411_NAME AS ID, K9992_PW AS PW, K4411_BUSEO AS POTCD, K4411_TEAM AS TEAM  , K9992_GROUP AS GRPCD, 10 AS LVL, GRPCD_MENU FROM  CALDANOR9992 INNER JOIN CALDANOR4411 ON K4411_SANO = K9992_SANO and k4411_xchk <> '2' INNER JOIN T_COMPETENCE ON K9992_SANO = SANO"
            End If
            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)
            Using drT_COMPETENCE As SqlClient.SqlDataReader = cmdSQL.ExecuteReader()

            If Not drT_COMPETENCE.HasRows Then
                Call CLEAR_COMPETENCE()
                Call drT_COMPETENCE.Close()
                Return False
            End If
            ' With no ORDER BY, which row comes first is up to the database when several match.
            Call drT_COMPETENCE.Read()

            Call MOVE_COMPETENCE(drT_COMPETENCE)
            Call drT_COMPETENCE.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_COMPETENCE")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the first column of the first row of "SELECT ISNULL(Field, '') FROM T_COMPETENCE"
    ''' plus Condition. ISNULL turns a NULL column into ''. When no row matches, ExecuteScalar gives
    ''' Nothing, which IsDBNull does not count, so Nothing is returned.
    ''' </summary>
    Public Function CHK_COMPET(Field As String, Optional Condition As String = "") As Object
        Try
            Dim strSQL As String = "SELECT ISNULL( " & Field & " , '') FROM T_COMPETENCE " & Condition & " "
            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)

            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return " 0"
            End If

            ' The query runs a second time here to produce the returned value. Errors return "0",
            ' while the DBNull branch returns " 0" with a leading space.
            Return cmdSQL.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "CHK_COMPET")
            Return "0"
        End Try

    End Function

    ''' <summary>
    ''' Returns True straight away when Pub.NAM is "SUPERUSER01". Otherwise it returns False when
    ''' the user's xCOMPET column is empty or sorts below SQLServer_DateCHK("T", ""), and True in
    ''' every other case.
    ''' </summary>
    Public Function CHK_COMPET_DATE(xCOMPET As String, user As String) As Boolean
        Dim APPDATE_COMPET As String = ""
        ' A non-empty COMPET_TYPE replaces the column name the caller passed.
        If Not COMPET_TYPE = "" Then xCOMPET = COMPET_TYPE

        If Not Pub.NAM = "SUPERUSER01" Then

            ' Single quotes in user are doubled to stay inside the literal, so O'Neil becomes
            ' 'O''Neil'. A user with no row makes CHK_COMPET return Nothing.
            APPDATE_COMPET = CHK_COMPET(xCOMPET, "WHERE SANO = '" & Replace(user, "'", "''") & "' ")

            ' In VB, Nothing = "" is True, so a user with no T_COMPETENCE row also ends up here
            ' and gets False.
            If APPDATE_COMPET = "" Then

                Return False

            ElseIf APPDATE_COMPET < SQLServer_DateCHK("T", "") Then

                Return False

            Else

                Return True

            End If

        Else

            Return True

        End If
    End Function

    ''' <summary>
    ''' Inserts only the first eight fields and returns the affected row count, or -1 on error.
    ''' </summary>
    Public Function INSERT_COMPETENCE(zCOMPETENCE As T_COMPETENCE_AREA) As Integer
        Try
            ' The structure arrives ByVal, so NULL_ZERO's ByRef edits change only this local copy
            ' and not the caller's. After it runs, blank text fields hold one space, so the
            ' If(..., "") fallbacks below never apply.
            Call NULL_ZERO(zCOMPETENCE)
            Dim strSQL As String = " INSERT INTO T_COMPETENCE " & vbCrLf
            strSQL += " ( " & vbCrLf
            strSQL += " SANO," & vbCrLf
            strSQL += " ID," & vbCrLf
            strSQL += " PW," & vbCrLf
            strSQL += " LVL," & vbCrLf
            strSQL += " GRPCD, " & vbCrLf
            strSQL += " POTCD, " & vbCrLf
            strSQL += " TEAM, " & vbCrLf
            strSQL += " GRPCD_MENU " & vbCrLf

            strSQL += " ) VALUES ( " & vbCrLf
            strSQL += "  @SANO, " & vbCrLf
            strSQL += "  @ID, " & vbCrLf
            strSQL += "  @PW, " & vbCrLf
            ' LVL is a Long and goes into the SQL text as digits rather than as a parameter; LVL 3
            ' gives "   3 , ".
            strSQL += "   " & zCOMPETENCE.LVL & " , " & vbCrLf
            strSQL += "  @GRPCD,  " & vbCrLf
            strSQL += "  @POTCD,  " & vbCrLf
            strSQL += "  @TEAM,  " & vbCrLf
            strSQL += "  @GRPCD_MENU  " & vbCrLf
            strSQL += " ) "

            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)
            cmdSQL.Parameters.AddWithValue("@SANO", If(zCOMPETENCE.SANO, ""))
            cmdSQL.Parameters.AddWithValue("@ID", If(zCOMPETENCE.ID, ""))
            cmdSQL.Parameters.AddWithValue("@PW", If(zCOMPETENCE.PW, ""))
            cmdSQL.Parameters.AddWithValue("@GRPCD", If(zCOMPETENCE.GRPCD, ""))
            cmdSQL.Parameters.AddWithValue("@POTCD", If(zCOMPETENCE.POTCD, ""))
            cmdSQL.Parameters.AddWithValue("@TEAM", If(zCOMPETENCE.TEAM, ""))
            cmdSQL.Parameters.AddWithValue("@GRPCD_MENU", If(zCOMPETENCE.GRPCD_MENU, ""))
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_COMPETENCE")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Overwrites only the G_ permission columns of the row with the given SANO and returns the
    ''' number of rows changed. NULL_ZERO touches none of the G_ fields, so Nothing among them is
    ''' stored as "".
    ''' </summary>
    Public Function UPDATE_COMPETENCE(zCOMPETENCE As T_COMPETENCE_AREA) As Integer
        Try
            Call NULL_ZERO(zCOMPETENCE)
            Dim strSQL As String = " UPDATE T_COMPETENCE SET " & vbCrLf
            strSQL += "   G_DYES			 = @G_DYES, " & vbCrLf
            strSQL += "   G_MATERIALS		 = @G_MATERIALS, " & vbCrLf
            strSQL += "   G_PRODUCT		 = @G_PRODUCT, " & vbCrLf
            strSQL += "   G_PRODUCT_MOVE_DATE_ENABLE		 = @G_PRODUCT_MOVE_DATE_ENABLE, " & vbCrLf
            strSQL += "   G_ACCOUNT		 = @G_ACCOUNT, " & vbCrLf
            strSQL += "   G_PAYMENT		 = @G_PAYMENT, " & vbCrLf

            strSQL += "   G_PROFIT_LOSS	 = @G_PROFIT_LOSS " & vbCrLf

            strSQL += " WHERE SANO		 = @SANO " & vbCrLf

            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)
            cmdSQL.Parameters.AddWithValue("@G_DYES", If(zCOMPETENCE.G_DYES, ""))
            cmdSQL.Parameters.AddWithValue("@G_MATERIALS", If(zCOMPETENCE.G_MATERIALS, ""))
            cmdSQL.Parameters.AddWithValue("@G_PRODUCT", If(zCOMPETENCE.G_PRODUCT, ""))
            cmdSQL.Parameters.AddWithValue("@G_PRODUCT_MOVE_DATE_ENABLE", If(zCOMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE, ""))
            cmdSQL.Parameters.AddWithValue("@G_ACCOUNT", If(zCOMPETENCE.G_ACCOUNT, ""))
            cmdSQL.Parameters.AddWithValue("@G_PAYMENT", If(zCOMPETENCE.G_PAYMENT, ""))
            cmdSQL.Parameters.AddWithValue("@G_PROFIT_LOSS", If(zCOMPETENCE.G_PROFIT_LOSS, ""))
            cmdSQL.Parameters.AddWithValue("@SANO", If(zCOMPETENCE.SANO, ""))
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_COMPETENCE")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' The parameters are untyped, and Convert.ToString turns Nothing into "". TCFUSER is updated
    ''' first and its count discarded. The two updates are separate commands, so if the T_COMPETENCE
    ''' update throws, the TCFUSER change stays and -1 is returned. Only the T_COMPETENCE count is
    ''' returned.
    ''' </summary>
    Public Function UPDATE_COMPETENCE_GRPCD(SANO, GRPCD) As Integer
        Try

            Dim strSQL As String = " UPDATE T_COMPETENCE SET " & vbCrLf
            strSQL += "   GRPCD_MENU		 = @GRPCD " & vbCrLf
            strSQL += " WHERE SANO		 = @SANO " & vbCrLf

            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)
            cmdSQL.Parameters.AddWithValue("@GRPCD", Convert.ToString(GRPCD))
            cmdSQL.Parameters.AddWithValue("@SANO", Convert.ToString(SANO))
            ' The login reads the menu group from TCFUSER.GRPCD: it is kept there too.
            Dim cmdUSER As New SqlClient.SqlCommand(" UPDATE TCFUSER SET GRPCD = @GRPCD WHERE emp_code = @SANO ", cn)
            cmdUSER.Parameters.AddWithValue("@GRPCD", Convert.ToString(GRPCD))
            cmdUSER.Parameters.AddWithValue("@SANO", Convert.ToString(SANO))
            cmdUSER.ExecuteNonQuery()
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_COMPETENCE")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Deletes by SANO alone and returns the number of rows removed, which is 0 when none match.
    ''' SANO is not trimmed here, unlike in the insert and update paths.
    ''' </summary>
    Public Function DELETE_COMPETENCE(zCOMPETENCE As T_COMPETENCE_AREA) As Integer
        Try
            Dim strSQL As String = " DELETE FROM T_COMPETENCE " & vbCrLf
            strSQL += " WHERE SANO		 = @SANO " & vbCrLf

            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)
            cmdSQL.Parameters.AddWithValue("@SANO", If(zCOMPETENCE.SANO, ""))
            Return cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_COMPETENCE")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' With CondUse False, Condition is ignored and every row in T_COMPETENCE is deleted. With
    ''' True, Condition such as " WHERE TEAM = 'X'" is appended as is.
    ''' </summary>
    Public Function DELETE_COMPETENCE(CondUse As Boolean, Optional Condition As String = "") As Integer
        Try
            Dim strSQL As String
            If CondUse = True Then
                strSQL = " DELETE FROM T_COMPETENCE " & Condition
            Else
                strSQL = " DELETE FROM T_COMPETENCE "
            End If

            Return New SqlClient.SqlCommand(strSQL, cn).ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_COMPETENCE")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Resets only the eight fields that MOVE_COMPETENCE fills; the G_ fields and COMPET keep their
    ''' values.
    ''' </summary>
    Public Sub CLEAR_COMPETENCE()
        Try

            D_COMPETENCE.SANO = ""
            D_COMPETENCE.ID = ""
            D_COMPETENCE.PW = ""
            D_COMPETENCE.LVL = 0
            D_COMPETENCE.GRPCD = ""
            D_COMPETENCE.POTCD = ""
            D_COMPETENCE.TEAM = ""
            D_COMPETENCE.GRPCD_MENU = ""

        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_COMPETENCE")
        End Try
    End Sub
    ''' <summary>
    ''' Trim of Nothing gives "", so a Nothing field ends up as one space, just like a blank one.
    ''' LVL goes through Trim as text and back to Long, which leaves its value unchanged.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xCOMPETENCE As T_COMPETENCE_AREA)
        Try
            xCOMPETENCE.SANO = Trim(xCOMPETENCE.SANO)
            xCOMPETENCE.ID = Trim(xCOMPETENCE.ID)
            xCOMPETENCE.PW = Trim(xCOMPETENCE.PW)
            xCOMPETENCE.LVL = Trim(xCOMPETENCE.LVL)
            xCOMPETENCE.GRPCD = Trim(xCOMPETENCE.GRPCD)
            xCOMPETENCE.POTCD = Trim(xCOMPETENCE.POTCD)
            xCOMPETENCE.TEAM = Trim(xCOMPETENCE.TEAM)
            xCOMPETENCE.GRPCD_MENU = Trim(xCOMPETENCE.GRPCD_MENU)

            ' Blank fields become a single space rather than an empty string; "  " trims to "" and
            ' is then set to " ".
            If Trim(xCOMPETENCE.SANO) = "" Then xCOMPETENCE.SANO = Space(1)
            If Trim(xCOMPETENCE.ID) = "" Then xCOMPETENCE.ID = Space(1)
            If Trim(xCOMPETENCE.PW) = "" Then xCOMPETENCE.PW = Space(1)
            If Trim(xCOMPETENCE.LVL) = "" Then xCOMPETENCE.LVL = 0
            If Trim(xCOMPETENCE.GRPCD) = "" Then xCOMPETENCE.GRPCD = Space(1)
            If Trim(xCOMPETENCE.POTCD) = "" Then xCOMPETENCE.POTCD = Space(1)
            If Trim(xCOMPETENCE.TEAM) = "" Then xCOMPETENCE.TEAM = Space(1)
            If Trim(xCOMPETENCE.GRPCD_MENU) = "" Then xCOMPETENCE.GRPCD_MENU = Space(1)

        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub
    ''' <summary>
    ''' The reader must already be positioned on a row by Read. Clearing first means DBNull columns
    ''' end as "" or 0 instead of keeping the previous user's values. A missing column name throws,
    ''' and the exception is caught, leaving the fields after it cleared.
    ''' </summary>
    Public Sub MOVE_COMPETENCE(drCOMPETENCE As SqlClient.SqlDataReader)
        Try
            Call CLEAR_COMPETENCE()

            If Not IsDBNull(drCOMPETENCE("SANO")) Then D_COMPETENCE.SANO = Trim(drCOMPETENCE("SANO"))
            If Not IsDBNull(drCOMPETENCE("ID")) Then D_COMPETENCE.ID = Trim(drCOMPETENCE("ID"))
            If Not IsDBNull(drCOMPETENCE("PW")) Then D_COMPETENCE.PW = Trim(drCOMPETENCE("PW"))
            ' The trimmed text is converted to Long implicitly; text that is not numeric throws,
            ' so LVL and the fields after it stay cleared.
            If Not IsDBNull(drCOMPETENCE("LVL")) Then D_COMPETENCE.LVL = Trim(drCOMPETENCE("LVL"))
            If Not IsDBNull(drCOMPETENCE("GRPCD")) Then D_COMPETENCE.GRPCD = Trim(drCOMPETENCE("GRPCD"))
            If Not IsDBNull(drCOMPETENCE("POTCD")) Then D_COMPETENCE.POTCD = Trim(drCOMPETENCE("POTCD"))
            If Not IsDBNull(drCOMPETENCE("TEAM")) Then D_COMPETENCE.TEAM = Trim(drCOMPETENCE("TEAM"))
            If Not IsDBNull(drCOMPETENCE("GRPCD_MENU")) Then D_COMPETENCE.GRPCD_MENU = Trim(drCOMPETENCE("GRPCD_MENU"))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '필드값을 변수에 대입하는 함수 SQL문의 컬럼 순서가 테이블과 다를경우 이값을 사용함
    Public Sub MOVE_COMPETENCE(rCOMPETENCE As DataRow)
        ' Uses the same name-based mapping as the reader overload, so it works on any DataRow that
        ' has these column names, in any order.
        Try
            Call CLEAR_COMPETENCE()

            If Not IsDBNull(rCOMPETENCE("SANO")) Then D_COMPETENCE.SANO = Trim(rCOMPETENCE("SANO"))
            If Not IsDBNull(rCOMPETENCE("ID")) Then D_COMPETENCE.ID = Trim(rCOMPETENCE("ID"))
            If Not IsDBNull(rCOMPETENCE("PW")) Then D_COMPETENCE.PW = Trim(rCOMPETENCE("PW"))
            If Not IsDBNull(rCOMPETENCE("LVL")) Then D_COMPETENCE.LVL = Trim(rCOMPETENCE("LVL"))
            If Not IsDBNull(rCOMPETENCE("GRPCD")) Then D_COMPETENCE.GRPCD = Trim(rCOMPETENCE("GRPCD"))
            If Not IsDBNull(rCOMPETENCE("POTCD")) Then D_COMPETENCE.POTCD = Trim(rCOMPETENCE("POTCD"))
            If Not IsDBNull(rCOMPETENCE("TEAM")) Then D_COMPETENCE.TEAM = Trim(rCOMPETENCE("TEAM"))
            If Not IsDBNull(rCOMPETENCE("GRPCD_MENU")) Then D_COMPETENCE.GRPCD_MENU = Trim(rCOMPETENCE("GRPCD_MENU"))

        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_COMPETENCE")
        End Try
    End Sub
    '(※A※) • Integer 리턴
    '테이블 계정 자료수를 반환
    Public Function COUNT_COMPETENCE(CondUse As Boolean, Optional Condition As String = "") As Integer
        ' COUNT(*) is never NULL, so the -1 branch is reached only through an exception. When
        ' CondUse is False, every row is counted.
        Try
            Dim strSQL As String
            If CondUse = True Then
                strSQL = " SELECT ISNULL(COUNT(*), 0) FROM T_COMPETENCE " & Condition
            Else
                strSQL = " SELECT ISNULL(COUNT(*), 0) FROM T_COMPETENCE "
            End If

            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)

            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return -1
            End If

            ' The query runs again, and its Object result is converted to Integer for the return.
            Return cmdSQL.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_COMPETENCE")
            Return -1
        End Try
    End Function
    '필드중 가장 큰값을 반환
    Public Function MAX_COMPETENCE(Field As String, Optional Condition As String = "") As Object
        ' ISNULL gives '0' when no row matches; a numeric column converts that to 0. Unlike the
        ' other helpers, this one shows the error and then rethrows it, so callers must handle the
        ' exception.
        Try
            Dim strSQL As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_COMPETENCE " & Condition
            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)

            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return "0"
            End If

            Return cmdSQL.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_COMPETENCE")
            Throw
        End Try
    End Function
    '필드중 가장 작은값을 반환
    Public Function MIN_COMPETENCE(Field As String, Optional Condition As String = "") As Object
        Try
            ' Same shape as MAX_COMPETENCE, but errors return "0" instead of propagating.
            Dim strSQL As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_COMPETENCE " & Condition
            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)

            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return "0"
            End If

            Return cmdSQL.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_COMPETENCE")
            Return "0"
        End Try
    End Function
    '(※A※) • 특정 필드(Field)에 대한 합산 결과를 반환
    '                                        합산을 원하는 필드네임, Where 절의 조건  Integer 리턴
    Public Function SUM_COMPETENCE(Field As String, Optional Condition As String = "") As Integer
        ' The SUM result is converted to Integer on return. A Decimal sum uses banker's rounding,
        ' so 2.5 becomes 2, and a sum beyond the Integer range throws and comes back as 0.
        Try
            Dim strSQL As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_COMPETENCE " & Condition
            Dim cmdSQL As New SqlClient.SqlCommand(strSQL, cn)

            If IsDBNull(cmdSQL.ExecuteScalar()) Then
                Return 0
            End If

            Return cmdSQL.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_COMPETENCE")
            Return 0
        End Try

    End Function

End Module
