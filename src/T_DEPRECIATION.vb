Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Module T_DEPRECIATION
    Public Structure T_DEPRECIATION_AREA
        ''' <summary>
        ''' JDATE and POTCD together pick out a row: every keyed SELECT, UPDATE and DELETE here
        ''' matches on both of them.
        ''' </summary>
        Dim JDATE As String
        Dim POTCD As String
        ''' <summary>
        ''' Both amount fields are Double, but NULL_ZERO and MOVE_DEPRECIATION assign them the
        ''' string results of Trim, which Option Strict Off converts back to Double.
        ''' </summary>
        Dim POTCD_DEPRECIATION As Double
        Dim PUBLIC_DEPRECIATION As Double
        ''' <summary>
        ''' The four audit fields are written only by the SQL itself: INS_CODE and INS_DATE on
        ''' insert, UP_CODE and UP_DATE on update. MOVE_DEPRECIATION never loads them and
        ''' CLEAR_DEPRECIATION never resets them.
        ''' </summary>
        Dim INS_CODE As String
        Dim INS_DATE As String
        Dim UP_CODE As String
        Dim UP_DATE As String
    End Structure

    ''' <summary>
    ''' Module-wide record buffer shared by every caller. SEARCH_DEPRECIATION and MOVE_DEPRECIATION
    ''' overwrite it, and CLEAR_DEPRECIATION blanks it, so its contents are only meaningful right
    ''' after a search that returned True.
    ''' </summary>
    Public D_DEPRECIATION As T_DEPRECIATION_AREA


    ''' <summary>
    ''' Looks up one row by its full key and loads it into D_DEPRECIATION. It returns True when
    ''' found, and False when the row is missing or any error occurs, and in both of those cases the
    ''' buffer may not hold the searched key.
    ''' </summary>
    Public Function SEARCH_DEPRECIATION(ByVal JDATE As String, ByVal POTCD As String) As Boolean
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            sSql = " SELECT * FROM T_DEPRECIATION "
            sSql = sSql & "   WHERE JDATE		 = @JDATE "
            sSql = sSql & " AND POTCD		 = @POTCD "

            cmd = New SqlCommand(sSql, cn)
            ' A Nothing argument is sent as an empty string, so the parameter always has a value
            ' and never goes to the server as an unset parameter.
            cmd.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(POTCD, ""))
            ' ExecuteReader needs cn to be open. If it is not, the exception goes to the Catch
            ' block and the function returns False after showing a message box.
            Using dr As SqlDataReader = cmd.ExecuteReader

            ' On no match the buffer is cleared, so stale data from an earlier search cannot be
            ' mistaken for this result.
            If dr.HasRows = False Then
                Call CLEAR_DEPRECIATION()
                dr.Close()
                SEARCH_DEPRECIATION = False
                Exit Function
            End If

            ' Only the first row is read. Because the lookup uses the full key, at most one row is
            ' expected.
            dr.Read()
            Call MOVE_DEPRECIATION(dr)
            dr.Close()
            SEARCH_DEPRECIATION = True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_DEPRECIATION")
            SEARCH_DEPRECIATION = False
        End Try

    End Function

    ''' <summary>
    ''' Same loading behaviour as the keyed search, but Condition is appended verbatim after the
    ''' table name. The caller must supply the whole clause text, starting with its own keyword such
    ''' as WHERE or ORDER BY. If several rows match, only the first one returned lands in
    ''' D_DEPRECIATION.
    ''' </summary>
    Public Function SEARCH_DEPRECIATION(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            If CondUse = True Then
                sSql = " SELECT * FROM T_DEPRECIATION " & Condition
            Else
                sSql = " SELECT * FROM T_DEPRECIATION "
            End If

            cmd = New SqlCommand(sSql, cn)
            Using dr As SqlDataReader = cmd.ExecuteReader

            If dr.HasRows = False Then
                Call CLEAR_DEPRECIATION()
                dr.Close()
                SEARCH_DEPRECIATION = False
                Exit Function
            End If

            dr.Read()
            Call MOVE_DEPRECIATION(dr)
            dr.Close()
            SEARCH_DEPRECIATION = True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_DEPRECIATION")
            SEARCH_DEPRECIATION = False
        End Try

    End Function

    ''' <summary>
    ''' Inserts the record and returns the number of rows affected (1 on success), or -1 after
    ''' showing a message box. The structure is passed ByVal, so the trimming done by NULL_ZERO
    ''' changes only this local copy and not the caller's variable.
    ''' </summary>
    Public Function INSERT_DEPRECIATION(ByVal zDEPRECIATION As T_DEPRECIATION_AREA) As Integer
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            Call NULL_ZERO(zDEPRECIATION)
            sSql = " INSERT INTO T_DEPRECIATION "
            sSql = sSql & " ( "
            sSql = sSql & "JDATE							"
            sSql = sSql & ",POTCD							"
            sSql = sSql & ",POTCD_DEPRECIATION			"
            sSql = sSql & ",PUBLIC_DEPRECIATION			"
            sSql = sSql & ",INS_CODE						"
            sSql = sSql & ",INS_DATE						"
            sSql = sSql & " ) VALUES ( "
            sSql = sSql & "  @JDATE, "
            sSql = sSql & "  @POTCD, "
            sSql = sSql & "  @POTCD_DEPRECIATION, "
            sSql = sSql & "  @PUBLIC_DEPRECIATION, "
            ' INS_CODE is filled from Pub.SAN rather than from the structure, so any INS_CODE the
            ' caller set is ignored.
            sSql = sSql & "  @SAN, "
            ' INS_DATE is stamped from the database server's GETDATE(), not from the client's
            ' clock.
            sSql = sSql & "   '' + GETDATE() + ''  "
            sSql = sSql & " ) "

            cmd = New SqlCommand(sSql, cn)
            cmd.Parameters.AddWithValue("@JDATE", If(zDEPRECIATION.JDATE, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(zDEPRECIATION.POTCD, ""))
            cmd.Parameters.AddWithValue("@POTCD_DEPRECIATION", zDEPRECIATION.POTCD_DEPRECIATION)
            cmd.Parameters.AddWithValue("@PUBLIC_DEPRECIATION", zDEPRECIATION.PUBLIC_DEPRECIATION)
            cmd.Parameters.AddWithValue("@SAN", If(Pub.SAN, ""))
            INSERT_DEPRECIATION = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_DEPRECIATION")
            INSERT_DEPRECIATION = -1
        End Try

    End Function

    ''' <summary>
    ''' Updates the two amounts of the row whose JDATE and POTCD match, and stamps UP_DATE and
    ''' UP_CODE. The INS_ fields are left untouched. It returns 0 when no row matches and -1 on
    ''' error.
    ''' </summary>
    Public Function UPDATE_DEPRECIATION(ByVal zDEPRECIATION As T_DEPRECIATION_AREA) As Integer
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            Call NULL_ZERO(zDEPRECIATION)
            sSql = " UPDATE T_DEPRECIATION SET "
            sSql = sSql & "    POTCD_DEPRECIATION      = @POTCD_DEPRECIATION, "
            sSql = sSql & "    PUBLIC_DEPRECIATION      = @PUBLIC_DEPRECIATION, "
            sSql = sSql & "    UP_DATE      =  '' + GETDATE() + ''  , "
            sSql = sSql & "    UP_CODE      = @SAN  "
            sSql = sSql & " WHERE JDATE		 = @JDATE "
            sSql = sSql & " AND POTCD		 = @POTCD "

            cmd = New SqlCommand(sSql, cn)
            cmd.Parameters.AddWithValue("@POTCD_DEPRECIATION", zDEPRECIATION.POTCD_DEPRECIATION)
            cmd.Parameters.AddWithValue("@PUBLIC_DEPRECIATION", zDEPRECIATION.PUBLIC_DEPRECIATION)
            cmd.Parameters.AddWithValue("@SAN", If(Pub.SAN, ""))
            cmd.Parameters.AddWithValue("@JDATE", If(zDEPRECIATION.JDATE, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(zDEPRECIATION.POTCD, ""))
            UPDATE_DEPRECIATION = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_DEPRECIATION")
            UPDATE_DEPRECIATION = -1
        End Try

    End Function

    ''' <summary>
    ''' Deletes by full key and returns the number of rows removed: 0 when nothing matches, -1 on
    ''' error.
    ''' </summary>
    Public Function DELETE_DEPRECIATION(ByVal zDEPRECIATION As T_DEPRECIATION_AREA) As Integer
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            sSql = " DELETE FROM T_DEPRECIATION "
            sSql = sSql & " WHERE JDATE		 = @JDATE "
            sSql = sSql & " AND POTCD		 = @POTCD "

            cmd = New SqlCommand(sSql, cn)
            cmd.Parameters.AddWithValue("@JDATE", If(zDEPRECIATION.JDATE, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(zDEPRECIATION.POTCD, ""))
            DELETE_DEPRECIATION = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_DEPRECIATION")
            DELETE_DEPRECIATION = -1
        End Try

    End Function

    ''' <summary>
    ''' With CondUse False, or with an empty Condition, the statement has no WHERE clause and
    ''' removes every row in the table. The returned count then equals the table's row count.
    ''' </summary>
    Public Function DELETE_DEPRECIATION(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            If CondUse = True Then
                sSql = " DELETE FROM T_DEPRECIATION " & Condition
            Else
                sSql = " DELETE FROM T_DEPRECIATION "
            End If

            cmd = New SqlCommand(sSql, cn)
            DELETE_DEPRECIATION = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_DEPRECIATION")
            DELETE_DEPRECIATION = -1
        End Try

    End Function

    ''' <summary>
    ''' Resets only the four data fields. The audit fields keep whatever values they held before.
    ''' </summary>
    Public Sub CLEAR_DEPRECIATION()
        Try
            D_DEPRECIATION.JDATE = ""
            D_DEPRECIATION.POTCD = ""
            D_DEPRECIATION.POTCD_DEPRECIATION = 0
            D_DEPRECIATION.PUBLIC_DEPRECIATION = 0
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_DEPRECIATION")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises key fields before a write: a blank or whitespace-only JDATE or POTCD becomes a
    ''' single space. For example, POTCD "  " is trimmed to "" and then set to " ".
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xDEPRECIATION As T_DEPRECIATION_AREA)
        Try
            xDEPRECIATION.JDATE = Trim(xDEPRECIATION.JDATE)
            xDEPRECIATION.POTCD = Trim(xDEPRECIATION.POTCD)
            ' Trim turns the Double into text, and the implicit conversion turns it back into a
            ' number. For example, 12.5 becomes "12.5", which becomes 12.5 again.
            xDEPRECIATION.POTCD_DEPRECIATION = Trim(xDEPRECIATION.POTCD_DEPRECIATION)
            xDEPRECIATION.PUBLIC_DEPRECIATION = Trim(xDEPRECIATION.PUBLIC_DEPRECIATION)
            If Trim(xDEPRECIATION.JDATE) = "" Then
                xDEPRECIATION.JDATE = Space(1)
            End If
            If Trim(xDEPRECIATION.POTCD) = "" Then
                xDEPRECIATION.POTCD = Space(1)
            End If
            If Trim(xDEPRECIATION.POTCD_DEPRECIATION) = "" Then
                xDEPRECIATION.POTCD_DEPRECIATION = 0
            End If
            If Trim(xDEPRECIATION.PUBLIC_DEPRECIATION) = "" Then
                xDEPRECIATION.PUBLIC_DEPRECIATION = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row of an open reader into D_DEPRECIATION. The caller must already have
    ''' called Read. A NULL column keeps the blank or zero value that CLEAR_DEPRECIATION set.
    ''' </summary>
    Public Sub MOVE_DEPRECIATION(ByVal drDEPRECIATION As SqlDataReader)
        Try
            Call CLEAR_DEPRECIATION()
            If Not IsDBNull(drDEPRECIATION("JDate")) Then D_DEPRECIATION.JDATE = Trim(drDEPRECIATION("JDate"))
            If Not IsDBNull(drDEPRECIATION("POTCD")) Then D_DEPRECIATION.POTCD = Trim(drDEPRECIATION("POTCD"))
            If Not IsDBNull(drDEPRECIATION("POTCD_DEPRECIATION")) Then D_DEPRECIATION.POTCD_DEPRECIATION = Trim(drDEPRECIATION("POTCD_DEPRECIATION"))
            If Not IsDBNull(drDEPRECIATION("PUBLIC_DEPRECIATION")) Then D_DEPRECIATION.PUBLIC_DEPRECIATION = Trim(drDEPRECIATION("PUBLIC_DEPRECIATION"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' DataRow counterpart of the reader version, with the same NULL handling. It lets rows from a
    ''' filled DataTable be loaded into the same buffer.
    ''' </summary>
    Public Sub MOVE_DEPRECIATION(ByVal rDEPRECIATION As DataRow)
        Try
            Call CLEAR_DEPRECIATION()
            If Not IsDBNull(rDEPRECIATION("JDate")) Then D_DEPRECIATION.JDATE = Trim(rDEPRECIATION("JDate"))
            If Not IsDBNull(rDEPRECIATION("POTCD")) Then D_DEPRECIATION.POTCD = Trim(rDEPRECIATION("POTCD"))
            If Not IsDBNull(rDEPRECIATION("POTCD_DEPRECIATION")) Then D_DEPRECIATION.POTCD_DEPRECIATION = Trim(rDEPRECIATION("POTCD_DEPRECIATION"))
            If Not IsDBNull(rDEPRECIATION("PUBLIC_DEPRECIATION")) Then D_DEPRECIATION.PUBLIC_DEPRECIATION = Trim(rDEPRECIATION("PUBLIC_DEPRECIATION"))
        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_DEPRECIATION")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the row count: 0 for an empty or fully filtered table, -1 on error. COUNT(*) never
    ''' yields NULL, so the IsDBNull branch is not reached for a query that succeeds.
    ''' </summary>
    Public Function COUNT_DEPRECIATION(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            If CondUse = True Then
                sSql = " SELECT ISNULL(COUNT(*), 0) FROM T_DEPRECIATION " & Condition
            Else
                sSql = " SELECT ISNULL(COUNT(*), 0) FROM T_DEPRECIATION "
            End If

            cmd = New SqlCommand(sSql, cn)
            If IsDBNull(cmd.ExecuteScalar) = True Then
                COUNT_DEPRECIATION = -1
                Exit Function
            End If
            ' ExecuteScalar runs the query a second time here to obtain the value that is
            ' returned.
            COUNT_DEPRECIATION = cmd.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_DEPRECIATION")
            COUNT_DEPRECIATION = -1
        End Try

    End Function

    ''' <summary>
    ''' Field is inserted as raw SQL text, so it may be a column name or an expression. When no rows
    ''' match, ISNULL yields '0', converted to the column's type. Unlike MIN and SUM, an error is
    ''' rethrown to the caller after the message box.
    ''' </summary>
    Public Function MAX_DEPRECIATION(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            sSql = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_DEPRECIATION " & Condition
            cmd = New SqlCommand(sSql, cn)
            If IsDBNull(cmd.ExecuteScalar) = True Then
                MAX_DEPRECIATION = "0"
                Exit Function
            End If
            MAX_DEPRECIATION = cmd.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_DEPRECIATION")
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Same shape as MAX_DEPRECIATION, but on error it returns the string "0" instead of
    ''' rethrowing. Callers therefore cannot tell a failure apart from a real minimum of zero.
    ''' </summary>
    Public Function MIN_DEPRECIATION(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            sSql = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_DEPRECIATION " & Condition
            cmd = New SqlCommand(sSql, cn)
            If IsDBNull(cmd.ExecuteScalar) = True Then
                MIN_DEPRECIATION = "0"
                Exit Function
            End If
            MIN_DEPRECIATION = cmd.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_DEPRECIATION")
            MIN_DEPRECIATION = "0"
        End Try

    End Function

    ''' <summary>
    ''' Totals Field over the matching rows. For example, two rows holding 1.5 and 2.5 return 4.0,
    ''' and no matching rows return 0. Errors also return 0, so a zero result does not prove that
    ''' the query succeeded.
    ''' </summary>
    Public Function SUM_DEPRECIATION(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            sSql = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_DEPRECIATION " & Condition
            cmd = New SqlCommand(sSql, cn)
            If IsDBNull(cmd.ExecuteScalar) = True Then
                SUM_DEPRECIATION = 0
                Exit Function
            End If
            SUM_DEPRECIATION = cmd.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_DEPRECIATION")
            SUM_DEPRECIATION = 0
        End Try

    End Function
End Module
