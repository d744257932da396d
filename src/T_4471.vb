Option Strict On
Option Explicit On

''' <summary>
''' CALDANOR4471(기초과학발전융자금)
''' </summary>
Module T_4471

    ''' <summary>
    ''' One record of table CALDANOR4471. Each field has the same name as a column, and CLEAR_4471,
    ''' NULL_ZERO, PARAM_4471 and both MOVE_4471 overloads handle every field one by one, so a new
    ''' column must be added in all of those places and in the INSERT and UPDATE text.
    ''' </summary>
    Public Structure T_4471_AREA
        ''' <summary>
        ''' 대출명
        ''' </summary>
        Dim K4471_SEL As String
        ''' <summary>
        ''' 차종코드
        ''' </summary>
        Dim K4471_CODE As String
        ''' <summary>
        ''' 차종명
        ''' </summary>
        Dim K4471_NAME As String
        ''' <summary>
        ''' 대출액
        ''' </summary>
        Dim K4471_AMT As Double
        ''' <summary>
        ''' 만기일
        ''' </summary>
        Dim K4471_SEQ As String
        ''' <summary>
        ''' 금리%(고정금리)
        ''' </summary>
        Dim K4471_CHK1 As String
        ''' <summary>
        ''' 금리%(변동금리03)
        ''' </summary>
        Dim K4471_CHK2 As String
        ''' <summary>
        ''' 금리%(변동금리06)
        ''' </summary>
        Dim K4471_CHK3 As String
        ''' <summary>
        ''' 금리%(변동금리09)
        ''' </summary>
        Dim K4471_CHK4 As String
        ''' <summary>
        ''' 금리%(변동금리12)
        ''' </summary>
        Dim K4471_CHK5 As String
        Dim K4471_ENAME As String
        Dim K4471_SCHK As String
        ''' <summary>
        ''' 적용금리(1:1개월,2:3개월,3:6개월,4:9개월,5:12개월)
        ''' </summary>
        Dim K4471_LINK1 As String
        Dim K4471_LINK2 As String
        Dim K4471_LINK3 As String
        Dim K4471_LINK4 As String
        Dim K4471_LINK5 As String
        Dim K4471_TNAME As String
        Dim K4471_TBNO As String
    End Structure

    ''' <summary>
    ''' Module-wide buffer shared by all callers. SEARCH_4471 and MOVE_4471 fill it, and CLEAR_4471
    ''' resets it. After a SEARCH_4471 that returns True, the caller reads the found row from here.
    ''' Each search overwrites the previous contents.
    ''' </summary>
    Public D_4471 As T_4471_AREA
    ''' <summary>
    ''' Set by the SqlDataReader overload of MOVE_4471 and read by both SEARCH_4471 overloads right
    ''' after the copy. This lets a conversion error count as "not found" instead of leaving a
    ''' half-filled buffer.
    ''' </summary>
    Private MOVE_4471_FAILED As Boolean

    ''' <summary>
    ''' Looks up a row by the two key columns and copies only the first match into D_4471. Returns
    ''' False and clears the buffer when nothing matches or the copy fails. If the query itself
    ''' throws, a message box is shown and False is returned, but D_4471 keeps whatever it held
    ''' before.
    ''' </summary>
    Public Function SEARCH_4471(ByVal KSEL As String, ByVal KCODE As String) As Boolean
        Try
            Dim READSTR As String
            READSTR = " SELECT * FROM CALDANOR4471 "
            READSTR += " WHERE K4471_SEL		 = @KSEL "
            READSTR += "   AND K4471_CODE		 = @KCODE "
            Dim SQLCMD = New SqlClient.SqlCommand(READSTR, cn)
            ' A Nothing argument is replaced by an empty string, so both parameters always carry a
            ' value and the query runs instead of failing on a missing parameter.
            SQLCMD.Parameters.AddWithValue("@KSEL", If(KSEL, ""))
            SQLCMD.Parameters.AddWithValue("@KCODE", If(KCODE, ""))
            Using DR = SQLCMD.ExecuteReader
            ' HasRows is checked before Read, so an empty result clears the buffer and callers
            ' never see the previous record.
            If Not DR.HasRows Then
                CLEAR_4471()
                DR.Close()
                Return False
            End If
            DR.Read()
            MOVE_4471(DR)
            DR.Close()
            ' The reader is closed before this check. Clearing here removes any fields that
            ' MOVE_4471 had already set before it failed.
            If MOVE_4471_FAILED Then
                CLEAR_4471()
                Return False
            End If
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_4471")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a free-form SELECT. Condition is appended verbatim after the table name, so it must
    ''' supply its own WHERE, quoting and any ORDER BY, for example " WHERE K4471_SEL = '1' ORDER BY
    ''' K4471_CODE". The ORDER BY decides which row becomes D_4471. When CondUse is False, Condition
    ''' is ignored and the first row the server returns is taken.
    ''' </summary>
    Public Function SEARCH_4471(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim READSTR As String
            If CondUse Then
                READSTR = " SELECT * FROM CALDANOR4471 " & Condition
            Else
                READSTR = " SELECT * FROM CALDANOR4471 "
            End If
            Dim SQLCMD = New SqlClient.SqlCommand(READSTR, cn)
            Using DR = SQLCMD.ExecuteReader
            If Not DR.HasRows Then
                CLEAR_4471()
                DR.Close()
                Return False
            End If
            DR.Read()
            MOVE_4471(DR)
            DR.Close()
            If MOVE_4471_FAILED Then
                CLEAR_4471()
                Return False
            End If
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_4471")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts all 19 columns from a copy of the record. The structure is passed ByVal, so the
    ''' trimming done by NULL_ZERO never reaches the caller's variable. Returns the affected-row
    ''' count (1 on success), or -1 after showing a message box.
    ''' </summary>
    Public Function INSERT_4471(ByVal z4471 As T_4471_AREA) As Integer
        Try
            ' Every string field is trimmed, and an empty one is stored as a single space. For
            ' example, a Nothing name is written as " ", and MOVE_4471 trims it back to "" on the
            ' next read.
            Call NULL_ZERO(z4471)
            Dim INSERTSTR As String
            INSERTSTR = " INSERT INTO CALDANOR4471 "
            INSERTSTR += " ( "
            INSERTSTR += " K4471_SEL,"
            INSERTSTR += " K4471_CODE,"
            INSERTSTR += " K4471_NAME,"
            INSERTSTR += " K4471_AMT,"
            INSERTSTR += " K4471_SEQ,"
            INSERTSTR += " K4471_CHK1,"
            INSERTSTR += " K4471_CHK2,"
            INSERTSTR += " K4471_CHK3,"
            INSERTSTR += " K4471_CHK4,"
            INSERTSTR += " K4471_CHK5,"
            INSERTSTR += " K4471_ENAME,"
            INSERTSTR += " K4471_SCHK,"
            INSERTSTR += " K4471_LINK1,"
            INSERTSTR += " K4471_LINK2,"
            INSERTSTR += " K4471_LINK3,"
            INSERTSTR += " K4471_LINK4,"
            INSERTSTR += " K4471_LINK5,"
            INSERTSTR += " K4471_TNAME,"
            INSERTSTR += " K4471_TBNO "
            ' Values are bound by name in PARAM_4471, so each placeholder here only has to match a
            ' name there. Its position in the list does not matter.
            INSERTSTR += " ) VALUES ( "
            INSERTSTR += "  @K4471_SEL, "
            INSERTSTR += "  @K4471_CODE, "
            INSERTSTR += "  @K4471_NAME, "
            INSERTSTR += "  @K4471_AMT, "
            INSERTSTR += "  @K4471_SEQ, "
            INSERTSTR += "  @K4471_CHK1, "
            INSERTSTR += "  @K4471_CHK2, "
            INSERTSTR += "  @K4471_CHK3, "
            INSERTSTR += "  @K4471_CHK4, "
            INSERTSTR += "  @K4471_CHK5, "
            INSERTSTR += "  @K4471_ENAME, "
            INSERTSTR += "  @K4471_SCHK, "
            INSERTSTR += "  @K4471_LINK1, "
            INSERTSTR += "  @K4471_LINK2, "
            INSERTSTR += "  @K4471_LINK3, "
            INSERTSTR += "  @K4471_LINK4, "
            INSERTSTR += "  @K4471_LINK5, "
            INSERTSTR += "  @K4471_TNAME, "
            INSERTSTR += "  @K4471_TBNO  "
            INSERTSTR += " ) "
            Dim SQLCMD = New SqlClient.SqlCommand(INSERTSTR, cn)
            Call PARAM_4471(SQLCMD, z4471)
            Return SQLCMD.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_4471")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the 17 non-key columns of the row whose SEL and CODE match. Returns 0 when no row
    ''' has that key, so a caller can tell an update from a missing record. Because NULL_ZERO runs
    ''' first, an empty key is matched as " ".
    ''' </summary>
    Public Function UPDATE_4471(ByVal z4471 As T_4471_AREA) As Integer
        Try
            Call NULL_ZERO(z4471)
            Dim UPDATESTR As String
            UPDATESTR = " UPDATE CALDANOR4471 SET "
            UPDATESTR += "    K4471_NAME      = @K4471_NAME, "
            UPDATESTR += "    K4471_AMT      = @K4471_AMT, "
            UPDATESTR += "    K4471_SEQ      = @K4471_SEQ, "
            UPDATESTR += "    K4471_CHK1      = @K4471_CHK1, "
            UPDATESTR += "    K4471_CHK2      = @K4471_CHK2, "
            UPDATESTR += "    K4471_CHK3      = @K4471_CHK3, "
            UPDATESTR += "    K4471_CHK4      = @K4471_CHK4, "
            UPDATESTR += "    K4471_CHK5     = @K4471_CHK5, "
            UPDATESTR += "    K4471_ENAME      = @K4471_ENAME, "
            UPDATESTR += "    K4471_SCHK      = @K4471_SCHK, "
            UPDATESTR += "    K4471_LINK1      = @K4471_LINK1, "
            UPDATESTR += "    K4471_LINK2      = @K4471_LINK2, "
            UPDATESTR += "    K4471_LINK3      = @K4471_LINK3, "
            UPDATESTR += "    K4471_LINK4      = @K4471_LINK4, "
            UPDATESTR += "    K4471_LINK5      = @K4471_LINK5, "
            UPDATESTR += "    K4471_TNAME      = @K4471_TNAME, "
            UPDATESTR += "    K4471_TBNO      = @K4471_TBNO  "
            UPDATESTR += " WHERE K4471_SEL		 = @K4471_SEL "
            UPDATESTR += "   AND K4471_CODE		 = @K4471_CODE "
            Dim SQLCMD = New SqlClient.SqlCommand(UPDATESTR, cn)
            ' PARAM_4471 also adds the two key parameters used in the WHERE clause, so one helper
            ' serves both INSERT and UPDATE.
            Call PARAM_4471(SQLCMD, z4471)
            Return SQLCMD.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_4471")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Binds all 19 named parameters. AddWithValue infers the SQL type from the .NET value, so
    ''' strings go as text and K4471_AMT goes as a floating-point number. The If(..., "") guard
    ''' keeps a Nothing field from leaving a parameter without a value.
    ''' </summary>
    Private Sub PARAM_4471(ByVal SQLCMD As SqlClient.SqlCommand, ByVal p4471 As T_4471_AREA)
        SQLCMD.Parameters.AddWithValue("@K4471_SEL", If(p4471.K4471_SEL, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_CODE", If(p4471.K4471_CODE, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_NAME", If(p4471.K4471_NAME, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_AMT", p4471.K4471_AMT)
        SQLCMD.Parameters.AddWithValue("@K4471_SEQ", If(p4471.K4471_SEQ, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_CHK1", If(p4471.K4471_CHK1, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_CHK2", If(p4471.K4471_CHK2, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_CHK3", If(p4471.K4471_CHK3, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_CHK4", If(p4471.K4471_CHK4, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_CHK5", If(p4471.K4471_CHK5, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_ENAME", If(p4471.K4471_ENAME, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_SCHK", If(p4471.K4471_SCHK, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_LINK1", If(p4471.K4471_LINK1, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_LINK2", If(p4471.K4471_LINK2, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_LINK3", If(p4471.K4471_LINK3, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_LINK4", If(p4471.K4471_LINK4, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_LINK5", If(p4471.K4471_LINK5, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_TNAME", If(p4471.K4471_TNAME, ""))
        SQLCMD.Parameters.AddWithValue("@K4471_TBNO", If(p4471.K4471_TBNO, ""))
    End Sub

    ''' <summary>
    ''' Deletes by key. It uses only SEL and CODE and does not call NULL_ZERO, so the key is sent
    ''' untrimmed: leading spaces take part in the match. Returns the number of rows removed, or -1
    ''' after a message box.
    ''' </summary>
    Public Function DELETE_4471(ByVal z4471 As T_4471_AREA) As Integer
        Try
            Dim DELETESTR As String
            DELETESTR = " DELETE FROM CALDANOR4471 "
            DELETESTR += " WHERE K4471_SEL		 = @K4471_SEL "
            DELETESTR += "   AND K4471_CODE		 = @K4471_CODE "
            Dim SQLCMD = New SqlClient.SqlCommand(DELETESTR, cn)
            SQLCMD.Parameters.AddWithValue("@K4471_SEL", If(z4471.K4471_SEL, ""))
            SQLCMD.Parameters.AddWithValue("@K4471_CODE", If(z4471.K4471_CODE, ""))
            Return SQLCMD.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_4471")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes from LANDENIX.GALVORIA.DBO.T_4471, a four-part SQL Server name, not from
    ''' CALDANOR4471. With CondUse False, every row of that table is removed. Condition is appended
    ''' verbatim and must include its own WHERE.
    ''' </summary>
    Public Function DELETE_4471(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim DELETESTR As String
            If CondUse Then
                DELETESTR = " DELETE FROM LANDENIX.GALVORIA.DBO.T_4471 " & Condition
            Else
                DELETESTR = " DELETE FROM LANDENIX.GALVORIA.DBO.T_4471 "
            End If
            Dim SQLCMD = New SqlClient.SqlCommand(DELETESTR, cn)
            Return SQLCMD.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_4471")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Resets the shared buffer to empty strings and zero. Both MOVE_4471 overloads call it before
    ''' copying, so columns that are NULL in the database read as "" or 0 rather than as values from
    ''' the previous record.
    ''' </summary>
    Public Sub CLEAR_4471()
        Try
            D_4471.K4471_SEL = ""
            D_4471.K4471_CODE = ""
            D_4471.K4471_NAME = ""
            D_4471.K4471_AMT = 0
            D_4471.K4471_SEQ = ""
            D_4471.K4471_CHK1 = ""
            D_4471.K4471_CHK2 = ""
            D_4471.K4471_CHK3 = ""
            D_4471.K4471_CHK4 = ""
            D_4471.K4471_CHK5 = ""
            D_4471.K4471_ENAME = ""
            D_4471.K4471_SCHK = ""
            D_4471.K4471_LINK1 = ""
            D_4471.K4471_LINK2 = ""
            D_4471.K4471_LINK3 = ""
            D_4471.K4471_LINK4 = ""
            D_4471.K4471_LINK5 = ""
            D_4471.K4471_TNAME = ""
            D_4471.K4471_TBNO = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_4471")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises a record before it is written, in two passes. The first pass trims every field;
    ''' the VB Trim function turns Nothing into "". The second pass replaces any empty string with
    ''' one space. For example, "  AB " becomes "AB", and Nothing becomes " ". Errors are only
    ''' shown, and the partly normalised record is still used.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef x4471 As T_4471_AREA)
        Try
            x4471.K4471_SEL = Trim(x4471.K4471_SEL)
            x4471.K4471_CODE = Trim(x4471.K4471_CODE)
            x4471.K4471_NAME = Trim(x4471.K4471_NAME)
            ' The amount is converted to text and back using the current culture's format, so its
            ' numeric value is kept and no space substitution applies to it.
            x4471.K4471_AMT = CDbl(Trim(CStr(x4471.K4471_AMT)))
            x4471.K4471_SEQ = Trim(x4471.K4471_SEQ)
            x4471.K4471_CHK1 = Trim(x4471.K4471_CHK1)
            x4471.K4471_CHK2 = Trim(x4471.K4471_CHK2)
            x4471.K4471_CHK3 = Trim(x4471.K4471_CHK3)
            x4471.K4471_CHK4 = Trim(x4471.K4471_CHK4)
            x4471.K4471_CHK5 = Trim(x4471.K4471_CHK5)
            x4471.K4471_ENAME = Trim(x4471.K4471_ENAME)
            x4471.K4471_SCHK = Trim(x4471.K4471_SCHK)
            x4471.K4471_LINK1 = Trim(x4471.K4471_LINK1)
            x4471.K4471_LINK2 = Trim(x4471.K4471_LINK2)
            x4471.K4471_LINK3 = Trim(x4471.K4471_LINK3)
            x4471.K4471_LINK4 = Trim(x4471.K4471_LINK4)
            x4471.K4471_LINK5 = Trim(x4471.K4471_LINK5)
            x4471.K4471_TNAME = Trim(x4471.K4471_TNAME)
            x4471.K4471_TBNO = Trim(x4471.K4471_TBNO)
            ' This runs after the trim pass, so it catches fields that were blank, whitespace-only
            ' or Nothing.
            If Trim(x4471.K4471_SEL) = "" Then x4471.K4471_SEL = Space(1)
            If Trim(x4471.K4471_CODE) = "" Then x4471.K4471_CODE = Space(1)
            If Trim(x4471.K4471_NAME) = "" Then x4471.K4471_NAME = Space(1)
            If Trim(CStr(x4471.K4471_AMT)) = "" Then x4471.K4471_AMT = CDbl(Space(1))
            If Trim(x4471.K4471_SEQ) = "" Then x4471.K4471_SEQ = Space(1)
            If Trim(x4471.K4471_CHK1) = "" Then x4471.K4471_CHK1 = Space(1)
            If Trim(x4471.K4471_CHK2) = "" Then x4471.K4471_CHK2 = Space(1)
            If Trim(x4471.K4471_CHK3) = "" Then x4471.K4471_CHK3 = Space(1)
            If Trim(x4471.K4471_CHK4) = "" Then x4471.K4471_CHK4 = Space(1)
            If Trim(x4471.K4471_CHK5) = "" Then x4471.K4471_CHK5 = Space(1)
            If Trim(x4471.K4471_ENAME) = "" Then x4471.K4471_ENAME = Space(1)
            If Trim(x4471.K4471_SCHK) = "" Then x4471.K4471_SCHK = Space(1)
            If Trim(x4471.K4471_LINK1) = "" Then x4471.K4471_LINK1 = Space(1)
            If Trim(x4471.K4471_LINK2) = "" Then x4471.K4471_LINK2 = Space(1)
            If Trim(x4471.K4471_LINK3) = "" Then x4471.K4471_LINK3 = Space(1)
            If Trim(x4471.K4471_LINK4) = "" Then x4471.K4471_LINK4 = Space(1)
            If Trim(x4471.K4471_LINK5) = "" Then x4471.K4471_LINK5 = Space(1)
            If Trim(x4471.K4471_TNAME) = "" Then x4471.K4471_TNAME = Space(1)
            If Trim(x4471.K4471_TBNO) = "" Then x4471.K4471_TBNO = Space(1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_4471, so the caller must have called Read first.
    ''' Columns are looked up by name, so the SELECT column order does not matter, but every listed
    ''' column must be present. A missing column or a failed conversion sets MOVE_4471_FAILED
    ''' instead of propagating.
    ''' </summary>
    Public Sub MOVE_4471(ByVal dr4471 As SqlClient.SqlDataReader)
        ' Reset before anything else so that a failure from an earlier call does not make a good
        ' row look bad.
        MOVE_4471_FAILED = False
        Try
            Call CLEAR_4471()
            If Not IsDBNull(dr4471.Item("K4471_SEL")) Then D_4471.K4471_SEL = Trim(CStr(dr4471.Item("K4471_SEL")))
            If Not IsDBNull(dr4471.Item("K4471_CODE")) Then D_4471.K4471_CODE = Trim(CStr(dr4471.Item("K4471_CODE")))
            If Not IsDBNull(dr4471.Item("K4471_NAME")) Then D_4471.K4471_NAME = Trim(CStr(dr4471.Item("K4471_NAME")))
            ' The amount goes through text before CDbl. A stored 1500.5 becomes "1500.5" and then
            ' 1500.5, parsed with the current culture.
            If Not IsDBNull(dr4471.Item("K4471_AMT")) Then D_4471.K4471_AMT = CDbl(Trim(CStr(dr4471.Item("K4471_AMT"))))
            If Not IsDBNull(dr4471.Item("K4471_SEQ")) Then D_4471.K4471_SEQ = Trim(CStr(dr4471.Item("K4471_SEQ")))
            If Not IsDBNull(dr4471.Item("K4471_CHK1")) Then D_4471.K4471_CHK1 = Trim(CStr(dr4471.Item("K4471_CHK1")))
            If Not IsDBNull(dr4471.Item("K4471_CHK2")) Then D_4471.K4471_CHK2 = Trim(CStr(dr4471.Item("K4471_CHK2")))
            If Not IsDBNull(dr4471.Item("K4471_CHK3")) Then D_4471.K4471_CHK3 = Trim(CStr(dr4471.Item("K4471_CHK3")))
            If Not IsDBNull(dr4471.Item("K4471_CHK4")) Then D_4471.K4471_CHK4 = Trim(CStr(dr4471.Item("K4471_CHK4")))
            If Not IsDBNull(dr4471.Item("K4471_CHK5")) Then D_4471.K4471_CHK5 = Trim(CStr(dr4471.Item("K4471_CHK5")))
            If Not IsDBNull(dr4471.Item("K4471_ENAME")) Then D_4471.K4471_ENAME = Trim(CStr(dr4471.Item("K4471_ENAME")))
            If Not IsDBNull(dr4471.Item("K4471_SCHK")) Then D_4471.K4471_SCHK = Trim(CStr(dr4471.Item("K4471_SCHK")))
            If Not IsDBNull(dr4471.Item("K4471_LINK1")) Then D_4471.K4471_LINK1 = Trim(CStr(dr4471.Item("K4471_LINK1")))
            If Not IsDBNull(dr4471.Item("K4471_LINK2")) Then D_4471.K4471_LINK2 = Trim(CStr(dr4471.Item("K4471_LINK2")))
            If Not IsDBNull(dr4471.Item("K4471_LINK3")) Then D_4471.K4471_LINK3 = Trim(CStr(dr4471.Item("K4471_LINK3")))
            If Not IsDBNull(dr4471.Item("K4471_LINK4")) Then D_4471.K4471_LINK4 = Trim(CStr(dr4471.Item("K4471_LINK4")))
            If Not IsDBNull(dr4471.Item("K4471_LINK5")) Then D_4471.K4471_LINK5 = Trim(CStr(dr4471.Item("K4471_LINK5")))
            If Not IsDBNull(dr4471.Item("K4471_TNAME")) Then D_4471.K4471_TNAME = Trim(CStr(dr4471.Item("K4471_TNAME")))
            If Not IsDBNull(dr4471.Item("K4471_TBNO")) Then D_4471.K4471_TBNO = Trim(CStr(dr4471.Item("K4471_TBNO")))
        Catch ex As Exception
            MOVE_4471_FAILED = True
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same column mapping for a DataRow taken from a filled DataTable. Unlike the reader overload,
    ''' it does not touch MOVE_4471_FAILED: an error only shows a message box, and the fields copied
    ''' before the failure stay in D_4471.
    ''' </summary>
    Public Sub MOVE_4471(ByVal r4471 As DataRow)
        Try
            Call CLEAR_4471()
            If Not IsDBNull(r4471.Item("K4471_SEL")) Then D_4471.K4471_SEL = Trim(CStr(r4471.Item("K4471_SEL")))
            If Not IsDBNull(r4471.Item("K4471_CODE")) Then D_4471.K4471_CODE = Trim(CStr(r4471.Item("K4471_CODE")))
            If Not IsDBNull(r4471.Item("K4471_NAME")) Then D_4471.K4471_NAME = Trim(CStr(r4471.Item("K4471_NAME")))
            If Not IsDBNull(r4471.Item("K4471_AMT")) Then D_4471.K4471_AMT = CDbl(Trim(CStr(r4471.Item("K4471_AMT"))))
            If Not IsDBNull(r4471.Item("K4471_SEQ")) Then D_4471.K4471_SEQ = Trim(CStr(r4471.Item("K4471_SEQ")))
            If Not IsDBNull(r4471.Item("K4471_CHK1")) Then D_4471.K4471_CHK1 = Trim(CStr(r4471.Item("K4471_CHK1")))
            If Not IsDBNull(r4471.Item("K4471_CHK2")) Then D_4471.K4471_CHK2 = Trim(CStr(r4471.Item("K4471_CHK2")))
            If Not IsDBNull(r4471.Item("K4471_CHK3")) Then D_4471.K4471_CHK3 = Trim(CStr(r4471.Item("K4471_CHK3")))
            If Not IsDBNull(r4471.Item("K4471_CHK4")) Then D_4471.K4471_CHK4 = Trim(CStr(r4471.Item("K4471_CHK4")))
            If Not IsDBNull(r4471.Item("K4471_CHK5")) Then D_4471.K4471_CHK5 = Trim(CStr(r4471.Item("K4471_CHK5")))
            If Not IsDBNull(r4471.Item("K4471_ENAME")) Then D_4471.K4471_ENAME = Trim(CStr(r4471.Item("K4471_ENAME")))
            If Not IsDBNull(r4471.Item("K4471_SCHK")) Then D_4471.K4471_SCHK = Trim(CStr(r4471.Item("K4471_SCHK")))
            If Not IsDBNull(r4471.Item("K4471_LINK1")) Then D_4471.K4471_LINK1 = Trim(CStr(r4471.Item("K4471_LINK1")))
            If Not IsDBNull(r4471.Item("K4471_LINK2")) Then D_4471.K4471_LINK2 = Trim(CStr(r4471.Item("K4471_LINK2")))
            If Not IsDBNull(r4471.Item("K4471_LINK3")) Then D_4471.K4471_LINK3 = Trim(CStr(r4471.Item("K4471_LINK3")))
            If Not IsDBNull(r4471.Item("K4471_LINK4")) Then D_4471.K4471_LINK4 = Trim(CStr(r4471.Item("K4471_LINK4")))
            If Not IsDBNull(r4471.Item("K4471_LINK5")) Then D_4471.K4471_LINK5 = Trim(CStr(r4471.Item("K4471_LINK5")))
            If Not IsDBNull(r4471.Item("K4471_TNAME")) Then D_4471.K4471_TNAME = Trim(CStr(r4471.Item("K4471_TNAME")))
            If Not IsDBNull(r4471.Item("K4471_TBNO")) Then D_4471.K4471_TBNO = Trim(CStr(r4471.Item("K4471_TBNO")))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_4471")
        End Try
    End Sub

    ''' <summary>
    ''' Counts rows of CALDANOR4471, optionally filtered by a verbatim Condition such as " WHERE
    ''' K4471_SEL = '1'". Returns -1 on error, which callers can tell apart from a real count of 0.
    ''' </summary>
    Public Function COUNT_4471(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim READSTR As String
            If CondUse Then
                READSTR = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR4471 " & Condition
            Else
                READSTR = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR4471 "
            End If
            Dim SQLCMD = New SqlClient.SqlCommand(READSTR, cn)
            ' The query runs once for this null check and again below to read the value.
            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return -1
            Else
                Return CInt(SQLCMD.ExecuteScalar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "COUNT_4471")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the largest value of the expression in Field, which is inserted into MAX() as raw
    ''' SQL. On an empty match, ISNULL yields '0', converted to the column's type by the server.
    ''' Text columns compare as strings, so codes "001" and "007" give "007". Unlike the other
    ''' helpers, an error is shown and then rethrown.
    ''' </summary>
    Public Function MAX_4471(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim READSTR As String
            READSTR = " SELECT ISNULL(MAX(" & Field & "), '0') FROM CALDANOR4471 " & Condition
            Dim SQLCMD = New SqlClient.SqlCommand(READSTR, cn)
            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return "0"
            Else
                Return SQLCMD.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MAX_4471")
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Mirror of MAX_4471 using MIN. On error it returns "0" instead of rethrowing, so a caller
    ''' cannot tell a failure from a real minimum of "0".
    ''' </summary>
    Public Function MIN_4471(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim READSTR As String
            READSTR = " SELECT ISNULL(MIN(" & Field & "), '0') FROM CALDANOR4471 " & Condition
            Dim SQLCMD = New SqlClient.SqlCommand(READSTR, cn)
            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return "0"
            Else
                Return SQLCMD.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MIN_4471")
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Sums the expression in Field. For example, Field "K4471_AMT" over rows with 1000 and 2500
    ''' gives 3500. With no matching rows, SUM is NULL and ISNULL makes it 0. Errors also return 0
    ''' after a message box, so an empty result and a failure look the same.
    ''' </summary>
    Public Function SUM_4471(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        Try
            Dim READSTR As String
            READSTR = " SELECT ISNULL(SUM(" & Field & "), '0') FROM CALDANOR4471 " & Condition
            Dim SQLCMD = New SqlClient.SqlCommand(READSTR, cn)
            If IsDBNull(SQLCMD.ExecuteScalar) Then
                Return 0
            Else
                Return CDbl(SQLCMD.ExecuteScalar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SUM_4471")
            Return 0
        End Try
    End Function
End Module
