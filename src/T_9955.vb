''' <summary>
''' Keeps one table, CALDANOR9955, in step with the module-level structure D9955, with every row
''' matched on K9955_KEYNO over the shared connection cn. SEARCH_CALDANOR9955 fills D9955 from the
''' matching row through MOVE_CALDANOR9955, or blanks it through CLEAR_CALDANOR9955 when nothing
''' matches, so callers read the result from D9955 after the call returns True. Insert and update
''' first pass their copy of the record through NULL_ZERO, which trims every field and turns empty
''' ones into a single space before binding. Each function catches its own exceptions, shows the
''' message in a message box and returns False rather than throwing.
''' </summary>
Module T_9955

    ''' <summary>
    ''' Shared result area written by SEARCH_CALDANOR9955, MOVE_CALDANOR9955 and CLEAR_CALDANOR9955;
    ''' it holds whatever the last search loaded.
    ''' </summary>
    Public D9955 As T9955_AREA
    ''' <summary>
    ''' One string per K9955_ column; fields start as Nothing until assigned.
    ''' </summary>
    Structure T9955_AREA
        Public KEYNO As String
        Public ISUD As String
        Public USERID As String
        Public USERIP As String
        Public FLNO As String
        Public FDATA As String
        Public SEND As String
        Public CHK1 As String
        Public CHK2 As String
        Public CHK3 As String
    End Structure

    ''' <summary>
    ''' Returns True only when a row with the given key exists, after copying that row into D9955.
    ''' </summary>
    Public Function SEARCH_CALDANOR9955(ByVal KEYNO As String) As Boolean
        Try
            SQL1 = "select * from CALDANOR9955 "
            SQL1 = SQL1 & " where K9955_KEYNO              = @KEYNO  "
            Dim cmd As New SqlClient.SqlCommand(SQL1, cn)
            ' A Nothing key is sent as an empty string, so the parameter always carries a value.
            cmd.Parameters.AddWithValue("@KEYNO", If(KEYNO, ""))
            Using rdr As SqlClient.SqlDataReader = cmd.ExecuteReader()
            If rdr.HasRows = False Then
                ' KEYNO is not cleared here, so after a miss D9955.KEYNO still holds the key from
                ' the previous successful search.
                CLEAR_CALDANOR9955()
                rdr.Close()
                Return False
            End If

            ' Only the first matching row is loaded; any other rows with the same key are ignored.
            rdr.Read()
            MOVE_CALDANOR9955(rdr)
            rdr.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_CALDANOR9955")
            ' An error also yields False, so callers cannot tell a failed query from a missing
            ' row.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes all ten fields as a new row.
    ''' </summary>
    Public Function INSERT_CALDANOR9955(ByVal z9955 As T9955_AREA) As Boolean
        Try
            ' NULL_ZERO works on this method's own copy, since the record was passed ByVal; the
            ' caller's structure is left unchanged. For example " AB " is stored as "AB" and "" as
            ' " ".
            NULL_ZERO(z9955)

            Dim SQLTEXT As String
            SQLTEXT = "INSERT INTO CALDANOR9955 "
            SQLTEXT = SQLTEXT & " ( "
            SQLTEXT = SQLTEXT & " K9955_KEYNO,"
            SQLTEXT = SQLTEXT & " K9955_ISUD,"
            SQLTEXT = SQLTEXT & " K9955_USERID,"
            SQLTEXT = SQLTEXT & " K9955_USERIP,"
            SQLTEXT = SQLTEXT & " K9955_FLNO,"
            SQLTEXT = SQLTEXT & " K9955_FDATA,"
            SQLTEXT = SQLTEXT & " K9955_SEND,"
            SQLTEXT = SQLTEXT & " K9955_CHK1,"
            SQLTEXT = SQLTEXT & " K9955_CHK2,"
            SQLTEXT = SQLTEXT & " K9955_CHK3 "
            SQLTEXT = SQLTEXT & " ) VALUES ("
            SQLTEXT = SQLTEXT & "  @KEYNO, "
            SQLTEXT = SQLTEXT & "  @ISUD, "
            SQLTEXT = SQLTEXT & "  @USERID, "
            SQLTEXT = SQLTEXT & "  @USERIP, "
            SQLTEXT = SQLTEXT & "  @FLNO, "
            SQLTEXT = SQLTEXT & "  @FDATA, "
            SQLTEXT = SQLTEXT & "  @SEND, "
            SQLTEXT = SQLTEXT & "  @CHK1, "
            SQLTEXT = SQLTEXT & "  @CHK2, "
            SQLTEXT = SQLTEXT & "  @CHK3  "
            SQLTEXT = SQLTEXT & "          ) "

            Dim cmd As New SqlClient.SqlCommand(SQLTEXT, cn)
            cmd.Parameters.AddWithValue("@KEYNO", If(z9955.KEYNO, ""))
            cmd.Parameters.AddWithValue("@ISUD", If(z9955.ISUD, ""))
            cmd.Parameters.AddWithValue("@USERID", If(z9955.USERID, ""))
            cmd.Parameters.AddWithValue("@USERIP", If(z9955.USERIP, ""))
            cmd.Parameters.AddWithValue("@FLNO", If(z9955.FLNO, ""))
            cmd.Parameters.AddWithValue("@FDATA", If(z9955.FDATA, ""))
            cmd.Parameters.AddWithValue("@SEND", If(z9955.SEND, ""))
            cmd.Parameters.AddWithValue("@CHK1", If(z9955.CHK1, ""))
            cmd.Parameters.AddWithValue("@CHK2", If(z9955.CHK2, ""))
            cmd.Parameters.AddWithValue("@CHK3", If(z9955.CHK3, ""))
            ' The affected-row count converts to Boolean: 1 gives True, 0 gives False.
            Return cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_CALDANOR9955")
            Return False
        End Try
    End Function

    Public Function UPDATE_CALDANOR9955(ByVal z9955 As T9955_AREA) As Boolean
        Try
            ' Trimming the key here means " AB " updates the row stored as "AB", and a blank key
            ' looks for " ".
            NULL_ZERO(z9955)

            Dim SQLTEXT As String
            SQLTEXT = "UPDATE CALDANOR9955 Set "
            SQLTEXT = SQLTEXT & "    K9955_ISUD      = @ISUD, "
            SQLTEXT = SQLTEXT & "    K9955_USERID      = @USERID, "
            SQLTEXT = SQLTEXT & "    K9955_USERIP      = @USERIP, "
            SQLTEXT = SQLTEXT & "    K9955_FLNO      = @FLNO, "
            SQLTEXT = SQLTEXT & "    K9955_FDATA      = @FDATA, "
            SQLTEXT = SQLTEXT & "    K9955_SEND      = @SEND, "
            SQLTEXT = SQLTEXT & "    K9955_CHK1      = @CHK1, "
            SQLTEXT = SQLTEXT & "    K9955_CHK2      = @CHK2, "
            SQLTEXT = SQLTEXT & "    K9955_CHK3      = @CHK3  "
            ' KEYNO only selects the row and is never changed; rekeying needs a delete and an
            ' insert.
            SQLTEXT = SQLTEXT & " where K9955_KEYNO              = @KEYNO  "

            Dim cmd As New SqlClient.SqlCommand(SQLTEXT, cn)
            cmd.Parameters.AddWithValue("@ISUD", If(z9955.ISUD, ""))
            cmd.Parameters.AddWithValue("@USERID", If(z9955.USERID, ""))
            cmd.Parameters.AddWithValue("@USERIP", If(z9955.USERIP, ""))
            cmd.Parameters.AddWithValue("@FLNO", If(z9955.FLNO, ""))
            cmd.Parameters.AddWithValue("@FDATA", If(z9955.FDATA, ""))
            cmd.Parameters.AddWithValue("@SEND", If(z9955.SEND, ""))
            cmd.Parameters.AddWithValue("@CHK1", If(z9955.CHK1, ""))
            cmd.Parameters.AddWithValue("@CHK2", If(z9955.CHK2, ""))
            cmd.Parameters.AddWithValue("@CHK3", If(z9955.CHK3, ""))
            cmd.Parameters.AddWithValue("@KEYNO", If(z9955.KEYNO, ""))
            ' If no row has the key, 0 rows change and the result is False; no row is inserted in
            ' that case.
            Return cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_CALDANOR9955")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike insert and update, the key is not passed through NULL_ZERO, so it is sent untrimmed
    ''' and a blank key goes as "" rather than " ".
    ''' </summary>
    Public Function DELETE_CALDANOR9955(ByVal z9955 As T9955_AREA) As Boolean
        Try
            Dim SQLTEXT As String
            SQLTEXT = "DELETE FROM CALDANOR9955 "
            SQLTEXT = SQLTEXT & " where K9955_KEYNO              = @KEYNO  "

            Dim cmd As New SqlClient.SqlCommand(SQLTEXT, cn)
            cmd.Parameters.AddWithValue("@KEYNO", If(z9955.KEYNO, ""))
            ' True when at least one row was deleted; several rows sharing the key are all
            ' removed.
            Return cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CALDANOR9955")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets nine of the ten fields to "", leaving KEYNO as it was.
    ''' </summary>
    Public Sub CLEAR_CALDANOR9955()
        Try
            D9955.ISUD = ""
            D9955.USERID = ""
            D9955.USERIP = ""
            D9955.FLNO = ""
            D9955.FDATA = ""
            D9955.SEND = ""
            D9955.CHK1 = ""
            D9955.CHK2 = ""
            D9955.CHK3 = ""
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_CALDANOR9955")
        End Try
    End Sub

    ''' <summary>
    ''' ByRef lets the trimming and padding reach the caller's variable, which in insert and update
    ''' is their local copy.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef x9955 As T9955_AREA)
        Try
            x9955.KEYNO = Trim(x9955.KEYNO)
            x9955.ISUD = Trim(x9955.ISUD)
            x9955.USERID = Trim(x9955.USERID)
            x9955.USERIP = Trim(x9955.USERIP)
            x9955.FLNO = Trim(x9955.FLNO)
            x9955.FDATA = Trim(x9955.FDATA)
            x9955.SEND = Trim(x9955.SEND)
            x9955.CHK1 = Trim(x9955.CHK1)
            x9955.CHK2 = Trim(x9955.CHK2)
            x9955.CHK3 = Trim(x9955.CHK3)
            ' Trim(Nothing) returns "", so Nothing fields also end up as one space: "" and "   "
            ' both become " ".
            If Trim(x9955.KEYNO) = "" Then x9955.KEYNO = Space(1)
            If Trim(x9955.ISUD) = "" Then x9955.ISUD = Space(1)
            If Trim(x9955.USERID) = "" Then x9955.USERID = Space(1)
            If Trim(x9955.USERIP) = "" Then x9955.USERIP = Space(1)
            If Trim(x9955.FLNO) = "" Then x9955.FLNO = Space(1)
            If Trim(x9955.FDATA) = "" Then x9955.FDATA = Space(1)
            If Trim(x9955.SEND) = "" Then x9955.SEND = Space(1)
            If Trim(x9955.CHK1) = "" Then x9955.CHK1 = Space(1)
            If Trim(x9955.CHK2) = "" Then x9955.CHK2 = Space(1)
            If Trim(x9955.CHK3) = "" Then x9955.CHK3 = Space(1)
        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Reads the reader's current row, so Read must already have returned True. SEARCH_CALDANOR9955
    ''' does not clear D9955 first, so a NULL column leaves the value from an earlier search in
    ''' place.
    ''' </summary>
    Public Sub MOVE_CALDANOR9955(ByVal drCALDANOR9955 As SqlClient.SqlDataReader)
        Try
            If Not IsDBNull(drCALDANOR9955("K9955_KEYNO")) Then
                ' Trimming also turns a stored single space back into "", undoing the padding that
                ' NULL_ZERO adds on write.
                D9955.KEYNO = Trim(drCALDANOR9955("K9955_KEYNO"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_ISUD")) Then
                D9955.ISUD = Trim(drCALDANOR9955("K9955_ISUD"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_USERID")) Then
                D9955.USERID = Trim(drCALDANOR9955("K9955_USERID"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_USERIP")) Then
                D9955.USERIP = Trim(drCALDANOR9955("K9955_USERIP"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_FLNO")) Then
                D9955.FLNO = Trim(drCALDANOR9955("K9955_FLNO"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_FDATA")) Then
                D9955.FDATA = Trim(drCALDANOR9955("K9955_FDATA"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_SEND")) Then
                D9955.SEND = Trim(drCALDANOR9955("K9955_SEND"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_CHK1")) Then
                D9955.CHK1 = Trim(drCALDANOR9955("K9955_CHK1"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_CHK2")) Then
                D9955.CHK2 = Trim(drCALDANOR9955("K9955_CHK2"))
            End If
            If Not IsDBNull(drCALDANOR9955("K9955_CHK3")) Then
                D9955.CHK3 = Trim(drCALDANOR9955("K9955_CHK3"))
            End If
        Catch ex As Exception
            ' This message box has no title, unlike the ones in the other methods.
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
