''' <summary>
''' Reads and writes rows of the THU02 table through the connection cn, and keeps the most recently
''' loaded row in the module-wide record D_THU02. The search functions run a SELECT. When a row
''' comes back they pass the reader to MOVE_THU02, which resets D_THU02 with CLEAR_THU02 and copies
''' in each non-null column, trimmed. When no row comes back they clear D_THU02 and return False.
''' Insert and update first run a copy of the caller's record through NULL_ZERO so blank text fields
''' go out as a single space, then bind every field as a parameter and return the affected row
''' count. Each routine catches its own exceptions and shows the message in a message box; the
''' functions then return False, -1, 0 or "0", except MAX_THU02, which rethrows.
''' </summary>
Module THU02
    ''' <summary>
    ''' One THU02 row, with one field per column; BUSEO_LEVEL is the only Decimal field and is reset
    ''' to 0 rather than to empty text.
    ''' </summary>
    Structure THU02_AREA
        Dim BUSEO_UPMUGU As String          '// 부서상무구 
        Dim BUSEO_BULRU As String           '// 부서불류 
        Dim BUSEO_CODE As String            '// 부서코드 
        Dim TEAM_CODE As String             '// 팀코드 
        Dim TEAM_NAME As String             '// 팀코드명 
        Dim BUSEO_LEVEL As Decimal          '// 부서레벨 
        Dim SEBU_GU As String               '// 세부구분 
        Dim BUSEO_OWNER As String           '// 부서권한 
        Dim USE_GUBN As String              '// 사용구분 
        ''' <summary>
        ''' INS_SCODE, INS_DATE, UP_SCODE and UP_DATE are filled only when a row is read; insert and
        ''' update take these values from Pub.SAN and the server's GETDATE() instead of from these
        ''' fields.
        ''' </summary>
        Dim INS_SCODE As String
        Dim INS_DATE As String
        Dim UP_SCODE As String
        Dim UP_DATE As String
        Dim FT_CODE As String                '// 경영포탈 부서코드                         
    End Structure
    ''' <summary>
    ''' Shared record that SEARCH_THU02 and MOVE_THU02 fill and CLEAR_THU02 resets; callers read the
    ''' loaded row from here after a search returns True, and the next search or move overwrites it.
    ''' </summary>
    Public D_THU02 As THU02_AREA
    '----------------------------------------------------------------------------------------------------
    '전문명     : THU02_AREA
    '함 수 명   : SEARCH_THU02
    '설     명   : 팀설정파일에서 읽기
    '----------------------------------------------------------------------------------------------------
    Public Function SEARCH_THU02(ByVal TEAM_CODE As String) As Boolean
        Try
            'THU02

            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String

            strSQL = " SELECT * FROM THU02 " & vbNewLine
            strSQL = strSQL & " WHERE TEAM_CODE		 = @TEAM_CODE " & vbNewLine

            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            ' The If coalesce sends an empty string instead of a null parameter value when Nothing
            ' is passed, so a Nothing argument searches for a blank team code.
            cmDB.Parameters.AddWithValue("@TEAM_CODE", If(TEAM_CODE, ""))
            Using drTHU02 As SqlClient.SqlDataReader = cmDB.ExecuteReader

            ' An empty result clears D_THU02 so values left from an earlier search cannot be
            ' mistaken for this one, then returns False; leaving through Exit Function still
            ' disposes the reader via Using.
            If drTHU02.HasRows = False Then
                CLEAR_THU02()
                drTHU02.Close()
                SEARCH_THU02 = False
                Exit Function
            End If

            ' Only the first row is read; with no ORDER BY, if several rows share the team code,
            ' which one loads is left to the server.
            drTHU02.Read()
            MOVE_THU02(drTHU02)
            drTHU02.Close()
            SEARCH_THU02 = True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_THU02")
            SEARCH_THU02 = False
        End Try
    End Function

    ''' <summary>
    ''' Overload taking a raw SQL tail instead of a key; like the keyed search, it loads only the
    ''' first returned row into D_THU02.
    ''' </summary>
    Public Function SEARCH_THU02(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            'THU02

            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String

            ' Condition is appended exactly as written after a trailing space, so it must carry
            ' its own keyword, e.g. "WHERE BUSEO_CODE = 'X'" gives " SELECT * FROM THU02 WHERE
            ' BUSEO_CODE = 'X'"; with CondUse False the whole table is read.
            If CondUse Then
                strSQL = " SELECT * FROM THU02 " & Condition
            Else
                strSQL = " SELECT * FROM THU02 "
            End If

            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            Using drTHU02 As SqlClient.SqlDataReader = cmDB.ExecuteReader

            If drTHU02.HasRows = False Then
                CLEAR_THU02()
                drTHU02.Close()
                SEARCH_THU02 = False
                Exit Function
            End If

            drTHU02.Read()
            MOVE_THU02(drTHU02)
            drTHU02.Close()
            SEARCH_THU02 = True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_THU02")
            SEARCH_THU02 = False
        End Try
    End Function
    '----------------------------------------------------------------------------------------------------
    '함 수 명 : INSERT_THU02
    '파라메타 : 
    '       in: zTHU02
    '----------------------------------------------------------------------------------------------------
    Public Function INSERT_THU02(ByVal zTHU02 As THU02_AREA) As Integer
        Try
            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String
            ' NULL_ZERO changes only this ByVal copy, so the caller's record is left as it was;
            ' after it, each blank text field holds one space.
            NULL_ZERO(zTHU02)

            strSQL = " INSERT INTO THU02 " & vbNewLine
            strSQL = strSQL & " ( " & vbNewLine
            strSQL = strSQL & " BUSEO_UPMUGU," & vbNewLine
            strSQL = strSQL & " BUSEO_BULRU," & vbNewLine
            strSQL = strSQL & " BUSEO_CODE," & vbNewLine
            strSQL = strSQL & " TEAM_CODE," & vbNewLine
            strSQL = strSQL & " TEAM_NAME, " & vbNewLine
            strSQL = strSQL & " BUSEO_LEVEL, " & vbNewLine
            strSQL = strSQL & " SEBU_GU, " & vbNewLine
            strSQL = strSQL & " BUSEO_OWNER, " & vbNewLine
            strSQL = strSQL & " USE_GUBN, " & vbNewLine
            strSQL = strSQL & " FT_CODE, " & vbNewLine
            strSQL = strSQL & " INS_SCODE, " & vbNewLine
            strSQL = strSQL & " INS_DATE " & vbNewLine
            strSQL = strSQL & " ) VALUES ( " & vbNewLine
            strSQL = strSQL & "  @BUSEO_UPMUGU, " & vbNewLine
            strSQL = strSQL & "  @BUSEO_BULRU, " & vbNewLine
            strSQL = strSQL & "  @BUSEO_CODE, " & vbNewLine
            strSQL = strSQL & "  @TEAM_CODE, " & vbNewLine
            strSQL = strSQL & "  @TEAM_NAME,  " & vbNewLine
            strSQL = strSQL & "  @BUSEO_LEVEL,  " & vbNewLine
            strSQL = strSQL & "  @SEBU_GU, " & vbNewLine
            strSQL = strSQL & "  @BUSEO_OWNER, " & vbNewLine
            strSQL = strSQL & "  @USE_GUBN, " & vbNewLine
            strSQL = strSQL & "  @FT_CODE,  " & vbNewLine
            strSQL = strSQL & "  @INS_SCODE, "
            ' INS_DATE is computed on the server from GETDATE(), and INS_SCODE comes from Pub.SAN
            ' rather than from zTHU02.
            strSQL = strSQL & "  '' + GETDATE() + '' "
            strSQL = strSQL & " ) "

            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            cmDB.Parameters.AddWithValue("@BUSEO_UPMUGU", If(zTHU02.BUSEO_UPMUGU, ""))
            cmDB.Parameters.AddWithValue("@BUSEO_BULRU", If(zTHU02.BUSEO_BULRU, ""))
            cmDB.Parameters.AddWithValue("@BUSEO_CODE", If(zTHU02.BUSEO_CODE, ""))
            cmDB.Parameters.AddWithValue("@TEAM_CODE", If(zTHU02.TEAM_CODE, ""))
            cmDB.Parameters.AddWithValue("@TEAM_NAME", If(zTHU02.TEAM_NAME, ""))
            ' CStr uses the current culture, so a level of 2.5 is sent as "2.5" where the decimal
            ' separator is a period and "2,5" where it is a comma; the server converts the text to
            ' the column type.
            cmDB.Parameters.AddWithValue("@BUSEO_LEVEL", CStr(zTHU02.BUSEO_LEVEL))
            cmDB.Parameters.AddWithValue("@SEBU_GU", If(zTHU02.SEBU_GU, ""))
            cmDB.Parameters.AddWithValue("@BUSEO_OWNER", If(zTHU02.BUSEO_OWNER, ""))
            cmDB.Parameters.AddWithValue("@USE_GUBN", If(zTHU02.USE_GUBN, ""))
            cmDB.Parameters.AddWithValue("@FT_CODE", If(zTHU02.FT_CODE, ""))
            cmDB.Parameters.AddWithValue("@INS_SCODE", If(Pub.SAN, ""))
            ' Returns the number of rows inserted; -1 means an exception was caught and shown.
            INSERT_THU02 = cmDB.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_THU02")
            INSERT_THU02 = -1
        End Try
    End Function
    '----------------------------------------------------------------------------------------------------
    '전문명   : THU02_AREA
    '함 수 명 : UPDATE_THU02
    '----------------------------------------------------------------------------------------------------

    Public Function UPDATE_THU02(ByVal zTHU02 As THU02_AREA) As Integer
        Try

            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String

            NULL_ZERO(zTHU02)
            strSQL = " UPDATE THU02 SET " & vbNewLine
            strSQL = strSQL & "   BUSEO_UPMUGU	= @BUSEO_UPMUGU, " & vbNewLine
            strSQL = strSQL & "   BUSEO_BULRU		= @BUSEO_BULRU, " & vbNewLine
            strSQL = strSQL & "   BUSEO_CODE		= @BUSEO_CODE, " & vbNewLine
            strSQL = strSQL & "   TEAM_NAME		= @TEAM_NAME, " & vbNewLine
            strSQL = strSQL & "   BUSEO_LEVEL		= @BUSEO_LEVEL, " & vbNewLine
            strSQL = strSQL & "   SEBU_GU			= @SEBU_GU, " & vbNewLine
            strSQL = strSQL & "   BUSEO_OWNER		= @BUSEO_OWNER, " & vbNewLine
            strSQL = strSQL & "   USE_GUBN		= @USE_GUBN, " & vbNewLine
            strSQL = strSQL & "   FT_CODE			= @FT_CODE, " & vbNewLine
            ' Only the update stamp UP_SCODE and UP_DATE is written, from Pub.SAN and GETDATE();
            ' INS_SCODE and INS_DATE keep their stored values.
            strSQL = strSQL & "   UP_SCODE		= @UP_SCODE, " & vbNewLine
            strSQL = strSQL & "   UP_DATE			= '' + GETDATE() + '' " & vbNewLine
            ' TEAM_CODE is matched, not set, so an update cannot change a team's code; that takes
            ' a delete and an insert.
            strSQL = strSQL & "	WHERE TEAM_CODE = @TEAM_CODE " & vbNewLine

            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            cmDB.Parameters.AddWithValue("@BUSEO_UPMUGU", If(zTHU02.BUSEO_UPMUGU, ""))
            cmDB.Parameters.AddWithValue("@BUSEO_BULRU", If(zTHU02.BUSEO_BULRU, ""))
            cmDB.Parameters.AddWithValue("@BUSEO_CODE", If(zTHU02.BUSEO_CODE, ""))
            cmDB.Parameters.AddWithValue("@TEAM_NAME", If(zTHU02.TEAM_NAME, ""))
            cmDB.Parameters.AddWithValue("@BUSEO_LEVEL", CStr(zTHU02.BUSEO_LEVEL))
            cmDB.Parameters.AddWithValue("@SEBU_GU", If(zTHU02.SEBU_GU, ""))
            cmDB.Parameters.AddWithValue("@BUSEO_OWNER", If(zTHU02.BUSEO_OWNER, ""))
            cmDB.Parameters.AddWithValue("@USE_GUBN", If(zTHU02.USE_GUBN, ""))
            cmDB.Parameters.AddWithValue("@FT_CODE", If(zTHU02.FT_CODE, ""))
            cmDB.Parameters.AddWithValue("@UP_SCODE", If(Pub.SAN, ""))
            cmDB.Parameters.AddWithValue("@TEAM_CODE", If(zTHU02.TEAM_CODE, ""))
            ' Returns rows changed, so 0 means no row had that team code and -1 means an exception
            ' was shown.
            UPDATE_THU02 = cmDB.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_THU02")
            UPDATE_THU02 = -1
        End Try
    End Function


    '----------------------------------------------------------------------------------------------------
    '전문명   : THU02_AREA
    '함 수 명 : DELETE_THU02
    '파라메타 : 
    '       in: zTHU02
    '----------------------------------------------------------------------------------------------------
    Public Function DELETE_THU02(ByVal zTHU02 As THU02_AREA) As Integer
        Try
            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String


            ' Unlike insert and update, no NULL_ZERO pass is made here, so TEAM_CODE is matched
            ' exactly as the caller supplied it, untrimmed.
            strSQL = " DELETE FROM THU02 " & vbNewLine
            strSQL = strSQL & " WHERE TEAM_CODE		 = @TEAM_CODE " & vbNewLine

            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            cmDB.Parameters.AddWithValue("@TEAM_CODE", If(zTHU02.TEAM_CODE, ""))
            DELETE_THU02 = cmDB.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_THU02")
            DELETE_THU02 = -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse False this deletes every row in THU02; with it True, Condition is appended as
    ''' written, as in the search overload, and the return is the deleted row count or -1.
    ''' </summary>
    Public Function DELETE_THU02(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQL As String

            If CondUse Then
                strSQL = " DELETE FROM THU02 " & Condition
            Else
                strSQL = " DELETE FROM THU02 "
            End If

            DELETE_THU02 = New SqlClient.SqlCommand(strSQL, cn).ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_THU02")
            DELETE_THU02 = -1
        End Try
    End Function

    ''' <summary>
    ''' Resets D_THU02 to empty text and BUSEO_LEVEL to 0; MOVE_THU02 calls it first, so a column
    ''' that is null in the source ends up blank rather than keeping the previous row's value.
    ''' </summary>
    Public Sub CLEAR_THU02()
        Try

            'OUTPUT
            D_THU02.BUSEO_UPMUGU = ""
            D_THU02.BUSEO_BULRU = ""
            D_THU02.BUSEO_CODE = ""
            D_THU02.TEAM_CODE = ""
            D_THU02.TEAM_NAME = ""
            D_THU02.BUSEO_LEVEL = 0
            D_THU02.SEBU_GU = ""
            D_THU02.BUSEO_OWNER = ""
            D_THU02.USE_GUBN = ""
            D_THU02.FT_CODE = ""
            D_THU02.INS_SCODE = ""
            D_THU02.INS_DATE = ""
            D_THU02.UP_SCODE = ""
            D_THU02.UP_DATE = ""

        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_THU02")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the record in place through ByRef: each text field is trimmed, and any that ends
    ''' up empty, including Nothing since Trim returns "" for it, becomes one space, e.g. "  A1 "
    ''' becomes "A1" and "   " becomes " ". The INS and UP stamp fields are not touched.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xTHU02 As THU02_AREA)
        Try

            xTHU02.BUSEO_UPMUGU = Trim(xTHU02.BUSEO_UPMUGU)
            xTHU02.BUSEO_BULRU = Trim(xTHU02.BUSEO_BULRU)
            xTHU02.BUSEO_CODE = Trim(xTHU02.BUSEO_CODE)
            xTHU02.TEAM_CODE = Trim(xTHU02.TEAM_CODE)
            xTHU02.TEAM_NAME = Trim(xTHU02.TEAM_NAME)
            xTHU02.BUSEO_LEVEL = Trim(xTHU02.BUSEO_LEVEL)
            xTHU02.SEBU_GU = Trim(xTHU02.SEBU_GU)
            xTHU02.BUSEO_OWNER = Trim(xTHU02.BUSEO_OWNER)
            xTHU02.USE_GUBN = Trim(xTHU02.USE_GUBN)
            xTHU02.FT_CODE = Trim(xTHU02.FT_CODE)
            With xTHU02

                ' The blank tests run on values already trimmed above, so they catch fields that
                ' were empty, all spaces or Nothing.
                If Trim(.BUSEO_UPMUGU) = "" Then
                    .BUSEO_UPMUGU = Space(1)
                End If
                If Trim(.BUSEO_BULRU) = "" Then
                    .BUSEO_BULRU = Space(1)
                End If
                If Trim(.BUSEO_CODE) = "" Then
                    .BUSEO_CODE = Space(1)
                End If
                If Trim(.TEAM_CODE) = "" Then
                    .TEAM_CODE = Space(1)
                End If
                If Trim(.TEAM_NAME) = "" Then
                    .TEAM_NAME = Space(1)
                End If
                If Trim(.BUSEO_LEVEL) = "" Then
                    .BUSEO_LEVEL = 0
                End If
                If Trim(.SEBU_GU) = "" Then
                    .SEBU_GU = Space(1)
                End If
                If Trim(.BUSEO_OWNER) = "" Then
                    .BUSEO_OWNER = Space(1)
                End If
                If Trim(.USE_GUBN) = "" Then
                    .USE_GUBN = Space(1)
                End If
                If Trim(.FT_CODE) = "" Then
                    .FT_CODE = Space(1)
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row of an open reader into D_THU02, so the caller must already have
    ''' called Read. Each column is looked up by name, so the source must return all fourteen
    ''' columns; otherwise the lookup throws, the message is shown, and D_THU02 is left partly
    ''' filled.
    ''' </summary>
    Public Sub MOVE_THU02(ByVal drTHU02 As SqlClient.SqlDataReader)
        Try
            CLEAR_THU02()

            ' Null columns are skipped and keep the blank from CLEAR_THU02; other values are
            ' trimmed, so a padded code like "A1  " is stored as "A1".
            If IsDBNull(drTHU02("BUSEO_UPMUGU")) = False Then
                D_THU02.BUSEO_UPMUGU = Trim(drTHU02("BUSEO_UPMUGU"))
            End If
            If IsDBNull(drTHU02("BUSEO_BULRU")) = False Then
                D_THU02.BUSEO_BULRU = Trim(drTHU02("BUSEO_BULRU"))
            End If
            If IsDBNull(drTHU02("BUSEO_CODE")) = False Then
                D_THU02.BUSEO_CODE = Trim(drTHU02("BUSEO_CODE"))
            End If
            If IsDBNull(drTHU02("TEAM_CODE")) = False Then
                D_THU02.TEAM_CODE = Trim(drTHU02("TEAM_CODE"))
            End If
            If IsDBNull(drTHU02("TEAM_NAME")) = False Then
                D_THU02.TEAM_NAME = Trim(drTHU02("TEAM_NAME"))
            End If
            If IsDBNull(drTHU02("BUSEO_LEVEL")) = False Then
                ' The column value is trimmed as text and converted back to Decimal on assignment,
                ' e.g. a stored 3 ends up as 3D.
                D_THU02.BUSEO_LEVEL = Trim(drTHU02("BUSEO_LEVEL"))
            End If
            If IsDBNull(drTHU02("SEBU_GU")) = False Then
                D_THU02.SEBU_GU = Trim(drTHU02("SEBU_GU"))
            End If
            If IsDBNull(drTHU02("BUSEO_OWNER")) = False Then
                D_THU02.BUSEO_OWNER = Trim(drTHU02("BUSEO_OWNER"))
            End If
            If IsDBNull(drTHU02("USE_GUBN")) = False Then
                D_THU02.USE_GUBN = Trim(drTHU02("USE_GUBN"))
            End If
            If IsDBNull(drTHU02("FT_CODE")) = False Then
                D_THU02.FT_CODE = Trim(drTHU02("FT_CODE"))
            End If
            If IsDBNull(drTHU02("INS_SCODE")) = False Then
                D_THU02.INS_SCODE = Trim(drTHU02("INS_SCODE"))
            End If
            ' The date columns are kept as text; Trim first turns a non-string value into its
            ' string form using the current culture.
            If IsDBNull(drTHU02("INS_DATE")) = False Then
                D_THU02.INS_DATE = Trim(drTHU02("INS_DATE"))
            End If
            If IsDBNull(drTHU02("UP_SCODE")) = False Then
                D_THU02.UP_SCODE = Trim(drTHU02("UP_SCODE"))
            End If
            If IsDBNull(drTHU02("UP_DATE")) = False Then
                D_THU02.UP_DATE = Trim(drTHU02("UP_DATE"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload, for one DataRow, so rows of a filled DataTable can be
    ''' loaded one at a time; the row's table must contain all fourteen columns.
    ''' </summary>
    Public Sub MOVE_THU02(ByVal rTHU02 As DataRow)
        Try
            CLEAR_THU02()

            If IsDBNull(rTHU02("BUSEO_UPMUGU")) = False Then
                D_THU02.BUSEO_UPMUGU = Trim(rTHU02("BUSEO_UPMUGU"))
            End If
            If IsDBNull(rTHU02("BUSEO_BULRU")) = False Then
                D_THU02.BUSEO_BULRU = Trim(rTHU02("BUSEO_BULRU"))
            End If
            If IsDBNull(rTHU02("BUSEO_CODE")) = False Then
                D_THU02.BUSEO_CODE = Trim(rTHU02("BUSEO_CODE"))
            End If
            If IsDBNull(rTHU02("TEAM_CODE")) = False Then
                D_THU02.TEAM_CODE = Trim(rTHU02("TEAM_CODE"))
            End If
            If IsDBNull(rTHU02("TEAM_NAME")) = False Then
                D_THU02.TEAM_NAME = Trim(rTHU02("TEAM_NAME"))
            End If
            If IsDBNull(rTHU02("BUSEO_LEVEL")) = False Then
                D_THU02.BUSEO_LEVEL = Trim(rTHU02("BUSEO_LEVEL"))
            End If
            If IsDBNull(rTHU02("SEBU_GU")) = False Then
                D_THU02.SEBU_GU = Trim(rTHU02("SEBU_GU"))
            End If
            If IsDBNull(rTHU02("BUSEO_OWNER")) = False Then
                D_THU02.BUSEO_OWNER = Trim(rTHU02("BUSEO_OWNER"))
            End If
            If IsDBNull(rTHU02("USE_GUBN")) = False Then
                D_THU02.USE_GUBN = Trim(rTHU02("USE_GUBN"))
            End If
            If IsDBNull(rTHU02("FT_CODE")) = False Then
                D_THU02.FT_CODE = Trim(rTHU02("FT_CODE"))
            End If
            If IsDBNull(rTHU02("INS_SCODE")) = False Then
                D_THU02.INS_SCODE = Trim(rTHU02("INS_SCODE"))
            End If
            If IsDBNull(rTHU02("INS_DATE")) = False Then
                D_THU02.INS_DATE = Trim(rTHU02("INS_DATE"))
            End If
            If IsDBNull(rTHU02("UP_SCODE")) = False Then
                D_THU02.UP_SCODE = Trim(rTHU02("UP_SCODE"))
            End If
            If IsDBNull(rTHU02("UP_DATE")) = False Then
                D_THU02.UP_DATE = Trim(rTHU02("UP_DATE"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_THU02")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the row count, with -1 marking failure so callers can tell it apart from a real
    ''' count of 0; Condition is appended as in the search overload.
    ''' </summary>
    Public Function COUNT_THU02(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String

            If CondUse Then
                strSQL = " SELECT ISNULL(COUNT(*), 0) From THU02 " & Condition
            Else
                strSQL = " Select ISNULL(COUNT(*), 0) From THU02 "
            End If

            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            ' The statement is run once for this DBNull test and again to fetch the returned
            ' value.
            If IsDBNull(cmDB.ExecuteScalar) Then
                COUNT_THU02 = -1
                Exit Function
            End If

            COUNT_THU02 = cmDB.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_THU02")
            COUNT_THU02 = -1
        End Try
    End Function

    ''' <summary>
    ''' Field and Condition are placed straight into the SQL text, so Field must be a column or
    ''' expression valid on THU02. ISNULL makes an empty match return "0" instead of DBNull, and the
    ''' value keeps the type the server gives it. Unlike the other functions, an exception is shown
    ''' and then rethrown to the caller.
    ''' </summary>
    Public Function MAX_THU02(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String

            strSQL = " Select ISNULL(MAX(" & Field & "), '0') FROM THU02 " & Condition
            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            If IsDBNull(cmDB.ExecuteScalar) Then
                MAX_THU02 = "0"
                Exit Function
            End If

            MAX_THU02 = cmDB.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_THU02")
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same construction as MAX_THU02, except that an exception is shown and "0" is returned, so a
    ''' failure looks the same as an empty match.
    ''' </summary>
    Public Function MIN_THU02(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String

            strSQL = " SELECT ISNULL(MIN(" & Field & "), '0') FROM THU02 " & Condition
            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            If IsDBNull(cmDB.ExecuteScalar) Then
                MIN_THU02 = "0"
                Exit Function
            End If

            MIN_THU02 = cmDB.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_THU02")
            MIN_THU02 = "0"
        End Try
    End Function

    ''' <summary>
    ''' The scalar is converted to Integer on assignment, so a decimal sum of 12.5 becomes 12 by
    ''' VB's round-half-to-even rule, and a sum outside the Integer range raises an overflow that is
    ''' caught and returns 0, the same value an empty match gives.
    ''' </summary>
    Public Function SUM_THU02(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Try
            Dim cmDB As SqlClient.SqlCommand
            Dim strSQL As String

            strSQL = " SELECT ISNULL(SUM(" & Field & "), '0') FROM THU02 " & Condition
            cmDB = New SqlClient.SqlCommand(strSQL, cn)
            If IsDBNull(cmDB.ExecuteScalar) Then
                SUM_THU02 = 0
                Exit Function
            End If

            SUM_THU02 = cmDB.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_THU02")
            SUM_THU02 = 0
        End Try
    End Function

End Module
