Imports System.Data.SqlClient

Module T_BANK_ACCOUNT_BALANCE
	''' <summary>
	''' Shared current record. SEARCH and MOVE fill it and CLEAR resets it. Callers read results
	''' from here rather than from a return value, so each search overwrites whatever the previous
	''' one loaded.
	''' </summary>
	Public D_BANK_ACCOUNT_BALANCE As T_BANK_ACCOUNT_BALANCE_AREA

	''' <summary>
	''' One row of T_BANK_ACCOUNT_BALANCE, keyed by JDate. INSERT, UPDATE and DELETE each take a
	''' copy of this structure, while the MOVE routines write into the shared
	''' D_BANK_ACCOUNT_BALANCE.
	''' </summary>
	Public Structure T_BANK_ACCOUNT_BALANCE_AREA
        Public JDate As String
        Public MACHINE_EXTENSION As Double
        Public SULBI_EXTENSION As Double
        Public ARCHITECTURE_EXTENSION As Double
        Public LAND_EXTENSION As Double
        Public ETC_EXTENSION As Double
        Public BALANCE_AMT As Double
        Public IN_DECREASE_AMT As Double
        Public PURCHASE_AMT As Double
        Public BALANCE_TIME_DEPOSIT_AMT As Double
        Public BALANCE_ORDINARY_DEPOSIT_AMT As Double
        Public CASH_AMT As Double
        ''' <summary>
        ''' MOVE never loads these four audit fields and CLEAR never resets them. INSERT and UPDATE
        ''' take the user code from Pub.SAN and the time from the server, not from these fields.
        ''' </summary>
        Public INS_CODE As String
        Public INS_DATE As String
        Public UP_CODE As String
        Public UP_DATE As String
	End Structure

    ''' <summary>
    ''' Finds the row whose JDATE equals the argument and loads it into D_BANK_ACCOUNT_BALANCE. True
    ''' means a row was found; False means none matched or an error was reported. The shared
    ''' connection cn must already be open for ExecuteReader to run.
    ''' </summary>
    Public Function SEARCH_BANK_ACCOUNT_BALANCE(ByVal JDATE As String) As Boolean
        Try
            Dim SQL As String
            SQL = " SELECT * FROM T_BANK_ACCOUNT_BALANCE "
            SQL = SQL & "   WHERE JDATE		 = @JDATE "
            Dim cmd As New SqlCommand(SQL, cn)
            ' A Nothing argument is sent as an empty string, so the parameter always carries a
            ' value.
            cmd.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            Using dr As SqlDataReader = cmd.ExecuteReader
            ' With no match the shared record is cleared, so values from an earlier search are not
            ' left behind. An exception caught below does not clear it.
            If Not dr.HasRows Then
                CLEAR_BANK_ACCOUNT_BALANCE()
                dr.Close()
                Return False
            End If
            ' Only the first row is read; any further rows with the same JDATE are ignored.
            dr.Read()
            Call MOVE_BANK_ACCOUNT_BALANCE(dr)
            dr.Close()

            Return True
            End Using
        Catch Ex As Exception
            MsgBox(Ex.Message, , "SEARCH_BANK_ACCOUNT_BALANCE")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Condition is appended verbatim after the table name, so it must supply its own leading space
    ''' and keyword. For example, " ORDER BY JDATE DESC" loads the row with the greatest JDATE. With
    ''' CondUse False, Condition is ignored and the whole table is queried.
    ''' </summary>
    Public Function SEARCH_BANK_ACCOUNT_BALANCE(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim SQL As String
            If CondUse = True Then
                SQL = " SELECT * FROM T_BANK_ACCOUNT_BALANCE " & Condition
            Else
                ' No order is given here, so the row loaded is whichever one the server returns
                ' first.
                SQL = " SELECT * FROM T_BANK_ACCOUNT_BALANCE "
            End If
            Dim cmd As New SqlCommand(SQL, cn)
            Using dr As SqlDataReader = cmd.ExecuteReader
            If Not dr.HasRows Then
                CLEAR_BANK_ACCOUNT_BALANCE()
                dr.Close()
                Return False
            End If
            dr.Read()
            Call MOVE_BANK_ACCOUNT_BALANCE(dr)
            dr.Close()

            Return True
            End Using
        Catch Ex As Exception
            MsgBox(Ex.Message, , "SEARCH_BANK_ACCOUNT_BALANCE")
            Return False
        End Try
    End Function

	''' <summary>
	''' Inserts the record and returns the row count from ExecuteNonQuery, which is 1 on success, or
	''' -1 after a message box on failure. The structure arrives ByVal, so NULL_ZERO changes only
	''' this local copy and never the caller's variable.
	''' </summary>
	Public Function INSERT_BANK_ACCOUNT_BALANCE(ByVal zBANK_ACCOUNT_BALANCE As T_BANK_ACCOUNT_BALANCE_AREA) As Integer
		Try
			Dim SQL As String
			' This must run before the statement is built, because the blank-JDate substitution it
			' makes is what @JDATE receives below.
			Call NULL_ZERO(zBANK_ACCOUNT_BALANCE)
			SQL = " INSERT INTO T_BANK_ACCOUNT_BALANCE "
			SQL = SQL & " ( "
			SQL = SQL & "JDATE							"
			SQL = SQL & ",MACHINE_EXTENSION				"
			SQL = SQL & ",SULBI_EXTENSION				"
			SQL = SQL & ",ARCHITECTURE_EXTENSION		"
			SQL = SQL & ",LAND_EXTENSION				"
			SQL = SQL & ",ETC_EXTENSION					"
			SQL = SQL & ",BALANCE_AMT					"
			SQL = SQL & ",IN_DECREASE_AMT				"
			SQL = SQL & ",PURCHASE_AMT					"
			SQL = SQL & ",BALANCE_TIME_DEPOSIT_AMT		"
			SQL = SQL & ",BALANCE_ORDINARY_DEPOSIT_AMT	"
			SQL = SQL & ",CASH_AMT	"
			SQL = SQL & ",INS_CODE						"
			SQL = SQL & ",INS_DATE						"
			SQL = SQL & " ) VALUES ( "
			SQL = SQL & "  @JDATE, "
			' Each amount is concatenated into the statement text in its string form; a value of
			' 1500.5, for example, appears as 1500.5 in the VALUES list. Only JDATE and INS_CODE
			' are passed as parameters.
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.MACHINE_EXTENSION & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.SULBI_EXTENSION & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.LAND_EXTENSION & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.ETC_EXTENSION & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.BALANCE_AMT & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.IN_DECREASE_AMT & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.PURCHASE_AMT & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT & ", "
			SQL = SQL & "  " & zBANK_ACCOUNT_BALANCE.CASH_AMT & ", "
			SQL = SQL & "  @INS_CODE, "
			' INS_DATE is stamped from the database server's clock through GETDATE(), not from the
			' client machine.
			SQL = SQL & "   '' + GETDATE() + ''  "
			SQL = SQL & " ) "
			Dim cmd As New SqlCommand(SQL, cn)
			cmd.Parameters.AddWithValue("@JDATE", If(zBANK_ACCOUNT_BALANCE.JDate, ""))
			' The inserting user code comes from Pub.SAN, not from the structure's INS_CODE;
			' Nothing becomes an empty string.
			cmd.Parameters.AddWithValue("@INS_CODE", If(Pub.SAN, ""))

			Return cmd.ExecuteNonQuery
		Catch Ex As Exception
			MsgBox(Ex.Message, , "INSERT_BANK_ACCOUNT_BALANCE")
			Return -1
		End Try
	End Function
	''' <summary>
	''' Overwrites every amount column of the row whose JDATE matches the record, and stamps UP_DATE
	''' and UP_CODE; INS_CODE and INS_DATE stay as they were. Returns the rows affected, so 0 means
	''' no row exists for that JDATE and nothing is inserted in its place. A reported error returns
	''' -1.
	''' </summary>
	Public Function UPDATE_BANK_ACCOUNT_BALANCE(ByVal zBANK_ACCOUNT_BALANCE As T_BANK_ACCOUNT_BALANCE_AREA) As Integer
		Try
			Dim SQL As String
			Call NULL_ZERO(zBANK_ACCOUNT_BALANCE)
			SQL = " UPDATE T_BANK_ACCOUNT_BALANCE SET "
			SQL = SQL & "    MACHINE_EXTENSION      = " & zBANK_ACCOUNT_BALANCE.MACHINE_EXTENSION & ", "
			SQL = SQL & "    SULBI_EXTENSION      = " & zBANK_ACCOUNT_BALANCE.SULBI_EXTENSION & ", "
			SQL = SQL & "    ARCHITECTURE_EXTENSION      = " & zBANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION & ", "
			SQL = SQL & "    LAND_EXTENSION      = " & zBANK_ACCOUNT_BALANCE.LAND_EXTENSION & ", "
			SQL = SQL & "    ETC_EXTENSION      = " & zBANK_ACCOUNT_BALANCE.ETC_EXTENSION & ", "
			SQL = SQL & "    BALANCE_AMT      = " & zBANK_ACCOUNT_BALANCE.BALANCE_AMT & ", "
			SQL = SQL & "    IN_DECREASE_AMT      = " & zBANK_ACCOUNT_BALANCE.IN_DECREASE_AMT & ", "
			SQL = SQL & "    PURCHASE_AMT      = " & zBANK_ACCOUNT_BALANCE.PURCHASE_AMT & ", "
			SQL = SQL & "    BALANCE_TIME_DEPOSIT_AMT      = " & zBANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT & ", "
			SQL = SQL & "    BALANCE_ORDINARY_DEPOSIT_AMT      = " & zBANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT & ", "
			SQL = SQL & "    CASH_AMT      = " & zBANK_ACCOUNT_BALANCE.CASH_AMT & ", "
			' The update time comes from the server clock, just as INS_DATE does on insert.
			SQL = SQL & "    UP_DATE      =  '' + GETDATE() + ''  , "
			SQL = SQL & "    UP_CODE      = @UP_CODE  "
			' JDATE serves only as the key and is never changed, so moving a record to another
			' date takes a delete followed by an insert.
			SQL = SQL & " WHERE JDATE		 = @JDATE "
			Dim cmd As New SqlCommand(SQL, cn)
			cmd.Parameters.AddWithValue("@UP_CODE", If(Pub.SAN, ""))
			cmd.Parameters.AddWithValue("@JDATE", If(zBANK_ACCOUNT_BALANCE.JDate, ""))

			Return cmd.ExecuteNonQuery
		Catch Ex As Exception
			MsgBox(Ex.Message, , "UPDATE_BANK_ACCOUNT_BALANCE")
			Return -1
		End Try
	End Function
	''' <summary>
	''' Only the record's JDate is used; every other field is ignored. Returns the rows deleted: 0
	''' when no row has that JDATE, and -1 after a reported error.
	''' </summary>
	Public Function DELETE_BANK_ACCOUNT_BALANCE(ByVal zBANK_ACCOUNT_BALANCE As T_BANK_ACCOUNT_BALANCE_AREA) As Integer
		Try
			Dim SQL As String
			SQL = " DELETE FROM T_BANK_ACCOUNT_BALANCE "
			SQL = SQL & " WHERE JDATE		 = @JDATE "
			Dim cmd As New SqlCommand(SQL, cn)
			cmd.Parameters.AddWithValue("@JDATE", If(zBANK_ACCOUNT_BALANCE.JDate, ""))

			Return cmd.ExecuteNonQuery
		Catch Ex As Exception
			MsgBox(Ex.Message, , "DELETE_BANK_ACCOUNT_BALANCE")
			Return -1
		End Try
	End Function
	''' <summary>
	''' Condition is appended verbatim, as in the SEARCH overload. With CondUse False, or with
	''' CondUse True and an empty Condition, the statement deletes every row in the table.
	''' </summary>
	Public Function DELETE_BANK_ACCOUNT_BALANCE(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Try
			Dim SQL As String
			If CondUse = True Then
				SQL = " DELETE FROM T_BANK_ACCOUNT_BALANCE " & Condition
			Else
				SQL = " DELETE FROM T_BANK_ACCOUNT_BALANCE "
			End If
			Dim cmd As New SqlCommand(SQL, cn)

			Return cmd.ExecuteNonQuery
		Catch Ex As Exception
			MsgBox(Ex.Message, , "DELETE_BANK_ACCOUNT_BALANCE")
			Return -1
		End Try
	End Function
	''' <summary>
	''' Resets the key to "" and every amount in the shared record to 0. MOVE relies on this as its
	''' starting point, and SEARCH relies on it when nothing matches.
	''' </summary>
	Public Sub CLEAR_BANK_ACCOUNT_BALANCE()

		Try
			D_BANK_ACCOUNT_BALANCE.JDate = ""
			D_BANK_ACCOUNT_BALANCE.MACHINE_EXTENSION = 0
			D_BANK_ACCOUNT_BALANCE.SULBI_EXTENSION = 0
			D_BANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION = 0
			D_BANK_ACCOUNT_BALANCE.LAND_EXTENSION = 0
			D_BANK_ACCOUNT_BALANCE.ETC_EXTENSION = 0
			D_BANK_ACCOUNT_BALANCE.BALANCE_AMT = 0
			D_BANK_ACCOUNT_BALANCE.IN_DECREASE_AMT = 0
			D_BANK_ACCOUNT_BALANCE.PURCHASE_AMT = 0
			D_BANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT = 0
			D_BANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT = 0
			D_BANK_ACCOUNT_BALANCE.CASH_AMT = 0
		Catch Ex As Exception
			MsgBox(Ex.Message, , "CLEAR_BANK_ACCOUNT_BALANCE")
		End Try
	End Sub

	''' <summary>
	''' Normalises a record before it is written, so that INSERT and UPDATE never send an empty key.
	''' It works on the passed variable through ByRef, which in those callers is their own local
	''' copy.
	''' </summary>
	Private Sub NULL_ZERO(ByRef xBANK_ACCOUNT_BALANCE As T_BANK_ACCOUNT_BALANCE_AREA)
		Try
			' Trim returns an empty string for Nothing, so a missing JDate reaches the blank check
			' below as "" instead of raising.
			xBANK_ACCOUNT_BALANCE.JDate = Trim(xBANK_ACCOUNT_BALANCE.JDate)
			xBANK_ACCOUNT_BALANCE.MACHINE_EXTENSION = Trim(xBANK_ACCOUNT_BALANCE.MACHINE_EXTENSION)
			xBANK_ACCOUNT_BALANCE.SULBI_EXTENSION = Trim(xBANK_ACCOUNT_BALANCE.SULBI_EXTENSION)
			xBANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION = Trim(xBANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION)
			xBANK_ACCOUNT_BALANCE.LAND_EXTENSION = Trim(xBANK_ACCOUNT_BALANCE.LAND_EXTENSION)
			xBANK_ACCOUNT_BALANCE.ETC_EXTENSION = Trim(xBANK_ACCOUNT_BALANCE.ETC_EXTENSION)
			xBANK_ACCOUNT_BALANCE.BALANCE_AMT = Trim(xBANK_ACCOUNT_BALANCE.BALANCE_AMT)
			xBANK_ACCOUNT_BALANCE.IN_DECREASE_AMT = Trim(xBANK_ACCOUNT_BALANCE.IN_DECREASE_AMT)
			xBANK_ACCOUNT_BALANCE.PURCHASE_AMT = Trim(xBANK_ACCOUNT_BALANCE.PURCHASE_AMT)
			xBANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT = Trim(xBANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT)
			xBANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT = Trim(xBANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT)
			xBANK_ACCOUNT_BALANCE.CASH_AMT = Trim(xBANK_ACCOUNT_BALANCE.CASH_AMT)

			' A blank key becomes a single space. For example, JDate "   " trims to "" and is then
			' stored as " ", which is the value later bound to @JDATE.
			If Trim(xBANK_ACCOUNT_BALANCE.JDate) = "" Then
				xBANK_ACCOUNT_BALANCE.JDate = Space(1)
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.MACHINE_EXTENSION) = "" Then
				xBANK_ACCOUNT_BALANCE.MACHINE_EXTENSION = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.SULBI_EXTENSION) = "" Then
				xBANK_ACCOUNT_BALANCE.SULBI_EXTENSION = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION) = "" Then
				xBANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.LAND_EXTENSION) = "" Then
				xBANK_ACCOUNT_BALANCE.LAND_EXTENSION = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.ETC_EXTENSION) = "" Then
				xBANK_ACCOUNT_BALANCE.ETC_EXTENSION = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.BALANCE_AMT) = "" Then
				xBANK_ACCOUNT_BALANCE.BALANCE_AMT = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.IN_DECREASE_AMT) = "" Then
				xBANK_ACCOUNT_BALANCE.IN_DECREASE_AMT = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.PURCHASE_AMT) = "" Then
				xBANK_ACCOUNT_BALANCE.PURCHASE_AMT = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT) = "" Then
				xBANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT) = "" Then
				xBANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT = 0
			End If
			If Trim(xBANK_ACCOUNT_BALANCE.CASH_AMT) = "" Then
				xBANK_ACCOUNT_BALANCE.CASH_AMT = 0
			End If
		Catch Ex As Exception
			MsgBox(Ex.Message, , "NULL_ZERO")
		End Try
	End Sub

    ''' <summary>
    ''' Copies the current row of a reader into D_BANK_ACCOUNT_BALANCE. The caller must already have
    ''' called Read, as both SEARCH functions do. Each listed column is looked up by name, so the
    ''' result set must contain all of them.
    ''' </summary>
    Public Sub MOVE_BANK_ACCOUNT_BALANCE(ByVal drBANK_ACCOUNT_BALANCE As SqlDataReader)
        Try
            ' Clearing first means a DBNull column leaves 0 or "" instead of a value kept from the
            ' previously loaded record.
            Call CLEAR_BANK_ACCOUNT_BALANCE()
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("JDate")) Then
                D_BANK_ACCOUNT_BALANCE.JDate = Trim(drBANK_ACCOUNT_BALANCE("JDate"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("MACHINE_EXTENSION")) Then
                ' Trim turns the column value into a string, and the assignment converts it back
                ' to Double; 1200.5 in the database ends up as 1200.5 here.
                D_BANK_ACCOUNT_BALANCE.MACHINE_EXTENSION = Trim(drBANK_ACCOUNT_BALANCE("MACHINE_EXTENSION"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("SULBI_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.SULBI_EXTENSION = Trim(drBANK_ACCOUNT_BALANCE("SULBI_EXTENSION"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("ARCHITECTURE_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION = Trim(drBANK_ACCOUNT_BALANCE("ARCHITECTURE_EXTENSION"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("LAND_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.LAND_EXTENSION = Trim(drBANK_ACCOUNT_BALANCE("LAND_EXTENSION"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("ETC_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.ETC_EXTENSION = Trim(drBANK_ACCOUNT_BALANCE("ETC_EXTENSION"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("BALANCE_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.BALANCE_AMT = Trim(drBANK_ACCOUNT_BALANCE("BALANCE_AMT"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("IN_DECREASE_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.IN_DECREASE_AMT = Trim(drBANK_ACCOUNT_BALANCE("IN_DECREASE_AMT"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("PURCHASE_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.PURCHASE_AMT = Trim(drBANK_ACCOUNT_BALANCE("PURCHASE_AMT"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("BALANCE_TIME_DEPOSIT_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT = Trim(drBANK_ACCOUNT_BALANCE("BALANCE_TIME_DEPOSIT_AMT"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("BALANCE_ORDINARY_DEPOSIT_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT = Trim(drBANK_ACCOUNT_BALANCE("BALANCE_ORDINARY_DEPOSIT_AMT"))
            End If
            If Not IsDBNull(drBANK_ACCOUNT_BALANCE("CASH_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.CASH_AMT = Trim(drBANK_ACCOUNT_BALANCE("CASH_AMT"))
            End If
        Catch Ex As Exception
            ' A missing column or a value that will not convert lands here. Fields copied before
            ' the failure keep their new values, and the rest stay cleared.
            MsgBox(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same copy as the reader overload, but for a DataRow taken from a filled
    ''' DataTable. That table must contain every listed column.
    ''' </summary>
    Public Sub MOVE_BANK_ACCOUNT_BALANCE(ByVal rBANK_ACCOUNT_BALANCE As DataRow)
		Try
			Call CLEAR_BANK_ACCOUNT_BALANCE()
			If Not IsDBNull(rBANK_ACCOUNT_BALANCE("JDate")) Then
				D_BANK_ACCOUNT_BALANCE.JDate = Trim(rBANK_ACCOUNT_BALANCE("JDate"))
			End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("MACHINE_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.MACHINE_EXTENSION = Trim(rBANK_ACCOUNT_BALANCE("MACHINE_EXTENSION"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("SULBI_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.SULBI_EXTENSION = Trim(rBANK_ACCOUNT_BALANCE("SULBI_EXTENSION"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("ARCHITECTURE_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.ARCHITECTURE_EXTENSION = Trim(rBANK_ACCOUNT_BALANCE("ARCHITECTURE_EXTENSION"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("LAND_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.LAND_EXTENSION = Trim(rBANK_ACCOUNT_BALANCE("LAND_EXTENSION"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("ETC_EXTENSION")) Then
                D_BANK_ACCOUNT_BALANCE.ETC_EXTENSION = Trim(rBANK_ACCOUNT_BALANCE("ETC_EXTENSION"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("BALANCE_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.BALANCE_AMT = Trim(rBANK_ACCOUNT_BALANCE("BALANCE_AMT"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("IN_DECREASE_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.IN_DECREASE_AMT = Trim(rBANK_ACCOUNT_BALANCE("IN_DECREASE_AMT"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("PURCHASE_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.PURCHASE_AMT = Trim(rBANK_ACCOUNT_BALANCE("PURCHASE_AMT"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("BALANCE_TIME_DEPOSIT_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.BALANCE_TIME_DEPOSIT_AMT = Trim(rBANK_ACCOUNT_BALANCE("BALANCE_TIME_DEPOSIT_AMT"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("BALANCE_ORDINARY_DEPOSIT_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.BALANCE_ORDINARY_DEPOSIT_AMT = Trim(rBANK_ACCOUNT_BALANCE("BALANCE_ORDINARY_DEPOSIT_AMT"))
            End If
            If Not IsDBNull(rBANK_ACCOUNT_BALANCE("CASH_AMT")) Then
                D_BANK_ACCOUNT_BALANCE.CASH_AMT = Trim(rBANK_ACCOUNT_BALANCE("CASH_AMT"))
            End If
        Catch Ex As Exception
			MsgBox(Ex.Message, , "MOVE_BANK_ACCOUNT_BALANCE")
		End Try
	End Sub

	''' <summary>
	''' Returns the number of rows matching Condition, which is appended verbatim as in SEARCH. An
	''' error returns -1, which callers can tell apart from a genuine count of 0.
	''' </summary>
	Public Function COUNT_BANK_ACCOUNT_BALANCE(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Try
			Dim SQL As String
			Dim command As SqlCommand
			If CondUse = True Then
				SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_BANK_ACCOUNT_BALANCE " & Condition
			Else
				SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_BANK_ACCOUNT_BALANCE "
			End If
			command = New SqlCommand(SQL, cn)
			' The scalar query runs once for this DBNull test and a second time to fetch the value
			' that is returned.
			If IsDBNull(command.ExecuteScalar) Then
				Return -1
			Else
				Return command.ExecuteScalar
			End If
		Catch Ex As Exception
			MsgBox(Ex.Message, , "COUNT_BANK_ACCOUNT_BALANCE")
			Return -1
		End Try
	End Function
	''' <summary>
	''' Returns the largest value of Field, which is placed into the SQL as a column name or
	''' expression. When no rows match, ISNULL yields '0'. Unlike MIN and SUM, an error here is
	''' reported and then rethrown to the caller.
	''' </summary>
	Public Function MAX_BANK_ACCOUNT_BALANCE(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try
			Dim SQL As String
			Dim command As SqlCommand
			' For example, Field "JDATE" with an empty Condition builds SELECT ISNULL(MAX(JDATE),
			' '0') FROM T_BANK_ACCOUNT_BALANCE. That returns the greatest stored JDATE, or "0" for
			' an empty table.
			SQL = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_BANK_ACCOUNT_BALANCE " & Condition
			command = New SqlCommand(SQL, cn)
			If IsDBNull(command.ExecuteScalar) Then
				Return "0"
			Else
				Return command.ExecuteScalar
			End If
		Catch Ex As Exception
			MsgBox(Ex.Message, , "MAX_BANK_ACCOUNT_BALANCE")
			Throw
		End Try
	End Function
	''' <summary>
	''' Mirrors MAX for the smallest value. The one difference is that an error is reported and "0"
	''' is returned instead of raised, so a failure also yields "0".
	''' </summary>
	Public Function MIN_BANK_ACCOUNT_BALANCE(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		Try
			Dim SQL As String
			Dim command As SqlCommand
			SQL = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_BANK_ACCOUNT_BALANCE " & Condition
			command = New SqlCommand(SQL, cn)
			If IsDBNull(command.ExecuteScalar) Then
				Return "0"
			Else
				Return command.ExecuteScalar
			End If
		Catch Ex As Exception
			MsgBox(Ex.Message, , "MIN_BANK_ACCOUNT_BALANCE")
			Return "0"
		End Try
	End Function
	''' <summary>
	''' Totals Field over the rows matching Condition, and an empty match gives 0 through ISNULL.
	''' The scalar is converted to Double on return, so CASH_AMT values of 100 and 250.5 sum to
	''' 350.5. An error is reported and 0 is returned.
	''' </summary>
	Public Function SUM_BANK_ACCOUNT_BALANCE(ByVal Field As String, Optional ByVal Condition As String = "") As Double
		Try
			Dim SQL As String
			Dim command As SqlCommand
			SQL = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_BANK_ACCOUNT_BALANCE " & Condition
			command = New SqlCommand(SQL, cn)
			If IsDBNull(command.ExecuteScalar) Then
				Return 0
			Else
				Return command.ExecuteScalar
			End If
		Catch Ex As Exception
			MsgBox(Ex.Message, , "SUM_BANK_ACCOUNT_BALANCE")
			Return 0
		End Try
	End Function

End Module
