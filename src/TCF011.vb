Imports System.Data.SqlClient

Module TCF011
    ''' <summary>
    ''' Shared buffer for one TCF011 row: both SEARCH_TCF011 overloads and both MOVE_TCF011
    ''' overloads overwrite it, and CLEAR_TCF011 resets every field to "". Callers read the result
    ''' of a lookup from here rather than from a return value.
    ''' </summary>
    Public D_TCF011 As TCF011_AREA

    ''' <summary>
    ''' All fields are strings, including INS_DATE and UP_DATE, because MOVE_TCF011 passes every
    ''' column through Trim before storing it.
    ''' </summary>
    Public Structure TCF011_AREA
        Dim UPMUGU_CODE As String
        Dim BULRU_CODE As String
        Dim CLASS_CODE As String
        Dim CLASS_NAME As String
        Dim CLASS_NAME1 As String
        Dim INS_DATE As String
        Dim INS_SCODE As String
        Dim UP_DATE As String
        Dim UP_SCODE As String
    End Structure

    ''' <summary>
    ''' Looks up one row by the three-part key (UPMUGU_CODE, BULRU_CODE, CLASS_CODE) and copies it
    ''' into D_TCF011. Returns True if a row was found and False if none matched or an error
    ''' occurred.
    ''' </summary>
    Public Function SEARCH_TCF011(ByVal UPMUGU_CODE As String, ByVal BULRU_CODE As String, ByVal CLASS_CODE As String) As Boolean
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Try
            SQL = " SELECT * FROM TCF011 " & vbCrLf
            SQL = SQL & " WHERE UPMUGU_CODE		= @UPMUGU_CODE " & vbCrLf
            SQL = SQL & " AND BULRU_CODE		= @BULRU_CODE " & vbCrLf
            SQL = SQL & " AND CLASS_CODE		= @CLASS_CODE " & vbCrLf

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            ' A Nothing argument is sent as an empty string, so a missing key part matches rows
            ' whose column is "" rather than rows that are NULL.
            Cmd.Parameters.AddWithValue("@UPMUGU_CODE", If(UPMUGU_CODE, ""))
            Cmd.Parameters.AddWithValue("@BULRU_CODE", If(BULRU_CODE, ""))
            Cmd.Parameters.AddWithValue("@CLASS_CODE", If(CLASS_CODE, ""))
            ' ExecuteReader needs Cn to be open, and the Using block disposes the reader on every
            ' return path, including the early False.
            Using Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader

            ' When no row matches, the buffer is cleared so stale values from an earlier search
            ' are not left in place. On an exception, by contrast, D_TCF011 keeps whatever it held
            ' before.
            If Not (Dr.HasRows) Then
                CLEAR_TCF011()
                Dr.Close()
                Return False
            End If

            ' Only the first row is read. If several rows matched, the rest are ignored, and which
            ' one comes first depends on the server because there is no ORDER BY.
            Dr.Read()
            MOVE_TCF011(Dr)
            Dr.Close()

            Return True
            End Using

        Catch Ex As Exception
            MsgBox(Ex.Message,, "SEARCH_TCF011")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With CondUse True, Condition is appended verbatim after the table name, so it must carry its
    ''' own keyword, for example " WHERE CLASS_CODE = 'A1'". With CondUse False, Condition is
    ''' ignored and the first row of the whole table is loaded.
    ''' </summary>
    Public Function SEARCH_TCF011(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Try
            If CondUse Then
                SQL = " SELECT * FROM TCF011 " & Condition
            Else
                SQL = " SELECT * FROM TCF011 "
            End If

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            Using Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader

            If Not (Dr.HasRows) Then
                CLEAR_TCF011()
                Dr.Close()
                Return False
            End If

            ' As in the keyed overload, only the first returned row reaches D_TCF011, so an ORDER
            ' BY in Condition decides which row that is.
            Dr.Read()
            MOVE_TCF011(Dr)
            Dr.Close()

            Return True
            End Using

        Catch Ex As Exception
            MsgBox(Ex.Message,, "SEARCH_TCF011")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row and returns the affected-row count (1 on success), or -1 after showing the
    ''' error. The UP_DATE and UP_SCODE columns are not supplied here.
    ''' </summary>
    Public Function INSERT_TCF011(ByVal zTCF011 As TCF011_AREA) As Integer
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rec As Integer
        Try

            ' NULL_ZERO works on the local ByVal copy, so the caller's structure is not trimmed.
            ' Only the values sent to the database are normalised.
            NULL_ZERO(zTCF011)

            SQL = " INSERT INTO TCF011 " & vbCrLf
            SQL = SQL & " ( " & vbCrLf
            SQL = SQL & " UPMUGU_CODE," & vbCrLf
            SQL = SQL & " BULRU_CODE," & vbCrLf
            SQL = SQL & " CLASS_CODE," & vbCrLf
            SQL = SQL & " CLASS_NAME," & vbCrLf
            SQL = SQL & " CLASS_NAME1, " & vbCrLf
            SQL = SQL & " INS_SCODE, " & vbCrLf
            SQL = SQL & " INS_DATE " & vbCrLf
            SQL = SQL & " ) VALUES ( " & vbCrLf
            SQL = SQL & "  @UPMUGU_CODE, " & vbCrLf
            SQL = SQL & "  @BULRU_CODE, " & vbCrLf
            SQL = SQL & "  @CLASS_CODE, " & vbCrLf
            SQL = SQL & "  @CLASS_NAME, " & vbCrLf
            SQL = SQL & "  @CLASS_NAME1, " & vbCrLf
            ' INS_SCODE takes its value from Pub.SAN, not from zTCF011.INS_SCODE. Concatenating it
            ' with "" turns Nothing into an empty string.
            SQL = SQL & "  @SAN, "
            SQL = SQL & "   '' + GETDATE() + ''  "
            SQL = SQL & " ) "

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            Cmd.Parameters.AddWithValue("@UPMUGU_CODE", If(zTCF011.UPMUGU_CODE, ""))
            Cmd.Parameters.AddWithValue("@BULRU_CODE", If(zTCF011.BULRU_CODE, ""))
            Cmd.Parameters.AddWithValue("@CLASS_CODE", If(zTCF011.CLASS_CODE, ""))
            Cmd.Parameters.AddWithValue("@CLASS_NAME", If(zTCF011.CLASS_NAME, ""))
            Cmd.Parameters.AddWithValue("@CLASS_NAME1", If(zTCF011.CLASS_NAME1, ""))
            Cmd.Parameters.AddWithValue("@SAN", Pub.SAN & "")
            Rec = Cmd.ExecuteNonQuery

            Return Rec

        Catch Ex As Exception
            MsgBox(Ex.Message,, "INSERT_TCF011")
            ' -1 is returned only from the exception path, so a caller can tell a failed insert
            ' apart from a count.
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites the two name columns and the update stamp of the row matched by the three key
    ''' parts. Returns the number of rows changed: 0 means no key matched and -1 means an error.
    ''' </summary>
    Public Function UPDATE_TCF011(ByVal zTCF011 As TCF011_AREA) As Integer
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rec As Integer
        Try
            ' Keys are normalised the same way as in INSERT_TCF011, so a key saved as a single
            ' space by an insert is matched again here when the caller passes "".
            NULL_ZERO(zTCF011)

            SQL = " UPDATE TCF011 SET " & vbCrLf
            SQL = SQL & "   CLASS_NAME		= @CLASS_NAME, " & vbCrLf
            SQL = SQL & "   CLASS_NAME1		= @CLASS_NAME1, " & vbCrLf
            SQL = SQL & "   UP_SCODE		= @SAN, " & vbCrLf
            SQL = SQL & "   UP_DATE			= '' + GETDATE() + ''  "
            ' The WHERE clause follows the SET list directly, so every row filter must stay after
            ' the UP_DATE assignment.
            SQL = SQL & " WHERE UPMUGU_CODE	= @UPMUGU_CODE " & vbCrLf
            SQL = SQL & " AND BULRU_CODE	= @BULRU_CODE " & vbCrLf
            SQL = SQL & " AND CLASS_CODE	= @CLASS_CODE " & vbCrLf

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            Cmd.Parameters.AddWithValue("@CLASS_NAME", If(zTCF011.CLASS_NAME, ""))
            Cmd.Parameters.AddWithValue("@CLASS_NAME1", If(zTCF011.CLASS_NAME1, ""))
            Cmd.Parameters.AddWithValue("@SAN", Pub.SAN & "")
            Cmd.Parameters.AddWithValue("@UPMUGU_CODE", If(zTCF011.UPMUGU_CODE, ""))
            Cmd.Parameters.AddWithValue("@BULRU_CODE", If(zTCF011.BULRU_CODE, ""))
            Cmd.Parameters.AddWithValue("@CLASS_CODE", If(zTCF011.CLASS_CODE, ""))
            Rec = Cmd.ExecuteNonQuery

            Return Rec

        Catch Ex As Exception
            MsgBox(Ex.Message,, "UPDATE_TCF011")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes by the three key parts and returns the affected-row count, or -1 on error. NULL_ZERO
    ''' is not applied, so keys are compared exactly as passed, apart from Nothing becoming "".
    ''' </summary>
    Public Function DELETE_TCF011(ByVal zTCF011 As TCF011_AREA) As Integer
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rec As Integer
        Try
            SQL = " DELETE FROM TCF011 " & vbCrLf
            SQL = SQL & " WHERE UPMUGU_CODE	= @UPMUGU_CODE " & vbCrLf
            SQL = SQL & " AND BULRU_CODE	= @BULRU_CODE " & vbCrLf
            SQL = SQL & " AND CLASS_CODE	= @CLASS_CODE " & vbCrLf

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            Cmd.Parameters.AddWithValue("@UPMUGU_CODE", If(zTCF011.UPMUGU_CODE, ""))
            Cmd.Parameters.AddWithValue("@BULRU_CODE", If(zTCF011.BULRU_CODE, ""))
            Cmd.Parameters.AddWithValue("@CLASS_CODE", If(zTCF011.CLASS_CODE, ""))
            Rec = Cmd.ExecuteNonQuery

            Return Rec

        Catch Ex As Exception
            MsgBox(Ex.Message,, "DELETE_TCF011")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse False, every row in TCF011 is deleted. With CondUse True, Condition is appended
    ''' as-is and must start with its own WHERE.
    ''' </summary>
    Public Function DELETE_TCF011(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Dim Rec As Integer
        Try
            If CondUse Then
                SQL = " DELETE FROM TCF011 " & Condition
            Else
                SQL = " DELETE FROM TCF011 "
            End If

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            Rec = Cmd.ExecuteNonQuery

            Return Rec

        Catch Ex As Exception
            MsgBox(Ex.Message,, "DELETE_TCF011")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Resets the shared buffer, including the audit fields that INSERT_TCF011 and UPDATE_TCF011
    ''' never read from the structure.
    ''' </summary>
    Public Sub CLEAR_TCF011()
        Try
            D_TCF011.UPMUGU_CODE = ""
            D_TCF011.BULRU_CODE = ""
            D_TCF011.CLASS_CODE = ""
            D_TCF011.CLASS_NAME = ""
            D_TCF011.CLASS_NAME1 = ""
            D_TCF011.INS_DATE = ""
            D_TCF011.INS_SCODE = ""
            D_TCF011.UP_DATE = ""
            D_TCF011.UP_SCODE = ""

        Catch Ex As Exception
            MsgBox(Ex.Message,, "CLEAR_TCF011")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the five columns that INSERT_TCF011 and UPDATE_TCF011 send. Each value is
    ''' trimmed, and a value that ends up empty is replaced by one space.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xTCF011 As TCF011_AREA)
        Try
            xTCF011.UPMUGU_CODE = Trim(xTCF011.UPMUGU_CODE)
            xTCF011.BULRU_CODE = Trim(xTCF011.BULRU_CODE)
            xTCF011.CLASS_CODE = Trim(xTCF011.CLASS_CODE)
            xTCF011.CLASS_NAME = Trim(xTCF011.CLASS_NAME)
            xTCF011.CLASS_NAME1 = Trim(xTCF011.CLASS_NAME1)

            ' Trim(Nothing) yields "" in Visual Basic, so Nothing also becomes a single space. For
            ' example, "  AB " becomes "AB", while "   " becomes "" and then " ".
            If ("" = Trim(xTCF011.UPMUGU_CODE)) Then xTCF011.UPMUGU_CODE = Space(1)
            If ("" = Trim(xTCF011.BULRU_CODE)) Then xTCF011.BULRU_CODE = Space(1)
            If ("" = Trim(xTCF011.CLASS_CODE)) Then xTCF011.CLASS_CODE = Space(1)
            If ("" = Trim(xTCF011.CLASS_NAME)) Then xTCF011.CLASS_NAME = Space(1)
            If ("" = Trim(xTCF011.CLASS_NAME1)) Then xTCF011.CLASS_NAME1 = Space(1)

        Catch Ex As Exception
            MsgBox(Ex.Message,, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_TCF011, so the caller must already have called Read.
    ''' The buffer is cleared first, so any column that is DBNull ends up as "".
    ''' </summary>
    Public Sub MOVE_TCF011(ByVal drTCF011 As SqlClient.SqlDataReader)
        Try
            CLEAR_TCF011()
            ' Trim converts the column value to a string, so date columns arrive in the text form
            ' produced by that conversion.
            If Not (IsDBNull(drTCF011("UPMUGU_CODE"))) Then D_TCF011.UPMUGU_CODE = Trim(drTCF011("UPMUGU_CODE"))
            If Not (IsDBNull(drTCF011("BULRU_CODE"))) Then D_TCF011.BULRU_CODE = Trim(drTCF011("BULRU_CODE"))
            If Not (IsDBNull(drTCF011("CLASS_CODE"))) Then D_TCF011.CLASS_CODE = Trim(drTCF011("CLASS_CODE"))
            If Not (IsDBNull(drTCF011("CLASS_NAME"))) Then D_TCF011.CLASS_NAME = Trim(drTCF011("CLASS_NAME"))
            If Not (IsDBNull(drTCF011("CLASS_NAME1"))) Then D_TCF011.CLASS_NAME1 = Trim(drTCF011("CLASS_NAME1"))
            If Not (IsDBNull(drTCF011("INS_SCODE"))) Then D_TCF011.INS_SCODE = Trim(drTCF011("INS_SCODE"))
            If Not (IsDBNull(drTCF011("INS_DATE"))) Then D_TCF011.INS_DATE = Trim(drTCF011("INS_DATE"))
            If Not (IsDBNull(drTCF011("UP_SCODE"))) Then D_TCF011.UP_SCODE = Trim(drTCF011("UP_SCODE"))
            If Not (IsDBNull(drTCF011("UP_DATE"))) Then D_TCF011.UP_DATE = Trim(drTCF011("UP_DATE"))

        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload but from a DataRow, for rows already loaded into a
    ''' DataTable. The column names must match the TCF011 column names.
    ''' </summary>
    Public Sub MOVE_TCF011(ByVal rCOMPETENCE As DataRow)
        Try
            CLEAR_TCF011()
            If Not (IsDBNull(rCOMPETENCE("UPMUGU_CODE"))) Then D_TCF011.UPMUGU_CODE = Trim(rCOMPETENCE("UPMUGU_CODE"))
            If Not (IsDBNull(rCOMPETENCE("BULRU_CODE"))) Then D_TCF011.BULRU_CODE = Trim(rCOMPETENCE("BULRU_CODE"))
            If Not (IsDBNull(rCOMPETENCE("CLASS_CODE"))) Then D_TCF011.CLASS_CODE = Trim(rCOMPETENCE("CLASS_CODE"))
            If Not (IsDBNull(rCOMPETENCE("CLASS_NAME"))) Then D_TCF011.CLASS_NAME = Trim(rCOMPETENCE("CLASS_NAME"))
            If Not (IsDBNull(rCOMPETENCE("CLASS_NAME1"))) Then D_TCF011.CLASS_NAME1 = Trim(rCOMPETENCE("CLASS_NAME1"))
            If Not (IsDBNull(rCOMPETENCE("INS_SCODE"))) Then D_TCF011.INS_SCODE = Trim(rCOMPETENCE("INS_SCODE"))
            If Not (IsDBNull(rCOMPETENCE("INS_DATE"))) Then D_TCF011.INS_DATE = Trim(rCOMPETENCE("INS_DATE"))
            If Not (IsDBNull(rCOMPETENCE("UP_SCODE"))) Then D_TCF011.UP_SCODE = Trim(rCOMPETENCE("UP_SCODE"))
            If Not (IsDBNull(rCOMPETENCE("UP_DATE"))) Then D_TCF011.UP_DATE = Trim(rCOMPETENCE("UP_DATE"))

        Catch Ex As Exception
            MsgBox(Ex.Message,, "MOVE_TCF011")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows, optionally filtered by Condition, or -1 after showing an error.
    ''' COUNT(*) already returns 0 on an empty table, so an empty result is 0 rather than -1.
    ''' </summary>
    Public Function COUNT_TCF011(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Try
            If CondUse Then
                SQL = " SELECT ISNULL(COUNT(*), 0) From TCF011 " & Condition
            Else
                SQL = " Select ISNULL(COUNT(*), 0) From TCF011 "
            End If

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            If IsDBNull(Cmd.ExecuteScalar) Then
                Return -1
            End If

            Return Cmd.ExecuteScalar

        Catch Ex As Exception
            MsgBox(Ex.Message,, "COUNT_TCF011")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Field is placed inside MAX(...) as raw SQL text, so it must be a valid column name or
    ''' expression. When no row qualifies, ISNULL turns the result into '0'.
    ''' </summary>
    Public Function MAX_TCF011(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Try
            SQL = " Select ISNULL(MAX(" & Field & "), '0') FROM TCF011 " & Condition

            Cmd = New SqlClient.SqlCommand(SQL, Cn)

            If IsDBNull(Cmd.ExecuteScalar) Then
                Return "0"
            End If

            Return Cmd.ExecuteScalar
        Catch Ex As Exception
            MsgBox(Ex.Message,, "MAX_TCF011")
            ' Unlike the other helpers, MAX_TCF011 shows the message and then rethrows, so callers
            ' must handle the exception themselves.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works like MAX_TCF011 for the smallest value, but returns "0" both when no row qualifies and
    ''' when an error occurs, so a real minimum of 0 cannot be told apart from a failure.
    ''' </summary>
    Public Function MIN_TCF011(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Try
            SQL = " SELECT ISNULL(MIN(" & Field & "), '0') FROM TCF011 " & Condition

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            If IsDBNull(Cmd.ExecuteScalar) Then
                Return "0"
            End If

            Return Cmd.ExecuteScalar

        Catch Ex As Exception
            MsgBox(Ex.Message,, "MIN_TCF011")
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Field is placed inside SUM(...) as raw SQL text. The function is declared As Integer, so the
    ''' value returned by the server is converted to Integer on return.
    ''' </summary>
    Public Function SUM_TCF011(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Dim SQL As String
        Dim Cmd As SqlClient.SqlCommand
        Try
            ' ISNULL(SUM(...), '0') makes an empty or fully NULL column set return 0 instead of
            ' NULL. For example, three rows holding 2, NULL and 5 return 7, and no rows return 0.
            SQL = " SELECT ISNULL(SUM(" & Field & "), '0') FROM TCF011 " & Condition

            Cmd = New SqlClient.SqlCommand(SQL, Cn)
            If IsDBNull(Cmd.ExecuteScalar) Then
                Return 0
            End If

            Return Cmd.ExecuteScalar

        Catch Ex As Exception
            MsgBox(Ex.Message,, "SUM_TCF011")
            Return 0
        End Try
    End Function

End Module
