Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Module T_YARNBOM
    ''' <summary>
    ''' Shared record for the whole program: the SEARCH and MOVE routines fill it and CLEAR_YARNBOM
    ''' empties it. Callers read it after a search returns True. Because there is only one copy,
    ''' each search overwrites the result of the one before.
    ''' </summary>
    Public D_YARNBOM As T_YARNBOM_AREA

    ''' <summary>
    ''' One row of T_YARNBOM. SJCODE, FCODE and BSEQ together are the match key for keyed search,
    ''' update and delete. YCODE is the only column that UPDATE_YARNBOM changes.
    ''' </summary>
    Public Structure T_YARNBOM_AREA
        Dim SJCODE As String '생산기종
        Dim FCODE As String '완제품사이즈품번
        Dim BSEQ As String '부속순번
        Dim YCODE As String '원단사이즈품번
    End Structure

    ''' <summary>
    ''' Keyed lookup. Returns True and loads the first matching row into D_YARNBOM, or returns False
    ''' and clears it when nothing matches. On an exception it shows the message, returns False and
    ''' leaves D_YARNBOM as it was.
    ''' </summary>
    Public Function SEARCH_YARNBOM(ByVal SJCODE As String, ByVal FCODE As String, ByVal BSEQ As String) As Boolean
        Try
            Dim SRC1 As String

            SRC1 = " SELECT * FROM T_YARNBOM "
            SRC1 = SRC1 & " WHERE SJCODE		 = @SJCODE "
            SRC1 = SRC1 & "   AND FCODE		 = @FCODE "
            SRC1 = SRC1 & "   AND BSEQ		 = @BSEQ "

            Dim SCMD1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(SRC1, cn)
            ' If(x, "") sends a Nothing argument as an empty string, so the parameter never goes
            ' out without a value.
            SCMD1.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            SCMD1.Parameters.AddWithValue("@FCODE", If(FCODE, ""))
            SCMD1.Parameters.AddWithValue("@BSEQ", If(BSEQ, ""))
            Using SDR1 As SqlClient.SqlDataReader = SCMD1.ExecuteReader()

            ' The empty case is checked before reading so that a miss clears the shared record
            ' instead of leaving the previous search's values in it.
            If Not SDR1.HasRows Then
                CLEAR_YARNBOM()
                SDR1.Close()
                Return False
            End If

            ' Only the first row is read; any further matching rows are ignored.
            SDR1.Read()

            MOVE_YARNBOM(SDR1)

            SDR1.Close()
            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_YARNBOM")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Condition is appended verbatim after the table name, so it must carry its own WHERE and any
    ''' ORDER BY that decides which row comes first. For example, True with " WHERE FCODE = 'A1'"
    ''' runs SELECT * FROM T_YARNBOM WHERE FCODE = 'A1'. With False, Condition is ignored and the
    ''' first row of the whole table is loaded.
    ''' </summary>
    Public Function SEARCH_YARNBOM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim SRC1 As String
            If CondUse = True Then
                SRC1 = " SELECT * FROM T_YARNBOM " & Condition
            Else
                SRC1 = " SELECT * FROM T_YARNBOM "
            End If

            Dim SCMD1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(SRC1, cn)
            Using SDR1 As SqlClient.SqlDataReader = SCMD1.ExecuteReader()

            If Not SDR1.HasRows Then
                CLEAR_YARNBOM()
                SDR1.Close()
                Return False
            End If

            SDR1.Read()

            MOVE_YARNBOM(SDR1)

            SDR1.Close()
            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_YARNBOM")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' zYARNBOM is passed ByVal, so the normalising below changes only this copy and never the
    ''' caller's structure. Returns the number of rows inserted, or -1 after showing the message of
    ''' any exception.
    ''' </summary>
    Public Function INSERT_YARNBOM(ByVal zYARNBOM As T_YARNBOM_AREA) As Integer
        Try
            ' Trims every field and turns a blank or Nothing field into one space. For example,
            ' FCODE "  A1 " is stored as "A1", and a Nothing BSEQ is stored as " ".
            NULL_ZERO(zYARNBOM)

            Dim SRC1 As String

            SRC1 = " INSERT INTO T_YARNBOM "
            SRC1 = SRC1 & " ( "
            SRC1 = SRC1 & " SJCODE,"
            SRC1 = SRC1 & " FCODE,"
            SRC1 = SRC1 & " BSEQ,"
            SRC1 = SRC1 & " YCODE "
            SRC1 = SRC1 & " ) VALUES ( "
            SRC1 = SRC1 & "  @SJCODE, "
            SRC1 = SRC1 & "  @FCODE, "
            SRC1 = SRC1 & "  @BSEQ, "
            SRC1 = SRC1 & "  @YCODE  "
            SRC1 = SRC1 & " ) "

            Dim SCMD1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(SRC1, cn)
            SCMD1.Parameters.AddWithValue("@SJCODE", If(zYARNBOM.SJCODE, ""))
            SCMD1.Parameters.AddWithValue("@FCODE", If(zYARNBOM.FCODE, ""))
            SCMD1.Parameters.AddWithValue("@BSEQ", If(zYARNBOM.BSEQ, ""))
            SCMD1.Parameters.AddWithValue("@YCODE", If(zYARNBOM.YCODE, ""))
            Return SCMD1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_YARNBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites YCODE on the rows matching all three key values, after the same normalising as
    ''' INSERT_YARNBOM. Returns the count changed, which is 0 when nothing matches (not an error),
    ''' or -1 on an exception.
    ''' </summary>
    Public Function UPDATE_YARNBOM(ByVal zYARNBOM As T_YARNBOM_AREA) As Integer
        Try
            NULL_ZERO(zYARNBOM)

            Dim SRC1 As String

            SRC1 = " UPDATE T_YARNBOM SET "
            SRC1 = SRC1 & "    YCODE      = @YCODE  "
            SRC1 = SRC1 & " WHERE SJCODE		 = @SJCODE "
            SRC1 = SRC1 & "   AND FCODE		 = @FCODE "
            SRC1 = SRC1 & "   AND BSEQ		 = @BSEQ "

            Dim SCMD1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(SRC1, cn)
            SCMD1.Parameters.AddWithValue("@YCODE", If(zYARNBOM.YCODE, ""))
            SCMD1.Parameters.AddWithValue("@SJCODE", If(zYARNBOM.SJCODE, ""))
            SCMD1.Parameters.AddWithValue("@FCODE", If(zYARNBOM.FCODE, ""))
            SCMD1.Parameters.AddWithValue("@BSEQ", If(zYARNBOM.BSEQ, ""))
            Return SCMD1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_YARNBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Unlike insert and update, the keys are not passed through NULL_ZERO here: they are sent
    ''' untrimmed, with Nothing becoming "". Returns the number of rows removed, 0 if none, or -1 on
    ''' an exception.
    ''' </summary>
    Public Function DELETE_YARNBOM(ByVal zYARNBOM As T_YARNBOM_AREA) As Integer
        Try
            Dim SRC1 As String

            SRC1 = " DELETE FROM T_YARNBOM "
            SRC1 = SRC1 & " WHERE SJCODE		 = @SJCODE "
            SRC1 = SRC1 & "   AND FCODE		 = @FCODE "
            SRC1 = SRC1 & "   AND BSEQ		 = @BSEQ "

            Dim SCMD1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(SRC1, cn)
            SCMD1.Parameters.AddWithValue("@SJCODE", If(zYARNBOM.SJCODE, ""))
            SCMD1.Parameters.AddWithValue("@FCODE", If(zYARNBOM.FCODE, ""))
            SCMD1.Parameters.AddWithValue("@BSEQ", If(zYARNBOM.BSEQ, ""))
            Return SCMD1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_YARNBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse False every row of the table is deleted and Condition is ignored. With True,
    ''' Condition is appended verbatim, so only a WHERE clause in it limits which rows go.
    ''' </summary>
    Public Function DELETE_YARNBOM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim SRC1 As String
            If CondUse = True Then
                SRC1 = " DELETE FROM T_YARNBOM " & Condition
            Else
                SRC1 = " DELETE FROM T_YARNBOM "
            End If

            Dim SCMD1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(SRC1, cn)
            Return SCMD1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_YARNBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Fields are reset to empty strings, not Nothing. Each MOVE_YARNBOM calls this first, so a
    ''' DBNull column ends up empty rather than keeping the last row's value.
    ''' </summary>
    Public Sub CLEAR_YARNBOM()
        Try
            D_YARNBOM.SJCODE = ""
            D_YARNBOM.FCODE = ""
            D_YARNBOM.BSEQ = ""
            D_YARNBOM.YCODE = ""
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_YARNBOM")
        End Try
    End Sub

    ''' <summary>
    ''' Called only by INSERT_YARNBOM and UPDATE_YARNBOM. ByRef lets it rewrite their local copy in
    ''' place.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xYARNBOM As T_YARNBOM_AREA)
        Try
            xYARNBOM.SJCODE = Trim(xYARNBOM.SJCODE)
            xYARNBOM.FCODE = Trim(xYARNBOM.FCODE)
            xYARNBOM.BSEQ = Trim(xYARNBOM.BSEQ)
            xYARNBOM.YCODE = Trim(xYARNBOM.YCODE)

            ' The test runs on the trimmed value, so a whitespace-only field also ends up as
            ' exactly one space.
            If Trim(xYARNBOM.SJCODE) = "" Then xYARNBOM.SJCODE = Space(1)
            If Trim(xYARNBOM.FCODE) = "" Then xYARNBOM.FCODE = Space(1)
            If Trim(xYARNBOM.BSEQ) = "" Then xYARNBOM.BSEQ = Space(1)
            If Trim(xYARNBOM.YCODE) = "" Then xYARNBOM.YCODE = Space(1)

        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' The reader must already be on a row (the SEARCH functions call Read first), and the query
    ''' must return all four columns by these names. Trimming means a stored single space comes back
    ''' as "".
    ''' </summary>
    Public Sub MOVE_YARNBOM(ByVal drYARNBOM As SqlDataReader)
        Try
            CLEAR_YARNBOM()

            If Not IsDBNull(drYARNBOM.Item("SJCODE")) Then D_YARNBOM.SJCODE = Trim(drYARNBOM.Item("SJCODE"))
            If Not IsDBNull(drYARNBOM.Item("FCODE")) Then D_YARNBOM.FCODE = Trim(drYARNBOM.Item("FCODE"))
            If Not IsDBNull(drYARNBOM.Item("BSEQ")) Then D_YARNBOM.BSEQ = Trim(drYARNBOM.Item("BSEQ"))
            If Not IsDBNull(drYARNBOM.Item("YCODE")) Then D_YARNBOM.YCODE = Trim(drYARNBOM.Item("YCODE"))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same column mapping, trimming and DBNull handling as the reader overload, for rows taken
    ''' from a DataTable.
    ''' </summary>
    Public Sub MOVE_YARNBOM(ByVal rYARNBOM As DataRow)
        Try
            CLEAR_YARNBOM()

            If Not IsDBNull(rYARNBOM.Item("SJCODE")) Then D_YARNBOM.SJCODE = Trim(rYARNBOM.Item("SJCODE"))
            If Not IsDBNull(rYARNBOM.Item("FCODE")) Then D_YARNBOM.FCODE = Trim(rYARNBOM.Item("FCODE"))
            If Not IsDBNull(rYARNBOM.Item("BSEQ")) Then D_YARNBOM.BSEQ = Trim(rYARNBOM.Item("BSEQ"))
            If Not IsDBNull(rYARNBOM.Item("YCODE")) Then D_YARNBOM.YCODE = Trim(rYARNBOM.Item("YCODE"))

        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_YARNBOM")
        End Try
    End Sub

    ''' <summary>
    ''' Condition follows the same verbatim rule as the conditional search. COUNT(*) yields 0 or
    ''' more, so -1 only comes from the exception path.
    ''' </summary>
    Public Function COUNT_YARNBOM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim vCMD As SqlClient.SqlCommand
            Dim SRC1 As String
            If CondUse = True Then
                SRC1 = " SELECT ISNULL(COUNT(*), 0) FROM T_YARNBOM " & Condition
            Else
                SRC1 = " SELECT ISNULL(COUNT(*), 0) FROM T_YARNBOM "
            End If

            vCMD = New SqlClient.SqlCommand(SRC1, cn)

            If IsDBNull(vCMD.ExecuteScalar()) Then
                Return -1
            Else
                Return vCMD.ExecuteScalar()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_YARNBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Field is pasted inside MAX() as text, so it must be a column name or SQL expression. ISNULL
    ''' turns "no matching rows" into '0'. Unlike MIN and SUM, an exception is rethrown after the
    ''' message box, so callers must handle it.
    ''' </summary>
    Public Function MAX_YARNBOM(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim vCMD As SqlClient.SqlCommand
            Dim SRC1 As String
            SRC1 = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_YARNBOM " & Condition
            vCMD = New SqlClient.SqlCommand(SRC1, cn)

            If IsDBNull(vCMD.ExecuteScalar()) Then
                Return "0"
            Else
                Return vCMD.ExecuteScalar()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_YARNBOM")
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same query shape as MAX_YARNBOM, but an exception also yields "0", so "0" can mean either no
    ''' rows or a failure.
    ''' </summary>
    Public Function MIN_YARNBOM(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim vCMD As SqlClient.SqlCommand
            Dim SRC1 As String
            SRC1 = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_YARNBOM " & Condition
            vCMD = New SqlClient.SqlCommand(SRC1, cn)

            If IsDBNull(vCMD.ExecuteScalar()) Then
                Return "0"
            Else
                Return vCMD.ExecuteScalar()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_YARNBOM")
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' The scalar is converted to Integer on return under Option Strict Off, so a fractional sum is
    ''' rounded. A total beyond the Integer range throws inside the Try and comes back as 0, just
    ''' like "no rows".
    ''' </summary>
    Public Function SUM_YARNBOM(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Try
            Dim vCMD As SqlClient.SqlCommand
            Dim SRC1 As String
            SRC1 = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_YARNBOM " & Condition
            vCMD = New SqlClient.SqlCommand(SRC1, cn)

            If IsDBNull(vCMD.ExecuteScalar()) Then
                Return 0
            Else
                Return vCMD.ExecuteScalar()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_YARNBOM")
            Return 0
        End Try
    End Function

End Module
