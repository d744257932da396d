Option Strict Off
Option Explicit On

''' <summary>
''' Maps rows of the T_FABRIC table, keyed by the pair SJCODE and FCODE, to and from an all-string
''' record, and provides search, insert, update, delete, count and min/max/sum queries on it. The
''' search functions read the first matching row and copy it through MOVE_FABRIC_GARRORIX into the
''' shared D_FABRIC_GARRORIX, which is cleared when nothing matches, so callers read results from
''' that variable after a True return. Insert and update take a record by value, normalise it with
''' NULL_ZERO, and bind every field as a named parameter. The overloads taking CondUse and Condition
''' append the caller's text verbatim after the table name, so Condition must be a complete clause
''' such as a WHERE. Errors are shown in a message box and reported through a sentinel return
''' (False, -1, "0" or 0), except MAX_FABRIC_GARRORIX, which rethrows.
''' </summary>
Module T_FABRIC_GARRORIX
	
	''' <summary>
	''' One T_FABRIC row with every column held as String, including FABRIC_DATE and GRM; each field
	''' name is also the column name read in both MOVE overloads and the parameter name in INSERT
	''' and UPDATE, so renaming a field means changing all of those places together.
	''' </summary>
	Public Structure T_FABRIC_GARRORIX_AREA
		Dim SJCODE As String
        Dim FCODE As String
        Dim HSCODE As String
        Dim FNAME As String
		Dim FREMK As String
		Dim XCHK As String
		Dim DSR As String
        Dim GRM As String
        Dim FABRIC_CODE As String
        Dim FABRIC_MATERIAL As String
        Dim FABRIC_STRUCTURE As String
        Dim FABRIC_DATE As String
        Dim DIVISION As String
        Dim ITEM As String
        Dim ITEMNAME As String
        Dim CLASSIFY As String
        Dim COMPOSITION As String
        Dim REMK As String
	End Structure
	
	''' <summary>
	''' The single shared result record: every successful search overwrites it and every failed
	''' match clears it, so a caller that needs two rows must copy the first before searching again.
	''' </summary>
	Public D_FABRIC_GARRORIX As T_FABRIC_GARRORIX_AREA
	
	''' <summary>
	''' Exact-key lookup; a Nothing argument becomes "" so the query compares against an empty key
	''' rather than NULL, which would match no row under =. Returns True with the first row in
	''' D_FABRIC_GARRORIX, False with it cleared when nothing matches, and False with it untouched
	''' when an error occurs.
	''' </summary>
	Public Function SEARCH_FABRIC_GARRORIX(ByVal SJCODE As String, ByVal FCODE As String) As Boolean
		Try
            Dim SqlStr As String = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_FABRIC "
			SqlStr += " WHERE SJCODE		 = @SJCODE "
			SqlStr += "   AND FCODE		 = @FCODE "
			Dim SearchCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
			SearchCmd.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
			SearchCmd.Parameters.AddWithValue("@FCODE", If(FCODE, ""))
			Using drSearch As SqlClient.SqlDataReader = SearchCmd.ExecuteReader
			
			' HasRows is checked before Read so the no-match case clears the shared record instead
			' of leaving the previous search's row in it.
			If drSearch.HasRows = False Then
				CLEAR_FABRIC_GARRORIX()
				drSearch.Close()
				Return False
			End If
			
			' Only the first row is copied; with no ORDER BY, which row comes first when several
			' match is up to the server.
			drSearch.Read()
			MOVE_FABRIC_GARRORIX(drSearch)
			drSearch.Close()
			
			Return True
			End Using
		Catch ex As Exception
			' On failure the shared record keeps whatever it held before, and the False return
			' looks the same as "no match".
			MsgBox(ex.Message, , "SEARCH_FABRIC_GARRORIX")
			Return False
		End Try
	End Function

    ''' <summary>
    ''' Free-form search: with CondUse True the Condition text follows the table name directly, e.g.
    ''' (True, "WHERE FCODE = 'X' ORDER BY SJCODE") reads the lowest SJCODE having that FCODE; with
    ''' CondUse False the Condition is ignored and the first row of the whole table is loaded.
    ''' </summary>
    Public Function SEARCH_FABRIC_GARRORIX(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim SqlStr As String

            If CondUse = True Then
                SqlStr = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_FABRIC " & Condition
            Else
                SqlStr = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_FABRIC "
            End If
            Dim SearchCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
            Using drSearch As SqlClient.SqlDataReader = SearchCmd.ExecuteReader

            If drSearch.HasRows = False Then
                CLEAR_FABRIC_GARRORIX()
                drSearch.Close()
                Return False
            End If

            drSearch.Read()
            MOVE_FABRIC_GARRORIX(drSearch)
            drSearch.Close()

            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_FABRIC_GARRORIX")
            Return False
        End Try
    End Function
	
	''' <summary>
	''' Adds one row from the given record and returns ExecuteNonQuery's affected-row count, or -1
	''' after showing an error. The record arrives ByVal, so the trimming done by NULL_ZERO changes
	''' only this local copy and the caller's variable stays as it was.
	''' </summary>
	Public Function INSERT_FABRIC_GARRORIX(ByVal zFABRIC_GARRORIX As T_FABRIC_GARRORIX_AREA) As Integer
		Try
			' Every field is trimmed and any blank one becomes a single space, so a field left as
			' Nothing or "   " is stored as " " rather than as empty text; e.g. "  AB " is stored
			' as "AB".
			Call NULL_ZERO(zFABRIC_GARRORIX)
            Dim SqlStr As String = " INSERT INTO LANDENIX.GALVORIA.DBO.T_FABRIC "
			SqlStr = SqlStr & " ( "
			SqlStr = SqlStr & " SJCODE,"
			SqlStr = SqlStr & " FCODE,"
			SqlStr = SqlStr & " HSCODE,"
			SqlStr = SqlStr & " FNAME,"
			SqlStr = SqlStr & " FREMK,"
			SqlStr = SqlStr & " XCHK,"
			SqlStr = SqlStr & " DSR,"
            SqlStr = SqlStr & " GRM,"
            SqlStr = SqlStr & " FABRIC_CODE,"
            SqlStr = SqlStr & " FABRIC_MATERIAL,"
            SqlStr = SqlStr & " FABRIC_STRUCTURE,"
			SqlStr = SqlStr & " FABRIC_DATE,"
			SqlStr = SqlStr & " DIVISION,"
			SqlStr = SqlStr & " ITEM,"
			SqlStr = SqlStr & " ITEMNAME,"
			SqlStr = SqlStr & " CLASSIFY,"
			SqlStr = SqlStr & " COMPOSITION,"
			SqlStr = SqlStr & " REMK "
			' The column list above and the value list below are matched by position, so a new
			' column must be added at the same place in both; the AddWithValue calls are matched
			' by name and can be in any order.
			SqlStr = SqlStr & " ) VALUES ( "
			SqlStr = SqlStr & "  @SJCODE, "
            SqlStr = SqlStr & "  @FCODE, "
			SqlStr = SqlStr & "  @HSCODE, "
			SqlStr = SqlStr & "  @FNAME, "
			SqlStr = SqlStr & "  @FREMK, "
			SqlStr = SqlStr & "  @XCHK, "
			SqlStr = SqlStr & "  @DSR, "
			SqlStr = SqlStr & "  @GRM, "
			SqlStr = SqlStr & "  @FABRIC_CODE, "
			SqlStr = SqlStr & "  @FABRIC_MATERIAL, "
            SqlStr = SqlStr & "  @FABRIC_STRUCTURE, "
            SqlStr = SqlStr & "  @FABRIC_DATE, "
            SqlStr = SqlStr & "  @DIVISION, "
            SqlStr = SqlStr & "  @ITEM, "
            SqlStr = SqlStr & "  @ITEMNAME, "
            SqlStr = SqlStr & "  @CLASSIFY, "
            SqlStr = SqlStr & "  @COMPOSITION, "
			SqlStr = SqlStr & "  @REMK  "
			SqlStr = SqlStr & " ) "
			
			Dim RowCount As Integer
			Dim insertCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
			insertCmd.Parameters.AddWithValue("@SJCODE", zFABRIC_GARRORIX.SJCODE)
			insertCmd.Parameters.AddWithValue("@FCODE", zFABRIC_GARRORIX.FCODE)
			insertCmd.Parameters.AddWithValue("@HSCODE", zFABRIC_GARRORIX.HSCODE)
			insertCmd.Parameters.AddWithValue("@FNAME", zFABRIC_GARRORIX.FNAME)
			insertCmd.Parameters.AddWithValue("@FREMK", zFABRIC_GARRORIX.FREMK)
			insertCmd.Parameters.AddWithValue("@XCHK", zFABRIC_GARRORIX.XCHK)
			insertCmd.Parameters.AddWithValue("@DSR", zFABRIC_GARRORIX.DSR)
			insertCmd.Parameters.AddWithValue("@GRM", zFABRIC_GARRORIX.GRM)
			insertCmd.Parameters.AddWithValue("@FABRIC_CODE", zFABRIC_GARRORIX.FABRIC_CODE)
			insertCmd.Parameters.AddWithValue("@FABRIC_MATERIAL", zFABRIC_GARRORIX.FABRIC_MATERIAL)
			insertCmd.Parameters.AddWithValue("@FABRIC_STRUCTURE", zFABRIC_GARRORIX.FABRIC_STRUCTURE)
			insertCmd.Parameters.AddWithValue("@FABRIC_DATE", zFABRIC_GARRORIX.FABRIC_DATE)
			insertCmd.Parameters.AddWithValue("@DIVISION", zFABRIC_GARRORIX.DIVISION)
			insertCmd.Parameters.AddWithValue("@ITEM", zFABRIC_GARRORIX.ITEM)
			insertCmd.Parameters.AddWithValue("@ITEMNAME", zFABRIC_GARRORIX.ITEMNAME)
			insertCmd.Parameters.AddWithValue("@CLASSIFY", zFABRIC_GARRORIX.CLASSIFY)
			insertCmd.Parameters.AddWithValue("@COMPOSITION", zFABRIC_GARRORIX.COMPOSITION)
			insertCmd.Parameters.AddWithValue("@REMK", zFABRIC_GARRORIX.REMK)
			RowCount = insertCmd.ExecuteNonQuery
			Return RowCount
		Catch ex As Exception
			MsgBox(ex.Message, , "INSERT_FABRIC_GARRORIX")
			Return -1
		End Try
	End Function
	
	''' <summary>
	''' Overwrites every non-key column of the row whose SJCODE and FCODE match the record,
	''' returning the affected-row count (0 when no row has that key) or -1 after an error. The key
	''' columns themselves are never changed here; moving a row to a new key takes a delete and an
	''' insert.
	''' </summary>
	Public Function UPDATE_FABRIC_GARRORIX(ByVal zFABRIC_GARRORIX As T_FABRIC_GARRORIX_AREA) As Integer
		Try
			' The keys get the same normalisation as in INSERT, so a record with a blank SJCODE
			' looks for the single-space value that INSERT stored for it.
			Call NULL_ZERO(zFABRIC_GARRORIX)
            Dim SqlStr As String = " UPDATE LANDENIX.GALVORIA.DBO.T_FABRIC SET "
            SqlStr = SqlStr & "    HSCODE      = @HSCODE, "
            SqlStr = SqlStr & "    FNAME      = @FNAME, "
            SqlStr = SqlStr & "    FREMK      = @FREMK, "
            SqlStr = SqlStr & "    XCHK      = @XCHK, "
            SqlStr = SqlStr & "    DSR      = @DSR, "
            SqlStr = SqlStr & "    GRM      = @GRM, "
            SqlStr = SqlStr & "    FABRIC_CODE      = @FABRIC_CODE, "
            SqlStr = SqlStr & "    FABRIC_MATERIAL      = @FABRIC_MATERIAL, "
            SqlStr = SqlStr & "    FABRIC_STRUCTURE      = @FABRIC_STRUCTURE, "
            SqlStr = SqlStr & "    FABRIC_DATE      = @FABRIC_DATE, "
            SqlStr = SqlStr & "    DIVISION      = @DIVISION, "
            SqlStr = SqlStr & "    ITEM      = @ITEM, "
            SqlStr = SqlStr & "    ITEMNAME      = @ITEMNAME, "
            SqlStr = SqlStr & "    CLASSIFY      = @CLASSIFY, "
            SqlStr = SqlStr & "    COMPOSITION      = @COMPOSITION, "
            SqlStr = SqlStr & "    REMK      = @REMK  "
			' The WHERE uses both key columns, so one call changes at most the rows sharing that
			' exact pair.
			SqlStr = SqlStr & " WHERE SJCODE		 = @SJCODE "
			SqlStr = SqlStr & "   AND FCODE		 = @FCODE "
			Dim RowCount As Integer
			Dim UpdateCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
			UpdateCmd.Parameters.AddWithValue("@HSCODE", zFABRIC_GARRORIX.HSCODE)
			UpdateCmd.Parameters.AddWithValue("@FNAME", zFABRIC_GARRORIX.FNAME)
			UpdateCmd.Parameters.AddWithValue("@FREMK", zFABRIC_GARRORIX.FREMK)
			UpdateCmd.Parameters.AddWithValue("@XCHK", zFABRIC_GARRORIX.XCHK)
			UpdateCmd.Parameters.AddWithValue("@DSR", zFABRIC_GARRORIX.DSR)
			UpdateCmd.Parameters.AddWithValue("@GRM", zFABRIC_GARRORIX.GRM)
			UpdateCmd.Parameters.AddWithValue("@FABRIC_CODE", zFABRIC_GARRORIX.FABRIC_CODE)
			UpdateCmd.Parameters.AddWithValue("@FABRIC_MATERIAL", zFABRIC_GARRORIX.FABRIC_MATERIAL)
			UpdateCmd.Parameters.AddWithValue("@FABRIC_STRUCTURE", zFABRIC_GARRORIX.FABRIC_STRUCTURE)
			UpdateCmd.Parameters.AddWithValue("@FABRIC_DATE", zFABRIC_GARRORIX.FABRIC_DATE)
			UpdateCmd.Parameters.AddWithValue("@DIVISION", zFABRIC_GARRORIX.DIVISION)
			UpdateCmd.Parameters.AddWithValue("@ITEM", zFABRIC_GARRORIX.ITEM)
			UpdateCmd.Parameters.AddWithValue("@ITEMNAME", zFABRIC_GARRORIX.ITEMNAME)
			UpdateCmd.Parameters.AddWithValue("@CLASSIFY", zFABRIC_GARRORIX.CLASSIFY)
			UpdateCmd.Parameters.AddWithValue("@COMPOSITION", zFABRIC_GARRORIX.COMPOSITION)
			UpdateCmd.Parameters.AddWithValue("@REMK", zFABRIC_GARRORIX.REMK)
			UpdateCmd.Parameters.AddWithValue("@SJCODE", zFABRIC_GARRORIX.SJCODE)
			UpdateCmd.Parameters.AddWithValue("@FCODE", zFABRIC_GARRORIX.FCODE)
			RowCount = UpdateCmd.ExecuteNonQuery
			
			Return RowCount
		Catch ex As Exception
			MsgBox(ex.Message, , "UPDATE_FABRIC_GARRORIX")
			Return -1
		End Try
	End Function
	
	''' <summary>
	''' Deletes by key and returns the number of rows removed, 0 when none match, or -1 after an
	''' error. Only SJCODE and FCODE of the record are read, and unlike INSERT and UPDATE they are
	''' not trimmed or padded; a Nothing key becomes "".
	''' </summary>
	Public Function DELETE_FABRIC_GARRORIX(ByVal zFABRIC_GARRORIX As T_FABRIC_GARRORIX_AREA) As Integer
		Try
            Dim SqlStr As String = " DELETE FROM LANDENIX.GALVORIA.DBO.T_FABRIC "
			SqlStr = SqlStr & " WHERE SJCODE		 = @SJCODE "
			SqlStr = SqlStr & "   AND FCODE		 = @FCODE "
			
			Dim RowCount As Integer
			Dim deleteCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
			deleteCmd.Parameters.AddWithValue("@SJCODE", If(zFABRIC_GARRORIX.SJCODE, ""))
			deleteCmd.Parameters.AddWithValue("@FCODE", If(zFABRIC_GARRORIX.FCODE, ""))
			RowCount = deleteCmd.ExecuteNonQuery
			
			Return RowCount
		Catch ex As Exception
			MsgBox(ex.Message, , "DELETE_FABRIC_GARRORIX")
			Return -1
		End Try
	End Function

    ''' <summary>
    ''' Deletes with a caller-supplied clause; with CondUse False the Condition is ignored and every
    ''' row of the table is deleted. Returns the number of rows removed or -1 after an error.
    ''' </summary>
    Public Function DELETE_FABRIC_GARRORIX(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim SqlStr As String

            If CondUse = True Then
                SqlStr = " DELETE FROM LANDENIX.GALVORIA.DBO.T_FABRIC " & Condition
            Else
                SqlStr = " DELETE FROM LANDENIX.GALVORIA.DBO.T_FABRIC "
            End If

            Dim RowCount As Integer
            Dim deleteCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
            RowCount = deleteCmd.ExecuteNonQuery

            Return RowCount
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_FABRIC_GARRORIX")
            Return -1
        End Try
    End Function
	
	''' <summary>
	''' Resets every field of the shared record to "", not to the single space NULL_ZERO uses, so a
	''' cleared record and a stored blank field compare differently in code.
	''' </summary>
	Public Sub CLEAR_FABRIC_GARRORIX()
		Try
			D_FABRIC_GARRORIX.SJCODE = ""
            D_FABRIC_GARRORIX.FCODE = ""
			D_FABRIC_GARRORIX.HSCODE = ""
			D_FABRIC_GARRORIX.FNAME = ""
			D_FABRIC_GARRORIX.FREMK = ""
			D_FABRIC_GARRORIX.XCHK = ""
			D_FABRIC_GARRORIX.DSR = ""
			D_FABRIC_GARRORIX.GRM = ""
			D_FABRIC_GARRORIX.FABRIC_CODE = ""
			D_FABRIC_GARRORIX.FABRIC_MATERIAL = ""
			D_FABRIC_GARRORIX.FABRIC_STRUCTURE = ""
			D_FABRIC_GARRORIX.FABRIC_DATE = ""
			D_FABRIC_GARRORIX.DIVISION = ""
			D_FABRIC_GARRORIX.ITEM = ""
			D_FABRIC_GARRORIX.ITEMNAME = ""
			D_FABRIC_GARRORIX.CLASSIFY = ""
			D_FABRIC_GARRORIX.COMPOSITION = ""
			D_FABRIC_GARRORIX.REMK = ""
		Catch ex As Exception
			MsgBox(ex.Message, , "CLEAR_FABRIC_GARRORIX")
		End Try
	End Sub
	
	''' <summary>
	''' Works ByRef on the caller's variable, which for INSERT and UPDATE is their own ByVal copy.
	''' VB's Trim returns "" for Nothing, so after the first block no field is Nothing.
	''' </summary>
	Private Sub NULL_ZERO(ByRef xFABRIC_GARRORIX As T_FABRIC_GARRORIX_AREA)
		Try
			xFABRIC_GARRORIX.SJCODE = Trim(xFABRIC_GARRORIX.SJCODE)
            xFABRIC_GARRORIX.FCODE = Trim(xFABRIC_GARRORIX.FCODE)
			xFABRIC_GARRORIX.HSCODE = Trim(xFABRIC_GARRORIX.HSCODE)
			xFABRIC_GARRORIX.FNAME = Trim(xFABRIC_GARRORIX.FNAME)
			xFABRIC_GARRORIX.FREMK = Trim(xFABRIC_GARRORIX.FREMK)
			xFABRIC_GARRORIX.XCHK = Trim(xFABRIC_GARRORIX.XCHK)
			xFABRIC_GARRORIX.DSR = Trim(xFABRIC_GARRORIX.DSR)
			xFABRIC_GARRORIX.GRM = Trim(xFABRIC_GARRORIX.GRM)
			xFABRIC_GARRORIX.FABRIC_CODE = Trim(xFABRIC_GARRORIX.FABRIC_CODE)
			xFABRIC_GARRORIX.FABRIC_MATERIAL = Trim(xFABRIC_GARRORIX.FABRIC_MATERIAL)
			xFABRIC_GARRORIX.FABRIC_STRUCTURE = Trim(xFABRIC_GARRORIX.FABRIC_STRUCTURE)
			xFABRIC_GARRORIX.FABRIC_DATE = Trim(xFABRIC_GARRORIX.FABRIC_DATE)
			xFABRIC_GARRORIX.DIVISION = Trim(xFABRIC_GARRORIX.DIVISION)
			xFABRIC_GARRORIX.ITEM = Trim(xFABRIC_GARRORIX.ITEM)
			xFABRIC_GARRORIX.ITEMNAME = Trim(xFABRIC_GARRORIX.ITEMNAME)
			xFABRIC_GARRORIX.CLASSIFY = Trim(xFABRIC_GARRORIX.CLASSIFY)
			xFABRIC_GARRORIX.COMPOSITION = Trim(xFABRIC_GARRORIX.COMPOSITION)
			xFABRIC_GARRORIX.REMK = Trim(xFABRIC_GARRORIX.REMK)

            ' Any field still empty after trimming becomes one space; e.g. Nothing becomes "" in
            ' the first block and then " " here, while "A" stays "A".
            If Trim(xFABRIC_GARRORIX.SJCODE) = "" Then xFABRIC_GARRORIX.SJCODE = Space(1)
            If Trim(xFABRIC_GARRORIX.FCODE) = "" Then xFABRIC_GARRORIX.FCODE = Space(1)
			If Trim(xFABRIC_GARRORIX.HSCODE) = "" Then xFABRIC_GARRORIX.HSCODE = Space(1)
			If Trim(xFABRIC_GARRORIX.FNAME) = "" Then xFABRIC_GARRORIX.FNAME = Space(1)
			If Trim(xFABRIC_GARRORIX.FREMK) = "" Then xFABRIC_GARRORIX.FREMK = Space(1)
			If Trim(xFABRIC_GARRORIX.XCHK) = "" Then xFABRIC_GARRORIX.XCHK = Space(1)
			If Trim(xFABRIC_GARRORIX.DSR) = "" Then xFABRIC_GARRORIX.DSR = Space(1)
			If Trim(xFABRIC_GARRORIX.GRM) = "" Then xFABRIC_GARRORIX.GRM = Space(1)
			If Trim(xFABRIC_GARRORIX.FABRIC_CODE) = "" Then xFABRIC_GARRORIX.FABRIC_CODE = Space(1)
			If Trim(xFABRIC_GARRORIX.FABRIC_MATERIAL) = "" Then xFABRIC_GARRORIX.FABRIC_MATERIAL = Space(1)
			If Trim(xFABRIC_GARRORIX.FABRIC_STRUCTURE) = "" Then xFABRIC_GARRORIX.FABRIC_STRUCTURE = Space(1)
			If Trim(xFABRIC_GARRORIX.FABRIC_DATE) = "" Then xFABRIC_GARRORIX.FABRIC_DATE = Space(1)
			If Trim(xFABRIC_GARRORIX.DIVISION) = "" Then xFABRIC_GARRORIX.DIVISION = Space(1)
			If Trim(xFABRIC_GARRORIX.ITEM) = "" Then xFABRIC_GARRORIX.ITEM = Space(1)
			If Trim(xFABRIC_GARRORIX.ITEMNAME) = "" Then xFABRIC_GARRORIX.ITEMNAME = Space(1)
			If Trim(xFABRIC_GARRORIX.CLASSIFY) = "" Then xFABRIC_GARRORIX.CLASSIFY = Space(1)
			If Trim(xFABRIC_GARRORIX.COMPOSITION) = "" Then xFABRIC_GARRORIX.COMPOSITION = Space(1)
			If Trim(xFABRIC_GARRORIX.REMK) = "" Then xFABRIC_GARRORIX.REMK = Space(1)
		Catch ex As Exception
			MsgBox(ex.Message, , "NULL_ZERO")
		End Try
	End Sub
	
	''' <summary>
	''' Copies the row the reader is currently positioned on into the shared record, so the caller
	''' must already have called Read. The record is cleared first, so every NULL column ends up as
	''' "" whether or not its line has an Else branch. Each value is trimmed after VB's implicit
	''' conversion to text under Option Strict Off. If a named column is absent, the exception stops
	''' the copy midway, leaving earlier fields filled and later ones "".
	''' </summary>
	Public Sub MOVE_FABRIC_GARRORIX(ByVal drFABRIC_GARRORIX As SqlClient.SqlDataReader)
		Try
			Call CLEAR_FABRIC_GARRORIX()
            If IsDBNull(drFABRIC_GARRORIX.Item("SJCODE")) = False Then D_FABRIC_GARRORIX.SJCODE = Trim(drFABRIC_GARRORIX.Item("SJCODE"))
            If IsDBNull(drFABRIC_GARRORIX.Item("FCODE")) = False Then D_FABRIC_GARRORIX.FCODE = Trim(drFABRIC_GARRORIX.Item("FCODE"))
			If IsDBNull(drFABRIC_GARRORIX.Item("HSCODE")) = False Then D_FABRIC_GARRORIX.HSCODE = Trim(drFABRIC_GARRORIX.Item("HSCODE"))
			If IsDBNull(drFABRIC_GARRORIX.Item("FNAME")) = False Then D_FABRIC_GARRORIX.FNAME = Trim(drFABRIC_GARRORIX.Item("FNAME"))
			If IsDBNull(drFABRIC_GARRORIX.Item("FREMK")) = False Then D_FABRIC_GARRORIX.FREMK = Trim(drFABRIC_GARRORIX.Item("FREMK"))
			If IsDBNull(drFABRIC_GARRORIX.Item("XCHK")) = False Then D_FABRIC_GARRORIX.XCHK = Trim(drFABRIC_GARRORIX.Item("XCHK"))
			If IsDBNull(drFABRIC_GARRORIX.Item("DSR")) = False Then D_FABRIC_GARRORIX.DSR = Trim(drFABRIC_GARRORIX.Item("DSR"))
            If IsDBNull(drFABRIC_GARRORIX.Item("GRM")) = False Then D_FABRIC_GARRORIX.GRM = Trim(drFABRIC_GARRORIX.Item("GRM")) Else D_FABRIC_GARRORIX.GRM = ""
			If IsDBNull(drFABRIC_GARRORIX.Item("FABRIC_CODE")) = False Then D_FABRIC_GARRORIX.FABRIC_CODE = Trim(drFABRIC_GARRORIX.Item("FABRIC_CODE"))
			If IsDBNull(drFABRIC_GARRORIX.Item("FABRIC_MATERIAL")) = False Then D_FABRIC_GARRORIX.FABRIC_MATERIAL = Trim(drFABRIC_GARRORIX.Item("FABRIC_MATERIAL"))
			If IsDBNull(drFABRIC_GARRORIX.Item("FABRIC_STRUCTURE")) = False Then D_FABRIC_GARRORIX.FABRIC_STRUCTURE = Trim(drFABRIC_GARRORIX.Item("FABRIC_STRUCTURE"))
			If IsDBNull(drFABRIC_GARRORIX.Item("FABRIC_DATE")) = False Then D_FABRIC_GARRORIX.FABRIC_DATE = Trim(drFABRIC_GARRORIX.Item("FABRIC_DATE"))
			If IsDBNull(drFABRIC_GARRORIX.Item("DIVISION")) = False Then D_FABRIC_GARRORIX.DIVISION = Trim(drFABRIC_GARRORIX.Item("DIVISION")) Else D_FABRIC_GARRORIX.DIVISION = ""
			If IsDBNull(drFABRIC_GARRORIX.Item("ITEM")) = False Then D_FABRIC_GARRORIX.ITEM = Trim(drFABRIC_GARRORIX.Item("ITEM")) Else D_FABRIC_GARRORIX.ITEM = ""
            If IsDBNull(drFABRIC_GARRORIX.Item("ITEMNAME")) = False Then D_FABRIC_GARRORIX.ITEMNAME = Trim(drFABRIC_GARRORIX.Item("ITEMNAME")) Else D_FABRIC_GARRORIX.ITEMNAME = ""
            If IsDBNull(drFABRIC_GARRORIX.Item("CLASSIFY")) = False Then D_FABRIC_GARRORIX.CLASSIFY = Trim(drFABRIC_GARRORIX.Item("CLASSIFY")) Else D_FABRIC_GARRORIX.CLASSIFY = ""
            If IsDBNull(drFABRIC_GARRORIX.Item("COMPOSITION")) = False Then D_FABRIC_GARRORIX.COMPOSITION = Trim(drFABRIC_GARRORIX.Item("COMPOSITION")) Else D_FABRIC_GARRORIX.COMPOSITION = ""
			If IsDBNull(drFABRIC_GARRORIX.Item("REMK")) = False Then D_FABRIC_GARRORIX.REMK = Trim(drFABRIC_GARRORIX.Item("REMK"))
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

    ''' <summary>
    ''' Same column-to-field mapping as the reader overload, for rows already held in a DataTable;
    ''' the two overloads must be kept in step when a column is added.
    ''' </summary>
    Public Sub MOVE_FABRIC_GARRORIX(ByVal rFABRIC_GARRORIX As DataRow)
        Try
            Call CLEAR_FABRIC_GARRORIX()
            If IsDBNull(rFABRIC_GARRORIX.Item("SJCODE")) = False Then D_FABRIC_GARRORIX.SJCODE = Trim(rFABRIC_GARRORIX.Item("SJCODE"))
            If IsDBNull(rFABRIC_GARRORIX.Item("FCODE")) = False Then D_FABRIC_GARRORIX.FCODE = Trim(rFABRIC_GARRORIX.Item("FCODE"))
            If IsDBNull(rFABRIC_GARRORIX.Item("HSCODE")) = False Then D_FABRIC_GARRORIX.HSCODE = Trim(rFABRIC_GARRORIX.Item("HSCODE"))
            If IsDBNull(rFABRIC_GARRORIX.Item("FNAME")) = False Then D_FABRIC_GARRORIX.FNAME = Trim(rFABRIC_GARRORIX.Item("FNAME"))
            If IsDBNull(rFABRIC_GARRORIX.Item("FREMK")) = False Then D_FABRIC_GARRORIX.FREMK = Trim(rFABRIC_GARRORIX.Item("FREMK"))
            If IsDBNull(rFABRIC_GARRORIX.Item("XCHK")) = False Then D_FABRIC_GARRORIX.XCHK = Trim(rFABRIC_GARRORIX.Item("XCHK"))
            If IsDBNull(rFABRIC_GARRORIX.Item("DSR")) = False Then D_FABRIC_GARRORIX.DSR = Trim(rFABRIC_GARRORIX.Item("DSR"))
            If IsDBNull(rFABRIC_GARRORIX.Item("GRM")) = False Then D_FABRIC_GARRORIX.GRM = Trim(rFABRIC_GARRORIX.Item("GRM")) Else D_FABRIC_GARRORIX.GRM = ""
            If IsDBNull(rFABRIC_GARRORIX.Item("FABRIC_CODE")) = False Then D_FABRIC_GARRORIX.FABRIC_CODE = Trim(rFABRIC_GARRORIX.Item("FABRIC_CODE"))
            If IsDBNull(rFABRIC_GARRORIX.Item("FABRIC_MATERIAL")) = False Then D_FABRIC_GARRORIX.FABRIC_MATERIAL = Trim(rFABRIC_GARRORIX.Item("FABRIC_MATERIAL"))
            If IsDBNull(rFABRIC_GARRORIX.Item("FABRIC_STRUCTURE")) = False Then D_FABRIC_GARRORIX.FABRIC_STRUCTURE = Trim(rFABRIC_GARRORIX.Item("FABRIC_STRUCTURE"))
            If IsDBNull(rFABRIC_GARRORIX.Item("FABRIC_DATE")) = False Then D_FABRIC_GARRORIX.FABRIC_DATE = Trim(rFABRIC_GARRORIX.Item("FABRIC_DATE"))
            If IsDBNull(rFABRIC_GARRORIX.Item("DIVISION")) = False Then D_FABRIC_GARRORIX.DIVISION = Trim(rFABRIC_GARRORIX.Item("DIVISION")) Else D_FABRIC_GARRORIX.DIVISION = ""
            If IsDBNull(rFABRIC_GARRORIX.Item("ITEM")) = False Then D_FABRIC_GARRORIX.ITEM = Trim(rFABRIC_GARRORIX.Item("ITEM")) Else D_FABRIC_GARRORIX.ITEM = ""
            If IsDBNull(rFABRIC_GARRORIX.Item("ITEMNAME")) = False Then D_FABRIC_GARRORIX.ITEMNAME = Trim(rFABRIC_GARRORIX.Item("ITEMNAME")) Else D_FABRIC_GARRORIX.ITEMNAME = ""
            If IsDBNull(rFABRIC_GARRORIX.Item("CLASSIFY")) = False Then D_FABRIC_GARRORIX.CLASSIFY = Trim(rFABRIC_GARRORIX.Item("CLASSIFY")) Else D_FABRIC_GARRORIX.CLASSIFY = ""
            If IsDBNull(rFABRIC_GARRORIX.Item("COMPOSITION")) = False Then D_FABRIC_GARRORIX.COMPOSITION = Trim(rFABRIC_GARRORIX.Item("COMPOSITION")) Else D_FABRIC_GARRORIX.COMPOSITION = ""
            If IsDBNull(rFABRIC_GARRORIX.Item("REMK")) = False Then D_FABRIC_GARRORIX.REMK = Trim(rFABRIC_GARRORIX.Item("REMK"))
        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_FABRIC_GARRORIX")
        End Try
    End Sub
	
	''' <summary>
	''' Returns the number of matching rows, counting the whole table when CondUse is False, or -1
	''' after an error; the scalar is converted to Integer implicitly under Option Strict Off.
	''' </summary>
	Public Function COUNT_FABRIC(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Try
            Dim SearchCmd As SqlClient.SqlCommand
            Dim SqlStr As String

            If CondUse = True Then
                SqlStr = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_FABRIC " & Condition
            Else
                SqlStr = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_FABRIC "
            End If

            SearchCmd = New SqlClient.SqlCommand(SqlStr, cn)

			If IsDBNull(SearchCmd.ExecuteScalar) = True Then
				COUNT_FABRIC = -1
				Exit Function
			Else
				COUNT_FABRIC = SearchCmd.ExecuteScalar
			End If
		Catch ex As Exception
			MsgBox(ex.Message, , "COUNT_FABRIC")
			COUNT_FABRIC = -1
		End Try
	End Function
	
	''' <summary>
	''' Returns the largest value of Field, which is spliced in as SQL text and may be any column or
	''' expression. ISNULL yields '0' when no row matches, converted to the column's type, so a text
	''' column gives "0" and an int column gives 0; the result type otherwise follows the column.
	''' After showing an error this function rethrows, so callers must catch it.
	''' </summary>
	Public Function MAX_FABRIC_GARRORIX(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try
            Dim SqlStr As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_FABRIC " & Condition
			Dim SearchCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
			
			If IsDBNull(SearchCmd.ExecuteScalar) = True Then
				MAX_FABRIC_GARRORIX = "0"
				Exit Function
			Else
				MAX_FABRIC_GARRORIX = SearchCmd.ExecuteScalar
			End If
		Catch ex As Exception
			MsgBox(ex.Message, , "MAX_FABRIC_GARRORIX")
			Throw
		End Try
	End Function
	
	''' <summary>
	''' Mirror of MAX_FABRIC_GARRORIX, but after an error it returns "0" instead of rethrowing, so
	''' an error looks the same as an empty match.
	''' </summary>
	Public Function MIN_FABRIC_GARRORIX(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try
            Dim SqlStr As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_FABRIC " & Condition
			Dim SearchCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
			
			If IsDBNull(SearchCmd.ExecuteScalar) = True Then
				MIN_FABRIC_GARRORIX = "0"
				Exit Function
			Else
				MIN_FABRIC_GARRORIX = SearchCmd.ExecuteScalar
			End If
		Catch ex As Exception
			MsgBox(ex.Message, , "MIN_FABRIC_GARRORIX")
			MIN_FABRIC_GARRORIX = "0"
		End Try
	End Function
	
	''' <summary>
	''' Sums Field, which must be numeric for SUM to run, and returns it converted implicitly to
	''' Integer. A decimal total is rounded to even, e.g. 2.5 gives 2 and 3.5 gives 4; a total
	''' outside the Integer range throws and is reported as 0, as is any other error.
	''' </summary>
	Public Function SUM_FABRIC_GARRORIX(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
		Try
            Dim SqlStr As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_FABRIC " & Condition
			Dim SearchCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(SqlStr, cn)
			
			If IsDBNull(SearchCmd.ExecuteScalar) = True Then
				SUM_FABRIC_GARRORIX = 0
				Exit Function
			Else
				SUM_FABRIC_GARRORIX = SearchCmd.ExecuteScalar
			End If
		Catch ex As Exception
			MsgBox(ex.Message, , "SUM_FABRIC_GARRORIX")
			SUM_FABRIC_GARRORIX = 0
		End Try
	End Function
End Module
