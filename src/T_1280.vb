''' <summary>
''' Module T_1280 reads and writes rows of the CALDANOR1280 table through the connection cn, one
''' parameterized SQL command per call. SEARCH_CALDANOR1280 loads a matching row into the shared
''' D1280 area through MOVE_CALDANOR1280, or zeroes its prices through CLEAR_CALDANOR1280 when no
''' row matches. INSERT and UPDATE pass their own copy of the record through NULL_ZERO before
''' binding parameters, while DELETE binds the fields as given. Every function catches its own
''' errors, shows them in a message box and returns False instead of raising.
''' </summary>
Module T_1280
    ''' <summary>
    ''' Single shared work area. SEARCH_CALDANOR1280 and MOVE_CALDANOR1280 write into it, so each lookup
    ''' overwrites what the last one left.
    ''' </summary>
    Public D1280 As T1280_AREA
    ''' <summary>
    ''' One CALDANOR1280 row; SEARCH keys on JDATE, JCODE and IDATE, while UPDATE also requires
    ''' EXCHANGE to match.
    ''' </summary>
    Public Structure T1280_AREA
        Dim JDATE As String
        Dim IDATE As String
        Dim JCODE As String
        Dim JPRI As Double
        Dim VNDJPRI As Double
        Dim EXCHANGE As String
    End Structure


    Function SEARCH_CALDANOR1280(ByVal JDATE As String, ByVal JCODE As String, _
                        ByVal IDATE As String) As Boolean

        Try

            Dim strSQL As String
            ' The isolation setting runs in the same batch as the SELECT, so this lookup can
            ' return rows other transactions have not yet committed.
            strSQL = " SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED       "
            strSQL = strSQL & " SELECT * FROM CALDANOR1280 "
            strSQL = strSQL & " WHERE K1280_JDATE = @JDATE  "
            strSQL = strSQL & "   AND K1280_JCODE = @JCODE  "
            strSQL = strSQL & "   AND K1280_IDATE = @IDATE  "
            Dim sc As New SqlClient.SqlCommand(strSQL, cn)
            ' If(...,"") sends a Nothing argument as an empty string, so each parameter always
            ' carries a value.
            sc.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            sc.Parameters.AddWithValue("@JCODE", If(JCODE, ""))
            sc.Parameters.AddWithValue("@IDATE", If(IDATE, ""))
            Using dr As SqlClient.SqlDataReader = sc.ExecuteReader
            ' CLEAR_CALDANOR1280 resets only JPRI and VNDJPRI, so after a miss the string fields
            ' of D1280 still hold the previous lookup's values.
            If dr.HasRows = False Then
                CLEAR_CALDANOR1280()
                dr.Close()
                Return False
            End If
            ' Only the first row is read; any further rows with the same three keys are ignored.
            dr.Read()
            MOVE_CALDANOR1280(dr)
            dr.Close()
            SEARCH_CALDANOR1280 = True
            End Using
        Catch ex As Exception
            ' A failed query also returns False, the same result as finding no row.
            MsgBox(ex.Message, , "SEARCH_CALDANOR1280")
            SEARCH_CALDANOR1280 = False
        End Try
    End Function

    Function INSERT_CALDANOR1280(ByVal z1280 As T1280_AREA) As Boolean
        Try
            ' z1280 is passed ByVal, so NULL_ZERO edits this local copy and the caller's record
            ' stays unchanged.
            NULL_ZERO(z1280)
            Dim strSQL As String
            strSQL = " INSERT INTO CALDANOR1280 "
            strSQL = strSQL & " ( "
            strSQL = strSQL & " K1280_JDATE,"
            strSQL = strSQL & " K1280_IDATE,"
            strSQL = strSQL & " K1280_JCODE,"
            strSQL = strSQL & " K1280_JPRI, "
            strSQL = strSQL & " K1280_VNDJPRI, "
            strSQL = strSQL & " K1280_EXCHANGE "
            strSQL = strSQL & " ) VALUES ( "
            strSQL = strSQL & "  @JDATE, "
            strSQL = strSQL & "  @IDATE, "
            strSQL = strSQL & "  @JCODE, "
            strSQL = strSQL & "   @JPRI ,  "
            strSQL = strSQL & "   @VNDJPRI ,  "
            strSQL = strSQL & "   @EXCHANGE   "
            strSQL = strSQL & "          ) "
            Dim sc As New SqlClient.SqlCommand(strSQL, cn)
            sc.Parameters.AddWithValue("@JDATE", If(z1280.JDATE, ""))
            sc.Parameters.AddWithValue("@IDATE", If(z1280.IDATE, ""))
            sc.Parameters.AddWithValue("@JCODE", If(z1280.JCODE, ""))
            sc.Parameters.AddWithValue("@JPRI", z1280.JPRI)
            sc.Parameters.AddWithValue("@VNDJPRI", z1280.VNDJPRI)
            sc.Parameters.AddWithValue("@EXCHANGE", If(z1280.EXCHANGE, ""))
            ' ExecuteNonQuery returns the affected row count, which becomes True when non-zero;
            ' one inserted row gives True.
            INSERT_CALDANOR1280 = sc.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_CALDANOR1280")
            INSERT_CALDANOR1280 = False
        End Try
    End Function

    Function UPDATE_CALDANOR1280(ByVal z1280 As T1280_AREA) As Boolean
        Try
            NULL_ZERO(z1280)
            Dim strSQL As String
            ' Only JPRI is changed; VNDJPRI and the key columns keep their stored values.
            strSQL = " UPDATE CALDANOR1280 SET "
            strSQL = strSQL & " K1280_JPRI      =  @JPRI   "
            strSQL = strSQL & " WHERE K1280_JDATE        = @JDATE  "
            strSQL = strSQL & "   AND K1280_JCODE              = @JCODE  "
            strSQL = strSQL & "   AND K1280_IDATE              = @IDATE  "
            strSQL = strSQL & "   AND K1280_EXCHANGE             = @EXCHANGE  "
            Dim sc As New SqlClient.SqlCommand(strSQL, cn)
            sc.Parameters.AddWithValue("@JPRI", z1280.JPRI)
            sc.Parameters.AddWithValue("@JDATE", If(z1280.JDATE, ""))
            sc.Parameters.AddWithValue("@JCODE", If(z1280.JCODE, ""))
            sc.Parameters.AddWithValue("@IDATE", If(z1280.IDATE, ""))
            sc.Parameters.AddWithValue("@EXCHANGE", If(z1280.EXCHANGE, ""))
            ' When no row matches all four keys, the count is 0 and the result is False, the same
            ' as an error.
            UPDATE_CALDANOR1280 = sc.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_CALDANOR1280")
            UPDATE_CALDANOR1280 = False
        End Try
    End Function

    Function DELETE_CALDANOR1280(ByVal z1280 As T1280_AREA) As Boolean
        Try
            Dim strSQL As String
            ' A row is removed only when all six columns match, including both prices compared
            ' exactly as Doubles; NULL_ZERO is not applied here, so blank strings are not turned
            ' into a space.
            strSQL = " DELETE FROM CALDANOR1280 "
            strSQL = strSQL & " WHERE K1280_JDATE        = @JDATE  "
            strSQL = strSQL & "   AND K1280_JCODE              = @JCODE  "
            strSQL = strSQL & "   AND K1280_IDATE              = @IDATE  "
            strSQL = strSQL & "   AND K1280_JPRI              = @JPRI  "
            strSQL = strSQL & "   AND K1280_VNDJPRI              = @VNDJPRI  "
            strSQL = strSQL & "   AND K1280_EXCHANGE              = @EXCHANGE  "

            Dim sc As New SqlClient.SqlCommand(strSQL, cn)
            sc.Parameters.AddWithValue("@JDATE", If(z1280.JDATE, ""))
            sc.Parameters.AddWithValue("@JCODE", If(z1280.JCODE, ""))
            sc.Parameters.AddWithValue("@IDATE", If(z1280.IDATE, ""))
            sc.Parameters.AddWithValue("@JPRI", z1280.JPRI)
            sc.Parameters.AddWithValue("@VNDJPRI", z1280.VNDJPRI)
            sc.Parameters.AddWithValue("@EXCHANGE", If(z1280.EXCHANGE, ""))
            DELETE_CALDANOR1280 = sc.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CALDANOR1280")
            DELETE_CALDANOR1280 = False
        End Try
    End Function

    ''' <summary>
    ''' Only the price fields are reset; the dates, code and exchange in D1280 are left as they
    ''' were.
    ''' </summary>
    Sub CLEAR_CALDANOR1280()
        Try
            D1280.JPRI = 0
            D1280.VNDJPRI = 0

        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_CALDANOR1280")
        End Try
    End Sub

    ''' <summary>
    ''' Trims every string field and replaces a blank one with a single space, so "  A1 " becomes
    ''' "A1" and "   " or Nothing becomes " ". Trim of Nothing yields "", so a Nothing field ends up
    ''' as " " too.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef x1280 As T1280_AREA)
        Try
            x1280.JDATE = Trim(x1280.JDATE)
            x1280.IDATE = Trim(x1280.IDATE)
            x1280.JCODE = Trim(x1280.JCODE)
            ' Trim turns the Double into text and assignment converts it back to a number, so a
            ' price such as 12.5 comes back as 12.5.
            x1280.JPRI = Trim(x1280.JPRI)
            x1280.VNDJPRI = Trim(x1280.VNDJPRI)
            x1280.EXCHANGE = Trim(x1280.EXCHANGE)
            If Trim(x1280.JDATE) = "" Then
                x1280.JDATE = Space(1)
            End If
            If Trim(x1280.IDATE) = "" Then
                x1280.IDATE = Space(1)
            End If
            If Trim(x1280.JCODE) = "" Then
                x1280.JCODE = Space(1)
            End If
            If Trim(x1280.JPRI) = "" Then
                x1280.JPRI = 0
            End If
            If Trim(x1280.VNDJPRI) = "" Then
                x1280.VNDJPRI = 0
            End If

            If Trim(x1280.EXCHANGE) = "" Then
                x1280.EXCHANGE = Space(1)
            End If


        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies each column of the current reader row into D1280, trimming it first; a DBNull column
    ''' leaves the field's earlier value in place.
    ''' </summary>
    Sub MOVE_CALDANOR1280(ByVal drCALDANOR1280 As SqlClient.SqlDataReader)
        Try
            If Not IsDBNull(drCALDANOR1280.Item("K1280_JDATE")) Then D1280.JDATE = Trim(drCALDANOR1280.Item("K1280_JDATE"))
            If Not IsDBNull(drCALDANOR1280.Item("K1280_IDATE")) Then D1280.IDATE = Trim(drCALDANOR1280.Item("K1280_IDATE"))
            If Not IsDBNull(drCALDANOR1280.Item("K1280_JCODE")) Then D1280.JCODE = Trim(drCALDANOR1280.Item("K1280_JCODE"))
            ' The trimmed text of the numeric column is converted back to Double on assignment.
            If Not IsDBNull(drCALDANOR1280.Item("K1280_JPRI")) Then D1280.JPRI = Trim(drCALDANOR1280.Item("K1280_JPRI"))
            If Not IsDBNull(drCALDANOR1280.Item("K1280_VNDJPRI")) Then D1280.VNDJPRI = Trim(drCALDANOR1280.Item("K1280_VNDJPRI"))
            If Not IsDBNull(drCALDANOR1280.Item("K1280_EXCHANGE")) Then D1280.EXCHANGE = Trim(drCALDANOR1280.Item("K1280_EXCHANGE"))

        Catch ex As Exception
            ' Unlike the other handlers, this message box has no title naming the routine.
            MsgBox(ex.Message)
        End Try
    End Sub


End Module
