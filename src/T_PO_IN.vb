''' <summary>
''' Reads and writes rows of the T_PO_IN table and keeps the current row in the shared field
''' D_PO_IN. Lookups fill D_PO_IN through MOVE_PO_IN, or reset it through CLEAR_PO_IN when nothing
''' matches, so callers test the Boolean result and then read D_PO_IN. Inserts and updates take a
''' T_PO_IN_AREA, normalize it with NULL_ZERO, and stamp audit columns from Pub.SAN and the server
''' clock. Aggregate helpers wrap caller-supplied SQL text, and the two KEY_COUNT functions use them
''' to derive the next SEQ or DEGREE. Errors are shown in a message box and become sentinel results
''' such as False, -1, 0 or Nothing.
''' </summary>
Module T_PO_IN
    ''' <summary>
    ''' One row of T_PO_IN held entirely as strings, including DEGREE and the audit dates; values
    ''' read from a reader or data row are converted to text on the way in.
    ''' </summary>
    Public Structure T_PO_IN_AREA
        ''' <summary>
        ''' IDATE and SEQ together form the row key: the keyed search, update and delete all filter
        ''' on both, and UPDATE never changes them.
        ''' </summary>
        Public IDATE AS String              '              NOT NULL 
        Public SEQ AS String               '              NOT NULL 
        Public FCODE AS String
        Public GJCD AS String
        Public PSEL AS String
        Public AREA AS String
        Public POTCD AS String
        Public TEAM AS String
        Public SALESDIVISION AS String
        Public PERSON AS String
        Public STNO AS String
        Public JSEL AS String
        Public GCODE_SALES AS String
        Public GCODE AS String
        Public BUYER AS String
        Public DEGREE AS String
        Public SJCODE AS String
        ''' <summary>
        ''' IN_SANO, IN_DATE, UP_SANO and UP_DATE are only filled on read; INSERT and UPDATE ignore
        ''' these fields and write Pub.SAN and GETDATE() instead.
        ''' </summary>
        Public IN_SANO AS String
        Public IN_DATE AS String
        Public UP_SANO AS String
        Public UP_DATE AS String
    End Structure

    ''' <summary>
    ''' Shared current-record buffer that SEARCH_PO_IN, MOVE_PO_IN and CLEAR_PO_IN overwrite, so
    ''' anything a caller kept here is lost after one of those calls, including the lookup inside
    ''' KEY_COUNT_PO_IN_DEGREE.
    ''' </summary>
    Public D_PO_IN As T_PO_IN_AREA

    ''' <summary>
    ''' Loads the row with the given key into D_PO_IN and returns True; with no match D_PO_IN is
    ''' cleared and False returned. A Nothing argument is bound as an empty string rather than as
    ''' DBNull.
    ''' </summary>
    Public Function SEARCH_PO_IN(ByVal IDATE As String,
ByVal SEQ As String) _
As Boolean
        Try
            Dim sqlstring As String
            sqlstring = " SELECT * FROM T_PO_IN "
            sqlstring = sqlstring & "   WHERE IDATE		 = @IDATE "
            sqlstring = sqlstring & "   AND SEQ		 = @SEQ "
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            cmd.Parameters.AddWithValue("@IDATE", If(IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(SEQ, ""))
            Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            If Not dr.HasRows Then
                CLEAR_PO_IN()
                dr.Close()
                Return (False)
            End If
            ' Only the first row is copied; any further rows with the same key are ignored.
            dr.Read()
            MOVE_PO_IN(dr)
            dr.Close()
            Return (True)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_PO_IN")
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Same as the keyed search, but the filter text comes from Condition, appended right after the
    ''' table name as written, so it must carry its own keyword and leading space, e.g. " WHERE AREA
    ''' = 'X'". With CondUse False, Condition is ignored and the first row of the whole table is
    ''' loaded; without ORDER BY, the server decides which row comes first.
    ''' </summary>
    Public Function SEARCH_PO_IN(ByVal CondUse As Boolean,
    Optional ByVal Condition As String = "") _
As Boolean
        Try
            Dim sqlstring As String
            If CondUse Then
                sqlstring = " SELECT * FROM T_PO_IN " & Condition
            Else
                sqlstring = " SELECT * FROM T_PO_IN "
            End If
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
            If Not dr.HasRows Then
                CLEAR_PO_IN()
                dr.Close()
                Return (False)
            End If
            dr.Read()
            MOVE_PO_IN(dr)
            dr.Close()
            Return (True)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_PO_IN")
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row and returns the affected-row count (1 on success), or -1 after showing the
    ''' error. The structure arrives by value, so NULL_ZERO's changes touch only this local copy,
    ''' not the caller's variable.
    ''' </summary>
    Public Function INSERT_PO_IN(ByVal zPO_IN As T_PO_IN_AREA) As Integer
        Try
            ' Trims every field and turns blank ones into a single space, so a BUYER of "   " is
            ' stored as " " rather than as an empty string.
            NULL_ZERO(zPO_IN)
            Dim sqlstring As String
            sqlstring = " INSERT INTO T_PO_IN "
            sqlstring = sqlstring & " ( "
            sqlstring &= "IDATE			"
            sqlstring &= ",SEQ			"
            sqlstring &= ",FCODE			"
            sqlstring &= ",GJCD			"
            sqlstring &= ",PSEL			"
            sqlstring &= ",AREA			"
            sqlstring &= ",POTCD			"
            sqlstring &= ",TEAM			"
            sqlstring &= ",SALESDIVISION			"
            sqlstring &= ",PERSON		"
            sqlstring &= ",STNO			"
            sqlstring &= ",JSEL			"
            sqlstring &= ",GCODE_SALES	"
            sqlstring &= ",GCODE			"
            sqlstring &= ",BUYER			"
            sqlstring &= ",DEGREE		"
            sqlstring &= ",SJCODE		"
            sqlstring &= ",IN_SANO		"
            sqlstring &= ",IN_DATE		"
            ' The VALUES list below must keep the order of this column list: seventeen bound
            ' parameters followed by the two audit values for IN_SANO and IN_DATE.
            sqlstring &= " ) VALUES ( "
            sqlstring = sqlstring & "  @IDATE, "
            sqlstring = sqlstring & "  @SEQ, "
            sqlstring = sqlstring & "  @FCODE, "
            sqlstring = sqlstring & "  @GJCD, "
            sqlstring = sqlstring & "  @PSEL, "
            sqlstring = sqlstring & "  @AREA, "
            sqlstring = sqlstring & "  @POTCD, "
            sqlstring = sqlstring & "  @TEAM, "
            sqlstring = sqlstring & "  @SALESDIVISION, "
            sqlstring = sqlstring & "  @PERSON, "
            sqlstring = sqlstring & "  @STNO, "
            sqlstring = sqlstring & "  @JSEL, "
            sqlstring = sqlstring & "  @GCODE_SALES, "
            sqlstring = sqlstring & "  @GCODE, "
            sqlstring = sqlstring & "  @BUYER, "
            sqlstring = sqlstring & "  @DEGREE, "
            sqlstring = sqlstring & "  @SJCODE, "

            ' IN_SANO comes from Pub.SAN, spliced into the statement text between quotes instead
            ' of being bound as a parameter; IN_DATE comes from the server's GETDATE(), so the
            ' client clock plays no part.
            sqlstring = sqlstring & "  '" & Pub.SAN & "', "
            sqlstring &= "   '' + GETDATE() + ''  "
            sqlstring = sqlstring & " ) "
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            ' Parameters are matched by name, so these calls need not follow the VALUES order, but
            ' every placeholder above needs one here or the command fails.
            cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN.IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN.SEQ, ""))
            cmd.Parameters.AddWithValue("@FCODE", If(zPO_IN.FCODE, ""))
            cmd.Parameters.AddWithValue("@GJCD", If(zPO_IN.GJCD, ""))
            cmd.Parameters.AddWithValue("@PSEL", If(zPO_IN.PSEL, ""))
            cmd.Parameters.AddWithValue("@AREA", If(zPO_IN.AREA, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(zPO_IN.POTCD, ""))
            cmd.Parameters.AddWithValue("@TEAM", If(zPO_IN.TEAM, ""))
            cmd.Parameters.AddWithValue("@SALESDIVISION", If(zPO_IN.SALESDIVISION, ""))
            cmd.Parameters.AddWithValue("@PERSON", If(zPO_IN.PERSON, ""))
            cmd.Parameters.AddWithValue("@STNO", If(zPO_IN.STNO, ""))
            cmd.Parameters.AddWithValue("@JSEL", If(zPO_IN.JSEL, ""))
            cmd.Parameters.AddWithValue("@GCODE_SALES", If(zPO_IN.GCODE_SALES, ""))
            cmd.Parameters.AddWithValue("@GCODE", If(zPO_IN.GCODE, ""))
            cmd.Parameters.AddWithValue("@BUYER", If(zPO_IN.BUYER, ""))
            cmd.Parameters.AddWithValue("@DEGREE", If(zPO_IN.DEGREE, ""))
            cmd.Parameters.AddWithValue("@SJCODE", If(zPO_IN.SJCODE, ""))
            INSERT_PO_IN = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_PO_IN")
            INSERT_PO_IN = -1
        End Try
    End Function

    ''' <summary>
    ''' Overwrites every non-key column of the row identified by IDATE and SEQ and returns the
    ''' affected-row count: 0 means no row had that key, and -1 means an error was shown. IN_SANO
    ''' and IN_DATE keep their inserted values.
    ''' </summary>
    Public Function UPDATE_PO_IN(ByVal zPO_IN As T_PO_IN_AREA) As Integer
        Try
            ' The key used in the WHERE clause also passes through NULL_ZERO, so a padded key such
            ' as " 001" is matched as "001", and a blank key becomes a single space.
            NULL_ZERO(zPO_IN)
            Dim sqlstring As String
            sqlstring = " UPDATE T_PO_IN SET "
            sqlstring = sqlstring & "    FCODE      = @FCODE, "
            sqlstring = sqlstring & "    GJCD      = @GJCD, "
            sqlstring = sqlstring & "    PSEL      = @PSEL, "
            sqlstring = sqlstring & "    AREA      = @AREA, "
            sqlstring = sqlstring & "    POTCD      = @POTCD, "
            sqlstring = sqlstring & "    TEAM      = @TEAM, "
            sqlstring = sqlstring & "    SALESDIVISION   = @SALESDIVISION, "
            sqlstring = sqlstring & "    PERSON      = @PERSON, "
            sqlstring = sqlstring & "    STNO      = @STNO, "
            sqlstring = sqlstring & "    JSEL      = @JSEL, "
            sqlstring = sqlstring & "    GCODE_SALES      = @GCODE_SALES, "
            sqlstring = sqlstring & "    GCODE      = @GCODE, "
            sqlstring = sqlstring & "    BUYER      = @BUYER, "
            sqlstring = sqlstring & "    DEGREE      = @DEGREE, "
            sqlstring = sqlstring & "    SJCODE      = @SJCODE, "
            ' UP_DATE and UP_SANO are stamped the same way INSERT stamps IN_DATE and IN_SANO.
            sqlstring &= "    UP_DATE      =  '' + GETDATE() + ''  , "
            sqlstring = sqlstring & "    UP_SANO      = '" & Pub.SAN & "'  "
            sqlstring = sqlstring & " WHERE IDATE		 = @IDATE "
            sqlstring = sqlstring & "   AND SEQ		 = @SEQ "
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            cmd.Parameters.AddWithValue("@FCODE", If(zPO_IN.FCODE, ""))
            cmd.Parameters.AddWithValue("@GJCD", If(zPO_IN.GJCD, ""))
            cmd.Parameters.AddWithValue("@PSEL", If(zPO_IN.PSEL, ""))
            cmd.Parameters.AddWithValue("@AREA", If(zPO_IN.AREA, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(zPO_IN.POTCD, ""))
            cmd.Parameters.AddWithValue("@TEAM", If(zPO_IN.TEAM, ""))
            cmd.Parameters.AddWithValue("@SALESDIVISION", If(zPO_IN.SALESDIVISION, ""))
            cmd.Parameters.AddWithValue("@PERSON", If(zPO_IN.PERSON, ""))
            cmd.Parameters.AddWithValue("@STNO", If(zPO_IN.STNO, ""))
            cmd.Parameters.AddWithValue("@JSEL", If(zPO_IN.JSEL, ""))
            cmd.Parameters.AddWithValue("@GCODE_SALES", If(zPO_IN.GCODE_SALES, ""))
            cmd.Parameters.AddWithValue("@GCODE", If(zPO_IN.GCODE, ""))
            cmd.Parameters.AddWithValue("@BUYER", If(zPO_IN.BUYER, ""))
            cmd.Parameters.AddWithValue("@DEGREE", If(zPO_IN.DEGREE, ""))
            cmd.Parameters.AddWithValue("@SJCODE", If(zPO_IN.SJCODE, ""))
            cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN.IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN.SEQ, ""))
            UPDATE_PO_IN = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_PO_IN")
            UPDATE_PO_IN = -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row matching the structure's IDATE and SEQ and returns the deleted count, or -1
    ''' on error. Only those two fields are read, and unlike in insert and update they are not
    ''' trimmed first.
    ''' </summary>
    Public Function DELETE_PO_IN(ByVal zPO_IN As T_PO_IN_AREA) As Integer
        Try
            Dim sqlstring As String
            sqlstring = " DELETE FROM T_PO_IN "
            sqlstring = sqlstring & " WHERE IDATE		 = @IDATE "
            sqlstring = sqlstring & "   AND SEQ		 = @SEQ "
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN.IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN.SEQ, ""))
            DELETE_PO_IN = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_PO_IN")
            DELETE_PO_IN = -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes the rows matched by Condition, which is appended verbatim after the table name; with
    ''' CondUse False the statement has no WHERE clause and every row in T_PO_IN is deleted.
    ''' </summary>
    Public Function DELETE_PO_IN(ByVal CondUse As Boolean,
    Optional ByVal Condition As String = "") As Integer
        Try
            Dim sqlstring As String
            If CondUse Then
                sqlstring = " DELETE FROM T_PO_IN " & Condition
            Else
                sqlstring = " DELETE FROM T_PO_IN "
            End If
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            DELETE_PO_IN = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_PO_IN")
            DELETE_PO_IN = -1
        End Try
    End Function

    ''' <summary>
    ''' Resets D_PO_IN to an empty record. DEGREE becomes "0" instead of "", so a record whose
    ''' DEGREE column is NULL still converts to 0 when KEY_COUNT_PO_IN_DEGREE assigns it to an
    ''' Integer.
    ''' </summary>
    Public Sub CLEAR_PO_IN()
        Try

            D_PO_IN.IDATE = ""
            D_PO_IN.SEQ = ""
            D_PO_IN.FCODE = ""
            D_PO_IN.GJCD = ""
            D_PO_IN.PSEL = ""
            D_PO_IN.AREA = ""
            D_PO_IN.POTCD = ""
            D_PO_IN.TEAM = ""
            D_PO_IN.SALESDIVISION = ""
            D_PO_IN.PERSON = ""
            D_PO_IN.STNO = ""
            D_PO_IN.JSEL = ""
            D_PO_IN.GCODE_SALES = ""
            D_PO_IN.GCODE = ""
            D_PO_IN.BUYER = ""
            D_PO_IN.DEGREE = "0"
            D_PO_IN.SJCODE = ""
            D_PO_IN.IN_SANO = ""
            D_PO_IN.IN_DATE = ""
            D_PO_IN.UP_SANO = ""
            D_PO_IN.UP_DATE = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_PO_IN")
        End Try
    End Sub

    ''' <summary>
    ''' Normalizes a record in place through ByRef: first every field is trimmed, then any field
    ''' left empty becomes Space(1). Trim turns Nothing into "", so a field that was never set also
    ''' ends up as a single space.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xPO_IN As T_PO_IN_AREA)
        Try
            xPO_IN.IDATE = Trim(xPO_IN.IDATE)
            xPO_IN.SEQ = Trim(xPO_IN.SEQ)
            xPO_IN.FCODE = Trim(xPO_IN.FCODE)
            xPO_IN.GJCD = Trim(xPO_IN.GJCD)
            xPO_IN.PSEL = Trim(xPO_IN.PSEL)
            xPO_IN.AREA = Trim(xPO_IN.AREA)
            xPO_IN.POTCD = Trim(xPO_IN.POTCD)
            xPO_IN.TEAM = Trim(xPO_IN.TEAM)
            xPO_IN.SALESDIVISION = Trim(xPO_IN.SALESDIVISION)
            xPO_IN.PERSON = Trim(xPO_IN.PERSON)
            xPO_IN.STNO = Trim(xPO_IN.STNO)
            xPO_IN.JSEL = Trim(xPO_IN.JSEL)
            xPO_IN.GCODE_SALES = Trim(xPO_IN.GCODE_SALES)
            xPO_IN.GCODE = Trim(xPO_IN.GCODE)
            xPO_IN.BUYER = Trim(xPO_IN.BUYER)
            xPO_IN.DEGREE = Trim(xPO_IN.DEGREE)
            xPO_IN.SJCODE = Trim(xPO_IN.SJCODE)
            xPO_IN.IN_SANO = Trim(xPO_IN.IN_SANO)
            xPO_IN.IN_DATE = Trim(xPO_IN.IN_DATE)
            xPO_IN.UP_SANO = Trim(xPO_IN.UP_SANO)
            xPO_IN.UP_DATE = Trim(xPO_IN.UP_DATE)


            ' This pass must follow the trim pass: by now a whitespace-only value like "  " has
            ' become "" and is replaced by exactly one space.
            If Trim(xPO_IN.IDATE) = "" Then
                xPO_IN.IDATE = Space(1)
            End If
            If Trim(xPO_IN.SEQ) = "" Then
                xPO_IN.SEQ = Space(1)
            End If
            If Trim(xPO_IN.FCODE) = "" Then
                xPO_IN.FCODE = Space(1)
            End If
            If Trim(xPO_IN.GJCD) = "" Then
                xPO_IN.GJCD = Space(1)
            End If
            If Trim(xPO_IN.PSEL) = "" Then
                xPO_IN.PSEL = Space(1)
            End If
            If Trim(xPO_IN.AREA) = "" Then
                xPO_IN.AREA = Space(1)
            End If
            If Trim(xPO_IN.POTCD) = "" Then
                xPO_IN.POTCD = Space(1)
            End If
            If Trim(xPO_IN.TEAM) = "" Then
                xPO_IN.TEAM = Space(1)
            End If
            If Trim(xPO_IN.SALESDIVISION) = "" Then
                xPO_IN.SALESDIVISION = Space(1)
            End If
            If Trim(xPO_IN.PERSON) = "" Then
                xPO_IN.PERSON = Space(1)
            End If
            If Trim(xPO_IN.STNO) = "" Then
                xPO_IN.STNO = Space(1)
            End If
            If Trim(xPO_IN.JSEL) = "" Then
                xPO_IN.JSEL = Space(1)
            End If
            If Trim(xPO_IN.GCODE_SALES) = "" Then
                xPO_IN.GCODE_SALES = Space(1)
            End If
            If Trim(xPO_IN.GCODE) = "" Then
                xPO_IN.GCODE = Space(1)
            End If
            If Trim(xPO_IN.BUYER) = "" Then
                xPO_IN.BUYER = Space(1)
            End If
            If Trim(xPO_IN.DEGREE) = "" Then
                xPO_IN.DEGREE = Space(1)
            End If
            If Trim(xPO_IN.SJCODE) = "" Then
                xPO_IN.SJCODE = Space(1)
            End If
            If Trim(xPO_IN.IN_SANO) = "" Then
                xPO_IN.IN_SANO = Space(1)
            End If
            If Trim(xPO_IN.IN_DATE) = "" Then
                xPO_IN.IN_DATE = Space(1)
            End If
            If Trim(xPO_IN.UP_SANO) = "" Then
                xPO_IN.UP_SANO = Space(1)
            End If
            If Trim(xPO_IN.UP_DATE) = "" Then
                xPO_IN.UP_DATE = Space(1)
            End If



        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_PO_IN, so the caller must already have called Read.
    ''' CLEAR_PO_IN runs first so that a NULL column keeps its cleared default ("", or "0" for
    ''' DEGREE) instead of a value left over from the previous record.
    ''' </summary>
    Public Sub MOVE_PO_IN(ByVal drPO_IN As SqlClient.SqlDataReader)
        Try
            CLEAR_PO_IN()
            ' Trim converts each value to String, so non-text columns arrive in string form
            ' without surrounding spaces, and a single space stored by NULL_ZERO comes back as "".
            If Not IsDBNull(drPO_IN("IDATE")) Then
                D_PO_IN.IDATE = Trim(drPO_IN("IDATE"))
            End If
            If Not IsDBNull(drPO_IN("SEQ")) Then
                D_PO_IN.SEQ = Trim(drPO_IN("SEQ"))
            End If
            If Not IsDBNull(drPO_IN("FCODE")) Then
                D_PO_IN.FCODE = Trim(drPO_IN("FCODE"))
            End If
            If Not IsDBNull(drPO_IN("GJCD")) Then
                D_PO_IN.GJCD = Trim(drPO_IN("GJCD"))
            End If
            If Not IsDBNull(drPO_IN("PSEL")) Then
                D_PO_IN.PSEL = Trim(drPO_IN("PSEL"))
            End If
            If Not IsDBNull(drPO_IN("AREA")) Then
                D_PO_IN.AREA = Trim(drPO_IN("AREA"))
            End If
            If Not IsDBNull(drPO_IN("POTCD")) Then
                D_PO_IN.POTCD = Trim(drPO_IN("POTCD"))
            End If
            If Not IsDBNull(drPO_IN("TEAM")) Then
                D_PO_IN.TEAM = Trim(drPO_IN("TEAM"))
            End If
            If Not IsDBNull(drPO_IN("SALESDIVISION")) Then
                D_PO_IN.SALESDIVISION = Trim(drPO_IN("SALESDIVISION"))
            End If
            If Not IsDBNull(drPO_IN("PERSON")) Then
                D_PO_IN.PERSON = Trim(drPO_IN("PERSON"))
            End If
            If Not IsDBNull(drPO_IN("STNO")) Then
                D_PO_IN.STNO = Trim(drPO_IN("STNO"))
            End If
            If Not IsDBNull(drPO_IN("JSEL")) Then
                D_PO_IN.JSEL = Trim(drPO_IN("JSEL"))
            End If
            If Not IsDBNull(drPO_IN("GCODE_SALES")) Then
                D_PO_IN.GCODE_SALES = Trim(drPO_IN("GCODE_SALES"))
            End If
            If Not IsDBNull(drPO_IN("GCODE")) Then
                D_PO_IN.GCODE = Trim(drPO_IN("GCODE"))
            End If
            If Not IsDBNull(drPO_IN("BUYER")) Then
                D_PO_IN.BUYER = Trim(drPO_IN("BUYER"))
            End If
            If Not IsDBNull(drPO_IN("DEGREE")) Then
                D_PO_IN.DEGREE = Trim(drPO_IN("DEGREE"))
            End If
            If Not IsDBNull(drPO_IN("SJCODE")) Then
                D_PO_IN.SJCODE = Trim(drPO_IN("SJCODE"))
            End If
            If Not IsDBNull(drPO_IN("IN_SANO")) Then
                D_PO_IN.IN_SANO = Trim(drPO_IN("IN_SANO"))
            End If
            If Not IsDBNull(drPO_IN("IN_DATE")) Then
                D_PO_IN.IN_DATE = Trim(drPO_IN("IN_DATE"))
            End If
            If Not IsDBNull(drPO_IN("UP_SANO")) Then
                D_PO_IN.UP_SANO = Trim(drPO_IN("UP_SANO"))
            End If
            If Not IsDBNull(drPO_IN("UP_DATE")) Then
                D_PO_IN.UP_DATE = Trim(drPO_IN("UP_DATE"))
            End If
        Catch ex As Exception
            ' A column name missing from the result set throws; fields copied before it stay
            ' filled, the rest stay cleared, and only the message is shown.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same copy from a DataRow, for rows already loaded into a DataTable; the row must contain
    ''' every column named below, or the lookup throws and the remaining fields stay cleared.
    ''' </summary>
    Public Sub MOVE_PO_IN(ByVal rPO_IN As DataRow)
        Try
            CLEAR_PO_IN()
            If Not IsDBNull(rPO_IN("IDATE")) Then
                D_PO_IN.IDATE = Trim(rPO_IN("IDATE"))
            End If
            If Not IsDBNull(rPO_IN("SEQ")) Then
                D_PO_IN.SEQ = Trim(rPO_IN("SEQ"))
            End If
            If Not IsDBNull(rPO_IN("FCODE")) Then
                D_PO_IN.FCODE = Trim(rPO_IN("FCODE"))
            End If
            If Not IsDBNull(rPO_IN("GJCD")) Then
                D_PO_IN.GJCD = Trim(rPO_IN("GJCD"))
            End If
            If Not IsDBNull(rPO_IN("PSEL")) Then
                D_PO_IN.PSEL = Trim(rPO_IN("PSEL"))
            End If
            If Not IsDBNull(rPO_IN("AREA")) Then
                D_PO_IN.AREA = Trim(rPO_IN("AREA"))
            End If
            If Not IsDBNull(rPO_IN("POTCD")) Then
                D_PO_IN.POTCD = Trim(rPO_IN("POTCD"))
            End If
            If Not IsDBNull(rPO_IN("TEAM")) Then
                D_PO_IN.TEAM = Trim(rPO_IN("TEAM"))
            End If
            If Not IsDBNull(rPO_IN("SALESDIVISION")) Then
                D_PO_IN.SALESDIVISION = Trim(rPO_IN("SALESDIVISION"))
            End If
            If Not IsDBNull(rPO_IN("PERSON")) Then
                D_PO_IN.PERSON = Trim(rPO_IN("PERSON"))
            End If
            If Not IsDBNull(rPO_IN("STNO")) Then
                D_PO_IN.STNO = Trim(rPO_IN("STNO"))
            End If
            If Not IsDBNull(rPO_IN("JSEL")) Then
                D_PO_IN.JSEL = Trim(rPO_IN("JSEL"))
            End If
            If Not IsDBNull(rPO_IN("GCODE_SALES")) Then
                D_PO_IN.GCODE_SALES = Trim(rPO_IN("GCODE_SALES"))
            End If
            If Not IsDBNull(rPO_IN("GCODE")) Then
                D_PO_IN.GCODE = Trim(rPO_IN("GCODE"))
            End If
            If Not IsDBNull(rPO_IN("BUYER")) Then
                D_PO_IN.BUYER = Trim(rPO_IN("BUYER"))
            End If
            If Not IsDBNull(rPO_IN("DEGREE")) Then
                D_PO_IN.DEGREE = Trim(rPO_IN("DEGREE"))
            End If
            If Not IsDBNull(rPO_IN("SJCODE")) Then
                D_PO_IN.SJCODE = Trim(rPO_IN("SJCODE"))
            End If
            If Not IsDBNull(rPO_IN("IN_SANO")) Then
                D_PO_IN.IN_SANO = Trim(rPO_IN("IN_SANO"))
            End If
            If Not IsDBNull(rPO_IN("IN_DATE")) Then
                D_PO_IN.IN_DATE = Trim(rPO_IN("IN_DATE"))
            End If
            If Not IsDBNull(rPO_IN("UP_SANO")) Then
                D_PO_IN.UP_SANO = Trim(rPO_IN("UP_SANO"))
            End If
            If Not IsDBNull(rPO_IN("UP_DATE")) Then
                D_PO_IN.UP_DATE = Trim(rPO_IN("UP_DATE"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_PO_IN")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the number of rows matched by Condition, or by the whole table when CondUse is
    ''' False, and -1 after an error. COUNT(*) is never NULL, so for a valid query the DBNull branch
    ''' is not taken.
    ''' </summary>
    Public Function COUNT_PO_IN(ByVal CondUse As Boolean,
      Optional ByVal Condition As String = "") _
      As Integer
        Try
            Dim sqlstring As String
            If CondUse Then
                sqlstring = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN " & Condition
            Else
                sqlstring = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN "
            End If
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            ' The statement is executed twice here, once to test for DBNull and once to read the
            ' value.
            If IsDBNull(cmd.ExecuteScalar()) Then
                COUNT_PO_IN = -1
            Else
                COUNT_PO_IN = cmd.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "COUNT_PO_IN")
            COUNT_PO_IN = -1
        End Try
    End Function


    ''' <summary>
    ''' Returns the largest value of Field among rows matching Condition, or '0' when no row
    ''' matches. Field and Condition both go into the SQL text as written, so Field may be any
    ''' column or expression. There is no error handler, so a failing query throws to the caller;
    ''' both KEY_COUNT functions catch it.
    ''' </summary>
    Public Function MAX_PO_IN(ByVal Field As String,
    Optional ByVal Condition As String = "") _
    As Object
        Dim sqlstring As String
        sqlstring = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PO_IN " & Condition
        Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
        If IsDBNull(cmd.ExecuteScalar()) Then
            MAX_PO_IN = "0"
        Else
            MAX_PO_IN = cmd.ExecuteScalar()
        End If
    End Function

    ''' <summary>
    ''' Smallest value of Field, built the same way as MAX_PO_IN, but errors are caught: the message
    ''' is shown and "0" returned, so a "0" result alone does not prove the minimum is zero.
    ''' </summary>
    Public Function MIN_PO_IN(ByVal Field As String,
    Optional ByVal Condition As String = "") _
    As Object
        Try
            Dim sqlstring As String
            sqlstring = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PO_IN " & Condition
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            If IsDBNull(cmd.ExecuteScalar()) Then
                MIN_PO_IN = "0"
            Else
                MIN_PO_IN = cmd.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MIN_PO_IN")
            MIN_PO_IN = "0"
        End Try
    End Function

    ''' <summary>
    ''' Sum of Field over matching rows, or 0 when none match. The Object from ExecuteScalar is
    ''' converted implicitly to Integer, so a fractional sum such as 12.5 is rounded to 12 (VB
    ''' rounds halves to even), and a total beyond Integer range throws and is reported as 0.
    ''' </summary>
    Public Function SUM_PO_IN(ByVal Field As String,
  Optional ByVal Condition As String = "") _
  As Integer
        Try
            Dim sqlstring As String
            sqlstring = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PO_IN " & Condition
            Dim cmd As New SqlClient.SqlCommand(sqlstring, Cn)
            If IsDBNull(cmd.ExecuteScalar()) Then
                SUM_PO_IN = 0
            Else
                SUM_PO_IN = cmd.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SUM_PO_IN")
            SUM_PO_IN = 0
        End Try
    End Function

    ''' <summary>
    ''' Derives the next three-digit SEQ for an IDATE. Example: if the highest SEQ stored for that
    ''' date is "041", adding 1 gives 42 and Format yields "042"; a date with no rows gives '0' + 1
    ''' = 1, which becomes "001".
    ''' </summary>
    Public Function KEY_COUNT_PO_IN_SEQ(ByVal IDATE As String) _
      As String

        ' Purpose : This function returns key count string.

        Dim tmp$, tmpInt%
        tmpInt = 0

        Try

            ' Quotes in IDATE are doubled because the date sits inside a SQL string literal. A SEQ
            ' that cannot be read as a number makes the addition throw, which lands in the Catch
            ' and returns Nothing.
            tmpInt = MAX_PO_IN("SEQ",
                                " WHERE IDATE = '" & Replace(IDATE, "'", "''") & "' ") + 1

            ' Three digits cap SEQ at 999, so the thousandth entry for one date is refused and
            ' Nothing is returned; callers must test for Nothing before inserting.
            If tmpInt > 999 Then
                MsgBoxEx("해당 [데이터]의 [코드값]이 " &
                    "형식에 맞지 않습니다.",
                    , "KEY COUNT")
                Return (Nothing)
            End If

            ' The "000" pattern pads with zeros, so 7 becomes "007", and fixed-width keys sort in
            ' numeric order even when compared as text.
            tmp = Format(tmpInt, "000")

            Return (tmp)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return (Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Returns the DEGREE to use for a record, or 0 on overflow or error. The GCODE argument is
    ''' compared with the GCODE_SALES column, not with GCODE.
    ''' </summary>
    Public Function KEY_COUNT_PO_IN_DEGREE(ByVal SJCODE As String, ByVal STNO As String, ByVal GCODE As String, ByVal FCODE As String, ByVal IDATE As String) _
          As Integer

        Dim tmpInt%
        tmpInt = 0

        Try
            'IDATE, STNO, SJCODE, GCODE_SALES 동일데이터가 존재시 기존 DEGREE 부여
            If SEARCH_PO_IN(True, "WHERE 1=1 AND IDATE = '" & Replace(IDATE, "'", "''") & "' AND STNO = '" & Replace(STNO, "'", "''") & "' AND SJCODE = '" & Replace(SJCODE, "'", "''") & "' AND GCODE_SALES = '" & Replace(GCODE, "'", "''") & "'") Then
                ' The lookup above also replaced D_PO_IN with the found row or cleared it, so the
                ' caller's D_PO_IN content is gone; the String DEGREE is converted to Integer on
                ' assignment.
                tmpInt = D_PO_IN.DEGREE
            Else
                ' No row for this date, so the group is searched across all dates. Example: same
                ' STNO, SJCODE and GCODE_SALES on other dates with DEGREE 1 and 2 gives MAX 2, so
                ' this record gets 3; with no such rows MAX returns '0' and the result is 1.
                tmpInt = MAX_PO_IN("DEGREE",
                                   " WHERE STNO = '" & Replace(STNO, "'", "''") & "' AND SJCODE = '" & Replace(SJCODE, "'", "''") & "' AND GCODE_SALES = '" & Replace(GCODE, "'", "''") & "'") + 1
            End If

            ' Same three-digit cap as SEQ; returning 0 tells the caller the value was refused.
            If tmpInt > 999 Then
                MsgBoxEx("해당 [데이터]의 [코드값]이 " &
                    "형식에 맞지 않습니다.",
                    , "KEY COUNT")
                Return (0)
            End If

            Return tmpInt
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

End Module
