Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

''' <summary>
''' Reads and writes rows of the T_PROFIT_LOSS_NON_BUSINESS table keyed by JDATE, and runs count,
''' max, min and sum queries over it. Lookups load the first matching row into the shared
''' D_PROFIT_LOSS_NON_BUSINESS through MOVE_PROFIT_LOSS_NON_BUSINESS, which first empties that
''' variable with CLEAR_PROFIT_LOSS_NON_BUSINESS. Callers therefore read results from the module
''' variable rather than from a return value. Insert and update normalize a local copy of the passed
''' structure with NULL_ZERO and then bind its fields as parameters. Every routine catches its own
''' exceptions and shows the message in a message box, and the functions then return a fallback
''' value, except MAX_PROFIT_LOSS_NON_BUSINESS, which rethrows.
''' </summary>
Module T_PROFIT_LOSS_NON_BUSINESS
	''' <summary>
	''' One table row held in memory. JDate is the only field used to match rows in the search,
	''' update and delete-by-structure routines. The nine amounts are Double, and the four audit
	''' fields are strings.
	''' </summary>
	Structure T_PROFIT_LOSS_NON_BUSINESS_AREA
		Dim JDate As String
		Dim SALES_OUTPUT_AMT As Double
		Dim SALES_ACCOUNT_AMT As Double
		Dim SALES_DEFERRAL_AMT As Double
		Dim SALES_PAYMENT_AMT As Double
		Dim SALES_NOMAL_MI_AMT As Double
		Dim SALES_MONTH_MI_AMT As Double
		Dim SALES_LONG_TERM_MI_AMT As Double
		Dim SALES_WORST_MI_AMT As Double
		Dim BUY_INDIRECT_MATERIALS_AMT As Double
		Dim INS_CODE As String
		Dim INS_DATE As String
		Dim UP_CODE As String
		Dim UP_DATE As String
	End Structure

	''' <summary>
	''' Shared buffer holding the last row loaded by a search or MOVE call. Each successful load
	''' overwrites it and a failed lookup resets it to blanks and zeros, so read it right after the
	''' call that filled it.
	''' </summary>
	Public D_PROFIT_LOSS_NON_BUSINESS As T_PROFIT_LOSS_NON_BUSINESS_AREA

    ''' <summary>
    ''' Copies the row whose JDATE equals the argument into D_PROFIT_LOSS_NON_BUSINESS and returns
    ''' True. It returns False both when no row matches, after clearing the buffer, and when an
    ''' exception occurs, so False alone does not tell the two apart.
    ''' </summary>
    Public Function SEARCH_PROFIT_LOSS_NON_BUSINESS(ByVal JDATE As String) As Boolean
		Try
            Dim SqlString As String
            Dim cmd As SqlCommand

			SqlString = " SELECT * FROM T_PROFIT_LOSS_NON_BUSINESS "
			SqlString = SqlString & "   WHERE JDATE		 = @JDATE "

			cmd = New SqlCommand(SqlString, cn)
			' A Nothing date is bound as an empty string rather than as DBNull.
			cmd.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
			Using dr As SqlDataReader = cmd.ExecuteReader

			If dr.HasRows = False Then
				CLEAR_PROFIT_LOSS_NON_BUSINESS()
				dr.Close()
				Return False
			Else
				' Only the first row returned is read, and any further rows with the same JDATE
				' are ignored.
				dr.Read()
				MOVE_PROFIT_LOSS_NON_BUSINESS(dr)
				dr.Close()
				Return True
			End If
			End Using

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "SEARCH_PROFIT_LOSS_NON_BUSINESS")
			Return False
		End Try
	End Function

    ''' <summary>
    ''' Works like the JDATE overload, but when CondUse is True the Condition text is appended
    ''' verbatim after the table name. Condition must therefore be a complete clause, such as a
    ''' WHERE or ORDER BY. With CondUse False, the first row of the whole table is loaded. Without
    ''' an ORDER BY, the server decides which row comes first.
    ''' </summary>
    Public Function SEARCH_PROFIT_LOSS_NON_BUSINESS(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
		Try
            Dim SqlString As String
            Dim cmd As SqlCommand

			If CondUse = True Then
				SqlString = " SELECT * FROM T_PROFIT_LOSS_NON_BUSINESS " & Condition
			Else
				SqlString = " SELECT * FROM T_PROFIT_LOSS_NON_BUSINESS "
			End If

			cmd = New SqlCommand(SqlString, cn)
			Using dr As SqlDataReader = cmd.ExecuteReader

			If dr.HasRows = False Then
				CLEAR_PROFIT_LOSS_NON_BUSINESS()
				dr.Close()
				Return False
			Else
				dr.Read()
				MOVE_PROFIT_LOSS_NON_BUSINESS(dr)
				dr.Close()
				Return True
			End If
			End Using

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "SEARCH_PROFIT_LOSS_NON_BUSINESS")
			Return False
		End Try
	End Function

    ''' <summary>
    ''' Inserts one row and returns the number of rows affected, or -1 after showing the error. The
    ''' structure arrives ByVal, so NULL_ZERO changes only this copy and leaves the caller's value
    ''' untouched.
    ''' </summary>
    Public Function INSERT_PROFIT_LOSS_NON_BUSINESS(ByVal zPROFIT_LOSS As T_PROFIT_LOSS_NON_BUSINESS_AREA) As Integer
		Try
            Dim SqlString As String
            Dim cmd As SqlCommand
            Dim RecordCount As Integer

			' Example: a JDate of two blanks trims to empty and is replaced by one space, so the
			' row is written with JDATE ' ' rather than ''.
			Call NULL_ZERO(zPROFIT_LOSS)

			SqlString = " INSERT INTO T_PROFIT_LOSS_NON_BUSINESS "
			SqlString = SqlString & " ( "
			SqlString = SqlString & "JDATE				 "
			SqlString = SqlString & ", SALES_OUTPUT_AMT		  "
			SqlString = SqlString & ", SALES_ACCOUNT_AMT		  "
			SqlString = SqlString & ", SALES_DEFERRAL_AMT		  "
			SqlString = SqlString & ", SALES_PAYMENT_AMT		  "
			SqlString = SqlString & ", SALES_NOMAL_MI_AMT		  "
			SqlString = SqlString & ", SALES_MONTH_MI_AMT		  "
			SqlString = SqlString & ", SALES_LONG_TERM_MI_AMT	  "
			SqlString = SqlString & ", SALES_WORST_MI_AMT		  "
			SqlString = SqlString & ", BUY_INDIRECT_MATERIALS_AMT  "
			SqlString = SqlString & ",INS_CODE			 "
			SqlString = SqlString & ", INS_DATE			 "
			SqlString = SqlString & " ) VALUES ( "
            SqlString = SqlString & "  @JDATE, "
            SqlString = SqlString & "  @SALES_OUTPUT_AMT, "
            SqlString = SqlString & "  @SALES_ACCOUNT_AMT, "
            SqlString = SqlString & "  @SALES_DEFERRAL_AMT, "
            SqlString = SqlString & "  @SALES_PAYMENT_AMT, "
            SqlString = SqlString & "  @SALES_NOMAL_MI_AMT, "
            SqlString = SqlString & "  @SALES_MONTH_MI_AMT, "
            SqlString = SqlString & "  @SALES_LONG_TERM_MI_AMT, "
            SqlString = SqlString & "  @SALES_WORST_MI_AMT, "
            SqlString = SqlString & "  @BUY_INDIRECT_MATERIALS_AMT, "
            SqlString = SqlString & "  @INS_CODE, "
			' INS_DATE is taken from GETDATE() on the server, and the structure's INS_DATE is not
			' sent.
			SqlString = SqlString & "   '' + GETDATE() + ''  "
			SqlString = SqlString & " ) "

			cmd = New SqlCommand(SqlString, cn)
			cmd.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS.JDate, ""))
			' Amounts are bound as the text that CStr produces from each Double, and the server
			' converts that text to the column type.
			cmd.Parameters.AddWithValue("@SALES_OUTPUT_AMT", CStr(zPROFIT_LOSS.SALES_OUTPUT_AMT))
			cmd.Parameters.AddWithValue("@SALES_ACCOUNT_AMT", CStr(zPROFIT_LOSS.SALES_ACCOUNT_AMT))
			cmd.Parameters.AddWithValue("@SALES_DEFERRAL_AMT", CStr(zPROFIT_LOSS.SALES_DEFERRAL_AMT))
			cmd.Parameters.AddWithValue("@SALES_PAYMENT_AMT", CStr(zPROFIT_LOSS.SALES_PAYMENT_AMT))
			cmd.Parameters.AddWithValue("@SALES_NOMAL_MI_AMT", CStr(zPROFIT_LOSS.SALES_NOMAL_MI_AMT))
			cmd.Parameters.AddWithValue("@SALES_MONTH_MI_AMT", CStr(zPROFIT_LOSS.SALES_MONTH_MI_AMT))
			cmd.Parameters.AddWithValue("@SALES_LONG_TERM_MI_AMT", CStr(zPROFIT_LOSS.SALES_LONG_TERM_MI_AMT))
			cmd.Parameters.AddWithValue("@SALES_WORST_MI_AMT", CStr(zPROFIT_LOSS.SALES_WORST_MI_AMT))
			cmd.Parameters.AddWithValue("@BUY_INDIRECT_MATERIALS_AMT", CStr(zPROFIT_LOSS.BUY_INDIRECT_MATERIALS_AMT))
			' The inserting user code comes from Pub.SAN, not from the structure's INS_CODE, and
			' Nothing becomes an empty string.
			cmd.Parameters.AddWithValue("@INS_CODE", If(Pub.SAN, ""))
			RecordCount = cmd.ExecuteNonQuery

			INSERT_PROFIT_LOSS_NON_BUSINESS = RecordCount
		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "INSERT_PROFIT_LOSS_NON_BUSINESS")
			INSERT_PROFIT_LOSS_NON_BUSINESS = -1
		End Try
	End Function

    ''' <summary>
    ''' Overwrites the nine amount columns of rows whose JDATE matches and stamps UP_CODE and
    ''' UP_DATE, leaving INS_CODE and INS_DATE as stored. It returns the affected row count, which
    ''' is 0 when no row has that JDATE, or -1 on error. No row is inserted when nothing matches.
    ''' </summary>
    Public Function UPDATE_PROFIT_LOSS_NON_BUSINESS(ByVal zPROFIT_LOSS As T_PROFIT_LOSS_NON_BUSINESS_AREA) As Integer
		Try
            Dim SqlString As String
            Dim cmd As SqlCommand
            Dim RecordCount As Integer

			Call NULL_ZERO(zPROFIT_LOSS)

			SqlString = " UPDATE T_PROFIT_LOSS_NON_BUSINESS SET "
            SqlString = SqlString & "    SALES_OUTPUT_AMT      = @SALES_OUTPUT_AMT, "
            SqlString = SqlString & "    SALES_ACCOUNT_AMT      = @SALES_ACCOUNT_AMT, "
            SqlString = SqlString & "    SALES_DEFERRAL_AMT      = @SALES_DEFERRAL_AMT, "
            SqlString = SqlString & "    SALES_PAYMENT_AMT      = @SALES_PAYMENT_AMT, "
            SqlString = SqlString & "    SALES_NOMAL_MI_AMT      = @SALES_NOMAL_MI_AMT, "
            SqlString = SqlString & "    SALES_MONTH_MI_AMT      = @SALES_MONTH_MI_AMT, "
            SqlString = SqlString & "    SALES_LONG_TERM_MI_AMT      = @SALES_LONG_TERM_MI_AMT, "
            SqlString = SqlString & "    SALES_WORST_MI_AMT      = @SALES_WORST_MI_AMT, "
            SqlString = SqlString & "    BUY_INDIRECT_MATERIALS_AMT      = @BUY_INDIRECT_MATERIALS_AMT, "
			' UP_DATE comes from the server clock, and the structure's UP_DATE is not bound.
			SqlString = SqlString & "    UP_DATE      =  '' + GETDATE() + ''  , "
            SqlString = SqlString & "    UP_CODE      = @UP_CODE  "
            SqlString = SqlString & " WHERE JDATE		 = @JDATE "

			cmd = New SqlCommand(SqlString, cn)
			cmd.Parameters.AddWithValue("@SALES_OUTPUT_AMT", CStr(zPROFIT_LOSS.SALES_OUTPUT_AMT))
			cmd.Parameters.AddWithValue("@SALES_ACCOUNT_AMT", CStr(zPROFIT_LOSS.SALES_ACCOUNT_AMT))
			cmd.Parameters.AddWithValue("@SALES_DEFERRAL_AMT", CStr(zPROFIT_LOSS.SALES_DEFERRAL_AMT))
			cmd.Parameters.AddWithValue("@SALES_PAYMENT_AMT", CStr(zPROFIT_LOSS.SALES_PAYMENT_AMT))
			cmd.Parameters.AddWithValue("@SALES_NOMAL_MI_AMT", CStr(zPROFIT_LOSS.SALES_NOMAL_MI_AMT))
			cmd.Parameters.AddWithValue("@SALES_MONTH_MI_AMT", CStr(zPROFIT_LOSS.SALES_MONTH_MI_AMT))
			cmd.Parameters.AddWithValue("@SALES_LONG_TERM_MI_AMT", CStr(zPROFIT_LOSS.SALES_LONG_TERM_MI_AMT))
			cmd.Parameters.AddWithValue("@SALES_WORST_MI_AMT", CStr(zPROFIT_LOSS.SALES_WORST_MI_AMT))
			cmd.Parameters.AddWithValue("@BUY_INDIRECT_MATERIALS_AMT", CStr(zPROFIT_LOSS.BUY_INDIRECT_MATERIALS_AMT))
			' As in the insert, the user code comes from Pub.SAN.
			cmd.Parameters.AddWithValue("@UP_CODE", If(Pub.SAN, ""))
			' JDATE is bound last but only feeds the WHERE clause, and since parameters are
			' matched by name, their order does not matter.
			cmd.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS.JDate, ""))

			RecordCount = cmd.ExecuteNonQuery

			UPDATE_PROFIT_LOSS_NON_BUSINESS = RecordCount

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "UPDATE_PROFIT_LOSS_NON_BUSINESS")
			UPDATE_PROFIT_LOSS_NON_BUSINESS = -1
		End Try
	End Function

    ''' <summary>
    ''' Deletes by JDate alone and ignores every other field. The structure does not pass through
    ''' NULL_ZERO, so a blank JDate is bound as '' rather than ' '. Returns the number of rows
    ''' removed, or -1 on error.
    ''' </summary>
    Public Function DELETE_PROFIT_LOSS_NON_BUSINESS(ByVal zPROFIT_LOSS As T_PROFIT_LOSS_NON_BUSINESS_AREA) As Integer
		Try
            Dim SqlString As String
            Dim cmd As SqlCommand
            Dim RecordCount As Integer

			SqlString = " DELETE FROM T_PROFIT_LOSS_NON_BUSINESS "
            SqlString = SqlString & " WHERE JDATE		 = @JDATE "

			cmd = New SqlCommand(SqlString, cn)
			cmd.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS.JDate, ""))

			RecordCount = cmd.ExecuteNonQuery

			DELETE_PROFIT_LOSS_NON_BUSINESS = RecordCount

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "DELETE_PROFIT_LOSS_NON_BUSINESS")
			DELETE_PROFIT_LOSS_NON_BUSINESS = -1
		End Try
	End Function

    ''' <summary>
    ''' When CondUse is True, Condition is appended verbatim after the table name. With CondUse
    ''' False, or with an empty Condition, the statement has no WHERE and removes every row of the
    ''' table. Returns the number of rows removed, or -1 on error.
    ''' </summary>
    Public Function DELETE_PROFIT_LOSS_NON_BUSINESS(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Try
            Dim SqlString As String
            Dim cmd As SqlCommand
            Dim RecordCount As Integer

			If CondUse = True Then
				SqlString = " DELETE FROM T_PROFIT_LOSS_NON_BUSINESS " & Condition
			Else
				SqlString = " DELETE FROM T_PROFIT_LOSS_NON_BUSINESS "
			End If

			cmd = New SqlCommand(SqlString, cn)

			RecordCount = cmd.ExecuteNonQuery

			DELETE_PROFIT_LOSS_NON_BUSINESS = RecordCount

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "DELETE_PROFIT_LOSS_NON_BUSINESS")
			DELETE_PROFIT_LOSS_NON_BUSINESS = -1
		End Try
	End Function

	''' <summary>
	''' Resets the shared buffer to empty strings and zeros. The search routines call it when
	''' nothing matches, and both MOVE routines call it before copying, so fields whose columns are
	''' DBNull end up blank rather than keeping the previous row's values.
	''' </summary>
	Public Sub CLEAR_PROFIT_LOSS_NON_BUSINESS()
		Try
			D_PROFIT_LOSS_NON_BUSINESS.JDate = ""
			D_PROFIT_LOSS_NON_BUSINESS.SALES_OUTPUT_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.SALES_ACCOUNT_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.SALES_DEFERRAL_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.SALES_PAYMENT_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.SALES_NOMAL_MI_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.SALES_MONTH_MI_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.SALES_LONG_TERM_MI_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.SALES_WORST_MI_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.BUY_INDIRECT_MATERIALS_AMT = 0
			D_PROFIT_LOSS_NON_BUSINESS.INS_CODE = ""
			D_PROFIT_LOSS_NON_BUSINESS.INS_DATE = ""
			D_PROFIT_LOSS_NON_BUSINESS.UP_CODE = ""
			D_PROFIT_LOSS_NON_BUSINESS.UP_DATE = ""
		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "CLEAR_PROFIT_LOSS_NON_BUSINESS")
		End Try
	End Sub

    ''' <summary>
    ''' Takes the structure ByRef so its changes land in the caller's local copy. Each amount is
    ''' turned into text, trimmed and converted back to Double. Text fields are trimmed, and JDate
    ''' and the four audit fields are replaced by one space when they end up empty.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xPROFIT_LOSS As T_PROFIT_LOSS_NON_BUSINESS_AREA)
		Try
			xPROFIT_LOSS.JDate = Trim(xPROFIT_LOSS.JDate)
			xPROFIT_LOSS.SALES_OUTPUT_AMT = Trim(CStr(xPROFIT_LOSS.SALES_OUTPUT_AMT))
			xPROFIT_LOSS.SALES_ACCOUNT_AMT = Trim(CStr(xPROFIT_LOSS.SALES_ACCOUNT_AMT))
			xPROFIT_LOSS.SALES_DEFERRAL_AMT = Trim(CStr(xPROFIT_LOSS.SALES_DEFERRAL_AMT))
			xPROFIT_LOSS.SALES_PAYMENT_AMT = Trim(CStr(xPROFIT_LOSS.SALES_PAYMENT_AMT))
			xPROFIT_LOSS.SALES_NOMAL_MI_AMT = Trim(CStr(xPROFIT_LOSS.SALES_NOMAL_MI_AMT))
			xPROFIT_LOSS.SALES_MONTH_MI_AMT = Trim(CStr(xPROFIT_LOSS.SALES_MONTH_MI_AMT))
			xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT = Trim(CStr(xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT))
			xPROFIT_LOSS.SALES_WORST_MI_AMT = Trim(CStr(xPROFIT_LOSS.SALES_WORST_MI_AMT))
			xPROFIT_LOSS.BUY_INDIRECT_MATERIALS_AMT = Trim(CStr(xPROFIT_LOSS.BUY_INDIRECT_MATERIALS_AMT))
			xPROFIT_LOSS.INS_CODE = Trim(xPROFIT_LOSS.INS_CODE)
			xPROFIT_LOSS.INS_DATE = Trim(xPROFIT_LOSS.INS_DATE)
			xPROFIT_LOSS.UP_CODE = Trim(xPROFIT_LOSS.UP_CODE)
			xPROFIT_LOSS.UP_DATE = Trim(xPROFIT_LOSS.UP_DATE)

			' Example: a JDate of Nothing trims to "" and becomes " ", which is the value the
			' insert then binds.
			If Trim(xPROFIT_LOSS.JDate) = "" Then
				xPROFIT_LOSS.JDate = Space(1)
			End If
			If Trim(CStr(xPROFIT_LOSS.SALES_OUTPUT_AMT)) = "" Then
				xPROFIT_LOSS.SALES_OUTPUT_AMT = 0
			End If
			If Trim(CStr(xPROFIT_LOSS.SALES_ACCOUNT_AMT)) = "" Then
				xPROFIT_LOSS.SALES_ACCOUNT_AMT = 0
			End If
			If Trim(CStr(xPROFIT_LOSS.SALES_DEFERRAL_AMT)) = "" Then
				xPROFIT_LOSS.SALES_DEFERRAL_AMT = 0
			End If
			If Trim(CStr(xPROFIT_LOSS.SALES_PAYMENT_AMT)) = "" Then
				xPROFIT_LOSS.SALES_PAYMENT_AMT = 0
			End If
			If Trim(CStr(xPROFIT_LOSS.SALES_NOMAL_MI_AMT)) = "" Then
				xPROFIT_LOSS.SALES_NOMAL_MI_AMT = 0
			End If
			If Trim(CStr(xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT)) = "" Then
				xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT = 0
			End If
			If Trim(CStr(xPROFIT_LOSS.SALES_WORST_MI_AMT)) = "" Then
				xPROFIT_LOSS.SALES_WORST_MI_AMT = 0
			End If
			If Trim(CStr(xPROFIT_LOSS.BUY_INDIRECT_MATERIALS_AMT)) = "" Then
				xPROFIT_LOSS.BUY_INDIRECT_MATERIALS_AMT = 0
			End If
			If Trim(xPROFIT_LOSS.INS_CODE) = "" Then
				xPROFIT_LOSS.INS_CODE = Space(1)
			End If
			If Trim(xPROFIT_LOSS.INS_DATE) = "" Then
				xPROFIT_LOSS.INS_DATE = Space(1)
			End If
			If Trim(xPROFIT_LOSS.UP_CODE) = "" Then
				xPROFIT_LOSS.UP_CODE = Space(1)
			End If
			If Trim(xPROFIT_LOSS.UP_DATE) = "" Then
				xPROFIT_LOSS.UP_DATE = Space(1)
			End If

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "NULL_ZERO")
		End Try
	End Sub

    ''' <summary>
    ''' Copies the reader's current row into the shared buffer, so the caller must have called Read
    ''' first, as both search routines do. Columns are looked up by name. If any of the fourteen
    ''' columns is missing, the exception is shown and the buffer is left partly filled.
    ''' </summary>
    Public Sub MOVE_PROFIT_LOSS_NON_BUSINESS(ByVal drPROFIT_LOSS_NON_BUSINESS As SqlDataReader)
		Try
			Call CLEAR_PROFIT_LOSS_NON_BUSINESS()

			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("JDate")) Then
				D_PROFIT_LOSS_NON_BUSINESS.JDate = Trim(drPROFIT_LOSS_NON_BUSINESS.Item("JDate"))
			End If
			' Each amount passes through CStr and Trim and is converted back to Double on
			' assignment; for example, a stored 1500.50 ends up as 1500.5.
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_OUTPUT_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_OUTPUT_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_OUTPUT_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_ACCOUNT_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_ACCOUNT_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_ACCOUNT_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_DEFERRAL_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_DEFERRAL_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_DEFERRAL_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_PAYMENT_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_PAYMENT_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_PAYMENT_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_NOMAL_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_NOMAL_MI_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_NOMAL_MI_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_MONTH_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_MONTH_MI_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_MONTH_MI_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_LONG_TERM_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_LONG_TERM_MI_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_LONG_TERM_MI_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_WORST_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_WORST_MI_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("SALES_WORST_MI_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("BUY_INDIRECT_MATERIALS_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.BUY_INDIRECT_MATERIALS_AMT = Trim(CStr(drPROFIT_LOSS_NON_BUSINESS.Item("BUY_INDIRECT_MATERIALS_AMT")))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("INS_CODE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.INS_CODE = Trim(drPROFIT_LOSS_NON_BUSINESS.Item("INS_CODE"))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("INS_DATE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.INS_DATE = Trim(drPROFIT_LOSS_NON_BUSINESS.Item("INS_DATE"))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("UP_CODE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.UP_CODE = Trim(drPROFIT_LOSS_NON_BUSINESS.Item("UP_CODE"))
			End If
			If Not IsDBNull(drPROFIT_LOSS_NON_BUSINESS.Item("UP_DATE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.UP_DATE = Trim(drPROFIT_LOSS_NON_BUSINESS.Item("UP_DATE"))
			End If
		Catch Exp As Exception
            MsgBox(Exp.Message)
		End Try
	End Sub

    ''' <summary>
    ''' Performs the same field-by-field copy as the reader overload, but from a DataRow. A row
    ''' missing any of the named columns raises an exception, which is shown in a message box.
    ''' </summary>
    Public Sub MOVE_PROFIT_LOSS_NON_BUSINESS(ByVal rPROFIT_LOSS_NON_BUSINESS As DataRow)
		Try
			Call CLEAR_PROFIT_LOSS_NON_BUSINESS()

			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("JDate")) Then
				D_PROFIT_LOSS_NON_BUSINESS.JDate = Trim(rPROFIT_LOSS_NON_BUSINESS.Item("JDate"))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_OUTPUT_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_OUTPUT_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_OUTPUT_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_ACCOUNT_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_ACCOUNT_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_ACCOUNT_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_DEFERRAL_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_DEFERRAL_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_DEFERRAL_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_PAYMENT_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_PAYMENT_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_PAYMENT_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_NOMAL_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_NOMAL_MI_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_NOMAL_MI_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_MONTH_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_MONTH_MI_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_MONTH_MI_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_LONG_TERM_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_LONG_TERM_MI_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_LONG_TERM_MI_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_WORST_MI_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.SALES_WORST_MI_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("SALES_WORST_MI_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("BUY_INDIRECT_MATERIALS_AMT")) Then
				D_PROFIT_LOSS_NON_BUSINESS.BUY_INDIRECT_MATERIALS_AMT = Trim(CStr(rPROFIT_LOSS_NON_BUSINESS.Item("BUY_INDIRECT_MATERIALS_AMT")))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("INS_CODE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.INS_CODE = Trim(rPROFIT_LOSS_NON_BUSINESS.Item("INS_CODE"))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("INS_DATE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.INS_DATE = Trim(rPROFIT_LOSS_NON_BUSINESS.Item("INS_DATE"))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("UP_CODE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.UP_CODE = Trim(rPROFIT_LOSS_NON_BUSINESS.Item("UP_CODE"))
			End If
			If Not IsDBNull(rPROFIT_LOSS_NON_BUSINESS.Item("UP_DATE")) Then
				D_PROFIT_LOSS_NON_BUSINESS.UP_DATE = Trim(rPROFIT_LOSS_NON_BUSINESS.Item("UP_DATE"))
			End If
		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "MOVE_PROFIT_LOSS_NON_BUSINESS")
		End Try
	End Sub

    ''' <summary>
    ''' Counts the rows matching Condition, which is appended verbatim when CondUse is True, or
    ''' counts the whole table otherwise. COUNT(*) gives 0 rather than NULL when nothing matches, so
    ''' an empty match returns 0 and -1 signals an error.
    ''' </summary>
    Public Function COUNT_PROFIT_LOSS_NON_BUSINESS(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Try
            Dim SqlString As String
            Dim cmd As SqlCommand

			If CondUse = True Then
				SqlString = " SELECT ISNULL(COUNT(*), 0) FROM T_PROFIT_LOSS_NON_BUSINESS " & Condition
			Else
				SqlString = " SELECT ISNULL(COUNT(*), 0) FROM T_PROFIT_LOSS_NON_BUSINESS "
			End If

			cmd = New SqlCommand(SqlString, cn)

			If IsDBNull(cmd.ExecuteScalar) Then
				COUNT_PROFIT_LOSS_NON_BUSINESS = -1
				Exit Function
			Else
				COUNT_PROFIT_LOSS_NON_BUSINESS = cmd.ExecuteScalar
				Exit Function
			End If
		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "COUNT_PROFIT_LOSS_NON_BUSINESS")
			COUNT_PROFIT_LOSS_NON_BUSINESS = -1
		End Try
	End Function

    ''' <summary>
    ''' Returns the largest value of the column or expression named in Field, with both Field and
    ''' Condition spliced into the SQL as given. When no rows match, ISNULL yields '0' converted to
    ''' the column's type, so the Object may be a numeric zero or the text '0'. After showing an
    ''' error it rethrows, unlike the other aggregates, so callers must handle exceptions.
    ''' </summary>
    Public Function MAX_PROFIT_LOSS_NON_BUSINESS(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try
            Dim cmd As SqlCommand
            Dim SqlString As String

			SqlString = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PROFIT_LOSS_NON_BUSINESS " & Condition

			cmd = New SqlCommand(SqlString, cn)

			If IsDBNull(cmd.ExecuteScalar) Then
				MAX_PROFIT_LOSS_NON_BUSINESS = "0"
				Exit Function
			Else
				MAX_PROFIT_LOSS_NON_BUSINESS = cmd.ExecuteScalar
				Exit Function
			End If

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "MAX_PROFIT_LOSS_NON_BUSINESS")
			Throw
		End Try
	End Function

    ''' <summary>
    ''' Works like MAX_PROFIT_LOSS_NON_BUSINESS but uses MIN, and on error it returns "0" after the
    ''' message instead of rethrowing. A "0" result may therefore mean no rows, a real minimum of
    ''' zero or a failed query.
    ''' </summary>
    Public Function MIN_PROFIT_LOSS_NON_BUSINESS(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try
            Dim cmd As SqlCommand
            Dim SqlString As String

			SqlString = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PROFIT_LOSS_NON_BUSINESS " & Condition

			cmd = New SqlCommand(SqlString, cn)

			If IsDBNull(cmd.ExecuteScalar) Then
				MIN_PROFIT_LOSS_NON_BUSINESS = "0"
				Exit Function
			Else
				MIN_PROFIT_LOSS_NON_BUSINESS = cmd.ExecuteScalar
				Exit Function
			End If

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "MIN_PROFIT_LOSS_NON_BUSINESS")
			MIN_PROFIT_LOSS_NON_BUSINESS = "0"
		End Try
	End Function

    ''' <summary>
    ''' Sums the column or expression in Field over the rows matching Condition, with both spliced
    ''' into the SQL as given, and converts the scalar to Double. With no matching rows SUM yields
    ''' NULL, which ISNULL turns into 0, and an error also returns 0 after the message.
    ''' </summary>
    Public Function SUM_PROFIT_LOSS_NON_BUSINESS(ByVal Field As String, Optional ByVal Condition As String = "") As Double
		Try
            Dim cmd As SqlCommand
            Dim SqlString As String

			SqlString = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PROFIT_LOSS_NON_BUSINESS " & Condition

			cmd = New SqlCommand(SqlString, cn)

			If IsDBNull(cmd.ExecuteScalar) Then
				SUM_PROFIT_LOSS_NON_BUSINESS = 0
				Exit Function
			Else
				SUM_PROFIT_LOSS_NON_BUSINESS = cmd.ExecuteScalar
				Exit Function
			End If

		Catch Exp As Exception
			MsgBox(Exp.Message, 0, "SUM_PROFIT_LOSS_NON_BUSINESS")
			SUM_PROFIT_LOSS_NON_BUSINESS = 0
		End Try
	End Function

End Module
