Option Strict Off
Option Explicit On

''' <summary>
''' Reads and writes rows of the T_BUYER table through SQL commands on cn, using the public D_BUYER
''' structure as the single record buffer shared with callers. Key-based and condition-based
''' searches load the first matching row into D_BUYER through MOVE_BUYER, or empty it through
''' CLEAR_BUYER when nothing matches. Insert and update take a T_BUYER_AREA, normalise it with
''' NULL_ZERO and send its fields as parameters, while the server clock supplies the insert and
''' update dates. Count, max, min and sum helpers each return one aggregate value. Each routine
''' catches its own errors and shows them in a message box; functions then return a fallback value,
''' except MAX_BUYER, which rethrows.
''' </summary>
Module T_BUYER
	
' T_BUYER AREA
	Public D_BUYER As T_BUYER_AREA
	
	''' <summary>
	''' Every column is held as String, including the date columns, so values read from the table
	''' arrive here as text.
	''' </summary>
	Public Structure T_BUYER_AREA
		Dim SJCODE As String
		Dim BUYER As String
		Dim ECODE As String
		Dim BNAME As String
		Dim XCHK As String
		Dim ORD_CHK As String
		Dim REMK As String
		Dim INS_DATE As String
		Dim INS_SANO As String
		Dim UP_DATE As String
		Dim UP_SANO As String
	End Structure	
	
	''' <summary>
	''' Looks up one row by its SJCODE and BUYER pair and copies it into D_BUYER; returns True only
	''' when a row was found.
	''' </summary>
	Public Function SEARCH_BUYER(ByVal SJCODE As String, ByVal BUYER As String) As Boolean
		Try			
			Dim strSQL As String = ""
			 strSQL  = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYER "
			strSQL = strSQL & " WHERE SJCODE		 = @SJCODE "
			strSQL = strSQL & "   AND BUYER		 = @BUYER "
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			' A Nothing argument is sent as an empty string rather than as a missing parameter
			' value.
			cmd.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
			cmd.Parameters.AddWithValue("@BUYER", If(BUYER, ""))
			Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
			
			' Clearing on a miss keeps the previous buyer's data from staying in D_BUYER after a
			' failed lookup.
			If (dr.HasRows = False) Then
			    Call CLEAR_BUYER()
				dr.Close()
				Return False
			End If
			
			' Only the first row is read; any further matches are ignored.
			dr.Read()
			Call MOVE_BUYER(dr)
			dr.Close()
			
			Return True
			End Using
		Catch ex As Exception
			MsgBox(ex.Message, , "SEARCH_BUYER")
			Return False
		End Try
	End Function
	
	''' <summary>
	''' With CondUse False every row qualifies and the first one returned is loaded; Condition is
	''' ignored in that case.
	''' </summary>
	Public Function SEARCH_BUYER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
		Try    
			Dim strSQL As String = ""
		   
			If CondUse Then
				' Condition is appended verbatim after the table name, so it must supply its own
				' clause keyword, for example " WHERE BUYER = 'B01'".
				strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYER " & Condition
			Else
			   strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYER "
			End If
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
			
			If (dr.HasRows = False) Then
			    Call CLEAR_BUYER()
				dr.Close()
				Return False
			End If
			
			dr.Read()
			Call MOVE_BUYER(dr)
			dr.Close()
			
			Return True
			End Using
		Catch ex As Exception
			MsgBox(ex.Message, , "SEARCH_BUYER")
			Return False
		End Try
	End Function
	
	''' <summary>
	''' Returns the number of rows inserted, or -1 after an error; UP_DATE and UP_SANO are left for
	''' the table to fill.
	''' </summary>
	Public Function INSERT_BUYER(ByVal zBUYER As T_BUYER_AREA) As Integer
		Try			
		    ' zBUYER is a ByVal copy, so the trimming done here never reaches the caller's
		    ' structure.
		    Call NULL_ZERO(zBUYER)
			
			Dim strSQL As String = ""
			strSQL  = " INSERT INTO LANDENIX.GALVORIA.DBO.T_BUYER "
			strSQL += " ( "
			strSQL += " SJCODE,"
			strSQL += " BUYER,"
			strSQL += " ECODE,"
			strSQL += " BNAME,"
			strSQL += " XCHK,"
			strSQL += " ORD_CHK,"
			strSQL += " REMK,"
			strSQL += " INS_DATE,"
			strSQL += " INS_SANO"
			strSQL += " ) VALUES ( "
			strSQL = strSQL & "  @SJCODE, "
			strSQL = strSQL & "  @BUYER, "
			strSQL = strSQL & "  @ECODE, "
			strSQL = strSQL & "  @BNAME, "
			strSQL = strSQL & "  @XCHK, "
			strSQL = strSQL & "  @ORD_CHK, "
			strSQL = strSQL & "  @REMK, "
            ' INS_DATE comes from the database server's clock at insert time; the structure's
            ' INS_DATE field is never sent.
            strSQL += "   '' + GETDATE() + '' , "
			strSQL = strSQL & "  @INS_SANO "
			strSQL += " ) "
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			cmd.Parameters.AddWithValue("@SJCODE", If(zBUYER.SJCODE, ""))
			cmd.Parameters.AddWithValue("@BUYER", If(zBUYER.BUYER, ""))
			cmd.Parameters.AddWithValue("@ECODE", If(zBUYER.ECODE, ""))
			cmd.Parameters.AddWithValue("@BNAME", If(zBUYER.BNAME, ""))
			cmd.Parameters.AddWithValue("@XCHK", If(zBUYER.XCHK, ""))
			cmd.Parameters.AddWithValue("@ORD_CHK", If(zBUYER.ORD_CHK, ""))
			cmd.Parameters.AddWithValue("@REMK", If(zBUYER.REMK, ""))
			cmd.Parameters.AddWithValue("@INS_SANO", If(zBUYER.INS_SANO, ""))
			Return cmd.ExecuteNonQuery()
		Catch ex As Exception
			MsgBox(ex.Message, , "INSERT_BUYER")
			Return -1
		End Try
	End Function
	
	''' <summary>
	''' Returns the number of rows changed, 0 when no row has the given key, or -1 after an error.
	''' </summary>
	Public Function UPDATE_BUYER(ByVal zBUYER As T_BUYER_AREA) As Integer
		Try			
		    Call NULL_ZERO(zBUYER)
			
			Dim strSQL As String = ""
			strSQL  = " UPDATE LANDENIX.GALVORIA.DBO.T_BUYER SET "
			strSQL = strSQL & "    ECODE      = @ECODE, "
			strSQL = strSQL & "    BNAME      = @BNAME, "
			strSQL = strSQL & "    XCHK      = @XCHK, "
			strSQL = strSQL & "    ORD_CHK      = @ORD_CHK, "
			strSQL = strSQL & "    REMK      = @REMK, "
			' UP_DATE is stamped from the server clock, so the structure's UP_DATE value is
			' ignored.
			strSQL += "    UP_DATE      =  '' + GETDATE() + ''  , "
			strSQL = strSQL & "    UP_SANO      = @UP_SANO  "
			' SJCODE and BUYER appear only in the WHERE clause, so this routine cannot change a
			' row's key.
			strSQL = strSQL & " WHERE SJCODE		 = @SJCODE "
			strSQL = strSQL & "   AND BUYER		 = @BUYER "
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			cmd.Parameters.AddWithValue("@ECODE", If(zBUYER.ECODE, ""))
			cmd.Parameters.AddWithValue("@BNAME", If(zBUYER.BNAME, ""))
			cmd.Parameters.AddWithValue("@XCHK", If(zBUYER.XCHK, ""))
			cmd.Parameters.AddWithValue("@ORD_CHK", If(zBUYER.ORD_CHK, ""))
			cmd.Parameters.AddWithValue("@REMK", If(zBUYER.REMK, ""))
			cmd.Parameters.AddWithValue("@UP_SANO", If(zBUYER.UP_SANO, ""))
			cmd.Parameters.AddWithValue("@SJCODE", If(zBUYER.SJCODE, ""))
			cmd.Parameters.AddWithValue("@BUYER", If(zBUYER.BUYER, ""))
			Return cmd.ExecuteNonQuery()
		Catch ex As Exception
			MsgBox(ex.Message, , "UPDATE_BUYER")
			Return -1
		End Try
	End Function
	
	''' <summary>
	''' Removes the row with the given SJCODE and BUYER and returns how many rows were deleted, or
	''' -1 after an error.
	''' </summary>
	Public Function DELETE_BUYER(ByVal zBUYER As T_BUYER_AREA) As Integer
		Try    
			Dim strSQL As String = ""
			 strSQL  = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BUYER "
			strSQL = strSQL & " WHERE SJCODE		 = @SJCODE "
			strSQL = strSQL & "   AND BUYER		 = @BUYER "
			
          	Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			cmd.Parameters.AddWithValue("@SJCODE", If(zBUYER.SJCODE, ""))
			cmd.Parameters.AddWithValue("@BUYER", If(zBUYER.BUYER, ""))
			Return cmd.ExecuteNonQuery()
		Catch ex As Exception
			MsgBox(ex.Message, , "DELETE_BUYER")
			Return -1
		End Try
	End Function
	
	Public Function DELETE_BUYER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Try			
			Dim strSQL As String = ""
		    
			If CondUse Then
				strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BUYER " & Condition
			Else
				' With CondUse False the statement has no WHERE clause and deletes every row in
				' the table.
				strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BUYER "
			End If
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			Return cmd.ExecuteNonQuery()
		Catch ex As Exception
			MsgBox(ex.Message, , "DELETE_BUYER")
			Return -1
		End Try
	End Function
	
	''' <summary>
	''' Sets every field to an empty string, never Nothing, so callers can read any field without a
	''' null check.
	''' </summary>
	Public Sub CLEAR_BUYER()
		Try
		D_BUYER.SJCODE = ""
		D_BUYER.BUYER = ""
		D_BUYER.ECODE = ""
		D_BUYER.BNAME = ""
		D_BUYER.XCHK = ""
		D_BUYER.ORD_CHK = ""
		D_BUYER.REMK = ""
		D_BUYER.INS_DATE = ""
		D_BUYER.INS_SANO = ""
		D_BUYER.UP_DATE = ""
		D_BUYER.UP_SANO = ""
		Catch ex As Exception
			MsgBox(ex.Message, , "CLEAR_BUYER")
		End Try
	End Sub
	
	''' <summary>
	''' Trims each field, then turns any field left empty into one space; for example "  AB "
	''' becomes "AB" and "   " becomes " ".
	''' </summary>
	Private Sub NULL_ZERO(ByRef xBUYER As T_BUYER_AREA)	
		Try
			xBUYER.SJCODE = Trim(xBUYER.SJCODE)
			xBUYER.BUYER = Trim(xBUYER.BUYER)
			xBUYER.ECODE = Trim(xBUYER.ECODE)
			xBUYER.BNAME = Trim(xBUYER.BNAME)
			xBUYER.XCHK = Trim(xBUYER.XCHK)
			xBUYER.ORD_CHK = Trim(xBUYER.ORD_CHK)
			xBUYER.REMK = Trim(xBUYER.REMK)
			xBUYER.INS_DATE = Trim(xBUYER.INS_DATE)
			xBUYER.INS_SANO = Trim(xBUYER.INS_SANO)
			xBUYER.UP_DATE = Trim(xBUYER.UP_DATE)
			xBUYER.UP_SANO = Trim(xBUYER.UP_SANO)
			' The fields are already trimmed at this point, so an empty result means the field was
			' blank or Nothing before the call.
			If Trim(xBUYER.SJCODE) = ("") Then xBUYER.SJCODE = Space(1)
			If Trim(xBUYER.BUYER) = ("") Then xBUYER.BUYER = Space(1)
			If Trim(xBUYER.ECODE) = ("") Then xBUYER.ECODE = Space(1)
			If Trim(xBUYER.BNAME) = ("") Then xBUYER.BNAME = Space(1)
			If Trim(xBUYER.XCHK) = ("") Then xBUYER.XCHK = Space(1)
			If Trim(xBUYER.ORD_CHK) = ("") Then xBUYER.ORD_CHK = Space(1)
			If Trim(xBUYER.REMK) = ("") Then xBUYER.REMK = Space(1)
			If Trim(xBUYER.INS_DATE) = ("") Then xBUYER.INS_DATE = Space(1)
			If Trim(xBUYER.INS_SANO) = ("") Then xBUYER.INS_SANO = Space(1)
			If Trim(xBUYER.UP_DATE) = ("") Then xBUYER.UP_DATE = Space(1)
			If Trim(xBUYER.UP_SANO) = ("") Then xBUYER.UP_SANO = Space(1)
			Catch ex As Exception
			MsgBox(ex.Message, , "NULL_ZERO")
		End Try
	End Sub
	
	''' <summary>
	''' Clears D_BUYER first, so a NULL column leaves its field as "" instead of the previous
	''' record's value.
	''' </summary>
	Public Sub MOVE_BUYER(ByVal drBUYER As SqlClient.SqlDataReader)
		Try
			Call CLEAR_BUYER()
			' Trim converts non-string column values to text through late binding, which Option
			' Strict Off permits.
			If IsDBNull(drBUYER.Item("SJCODE")) = False Then D_BUYER.SJCODE = Trim(drBUYER.Item("SJCODE"))
			If IsDBNull(drBUYER.Item("BUYER")) = False Then D_BUYER.BUYER = Trim(drBUYER.Item("BUYER"))
			If IsDBNull(drBUYER.Item("ECODE")) = False Then D_BUYER.ECODE = Trim(drBUYER.Item("ECODE"))
			If IsDBNull(drBUYER.Item("BNAME")) = False Then D_BUYER.BNAME = Trim(drBUYER.Item("BNAME"))
			If IsDBNull(drBUYER.Item("XCHK")) = False Then D_BUYER.XCHK = Trim(drBUYER.Item("XCHK"))
			If IsDBNull(drBUYER.Item("ORD_CHK")) = False Then D_BUYER.ORD_CHK = Trim(drBUYER.Item("ORD_CHK"))
			If IsDBNull(drBUYER.Item("REMK")) = False Then D_BUYER.REMK = Trim(drBUYER.Item("REMK"))
			If IsDBNull(drBUYER.Item("INS_DATE")) = False Then D_BUYER.INS_DATE = Trim(drBUYER.Item("INS_DATE"))
			If IsDBNull(drBUYER.Item("INS_SANO")) = False Then D_BUYER.INS_SANO = Trim(drBUYER.Item("INS_SANO"))
			If IsDBNull(drBUYER.Item("UP_DATE")) = False Then D_BUYER.UP_DATE = Trim(drBUYER.Item("UP_DATE"))
			If IsDBNull(drBUYER.Item("UP_SANO")) = False Then D_BUYER.UP_SANO = Trim(drBUYER.Item("UP_SANO"))
			Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub
	
	
	''' <summary>
	''' Same mapping as the reader overload, for rows already loaded into a DataTable.
	''' </summary>
	Public Sub MOVE_BUYER(ByVal rBUYER As DataRow)
		Try		
			Call CLEAR_BUYER()
			If IsDBNull(rBUYER.Item("SJCODE")) = False Then D_BUYER.SJCODE = Trim(rBUYER.Item("SJCODE"))
			If IsDBNull(rBUYER.Item("BUYER")) = False Then D_BUYER.BUYER = Trim(rBUYER.Item("BUYER"))
			If IsDBNull(rBUYER.Item("ECODE")) = False Then D_BUYER.ECODE = Trim(rBUYER.Item("ECODE"))
			If IsDBNull(rBUYER.Item("BNAME")) = False Then D_BUYER.BNAME = Trim(rBUYER.Item("BNAME"))
			If IsDBNull(rBUYER.Item("XCHK")) = False Then D_BUYER.XCHK = Trim(rBUYER.Item("XCHK"))
			If IsDBNull(rBUYER.Item("ORD_CHK")) = False Then D_BUYER.ORD_CHK = Trim(rBUYER.Item("ORD_CHK"))
			If IsDBNull(rBUYER.Item("REMK")) = False Then D_BUYER.REMK = Trim(rBUYER.Item("REMK"))
			If IsDBNull(rBUYER.Item("INS_DATE")) = False Then D_BUYER.INS_DATE = Trim(rBUYER.Item("INS_DATE"))
			If IsDBNull(rBUYER.Item("INS_SANO")) = False Then D_BUYER.INS_SANO = Trim(rBUYER.Item("INS_SANO"))
			If IsDBNull(rBUYER.Item("UP_DATE")) = False Then D_BUYER.UP_DATE = Trim(rBUYER.Item("UP_DATE"))
			If IsDBNull(rBUYER.Item("UP_SANO")) = False Then D_BUYER.UP_SANO = Trim(rBUYER.Item("UP_SANO"))
			Catch ex As Exception
			MsgBox(ex.Message, , "MOVE_BUYER")
		End Try
	End Sub
	
	''' <summary>
	''' Returns the row count, optionally filtered by Condition, or -1 if the result is DBNull or an
	''' error occurs.
	''' </summary>
	Public Function COUNT_BUYER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Try			
			Dim strSQL As String
		     
			If CondUse Then
				' COUNT(*) yields 0 for an empty table, so a table with no matching rows returns
				' 0, not -1.
				strSQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_BUYER " & Condition
			Else
			    strSQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_BUYER "
			End If
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			
			If IsDBNull(cmd.ExecuteScalar()) Then Return -1
			
			Return cmd.ExecuteScalar()
		Catch ex As Exception
			MsgBox(ex.Message, , "COUNT_BUYER")
			Return -1
		End Try
	End Function
	
	''' <summary>
	''' Field is inserted into the SQL text as a column expression; an empty table or all-NULL
	''' column yields '0'.
	''' </summary>
	Public Function MAX_BUYER(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try				
			Dim strSQL As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_BUYER " & Condition
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			
			If IsDBNull(cmd.ExecuteScalar()) Then Return "0"
			
			Return cmd.ExecuteScalar()
		Catch ex As Exception
			MsgBox(ex.Message, , "MAX_BUYER")
			' Unlike the other helpers, the error is rethrown after the message, so callers must
			' handle it.
			Throw
		End Try
	End Function
	
	''' <summary>
	''' Same as MAX_BUYER but returns "0" after an error instead of rethrowing.
	''' </summary>
	Public Function MIN_BUYER(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try			
			Dim strSQL As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_BUYER " & Condition
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			
			If IsDBNull(cmd.ExecuteScalar()) Then Return "0"
			
			Return cmd.ExecuteScalar()
		Catch ex As Exception
            MsgBox(ex.Message, , "MIN_BUYER")
			Return "0"
		End Try
	End Function
	
	''' <summary>
	''' The scalar is converted implicitly to Integer, so a decimal sum is rounded to an even
	''' integer at halves, e.g. 2.5 gives 2, and a sum outside Integer range raises an overflow that
	''' the catch turns into 0.
	''' </summary>
	Public Function SUM_BUYER(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
		Try
			Dim strSQL As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_BUYER " & Condition
			
			Dim cmd As New SqlClient.SqlCommand(strSQL, cn)
			
			If IsDBNull(cmd.ExecuteScalar()) Then Return 0
			
			Return cmd.ExecuteScalar()
		Catch ex As Exception
            MsgBox(ex.Message, , "SUM_BUYER")
			Return 0
		End Try
	End Function
	
End Module
