Imports System.Data.SqlClient

''' <summary>
''' Reads, writes, counts and aggregates rows of table CALDANOR7101 over the shared SqlClient
''' connection cn, using the module-level record D_CUSTOMER as the one in-memory row. Searches and
''' the MOVE_ routines load D_CUSTOMER field by field after CLEAR_CUSTOMER has reset every field to
''' "", so any column that is DBNull or not mapped ends up as an empty string. Insert and update
''' take a record by value, normalise it with NULL_ZERO so blank fields are stored as a single
''' space, and bind all 41 fields through ADD_CUSTOMER_PARAMETERS. Overloads taking a Condition
''' string append it verbatim after the table name. Errors are caught, shown in a message box, and
''' turned into a return value such as False, -1, "0" or 0, except in MAX_CUSTOMER, which rethrows.
''' </summary>
Module T_CUSTOMER
	'-----------------------------------------------------------------------------------------------
	Public Structure T_CUSTOMER_AREA
		''' <summary>
		''' Key value: the single-code SEARCH_CUSTOMER, UPDATE_CUSTOMER and the record-based
		''' DELETE_CUSTOMER all match rows on K7101_GCODE against this field. Like every String
		''' field of a fresh structure, it is Nothing until assigned.
		''' </summary>
		Dim GCODE As String
		Dim DEV As String
		Dim GNAME As String
		Dim SNAME As String
		Dim KNAME As String
		Dim ENAME As String
		Dim PNAME As String
		Dim JOBNO As String
		Dim UPTAE As String
		Dim JONGM As String
		Dim PAYNO As String
		Dim ZIPNO As String
		Dim ADDR As String
		Dim TEL As String
		Dim FAX As String
		Dim EMAIL As String
		Dim REMK As String
		Dim FACT As String
		Dim SANO As String
        Dim SALE As String


        '---------------------------------------------------------------------
        Dim GJCD As String
        Dim vSEL As String
        Dim JBOM As String
        Dim GCHK1 As String
        Dim GCHK2 As String
        Dim GCHK3 As String
        Dim GCHK4 As String
        Dim GCHK5 As String
        Dim GCHK6 As String
        Dim GCHK7 As String
        Dim GCHK8 As String
        Dim GCHK9 As String
        Dim GCHK10 As String
        Dim XCHK As String
        Dim FGNAME As String
        Dim COUNTRY As String
        Dim SAMPLE As String
        Dim EDICODE As String
        Dim VAT As String
        Dim SJGJ As String
        Dim JACD As String
    End Structure
    ''' <summary>
    ''' Module-wide current record shared by every caller. SEARCH_CUSTOMER, the MOVE_ routines and
    ''' CLEAR_CUSTOMER overwrite it, so what it holds reflects only the most recent of those calls.
    ''' </summary>
    Public D_CUSTOMER As T_CUSTOMER_AREA
	'-----------------------------------------------------------------------------------------------
	Public Function SEARCH_CUSTOMER(ByVal SJCODE As String, ByVal GCODE As String) As Boolean
		' Loads into D_CUSTOMER the first row whose K7101_GCODE equals GCODE and returns True.
		' When no row matches, it clears D_CUSTOMER and returns False. The reader must be opened
		' on cn, which therefore has to be open already.
		Try
			Dim cmm As SqlCommand
            Dim SQL As String

			SQL =  " SELECT * FROM CALDANOR7101 "
            SQL = SQL + " WHERE K7101_GCODE		 = @GCODE "
			cmm = New SqlCommand(SQL, cn)
			' A Nothing code is sent as "". SQL Server ignores trailing spaces when comparing
			' strings, so "" also matches a row whose code was stored as the single space that
			' NULL_ZERO writes for a blank code.
			cmm.Parameters.AddWithValue("@GCODE", If(GCODE, ""))
			Using drR As SqlDataReader = cmm.ExecuteReader

			' The not-found path is the only path that clears D_CUSTOMER. If the command throws,
			' the Catch returns False and leaves the previous record in place.
			If drR.HasRows = False Then
				CLEAR_CUSTOMER()
				drR.Close()
				Return False
			End If

			' Only one row is read. With no ORDER BY, which of several rows sharing a code comes
			' first is up to the server.
			drR.Read()
			MOVE_CUSTOMER(drR)

			drR.Close()
			Return True
			End Using

		Catch ex As Exception
			' A failure returns the same False as a miss, so a caller that needs to tell them
			' apart has to rely on the message box having been shown.
			MsgBox(ex.Message, , "SEARCH_CUSTOMER")
			Return False
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
    Public Function SEARCH_CUSTOMER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        ' Condition is appended directly after the table name with no keyword added, so it must
        ' carry its own WHERE and may add ORDER BY to choose which row is loaded. For example, "
        ' WHERE K7101_DEV = 'X' ORDER BY K7101_GCODE" loads the lowest code among rows with that
        ' DEV.
        Try
            Dim cmm As SqlCommand
            Dim SQL As String

            ' When CondUse is False, Condition is ignored even if given, and the whole table is
            ' queried.
            If CondUse Then
                SQL = " SELECT * FROM CALDANOR7101 " + Condition
            Else
                SQL = " SELECT * FROM CALDANOR7101 "
            End If
            cmm = New SqlCommand(SQL, cn)
            Using drR As SqlDataReader = cmm.ExecuteReader

            If drR.HasRows = False Then
                CLEAR_CUSTOMER()
                drR.Close()
                Return False
            End If

            ' As in the other overload, only the first returned row reaches D_CUSTOMER, and any
            ' other rows are discarded when the reader closes.
            drR.Read()
            MOVE_CUSTOMER(drR)

            drR.Close()
            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_CUSTOMER")
            Return False
        End Try
    End Function
	'-----------------------------------------------------------------------------------------------
	Public Function INSERT_CUSTOMER(ByVal zCUSTOMER As T_CUSTOMER_AREA) As Integer
		' Holds the row count reported by ExecuteNonQuery, normally 1 for this single-row INSERT.
		' The method returns -1 instead when any step throws.
		Dim RecordCount As Integer
		Dim SQL As String
		Try
			' zCUSTOMER is a ByVal copy, so trimming and the blank-to-space changes made by
			' NULL_ZERO reach the database but not the caller's record or D_CUSTOMER. For example,
			' " AB " is stored as "AB", while the caller still holds " AB ".
			NULL_ZERO(zCUSTOMER)
			' The column list and the VALUES list pair up by position. Each 41-entry list must
			' keep the same order, or values land in the wrong columns without any error when the
			' types are compatible.
			SQL =  " INSERT INTO CALDANOR7101 "
			SQL += " ( "
			SQL += " K7101_GCODE,"
			SQL += " K7101_DEV,"
			SQL += " K7101_GNAME,"
			SQL += " K7101_SNAME,"
			SQL += " K7101_KNAME,"
			SQL += " K7101_ENAME,"
			SQL += " K7101_PNAME,"
			SQL += " K7101_JOBNO,"
			SQL += " K7101_UPTAE,"
			SQL += " K7101_JONGM,"
			SQL += " K7101_PAYNO,"
			SQL += " K7101_ZIPNO,"
			SQL += " K7101_ADDR,"
			SQL += " K7101_TEL,"
			SQL += " K7101_FAX,"
			SQL += " K7101_EMAIL,"
			SQL += " K7101_REMK,"
			SQL += " K7101_FACT,"
            SQL += " K7101_SANO,"
            SQL += " K7101_SALE,"

            SQL += " K7101_GJCD,"
            SQL += " K7101_VSEL,"
            SQL += " K7101_JBOM,"
            SQL += " K7101_GCHK1,"
            SQL += " K7101_GCHK2,"
            SQL += " K7101_GCHK3,"
            SQL += " K7101_GCHK4,"
            SQL += " K7101_GCHK5,"
            SQL += " K7101_GCHK6,"
            SQL += " K7101_GCHK7,"
            SQL += " K7101_GCHK8,"
            SQL += " K7101_GCHK9,"
            SQL += " K7101_GCHK10,"
            SQL += " K7101_XCHK,"
            SQL += " K7101_FGNAME,"
            SQL += " K7101_COUNTRY,"
            SQL += " K7101_SAMPLE,"
            SQL += " K7101_EDICODE,"
            SQL += " K7101_VAT,"
            SQL += " K7101_SJGJ,"
            SQL += " K7101_JACD "

			SQL += " ) VALUES ( "
			SQL += "  @GCODE, "
			SQL += "  @DEV, "
			SQL += "  @GNAME, "
			SQL += "  @SNAME, "
			SQL += "  @KNAME, "
			SQL += "  @ENAME, "
			SQL += "  @PNAME, "
			SQL += "  @JOBNO, "
			SQL += "  @UPTAE, "
			SQL += "  @JONGM, "
			SQL += "  @PAYNO, "
			SQL += "  @ZIPNO, "
			SQL += "  @ADDR, "
			SQL += "  @TEL, "
			SQL += "  @FAX, "
			SQL += "  @EMAIL, "
			SQL += "  @REMK, "
			SQL += "  @FACT, "
            SQL += "  @SANO, "
            SQL += "  @SALE, "
			'------------------------------------------------------------------------

            SQL += "  @GJCD, "
            SQL += "  @VSEL, "
            SQL += "  @JBOM, "
            SQL += "  @GCHK1, "
            SQL += "  @GCHK2, "
            SQL += "  @GCHK3, "
            SQL += "  @GCHK4, "
            SQL += "  @GCHK5, "
            SQL += "  @GCHK6, "
            SQL += "  @GCHK7, "
            SQL += "  @GCHK8, "
            SQL += "  @GCHK9, "
            SQL += "  @GCHK10, "
            SQL += "  @XCHK, "
            SQL += "  @FGNAME, "
            SQL += "  @COUNTRY, "
            SQL += "  @SAMPLE, "
            SQL += "  @EDICODE, "
            SQL += "  @VAT, "
            SQL += "  @SJGJ, "
            ' Placeholders are bound by name to the parameters that ADD_CUSTOMER_PARAMETERS adds.
            ' A placeholder with no same-named parameter makes the server reject the statement,
            ' and the method then returns -1.
            SQL += "  @JACD  "

            SQL += " ) "
			Dim cmm As SqlCommand = New SqlCommand(SQL, cn)
			ADD_CUSTOMER_PARAMETERS(cmm, zCUSTOMER)
			' A server-side rejection, such as a constraint violation, arrives as a SqlException
			' in the Catch below.
			RecordCount = cmm.ExecuteNonQuery()
			Return RecordCount

		Catch ex As Exception
			MsgBox(ex.Message, , "INSERT_CUSTOMER")
			Return -1
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
	Public Function UPDATE_CUSTOMER(ByVal zCUSTOMER As T_CUSTOMER_AREA) As Integer
		' Rows changed by the UPDATE: 0 when no row has the code, and more than 1 if several rows
		' share it.
		Dim RecordCount As Integer
		Dim SQL As String
		Try
			' The trimmed copy supplies the WHERE value too, so a record holding " A1 " updates
			' the row stored as "A1". Every other column is overwritten, and blank fields become a
			' single space.
			NULL_ZERO(zCUSTOMER)
			' K7101_GCODE is deliberately absent from SET, so this method cannot change a row's
			' code. It only selects the row through the WHERE clause.
			SQL = " UPDATE CALDANOR7101 SET "
			SQL += "    K7101_DEV      = @DEV, "
			SQL += "    K7101_GNAME    = @GNAME, "
			SQL += "    K7101_SNAME    = @SNAME, "
			SQL += "    K7101_KNAME    = @KNAME, "
			SQL += "    K7101_ENAME    = @ENAME, "
			SQL += "    K7101_PNAME    = @PNAME, "
			SQL += "    K7101_JOBNO    = @JOBNO, "
			SQL += "    K7101_UPTAE    = @UPTAE, "
			SQL += "    K7101_JONGM    = @JONGM, "
			SQL += "    K7101_PAYNO    = @PAYNO, "
			SQL += "    K7101_ZIPNO    = @ZIPNO, "
			SQL += "    K7101_ADDR     = @ADDR, "
			SQL += "    K7101_TEL      = @TEL, "
			SQL += "    K7101_FAX      = @FAX, "
			SQL += "    K7101_EMAIL    = @EMAIL, "
			SQL += "    K7101_REMK     = @REMK, "
			SQL += "    K7101_FACT     = @FACT, "
            SQL += "    K7101_SANO     = @SANO, "
            SQL += "    K7101_SALE     = @SALE, "

            '-----------------------------------------------------------------------------------
            SQL += "    K7101_GJCD     = @GJCD, "
            SQL += "    K7101_VSEL     = @VSEL, "
            SQL += "    K7101_JBOM     = @JBOM, "
            SQL += "    K7101_GCHK1    = @GCHK1, "
            SQL += "    K7101_GCHK2    = @GCHK2, "
            SQL += "    K7101_GCHK3    = @GCHK3, "
            SQL += "    K7101_GCHK4    = @GCHK4, "
            SQL += "    K7101_GCHK5    = @GCHK5, "
            SQL += "    K7101_GCHK6    = @GCHK6, "
            SQL += "    K7101_GCHK7    = @GCHK7, "
            SQL += "    K7101_GCHK8    = @GCHK8, "
            SQL += "    K7101_GCHK9    = @GCHK9, "
            SQL += "    K7101_GCHK10   = @GCHK10, "
            SQL += "    K7101_XCHK     = @XCHK, "
            SQL += "    K7101_FGNAME   = @FGNAME, "
            SQL += "    K7101_COUNTRY  = @COUNTRY, "
            SQL += "    K7101_SAMPLE   = @SAMPLE, "
            SQL += "    K7101_EDICODE  = @EDICODE, "
            SQL += "    K7101_VAT      = @VAT, "
            SQL += "    K7101_SJGJ     = @SJGJ, "
            SQL += "    K7101_JACD     = @JACD  "

            ' @GCODE is not added here. It comes from the same ADD_CUSTOMER_PARAMETERS call that
            ' binds the SET values.
            SQL += " WHERE K7101_GCODE = @GCODE "
            Dim cmm As SqlCommand = New SqlCommand(SQL, cn)
            ADD_CUSTOMER_PARAMETERS(cmm, zCUSTOMER)
            RecordCount = cmm.ExecuteNonQuery()
			Return RecordCount

		Catch ex As Exception
			MsgBox(ex.Message, , "UPDATE_CUSTOMER")
			Return -1
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
	Private Sub ADD_CUSTOMER_PARAMETERS(ByVal cmm As SqlCommand, ByVal zCUSTOMER As T_CUSTOMER_AREA)
		' Adds all 41 parameters whatever the statement. SqlClient accepts unreferenced
		' parameters, so the same list serves both INSERT (41 placeholders) and UPDATE (40 in SET
		' plus @GCODE in WHERE). AddWithValue infers nvarchar from each String value.
		With zCUSTOMER
			' Each If(..., "") guards against a Nothing field, because SqlClient treats a
			' parameter whose Value is Nothing as not supplied and the command then fails.
			cmm.Parameters.AddWithValue("@GCODE", If(.GCODE, ""))
			cmm.Parameters.AddWithValue("@DEV", If(.DEV, ""))
			cmm.Parameters.AddWithValue("@GNAME", If(.GNAME, ""))
			cmm.Parameters.AddWithValue("@SNAME", If(.SNAME, ""))
			cmm.Parameters.AddWithValue("@KNAME", If(.KNAME, ""))
			cmm.Parameters.AddWithValue("@ENAME", If(.ENAME, ""))
			cmm.Parameters.AddWithValue("@PNAME", If(.PNAME, ""))
			cmm.Parameters.AddWithValue("@JOBNO", If(.JOBNO, ""))
			cmm.Parameters.AddWithValue("@UPTAE", If(.UPTAE, ""))
			cmm.Parameters.AddWithValue("@JONGM", If(.JONGM, ""))
			cmm.Parameters.AddWithValue("@PAYNO", If(.PAYNO, ""))
			cmm.Parameters.AddWithValue("@ZIPNO", If(.ZIPNO, ""))
			cmm.Parameters.AddWithValue("@ADDR", If(.ADDR, ""))
			cmm.Parameters.AddWithValue("@TEL", If(.TEL, ""))
			cmm.Parameters.AddWithValue("@FAX", If(.FAX, ""))
			cmm.Parameters.AddWithValue("@EMAIL", If(.EMAIL, ""))
			cmm.Parameters.AddWithValue("@REMK", If(.REMK, ""))
			cmm.Parameters.AddWithValue("@FACT", If(.FACT, ""))
			cmm.Parameters.AddWithValue("@SANO", If(.SANO, ""))
			cmm.Parameters.AddWithValue("@SALE", If(.SALE, ""))
			cmm.Parameters.AddWithValue("@GJCD", If(.GJCD, ""))
			' The lower-case field vSEL feeds the upper-case placeholder @VSEL. Parameter names
			' must match the command text, not the field names.
			cmm.Parameters.AddWithValue("@VSEL", If(.vSEL, ""))
			cmm.Parameters.AddWithValue("@JBOM", If(.JBOM, ""))
			cmm.Parameters.AddWithValue("@GCHK1", If(.GCHK1, ""))
			cmm.Parameters.AddWithValue("@GCHK2", If(.GCHK2, ""))
			cmm.Parameters.AddWithValue("@GCHK3", If(.GCHK3, ""))
			cmm.Parameters.AddWithValue("@GCHK4", If(.GCHK4, ""))
			cmm.Parameters.AddWithValue("@GCHK5", If(.GCHK5, ""))
			cmm.Parameters.AddWithValue("@GCHK6", If(.GCHK6, ""))
			cmm.Parameters.AddWithValue("@GCHK7", If(.GCHK7, ""))
			cmm.Parameters.AddWithValue("@GCHK8", If(.GCHK8, ""))
			cmm.Parameters.AddWithValue("@GCHK9", If(.GCHK9, ""))
			cmm.Parameters.AddWithValue("@GCHK10", If(.GCHK10, ""))
			cmm.Parameters.AddWithValue("@XCHK", If(.XCHK, ""))
			cmm.Parameters.AddWithValue("@FGNAME", If(.FGNAME, ""))
			cmm.Parameters.AddWithValue("@COUNTRY", If(.COUNTRY, ""))
			cmm.Parameters.AddWithValue("@SAMPLE", If(.SAMPLE, ""))
			cmm.Parameters.AddWithValue("@EDICODE", If(.EDICODE, ""))
			cmm.Parameters.AddWithValue("@VAT", If(.VAT, ""))
			cmm.Parameters.AddWithValue("@SJGJ", If(.SJGJ, ""))
			cmm.Parameters.AddWithValue("@JACD", If(.JACD, ""))
		End With
	End Sub
	'-----------------------------------------------------------------------------------------------
	Public Function DELETE_CUSTOMER(ByVal zCUSTOMER As T_CUSTOMER_AREA) As Integer
		' Returns the number of rows removed, which is 0 when no row has the code, or -1 on error.
		' D_CUSTOMER is not cleared afterwards, even if it held the deleted row.
		Dim RecordCount As Integer
		Dim SQL As String
		Try
			SQL =  " DELETE FROM CALDANOR7101 "
			SQL += " WHERE K7101_GCODE		 = @GCODE "
			Dim cmm As SqlCommand = New SqlCommand(SQL, cn)
			' Unlike insert and update, the code is not trimmed here. It must equal the stored
			' value apart from trailing spaces, so " A1" does not match a row stored as "A1".
			cmm.Parameters.AddWithValue("@GCODE", If(zCUSTOMER.GCODE, ""))
			RecordCount = cmm.ExecuteNonQuery()
			Return RecordCount

		Catch ex As Exception
			MsgBox(ex.Message, , "DELETE_CUSTOMER")
			Return -1
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
	Public Function DELETE_CUSTOMER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		' Deletes by a raw Condition appended after the table name, which needs its own WHERE
		' keyword. The return value is the number of rows removed, or -1 on error.
		Dim RecordCount As Integer
		Dim SQL As String
		Try
			If CondUse Then
				SQL = " DELETE FROM CALDANOR7101 " + Condition
			Else
				' With CondUse False the statement has no WHERE clause, so every row of
				' CALDANOR7101 is removed.
				SQL = " DELETE FROM CALDANOR7101 "
			End If
			' The command is created and executed in one expression, and nothing is bound to it.
			' Any values must therefore already be written into Condition.
			RecordCount = (New SqlCommand(SQL, cn)).ExecuteNonQuery()
			Return RecordCount

		Catch ex As Exception
			MsgBox(ex.Message, , "DELETE_CUSTOMER")
			Return -1
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
	Public Sub CLEAR_CUSTOMER()
		' Resets every field to "", not to the single space NULL_ZERO writes. The empty string is
		' the in-memory form of a blank field, and the space is the stored form.
		Try
			D_CUSTOMER.GCODE       = ""
			D_CUSTOMER.DEV         = ""
			D_CUSTOMER.GNAME       = ""
			D_CUSTOMER.SNAME       = ""
			D_CUSTOMER.KNAME       = ""
			D_CUSTOMER.ENAME       = ""
			D_CUSTOMER.PNAME       = ""
			D_CUSTOMER.JOBNO       = ""
			D_CUSTOMER.UPTAE       = ""
			D_CUSTOMER.JONGM       = ""
			D_CUSTOMER.PAYNO       = ""
			D_CUSTOMER.ZIPNO       = ""
			D_CUSTOMER.ADDR        = ""
			D_CUSTOMER.TEL         = ""
			D_CUSTOMER.FAX         = ""
			D_CUSTOMER.EMAIL       = ""
			D_CUSTOMER.REMK        = ""
			D_CUSTOMER.FACT        = ""
			D_CUSTOMER.SANO        = ""
			D_CUSTOMER.SALE        = ""


            '--------------------------------------------
            D_CUSTOMER.GJCD = ""
            D_CUSTOMER.vSEL = ""
            D_CUSTOMER.JBOM = ""
            D_CUSTOMER.GCHK1 = ""
            D_CUSTOMER.GCHK2 = ""
            D_CUSTOMER.GCHK3 = ""
            D_CUSTOMER.GCHK4 = ""
            D_CUSTOMER.GCHK5 = ""
            D_CUSTOMER.GCHK6 = ""
            D_CUSTOMER.GCHK7 = ""
            D_CUSTOMER.GCHK8 = ""
            D_CUSTOMER.GCHK9 = ""
            D_CUSTOMER.GCHK10 = ""
            D_CUSTOMER.XCHK = ""
            D_CUSTOMER.FGNAME = ""
            D_CUSTOMER.COUNTRY = ""
            D_CUSTOMER.SAMPLE = ""
            D_CUSTOMER.EDICODE = ""
            D_CUSTOMER.VAT = ""
            D_CUSTOMER.SJGJ = ""
            D_CUSTOMER.JACD = ""


            '--------------------------------------------

		Catch ex As Exception
			MsgBox(ex.Message, , "CLEAR_CUSTOMER")
		End Try
	End Sub
	'-----------------------------------------------------------------------------------------------
	Private Sub NULL_ZERO(ByRef xCUSTOMER As T_CUSTOMER_AREA)
		' Normalises a record in place through ByRef before it is bound. First it trims every
		' field, and then it replaces each empty result with one space, so no bound value is empty
		' or Nothing.
		With xCUSTOMER
			Try
				' VB's Trim returns "" for Nothing, so an unassigned field passes through this
				' block without an exception.
				.GCODE       = Trim(.GCODE       )
				.DEV         = Trim(.DEV         )
				.GNAME       = Trim(.GNAME       )
				.SNAME       = Trim(.SNAME       )
				.KNAME       = Trim(.KNAME       )
				.ENAME       = Trim(.ENAME       )
				.PNAME       = Trim(.PNAME       )
				.JOBNO       = Trim(.JOBNO       )
				.UPTAE       = Trim(.UPTAE       )
				.JONGM       = Trim(.JONGM       )
				.PAYNO       = Trim(.PAYNO       )
				.ZIPNO       = Trim(.ZIPNO       )
				.ADDR        = Trim(.ADDR        )
				.TEL         = Trim(.TEL         )
				.FAX         = Trim(.FAX         )
				.EMAIL       = Trim(.EMAIL       )
				.REMK        = Trim(.REMK        )
				.FACT        = Trim(.FACT        )
				.SANO        = Trim(.SANO        )
				.SALE        = Trim(.SALE        )

                '  -----------------------------------
                .GJCD = Trim(.GJCD)
                .vSEL = Trim(.vSEL)
                .JBOM = Trim(.JBOM)
                .GCHK1 = Trim(.GCHK1)
                .GCHK2 = Trim(.GCHK2)
                .GCHK3 = Trim(.GCHK3)
                .GCHK4 = Trim(.GCHK4)
                .GCHK5 = Trim(.GCHK5)
                .GCHK6 = Trim(.GCHK6)
                .GCHK7 = Trim(.GCHK7)
                .GCHK8 = Trim(.GCHK8)
                .GCHK9 = Trim(.GCHK9)
                .GCHK10 = Trim(.GCHK10)
                .XCHK = Trim(.XCHK)
                .FGNAME = Trim(.FGNAME)
                .COUNTRY = Trim(.COUNTRY)
                .SAMPLE = Trim(.SAMPLE)
                .EDICODE = Trim(.EDICODE)
                .VAT = Trim(.VAT)
                .SJGJ = Trim(.SJGJ)
                .JACD = Trim(.JACD)

                ' Worked values: Nothing gives "" and then " ". "   " gives "" and then " ". " X "
                ' gives "X", which stays as it is. A single space is therefore the only stored
                ' form of a blank field.
                If Trim(.GCODE) = "" Then .GCODE = Space(1)
				If Trim(.DEV) = "" Then .DEV = Space(1)
				If Trim(.GNAME) = "" Then .GNAME = Space(1)
				If Trim(.SNAME) = "" Then .SNAME = Space(1)
				If Trim(.KNAME) = "" Then .KNAME = Space(1)
				If Trim(.ENAME) = "" Then .ENAME = Space(1)
				If Trim(.PNAME) = "" Then .PNAME = Space(1)
				If Trim(.JOBNO) = "" Then .JOBNO = Space(1)
				If Trim(.UPTAE) = "" Then .UPTAE = Space(1)
				If Trim(.JONGM) = "" Then .JONGM = Space(1)
				If Trim(.PAYNO) = "" Then .PAYNO = Space(1)
				If Trim(.ZIPNO) = "" Then .ZIPNO = Space(1)
				If Trim(.ADDR) = "" Then .ADDR = Space(1)
				If Trim(.TEL) = "" Then .TEL = Space(1)
				If Trim(.FAX) = "" Then .FAX = Space(1)
				If Trim(.EMAIL) = "" Then .EMAIL = Space(1)
				If Trim(.REMK) = "" Then .REMK = Space(1)
				If Trim(.FACT) = "" Then .FACT = Space(1)
				If Trim(.SANO) = "" Then .SANO = Space(1)
				If Trim(.SALE) = "" Then .SALE = Space(1)

                If Trim(.GJCD) = "" Then .GJCD = Space(1)
                If Trim(.vSEL) = "" Then .vSEL = Space(1)
                If Trim(.JBOM) = "" Then .JBOM = Space(1)
                If Trim(.GCHK1) = "" Then .GCHK1 = Space(1)
                If Trim(.GCHK2) = "" Then .GCHK2 = Space(1)
                If Trim(.GCHK3) = "" Then .GCHK3 = Space(1)
                If Trim(.GCHK4) = "" Then .GCHK4 = Space(1)
                If Trim(.GCHK5) = "" Then .GCHK5 = Space(1)
                If Trim(.GCHK6) = "" Then .GCHK6 = Space(1)
                If Trim(.GCHK7) = "" Then .GCHK7 = Space(1)
                If Trim(.GCHK8) = "" Then .GCHK8 = Space(1)
                If Trim(.GCHK9) = "" Then .GCHK9 = Space(1)
                If Trim(.GCHK10) = "" Then .GCHK10 = Space(1)
                If Trim(.XCHK) = "" Then .XCHK = Space(1)
                If Trim(.FGNAME) = "" Then .FGNAME = Space(1)
                If Trim(.COUNTRY) = "" Then .COUNTRY = Space(1)
                If Trim(.SAMPLE) = "" Then .SAMPLE = Space(1)
                If Trim(.EDICODE) = "" Then .EDICODE = Space(1)
                If Trim(.VAT) = "" Then .VAT = Space(1)
                If Trim(.SJGJ) = "" Then .SJGJ = Space(1)
                If Trim(.JACD) = "" Then .JACD = Space(1)


            Catch ex As Exception
				' Normally unreachable, since Trim and the comparisons do not throw on string or
				' Nothing input. The record keeps whatever changes were made before any error.
				MsgBox(ex.Message, , "NULL_ZERO")
			End Try
		End With
	End Sub
	'-----------------------------------------------------------------------------------------------
	Public Sub MOVE_CUSTOMER(ByVal drCUSTOMER As SqlDataReader)
		' Copies the reader's current row into D_CUSTOMER. The caller must already have called
		' Read successfully, because reading a column with no current row throws.
		With drCUSTOMER
			Try
				' Clearing first means that DBNull columns, and any columns left unread after an
				' error, read back as "" instead of keeping values from an earlier record.
				CLEAR_CUSTOMER()
				' Trim converts the column Object to String through VB conversion, and it turns a
				' stored single space back into "". A field saved blank therefore reappears as "",
				' matching what CLEAR_CUSTOMER produces.
				If IsDBNull(.Item("K7101_GCODE"			)) = False Then D_CUSTOMER.GCODE	= Trim(.Item("K7101_GCODE"	    ))
				If IsDBNull(.Item("K7101_DEV"			)) = False Then D_CUSTOMER.DEV		= Trim(.Item("K7101_DEV"			))
				If IsDBNull(.Item("K7101_GNAME"			)) = False Then D_CUSTOMER.GNAME	= Trim(.Item("K7101_GNAME"		))
				If IsDBNull(.Item("K7101_SNAME"			)) = False Then D_CUSTOMER.SNAME	= Trim(.Item("K7101_SNAME"		))
				If IsDBNull(.Item("K7101_KNAME"			)) = False Then D_CUSTOMER.KNAME	= Trim(.Item("K7101_KNAME"		))
				If IsDBNull(.Item("K7101_ENAME"			)) = False Then D_CUSTOMER.ENAME	= Trim(.Item("K7101_ENAME"		))
				If IsDBNull(.Item("K7101_PNAME"			)) = False Then D_CUSTOMER.PNAME	= Trim(.Item("K7101_PNAME"		))
				If IsDBNull(.Item("K7101_JOBNO"			)) = False Then D_CUSTOMER.JOBNO	= Trim(.Item("K7101_JOBNO"		))
				If IsDBNull(.Item("K7101_UPTAE"			)) = False Then D_CUSTOMER.UPTAE	= Trim(.Item("K7101_UPTAE"		))
				If IsDBNull(.Item("K7101_JONGM"			)) = False Then D_CUSTOMER.JONGM	= Trim(.Item("K7101_JONGM"		))
				If IsDBNull(.Item("K7101_PAYNO"			)) = False Then D_CUSTOMER.PAYNO	= Trim(.Item("K7101_PAYNO"		))
				If IsDBNull(.Item("K7101_ZIPNO"			)) = False Then D_CUSTOMER.ZIPNO	= Trim(.Item("K7101_ZIPNO"		))
				If IsDBNull(.Item("K7101_ADDR"			)) = False Then D_CUSTOMER.ADDR		= Trim(.Item("K7101_ADDR"		))
				If IsDBNull(.Item("K7101_TEL"			)) = False Then D_CUSTOMER.TEL		= Trim(.Item("K7101_TEL"			))
				If IsDBNull(.Item("K7101_FAX"			)) = False Then D_CUSTOMER.FAX		= Trim(.Item("K7101_FAX"			))
				If IsDBNull(.Item("K7101_EMAIL"			)) = False Then D_CUSTOMER.EMAIL	= Trim(.Item("K7101_EMAIL"		))
				If IsDBNull(.Item("K7101_REMK"			)) = False Then D_CUSTOMER.REMK		= Trim(.Item("K7101_REMK"		))
				If IsDBNull(.Item("K7101_FACT"			)) = False Then D_CUSTOMER.FACT		= Trim(.Item("K7101_FACT"		))
				If IsDBNull(.Item("K7101_SANO"			)) = False Then D_CUSTOMER.SANO		= Trim(.Item("K7101_SANO"		))
                If IsDBNull(.Item("K7101_SALE"				)) = False Then D_CUSTOMER.SALE		= Trim(.Item("K7101_SALE"		))

                '----------------------------------------------------------------------------------
                If IsDBNull(.Item("K7101_GJCD"			)) = False Then D_CUSTOMER.GJCD		= Trim(.Item("K7101_GJCD"		))
                If IsDBNull(.Item("K7101_VSEL"			)) = False Then D_CUSTOMER.vSEL		= Trim(.Item("K7101_VSEL"		))
                If IsDBNull(.Item("K7101_JBOM"			)) = False Then D_CUSTOMER.JBOM		= Trim(.Item("K7101_JBOM"		))
                If IsDBNull(.Item("K7101_GCHK1"			)) = False Then D_CUSTOMER.GCHK1 = Trim(.Item("K7101_GCHK1"))
                If IsDBNull(.Item("K7101_GCHK2"			)) = False Then D_CUSTOMER.GCHK2 = Trim(.Item("K7101_GCHK2"))
                If IsDBNull(.Item("K7101_GCHK3"			)) = False Then D_CUSTOMER.GCHK3 = Trim(.Item("K7101_GCHK3"))
                If IsDBNull(.Item("K7101_GCHK4"			)) = False Then D_CUSTOMER.GCHK4 = Trim(.Item("K7101_GCHK4"))
                If IsDBNull(.Item("K7101_GCHK5"			)) = False Then D_CUSTOMER.GCHK5 = Trim(.Item("K7101_GCHK5"))
                If IsDBNull(.Item("K7101_GCHK6"			)) = False Then D_CUSTOMER.GCHK6 = Trim(.Item("K7101_GCHK6"))
                If IsDBNull(.Item("K7101_GCHK7"			)) = False Then D_CUSTOMER.GCHK7 = Trim(.Item("K7101_GCHK7"))
                If IsDBNull(.Item("K7101_GCHK8"			)) = False Then D_CUSTOMER.GCHK8 = Trim(.Item("K7101_GCHK8"))
                If IsDBNull(.Item("K7101_GCHK9"			)) = False Then D_CUSTOMER.GCHK9 = Trim(.Item("K7101_GCHK9"))
                If IsDBNull(.Item("K7101_GCHK10"			)) = False Then D_CUSTOMER.GCHK10 = Trim(.Item("K7101_GCHK10"))
                If IsDBNull(.Item("K7101_XCHK"			)) = False Then D_CUSTOMER.XCHK		= Trim(.Item("K7101_XCHK"		))
                If IsDBNull(.Item("K7101_FGNAME"			)) = False Then D_CUSTOMER.FGNAME		= Trim(.Item("K7101_FGNAME"		))
                If IsDBNull(.Item("K7101_COUNTRY"			)) = False Then D_CUSTOMER.COUNTRY		= Trim(.Item("K7101_COUNTRY"		))
                If IsDBNull(.Item("K7101_SAMPLE"			)) = False Then D_CUSTOMER.SAMPLE		= Trim(.Item("K7101_SAMPLE"		))
                If IsDBNull(.Item("K7101_EDICODE"			)) = False Then D_CUSTOMER.EDICODE		= Trim(.Item("K7101_EDICODE"		))
                If IsDBNull(.Item("K7101_VAT"			)) = False Then D_CUSTOMER.VAT		= Trim(.Item("K7101_VAT"		))
                If IsDBNull(.Item("K7101_SJGJ"			)) = False Then D_CUSTOMER.SJGJ		= Trim(.Item("K7101_SJGJ"		))
                If IsDBNull(.Item("K7101_JACD"			)) = False Then D_CUSTOMER.JACD		= Trim(.Item("K7101_JACD"		))




            Catch ex As Exception
				' A column name absent from the result set throws here. Fields assigned before
				' that column keep their values, and the rest stay "", so D_CUSTOMER can be
				' partially filled.
				MsgBox(ex.Message)
			End Try
		End With
	End Sub
	'-----------------------------------------------------------------------------------------------
	Public Sub MOVE_CUSTOMER(ByVal rCUSTOMER As DataRow)
		' Copies the same 41 columns from a DataRow, such as a row of a DataTable filled from
		' CALDANOR7101. It follows the same clear-then-copy and trimming rules as the reader
		' overload.
		With rCUSTOMER
			Try
				' D_CUSTOMER is reset before copying, so a DBNull column leaves its field as ""
				' instead of a value from an earlier record.
				CLEAR_CUSTOMER()
				' If the row's table lacks one of these column names, DataRow.Item throws
				' ArgumentException. The Catch then leaves D_CUSTOMER partly filled, as in the
				' reader overload.
				If IsDBNull(.Item("K7101_GCODE"			)) = False Then D_CUSTOMER.GCODE	= Trim(.Item("K7101_GCODE"	    ))
				If IsDBNull(.Item("K7101_DEV"			)) = False Then D_CUSTOMER.DEV		= Trim(.Item("K7101_DEV"			))
				If IsDBNull(.Item("K7101_GNAME"			)) = False Then D_CUSTOMER.GNAME	= Trim(.Item("K7101_GNAME"		))
				If IsDBNull(.Item("K7101_SNAME"			)) = False Then D_CUSTOMER.SNAME	= Trim(.Item("K7101_SNAME"		))
				If IsDBNull(.Item("K7101_KNAME"			)) = False Then D_CUSTOMER.KNAME	= Trim(.Item("K7101_KNAME"		))
				If IsDBNull(.Item("K7101_ENAME"			)) = False Then D_CUSTOMER.ENAME	= Trim(.Item("K7101_ENAME"		))
				If IsDBNull(.Item("K7101_PNAME"			)) = False Then D_CUSTOMER.PNAME	= Trim(.Item("K7101_PNAME"		))
				If IsDBNull(.Item("K7101_JOBNO"			)) = False Then D_CUSTOMER.JOBNO	= Trim(.Item("K7101_JOBNO"		))
				If IsDBNull(.Item("K7101_UPTAE"			)) = False Then D_CUSTOMER.UPTAE	= Trim(.Item("K7101_UPTAE"		))
				If IsDBNull(.Item("K7101_JONGM"			)) = False Then D_CUSTOMER.JONGM	= Trim(.Item("K7101_JONGM"		))
				If IsDBNull(.Item("K7101_PAYNO"			)) = False Then D_CUSTOMER.PAYNO	= Trim(.Item("K7101_PAYNO"		))
				If IsDBNull(.Item("K7101_ZIPNO"			)) = False Then D_CUSTOMER.ZIPNO	= Trim(.Item("K7101_ZIPNO"		))
				If IsDBNull(.Item("K7101_ADDR"			)) = False Then D_CUSTOMER.ADDR		= Trim(.Item("K7101_ADDR"		))
				If IsDBNull(.Item("K7101_TEL"			)) = False Then D_CUSTOMER.TEL		= Trim(.Item("K7101_TEL"			))
				If IsDBNull(.Item("K7101_FAX"			)) = False Then D_CUSTOMER.FAX		= Trim(.Item("K7101_FAX"			))
				If IsDBNull(.Item("K7101_EMAIL"			)) = False Then D_CUSTOMER.EMAIL	= Trim(.Item("K7101_EMAIL"		))
				If IsDBNull(.Item("K7101_REMK"			)) = False Then D_CUSTOMER.REMK		= Trim(.Item("K7101_REMK"		))
				If IsDBNull(.Item("K7101_FACT"			)) = False Then D_CUSTOMER.FACT		= Trim(.Item("K7101_FACT"		))
				If IsDBNull(.Item("K7101_SANO"			)) = False Then D_CUSTOMER.SANO		= Trim(.Item("K7101_SANO"		))
                If IsDBNull(.Item("K7101_SALE"				)) = False Then D_CUSTOMER.SALE	= Trim(.Item("K7101_SALE"			))

                '----------------------------------------------------------------------------------
                If IsDBNull(.Item("K7101_GJCD"			)) = False Then D_CUSTOMER.GJCD		= Trim(.Item("K7101_GJCD"		))
                If IsDBNull(.Item("K7101_VSEL"			)) = False Then D_CUSTOMER.vSEL		= Trim(.Item("K7101_VSEL"		))
                If IsDBNull(.Item("K7101_JBOM"			)) = False Then D_CUSTOMER.JBOM		= Trim(.Item("K7101_JBOM"		))
                If IsDBNull(.Item("K7101_GCHK1"			)) = False Then D_CUSTOMER.GCHK1 = Trim(.Item("K7101_GCHK1"))
                If IsDBNull(.Item("K7101_GCHK2"			)) = False Then D_CUSTOMER.GCHK2 = Trim(.Item("K7101_GCHK2"))
                If IsDBNull(.Item("K7101_GCHK3"			)) = False Then D_CUSTOMER.GCHK3 = Trim(.Item("K7101_GCHK3"))
                If IsDBNull(.Item("K7101_GCHK4"			)) = False Then D_CUSTOMER.GCHK4 = Trim(.Item("K7101_GCHK4"))
                If IsDBNull(.Item("K7101_GCHK5"			)) = False Then D_CUSTOMER.GCHK5 = Trim(.Item("K7101_GCHK5"))
                If IsDBNull(.Item("K7101_GCHK6"			)) = False Then D_CUSTOMER.GCHK6 = Trim(.Item("K7101_GCHK6"))
                If IsDBNull(.Item("K7101_GCHK7"			)) = False Then D_CUSTOMER.GCHK7 = Trim(.Item("K7101_GCHK7"))
                If IsDBNull(.Item("K7101_GCHK8"			)) = False Then D_CUSTOMER.GCHK8 = Trim(.Item("K7101_GCHK8"))
                If IsDBNull(.Item("K7101_GCHK9"			)) = False Then D_CUSTOMER.GCHK9 = Trim(.Item("K7101_GCHK9"))
                If IsDBNull(.Item("K7101_GCHK10"		)) = False Then D_CUSTOMER.GCHK10 = Trim(.Item("K7101_GCHK10"))
                If IsDBNull(.Item("K7101_XCHK"			)) = False Then D_CUSTOMER.XCHK		= Trim(.Item("K7101_XCHK"		))
                If IsDBNull(.Item("K7101_FGNAME"			)) = False Then D_CUSTOMER.FGNAME		= Trim(.Item("K7101_FGNAME"		))
                If IsDBNull(.Item("K7101_COUNTRY"			)) = False Then D_CUSTOMER.COUNTRY		= Trim(.Item("K7101_COUNTRY"		))
                If IsDBNull(.Item("K7101_SAMPLE"			)) = False Then D_CUSTOMER.SAMPLE		= Trim(.Item("K7101_SAMPLE"		))
                If IsDBNull(.Item("K7101_EDICODE"			)) = False Then D_CUSTOMER.EDICODE		= Trim(.Item("K7101_EDICODE"		))
                If IsDBNull(.Item("K7101_VAT"			)) = False Then D_CUSTOMER.VAT		= Trim(.Item("K7101_VAT"		))
                If IsDBNull(.Item("K7101_SJGJ"			)) = False Then D_CUSTOMER.SJGJ		= Trim(.Item("K7101_SJGJ"		))
                If IsDBNull(.Item("K7101_JACD"			)) = False Then D_CUSTOMER.JACD		= Trim(.Item("K7101_JACD"		))
            Catch ex As Exception
				MsgBox(ex.Message, , "MOVE_CUSTOMER")
			End Try
		End With
	End Sub
	'-----------------------------------------------------------------------------------------------
	Public Sub MOVE_CUSTOMER_KNITTING(ByVal rCUSTOMER As DataRow)
		' Loads only three fields, from a row whose columns are named CODE, KNAME and SNAME. Every
		' other field of D_CUSTOMER stays "" after the clear.
		With rCUSTOMER
			Try
				CLEAR_CUSTOMER()
				If IsDBNull(.Item("CODE"			)) = False Then D_CUSTOMER.GCODE	= Trim(.Item("CODE"		))
				' The KNAME column of this row is stored in D_CUSTOMER.GNAME, not in
				' D_CUSTOMER.KNAME, which stays "".
				If IsDBNull(.Item("KNAME"			)) = False Then D_CUSTOMER.GNAME	= Trim(.Item("KNAME"		))
				If IsDBNull(.Item("SNAME"		)) = False Then D_CUSTOMER.SNAME	= Trim(.Item("SNAME"	))
			Catch ex As Exception
				MsgBox(ex.Message, , "MOVE_CUSTOMER")
			End Try
		End With
	End Sub
	'-----------------------------------------------------------------------------------------------
	Public Sub MOVE_CUSTOMER_TMS(ByVal rCUSTOMER As DataRow)
		' Loads only GCODE and GNAME, from columns of the same names. All remaining fields of
		' D_CUSTOMER are left as "".
		With rCUSTOMER
			Try
				CLEAR_CUSTOMER()
				If IsDBNull(.Item("GCODE"			)) = False Then D_CUSTOMER.GCODE	= Trim(.Item("GCODE"		))
				If IsDBNull(.Item("GNAME"			)) = False Then D_CUSTOMER.GNAME	= Trim(.Item("GNAME"	))
			Catch ex As Exception
				MsgBox(ex.Message, , "MOVE_CUSTOMER")
			End Try
		End With
	End Sub
	'-----------------------------------------------------------------------------------------------
	Public Function COUNT_CUSTOMER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		' Returns the number of rows matching Condition, or all rows when CondUse is False. -1 is
		' returned on error, which no real count can equal.
		Dim RecordCount As Integer
		Dim cmm As SqlCommand
		Dim SQL As String
		Try
			If CondUse Then
				' COUNT(*) is never NULL, so ISNULL leaves the value unchanged. An empty match
				' yields 0, not -1.
				SQL = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR7101 " + Condition
			Else
				SQL = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR7101 "
			End If
			cmm = New SqlCommand(SQL, cn)
			If IsDBNull(cmm.ExecuteScalar()) Then
				Return -1
			Else
				' The scalar is converted to Integer implicitly on assignment.
				RecordCount = cmm.ExecuteScalar()
				Return RecordCount
			End If

		Catch ex As Exception
			MsgBox(ex.Message, , "COUNT_CUSTOMER")
			Return -1
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
	Public Function MAX_CUSTOMER(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		' Returns the largest value of Field over the rows chosen by Condition, as an Object whose
		' type follows the column. Field is inserted as SQL text, so it can be a column name such
		' as K7101_GCODE or an expression.
		Dim cmm As SqlCommand
		Dim SQL As String
		Try
			' When no row matches, MAX yields NULL and ISNULL substitutes '0'. ISNULL takes the
			' type of its first argument, so a numeric column returns 0 and a text column returns
			' "0".
			SQL = " SELECT ISNULL(MAX(" + Field + "), '0') FROM CALDANOR7101 " + Condition
			cmm = New SqlCommand(SQL, cn)
			If IsDBNull(cmm.ExecuteScalar()) Then
				Return "0"
			Else
				Return cmm.ExecuteScalar()
			End If

		Catch ex As Exception
			MsgBox(ex.Message, , "MAX_CUSTOMER")
			' Unlike the other methods here, an error is rethrown after the message box, so
			' callers of MAX_CUSTOMER must handle the exception themselves.
			Throw
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
	Public Function MIN_CUSTOMER(ByVal Field As String, Optional ByVal Condition As String = "") As Object
		' Same as MAX_CUSTOMER but for the smallest value. When no row matches, the result is '0'
		' converted to the column's type.
		Dim cmm As SqlCommand
		Dim SQL As String
		Try
			SQL = " SELECT ISNULL(MIN(" + Field + "), '0') FROM CALDANOR7101 " + Condition
			cmm = New SqlCommand(SQL, cn)
			If IsDBNull(cmm.ExecuteScalar()) Then
				Return "0"
			Else
				Return cmm.ExecuteScalar()
			End If

		Catch ex As Exception
			MsgBox(ex.Message, , "MIN_CUSTOMER")
			' On error the method returns "0" instead of rethrowing, so a failure looks the same
			' as an empty result on a text column.
			Return "0"
		End Try
	End Function
	''' <summary>
	''' Returns the total of Field over the chosen rows as an Integer. No matching rows gives 0
	''' through ISNULL, and an error also gives 0.
	''' </summary>
	Public Function SUM_CUSTOMER(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
		Dim cmm As SqlCommand
		Dim SQL As String
		Try
			' Field must be numeric for SUM, or the server raises an error, which the Catch turns
			' into 0.
			SQL = " SELECT ISNULL(SUM(" + Field + "), '0') FROM CALDANOR7101 " + Condition
			cmm = New SqlCommand(SQL, cn)
			If IsDBNull(cmm.ExecuteScalar()) Then
				Return 0
			Else
				' The Object result is converted to Integer with VB rounding to even: a total of
				' 7.5 returns 8 and 6.5 returns 6. A total outside the Integer range throws
				' OverflowException, which is caught, so the method returns 0.
				Return cmm.ExecuteScalar()
			End If

		Catch ex As Exception
			MsgBox(ex.Message, , "SUM_CUSTOMER")
			Return 0
		End Try
	End Function
	'-----------------------------------------------------------------------------------------------
End Module
