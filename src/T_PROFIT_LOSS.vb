''' <summary>
''' Provides the data-access layer for the T_PROFIT_LOSS table, built around one shared record
''' buffer, D_PROFIT_LOSS. The SEARCH functions read a row and hand it to MOVE_PROFIT_LOSS, which
''' clears the buffer and then copies each non-NULL column into it. INSERT, UPDATE and the keyed
''' DELETE take a T_PROFIT_LOSS_AREA and identify the row by GUBUN, JDATE and PSEL. INSERT and
''' UPDATE first pass their own copy of the record through NULL_ZERO. The COUNT, MAX, MIN and SUM
''' helpers run one scalar query each, and Condition is appended verbatim to every query. Each
''' routine catches its own errors, shows a message box and returns a fallback value; MAX is the one
''' routine that rethrows.
''' </summary>
Module T_PROFIT_LOSS

    '**********************************************************************************************
    '***  TABLE  FIELD DECLARE
    '***  CO : 2010/06/17
    '**********************************************************************************************
    Public Structure T_PROFIT_LOSS_AREA
        ''' <summary>
        ''' GUBUN, JDate and PSEL together form the key that SEARCH, UPDATE and the keyed DELETE
        ''' match on, always as parameters. UPDATE never changes them, so moving a row to a
        ''' different key takes a delete followed by an insert.
        ''' </summary>
        Dim GUBUN As String
        Dim JDate As String
        Dim PSEL As String
        ''' <summary>
        ''' Each amount field below is a Double with a matching column of the same name. INSERT and
        ''' UPDATE write these fields in this order, and both MOVE overloads fill them from a row.
        ''' When the column is NULL the field stays at the 0 set by CLEAR_PROFIT_LOSS.
        ''' </summary>
        Dim SALES_AMT As Double
        Dim SALES_UNPAID_AMT As Double
        Dim SALES_IWOL_AMT As Double
        Dim BUY_AMT As Double
        Dim BUY_SALARY_AMT As Double
        Dim BUY_RENTAL_AMT As Double
        Dim BUY_MAINTENANCE_AMT As Double
        Dim BUY_MATERIALS_AMT As Double
        Dim BUY_ETC_AMT As Double
        Dim STOCK_INDECREASE_AMT As Double
        Dim INDIRECT_SALARY_AMT As Double
        Dim INDIRECT_RENTAL_AMT As Double
        Dim INDIRECT_MAINTENANCE_AMT As Double
        Dim INDIRECT_MATERIALS_AMT As Double
        Dim INDIRECT_ETC_AMT As Double
        Dim SUPPORT_SALARY_AMT As Double
        Dim SUPPORT_RENTAL_AMT As Double
        Dim SUPPORT_MAINTENANCE_AMT As Double
        Dim SUPPORT_MATERIALS_AMT As Double
        Dim SUPPORT_ETC_AMT As Double
        Dim SALES_ORDER_AMT As Double
        Dim SALES_NEED_AMT As Double
        Dim SALES_INPUT_AMT As Double
        Dim SALES_PROD_AMT As Double
        Dim SALES_OUTPUT_AMT As Double
        Dim SALES_ACCOUNT_AMT As Double
        Dim SALES_NOMAL_MI_AMT As Double
        Dim SALES_MONTH_MI_AMT As Double
        Dim SALES_LONG_TERM_MI_AMT As Double
        Dim SALES_WORST_MI_AMT As Double
        ''' <summary>
        ''' MOVE fills these four audit fields from the row. INSERT and UPDATE ignore the values
        ''' held here: they write Pub.SAN and the server's GETDATE() instead, so setting these
        ''' fields before a save has no effect on the table.
        ''' </summary>
        Dim INS_CODE As String                      '발생자 사번
        Dim INS_DATE As String                      '발생일자
        Dim UP_CODE As String                      '변경자 사번
        Dim UP_DATE As String                      '변경일자
    End Structure

    ''' <summary>
    ''' Module-level buffer shared by the whole program. A successful SEARCH or MOVE overwrites it,
    ''' and CLEAR_PROFIT_LOSS resets it. Callers read the loaded row from here after SEARCH returns
    ''' True, and a second SEARCH replaces the result of the first.
    ''' </summary>
    Public D_PROFIT_LOSS As T_PROFIT_LOSS_AREA
    '***********************************************************************************************
    '***  FUNCTION IS FOR PROFIT_LOSS FILE
    '***********************************************************************************************

    Public Function SEARCH_PROFIT_LOSS(ByVal GUBUN As String, ByVal JDATE As String, ByVal PSEL As String) As Boolean
        ' Loads the row whose three key columns equal the arguments into D_PROFIT_LOSS. It returns
        ' True when a row was found and False when none was found or an error occurred.
        Try
            Dim SQL_Stat As String
            SQL_Stat = " SELECT * FROM T_PROFIT_LOSS "
            SQL_Stat = SQL_Stat & "   WHERE GUBUN		 = @GUBUN "
            SQL_Stat = SQL_Stat & "   AND JDATE		 = @JDATE "
            SQL_Stat = SQL_Stat & "   AND PSEL		 = @PSEL "
            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            ' A Nothing argument is sent as an empty string, so each of the three parameters
            ' always carries a value.
            sqlComm.Parameters.AddWithValue("@GUBUN", If(GUBUN, ""))
            sqlComm.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            sqlComm.Parameters.AddWithValue("@PSEL", If(PSEL, ""))
            Using drPROFIT_LOSS As SqlClient.SqlDataReader = sqlComm.ExecuteReader()
            ' With no matching row the buffer is cleared, so a caller that checks the result
            ' cannot mistake an earlier row's values for this key's.
            If Not drPROFIT_LOSS.HasRows Then
                CLEAR_PROFIT_LOSS()
                drPROFIT_LOSS.Close()
                Return False
            End If
            ' Only the first row the reader returns is loaded. If several rows share the key, the
            ' others are ignored.
            drPROFIT_LOSS.Read()

            MOVE_PROFIT_LOSS(drPROFIT_LOSS)
            drPROFIT_LOSS.Close()
            Return True
            End Using
        Catch Err As Exception
            ' A failure returns False just like a missing row, after the message box.
            ' D_PROFIT_LOSS keeps whatever it held before, unless MOVE had already started filling
            ' it.
            MsgBox(Err.Message, , "SEARCH_PROFIT_LOSS")
            Return False
        End Try
    End Function

    Public Function SEARCH_PROFIT_LOSS(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        ' Loads the first row returned by a free-form query into D_PROFIT_LOSS. It has the same
        ' True/False contract and the same clearing on no rows as the keyed overload.
        Try
            Dim SQL_Stat As String
            If CondUse Then
                ' Condition is appended directly after the table name with no WHERE added, so it
                ' must supply its own. For example " WHERE GUBUN = 'A' ORDER BY JDATE DESC" loads
                ' the newest row for that GUBUN.
                SQL_Stat = " SELECT * FROM T_PROFIT_LOSS " & Condition
            Else
                ' With CondUse False and no ORDER BY, SQL does not define which row comes first,
                ' so the row loaded is whichever the server returns first.
                SQL_Stat = " SELECT * FROM T_PROFIT_LOSS "
            End If
            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            Using drPROFIT_LOSS As SqlClient.SqlDataReader = sqlComm.ExecuteReader()
            If Not drPROFIT_LOSS.HasRows Then
                CLEAR_PROFIT_LOSS()
                drPROFIT_LOSS.Close()
                Return False
            End If
            drPROFIT_LOSS.Read()

            MOVE_PROFIT_LOSS(drPROFIT_LOSS)
            drPROFIT_LOSS.Close()
            Return True
            End Using


        Catch Err As Exception
            MsgBox(Err.Message, , "SEARCH_PROFIT_LOSS")
            Return False
        End Try
    End Function


    Public Function INSERT_PROFIT_LOSS(ByVal zPROFIT_LOSS As T_PROFIT_LOSS_AREA) As Integer
        '************************************************************************
        '***  FILE명    :  INSERT_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Inserts one row built from zPROFIT_LOSS and returns the rows affected: 1 on success,
            ' -1 after a message box on any error. zPROFIT_LOSS is ByVal, so NULL_ZERO trims and
            ' fills only this local copy and the caller's variable is left unchanged.
            Call NULL_ZERO(zPROFIT_LOSS)

            Dim SQL_Stat As String
            ' The column list and the VALUES list are matched by position, so a column added,
            ' removed or reordered here needs the same change in the VALUES block below. UP_CODE
            ' and UP_DATE are not named in this insert.
            SQL_Stat = " INSERT INTO T_PROFIT_LOSS "
            SQL_Stat = SQL_Stat & " ( "
            SQL_Stat = SQL_Stat & "GUBUN"
            SQL_Stat = SQL_Stat & ",JDATE"
            SQL_Stat = SQL_Stat & ",PSEL"
            SQL_Stat = SQL_Stat & ",SALES_AMT"
            SQL_Stat = SQL_Stat & ",SALES_UNPAID_AMT"
            SQL_Stat = SQL_Stat & ",SALES_IWOL_AMT"
            SQL_Stat = SQL_Stat & ",BUY_AMT"
            SQL_Stat = SQL_Stat & ",BUY_SALARY_AMT"
            SQL_Stat = SQL_Stat & ",BUY_RENTAL_AMT"
            SQL_Stat = SQL_Stat & ",BUY_MAINTENANCE_AMT"
            SQL_Stat = SQL_Stat & ",BUY_MATERIALS_AMT"
            SQL_Stat = SQL_Stat & ",BUY_ETC_AMT"
            SQL_Stat = SQL_Stat & ",STOCK_INDECREASE_AMT"
            SQL_Stat = SQL_Stat & ",INDIRECT_SALARY_AMT"
            SQL_Stat = SQL_Stat & ",INDIRECT_RENTAL_AMT"
            SQL_Stat = SQL_Stat & ",INDIRECT_MAINTENANCE_AMT"
            SQL_Stat = SQL_Stat & ",INDIRECT_MATERIALS_AMT"
            SQL_Stat = SQL_Stat & ",INDIRECT_ETC_AMT"
            SQL_Stat = SQL_Stat & ",SUPPORT_SALARY_AMT"
            SQL_Stat = SQL_Stat & ",SUPPORT_RENTAL_AMT"
            SQL_Stat = SQL_Stat & ",SUPPORT_MAINTENANCE_AMT"
            SQL_Stat = SQL_Stat & ",SUPPORT_MATERIALS_AMT"
            SQL_Stat = SQL_Stat & ",SUPPORT_ETC_AMT"
            SQL_Stat = SQL_Stat & ",SALES_ORDER_AMT"
            SQL_Stat = SQL_Stat & ",SALES_NEED_AMT"
            SQL_Stat = SQL_Stat & ",SALES_INPUT_AMT"
            SQL_Stat = SQL_Stat & ",SALES_PROD_AMT"
            SQL_Stat = SQL_Stat & ",SALES_OUTPUT_AMT"
            SQL_Stat = SQL_Stat & ",SALES_ACCOUNT_AMT"
            SQL_Stat = SQL_Stat & ",SALES_NOMAL_MI_AMT"
            SQL_Stat = SQL_Stat & ",SALES_MONTH_MI_AMT"
            SQL_Stat = SQL_Stat & ",SALES_LONG_TERM_MI_AMT"
            SQL_Stat = SQL_Stat & ",SALES_WORST_MI_AMT"
            SQL_Stat = SQL_Stat & ",INS_CODE			 "          '발생자 사번
            SQL_Stat = SQL_Stat & ", INS_DATE			 "          '발생일자
            SQL_Stat = SQL_Stat & " ) VALUES ( "
            SQL_Stat = SQL_Stat & "  @GUBUN, "
            SQL_Stat = SQL_Stat & "  @JDATE, "
            SQL_Stat = SQL_Stat & "  @PSEL, "
            ' The amounts are written into the statement text through the & operator, which turns
            ' each Double into its string form (1500.5 becomes "1500.5"). Only the key fields and
            ' SAN travel as parameters.
            SQL_Stat = SQL_Stat & "  " & (zPROFIT_LOSS.SALES_AMT) & ", "
            SQL_Stat = SQL_Stat & "  " & (zPROFIT_LOSS.SALES_UNPAID_AMT) & ", "
            SQL_Stat = SQL_Stat & "  " & (zPROFIT_LOSS.SALES_IWOL_AMT) & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.BUY_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.BUY_SALARY_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.BUY_RENTAL_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.BUY_MAINTENANCE_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.BUY_MATERIALS_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.BUY_ETC_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.STOCK_INDECREASE_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.INDIRECT_SALARY_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.INDIRECT_RENTAL_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.INDIRECT_MAINTENANCE_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.INDIRECT_MATERIALS_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.INDIRECT_ETC_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SUPPORT_SALARY_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SUPPORT_RENTAL_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SUPPORT_MAINTENANCE_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SUPPORT_MATERIALS_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SUPPORT_ETC_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_ORDER_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_NEED_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_INPUT_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_PROD_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_OUTPUT_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_ACCOUNT_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_NOMAL_MI_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_MONTH_MI_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_LONG_TERM_MI_AMT & ", "
            SQL_Stat = SQL_Stat & " " & zPROFIT_LOSS.SALES_WORST_MI_AMT & ", "
            ' INS_CODE is filled from Pub.SAN through @SAN, not from zPROFIT_LOSS.INS_CODE.
            SQL_Stat = SQL_Stat & "  @SAN, "
            ' INS_DATE takes the database server's current date and time from GETDATE() rather
            ' than the struct's INS_DATE or the client clock.
            SQL_Stat = SQL_Stat & "   " & "'' + GETDATE() + ''  "             '생성일시
            SQL_Stat = SQL_Stat & " ) "

            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            sqlComm.Parameters.AddWithValue("@GUBUN", If(zPROFIT_LOSS.GUBUN, ""))
            sqlComm.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS.JDate, ""))
            sqlComm.Parameters.AddWithValue("@PSEL", If(zPROFIT_LOSS.PSEL, ""))
            ' Pub.SAN goes through CStr before binding, so the parameter is always sent as a
            ' string.
            sqlComm.Parameters.AddWithValue("@SAN", If(CStr(Pub.SAN), ""))
            ' Assigning to the function name sets the return value. If ExecuteNonQuery throws, for
            ' example because the server rejects the row, the catch below returns -1 instead.
            INSERT_PROFIT_LOSS = sqlComm.ExecuteNonQuery()
        Catch Err As Exception
            MsgBox(Err.Message, , "INSERT_PROFIT_LOSS")
            Return -1
        End Try
    End Function

    Public Function UPDATE_PROFIT_LOSS(ByVal zPROFIT_LOSS As T_PROFIT_LOSS_AREA) As Integer
        '************************************************************************
        '***  FILE명    :  modify_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************

        Try
            ' Overwrites every amount column of the row matching the key, plus UP_DATE and
            ' UP_CODE. It returns the rows affected, or -1 after a message box on error. As in
            ' INSERT, NULL_ZERO works only on this ByVal copy.
            Call NULL_ZERO(zPROFIT_LOSS)

            Dim SQL_Stat As String
            SQL_Stat = " UPDATE T_PROFIT_LOSS SET "
            ' All amount columns are set from the struct with none skipped, so a field left at 0
            ' writes 0 over the stored value. Load the row with SEARCH first to keep values you do
            ' not mean to change.
            SQL_Stat = SQL_Stat & "    SALES_AMT      = " & zPROFIT_LOSS.SALES_AMT & ", "
            SQL_Stat = SQL_Stat & "    SALES_UNPAID_AMT      = " & zPROFIT_LOSS.SALES_UNPAID_AMT & ", "
            SQL_Stat = SQL_Stat & "    SALES_IWOL_AMT      = " & zPROFIT_LOSS.SALES_IWOL_AMT & ", "

            SQL_Stat = SQL_Stat & "BUY_AMT					 = " & zPROFIT_LOSS.BUY_AMT & ", "
            SQL_Stat = SQL_Stat & "BUY_SALARY_AMT				 = " & zPROFIT_LOSS.BUY_SALARY_AMT & ", "
            SQL_Stat = SQL_Stat & "BUY_RENTAL_AMT			 = " & zPROFIT_LOSS.BUY_RENTAL_AMT & ", "
            SQL_Stat = SQL_Stat & "BUY_MAINTENANCE_AMT		 = " & zPROFIT_LOSS.BUY_MAINTENANCE_AMT & ", "
            SQL_Stat = SQL_Stat & "BUY_MATERIALS_AMT			 = " & zPROFIT_LOSS.BUY_MATERIALS_AMT & ", "
            SQL_Stat = SQL_Stat & "BUY_ETC_AMT				 = " & zPROFIT_LOSS.BUY_ETC_AMT & ", "
            SQL_Stat = SQL_Stat & "STOCK_INDECREASE_AMT		 = " & zPROFIT_LOSS.STOCK_INDECREASE_AMT & ", "
            SQL_Stat = SQL_Stat & "INDIRECT_SALARY_AMT		 = " & zPROFIT_LOSS.INDIRECT_SALARY_AMT & ", "
            SQL_Stat = SQL_Stat & "INDIRECT_RENTAL_AMT		 = " & zPROFIT_LOSS.INDIRECT_RENTAL_AMT & ", "
            SQL_Stat = SQL_Stat & "INDIRECT_MAINTENANCE_AMT	 = " & zPROFIT_LOSS.INDIRECT_MAINTENANCE_AMT & ", "
            SQL_Stat = SQL_Stat & "INDIRECT_MATERIALS_AMT	 = " & zPROFIT_LOSS.INDIRECT_MATERIALS_AMT & ", "
            SQL_Stat = SQL_Stat & "INDIRECT_ETC_AMT			 = " & zPROFIT_LOSS.INDIRECT_ETC_AMT & ", "
            SQL_Stat = SQL_Stat & "SUPPORT_SALARY_AMT		 = " & zPROFIT_LOSS.SUPPORT_SALARY_AMT & ", "
            SQL_Stat = SQL_Stat & "SUPPORT_RENTAL_AMT			 = " & zPROFIT_LOSS.SUPPORT_RENTAL_AMT & ", "
            SQL_Stat = SQL_Stat & "SUPPORT_MAINTENANCE_AMT	 = " & zPROFIT_LOSS.SUPPORT_MAINTENANCE_AMT & ", "
            SQL_Stat = SQL_Stat & "SUPPORT_MATERIALS_AMT		 = " & zPROFIT_LOSS.SUPPORT_MATERIALS_AMT & ", "
            SQL_Stat = SQL_Stat & "SUPPORT_ETC_AMT			 = " & zPROFIT_LOSS.SUPPORT_ETC_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_ORDER_AMT		    = " & zPROFIT_LOSS.SALES_ORDER_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_NEED_AMT			    = " & zPROFIT_LOSS.SALES_NEED_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_INPUT_AMT		    = " & zPROFIT_LOSS.SALES_INPUT_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_PROD_AMT			    = " & zPROFIT_LOSS.SALES_PROD_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_OUTPUT_AMT		    = " & zPROFIT_LOSS.SALES_OUTPUT_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_ACCOUNT_AMT		    = " & zPROFIT_LOSS.SALES_ACCOUNT_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_NOMAL_MI_AMT		    = " & zPROFIT_LOSS.SALES_NOMAL_MI_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_MONTH_MI_AMT		    = " & zPROFIT_LOSS.SALES_MONTH_MI_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_LONG_TERM_MI_AMT	    = " & zPROFIT_LOSS.SALES_LONG_TERM_MI_AMT & ", "
            SQL_Stat = SQL_Stat & "SALES_WORST_MI_AMT		    = " & zPROFIT_LOSS.SALES_WORST_MI_AMT & ", "
            ' UP_DATE takes the server's GETDATE(), and UP_CODE on the next line takes Pub.SAN.
            ' INS_CODE and INS_DATE are left as they were at insert time.
            SQL_Stat = SQL_Stat & "    UP_DATE      =  '' + GETDATE() + ''  , "             '변경 일시
            SQL_Stat = SQL_Stat & "    UP_CODE      = @SAN  "    '변경자 사번
            ' The WHERE clause uses the same three keys as SEARCH and DELETE, bound as parameters
            ' after NULL_ZERO has trimmed them.
            SQL_Stat = SQL_Stat & " WHERE GUBUN		 = @GUBUN "
            SQL_Stat = SQL_Stat & "   AND JDATE		 = @JDATE "
            SQL_Stat = SQL_Stat & "   AND PSEL		 = @PSEL "

            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            sqlComm.Parameters.AddWithValue("@SAN", If(CStr(Pub.SAN), ""))
            sqlComm.Parameters.AddWithValue("@GUBUN", If(zPROFIT_LOSS.GUBUN, ""))
            sqlComm.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS.JDate, ""))
            sqlComm.Parameters.AddWithValue("@PSEL", If(zPROFIT_LOSS.PSEL, ""))
            ' Returns 0 when no row has the key. For example, updating GUBUN "A", PSEL "1" on a
            ' JDATE not yet stored changes nothing and returns 0, so a caller can fall back to
            ' INSERT_PROFIT_LOSS.
            Return sqlComm.ExecuteNonQuery()
        Catch Err As Exception
            MsgBox(Err.Message, , "UPDATE_PROFIT_LOSS")
            Return -1
        End Try
    End Function

    Public Function DELETE_PROFIT_LOSS(ByVal zPROFIT_LOSS As T_PROFIT_LOSS_AREA) As Integer
        '************************************************************************
        '***  FILE명    :  DELETE_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Deletes the row matching the three key fields of zPROFIT_LOSS; every other field is
            ' ignored. There is no NULL_ZERO call here, so the keys are compared as given, without
            ' the trimming INSERT and UPDATE apply.
            Dim SQL_Stat As String
            SQL_Stat = " DELETE FROM T_PROFIT_LOSS "
            SQL_Stat = SQL_Stat & " WHERE GUBUN		 = @GUBUN "
            SQL_Stat = SQL_Stat & "   AND JDATE		 = @JDATE "
            SQL_Stat = SQL_Stat & "   AND PSEL		 = @PSEL "

            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            sqlComm.Parameters.AddWithValue("@GUBUN", If(zPROFIT_LOSS.GUBUN, ""))
            sqlComm.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS.JDate, ""))
            sqlComm.Parameters.AddWithValue("@PSEL", If(zPROFIT_LOSS.PSEL, ""))
            ' Returns the number of rows removed: 0 when the key is absent, -1 after a message box
            ' on error.
            Return sqlComm.ExecuteNonQuery()
        Catch Err As Exception
            MsgBox(Err.Message, , "DELETE_PROFIT_LOSS")
            Return -1
        End Try
    End Function

    Public Function DELETE_PROFIT_LOSS(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        '************************************************************************
        '***  FILE명    :  DELETE_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Deletes with a free-form clause and returns the rows removed, or -1 on error. As
            ' with SEARCH, Condition must carry its own WHERE.
            Dim SQL_Stat As String
            If CondUse Then
                SQL_Stat = " DELETE FROM T_PROFIT_LOSS " & Condition
            Else
                ' With CondUse False the statement has no WHERE and removes every row in
                ' T_PROFIT_LOSS.
                SQL_Stat = " DELETE FROM T_PROFIT_LOSS "
            End If
            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            Return sqlComm.ExecuteNonQuery()
        Catch Err As Exception
            MsgBox(Err.Message, , "DELETE_PROFIT_LOSS")
            Return -1
        End Try
    End Function

    '*************************************************************************************
    '***  FUNCTION IS FOR TABLE AREA CLEAR,INITIALIZE
    '*************************************************************************************

    Public Sub CLEAR_PROFIT_LOSS()
        '************************************************************************
        '***  FILE명    :  CLEAR_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Resets the shared buffer: string fields become "" and amounts become 0. Both MOVE
            ' overloads call this first, and SEARCH calls it when no row is found. NULL_ZERO puts
            ' a single space in blank strings, while this routine uses "".
            D_PROFIT_LOSS.GUBUN = ""
            D_PROFIT_LOSS.JDate = ""
            D_PROFIT_LOSS.PSEL = ""
            D_PROFIT_LOSS.SALES_AMT = 0
            D_PROFIT_LOSS.SALES_UNPAID_AMT = 0
            D_PROFIT_LOSS.SALES_IWOL_AMT = 0
            D_PROFIT_LOSS.BUY_AMT = 0
            D_PROFIT_LOSS.BUY_SALARY_AMT = 0
            D_PROFIT_LOSS.BUY_RENTAL_AMT = 0
            D_PROFIT_LOSS.BUY_MAINTENANCE_AMT = 0
            D_PROFIT_LOSS.BUY_MATERIALS_AMT = 0
            D_PROFIT_LOSS.BUY_ETC_AMT = 0
            D_PROFIT_LOSS.STOCK_INDECREASE_AMT = 0
            D_PROFIT_LOSS.INDIRECT_SALARY_AMT = 0
            D_PROFIT_LOSS.INDIRECT_RENTAL_AMT = 0
            D_PROFIT_LOSS.INDIRECT_MAINTENANCE_AMT = 0
            D_PROFIT_LOSS.INDIRECT_MATERIALS_AMT = 0
            D_PROFIT_LOSS.INDIRECT_ETC_AMT = 0
            D_PROFIT_LOSS.SUPPORT_SALARY_AMT = 0
            D_PROFIT_LOSS.SUPPORT_RENTAL_AMT = 0
            D_PROFIT_LOSS.SUPPORT_MAINTENANCE_AMT = 0
            D_PROFIT_LOSS.SUPPORT_MATERIALS_AMT = 0
            D_PROFIT_LOSS.SUPPORT_ETC_AMT = 0
            D_PROFIT_LOSS.SALES_ORDER_AMT = 0
            D_PROFIT_LOSS.SALES_NEED_AMT = 0
            D_PROFIT_LOSS.SALES_INPUT_AMT = 0
            D_PROFIT_LOSS.SALES_PROD_AMT = 0
            D_PROFIT_LOSS.SALES_OUTPUT_AMT = 0
            D_PROFIT_LOSS.SALES_ACCOUNT_AMT = 0
            D_PROFIT_LOSS.SALES_NOMAL_MI_AMT = 0
            D_PROFIT_LOSS.SALES_MONTH_MI_AMT = 0
            D_PROFIT_LOSS.SALES_LONG_TERM_MI_AMT = 0
            D_PROFIT_LOSS.SALES_WORST_MI_AMT = 0
            D_PROFIT_LOSS.INS_CODE = ""
            D_PROFIT_LOSS.INS_DATE = ""
            D_PROFIT_LOSS.UP_CODE = ""
            D_PROFIT_LOSS.UP_DATE = ""
        Catch Err As Exception
            ' Only plain assignments are made above. Any error is shown in a message box and the
            ' buffer may be left partly cleared.
            MsgBox(Err.Message, , "CLEAR_PROFIT_LOSS")

        End Try
    End Sub

    '*************************************************************************************
    '***  FUNCTION IS FOR TABLE DATA EDIT,VALIDITY CHECK
    '*************************************************************************************

    Private Sub NULL_ZERO(ByRef xPROFIT_LOSS As T_PROFIT_LOSS_AREA)
        '************************************************************************
        '***  FILE명    :  NULL_ZERO
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Normalises a record before INSERT or UPDATE. xPROFIT_LOSS is ByRef, so it changes
            ' the variable it receives, which in both callers is their own ByVal copy. The string
            ' fields lose leading and trailing spaces here.
            xPROFIT_LOSS.GUBUN = Trim(xPROFIT_LOSS.GUBUN)
            xPROFIT_LOSS.JDate = Trim(xPROFIT_LOSS.JDate)
            xPROFIT_LOSS.PSEL = Trim(xPROFIT_LOSS.PSEL)
            ' The numeric fields also go through Trim, which converts each Double to text and back
            ' to a Double when assigned.
            xPROFIT_LOSS.SALES_AMT = Trim(xPROFIT_LOSS.SALES_AMT)
            xPROFIT_LOSS.SALES_UNPAID_AMT = Trim(xPROFIT_LOSS.SALES_UNPAID_AMT)
            xPROFIT_LOSS.SALES_IWOL_AMT = Trim(xPROFIT_LOSS.SALES_IWOL_AMT)
            xPROFIT_LOSS.BUY_AMT = Trim(xPROFIT_LOSS.BUY_AMT)
            xPROFIT_LOSS.BUY_SALARY_AMT = Trim(xPROFIT_LOSS.BUY_SALARY_AMT)
            xPROFIT_LOSS.BUY_RENTAL_AMT = Trim(xPROFIT_LOSS.BUY_RENTAL_AMT)
            xPROFIT_LOSS.BUY_MAINTENANCE_AMT = Trim(xPROFIT_LOSS.BUY_MAINTENANCE_AMT)
            xPROFIT_LOSS.BUY_MATERIALS_AMT = Trim(xPROFIT_LOSS.BUY_MATERIALS_AMT)
            xPROFIT_LOSS.BUY_ETC_AMT = Trim(xPROFIT_LOSS.BUY_ETC_AMT)
            xPROFIT_LOSS.STOCK_INDECREASE_AMT = Trim(xPROFIT_LOSS.STOCK_INDECREASE_AMT)
            xPROFIT_LOSS.INDIRECT_SALARY_AMT = Trim(xPROFIT_LOSS.INDIRECT_SALARY_AMT)
            xPROFIT_LOSS.INDIRECT_RENTAL_AMT = Trim(xPROFIT_LOSS.INDIRECT_RENTAL_AMT)
            xPROFIT_LOSS.INDIRECT_MAINTENANCE_AMT = Trim(xPROFIT_LOSS.INDIRECT_MAINTENANCE_AMT)
            xPROFIT_LOSS.INDIRECT_MATERIALS_AMT = Trim(xPROFIT_LOSS.INDIRECT_MATERIALS_AMT)
            xPROFIT_LOSS.INDIRECT_ETC_AMT = Trim(xPROFIT_LOSS.INDIRECT_ETC_AMT)
            xPROFIT_LOSS.SUPPORT_SALARY_AMT = Trim(xPROFIT_LOSS.SUPPORT_SALARY_AMT)
            xPROFIT_LOSS.SUPPORT_RENTAL_AMT = Trim(xPROFIT_LOSS.SUPPORT_RENTAL_AMT)
            xPROFIT_LOSS.SUPPORT_MAINTENANCE_AMT = Trim(xPROFIT_LOSS.SUPPORT_MAINTENANCE_AMT)
            xPROFIT_LOSS.SUPPORT_MATERIALS_AMT = Trim(xPROFIT_LOSS.SUPPORT_MATERIALS_AMT)
            xPROFIT_LOSS.SUPPORT_ETC_AMT = Trim(xPROFIT_LOSS.SUPPORT_ETC_AMT)
            xPROFIT_LOSS.SALES_ORDER_AMT = Trim(xPROFIT_LOSS.SALES_ORDER_AMT)
            xPROFIT_LOSS.SALES_NEED_AMT = Trim(xPROFIT_LOSS.SALES_NEED_AMT)
            xPROFIT_LOSS.SALES_INPUT_AMT = Trim(xPROFIT_LOSS.SALES_INPUT_AMT)
            xPROFIT_LOSS.SALES_PROD_AMT = Trim(xPROFIT_LOSS.SALES_PROD_AMT)
            xPROFIT_LOSS.SALES_OUTPUT_AMT = Trim(xPROFIT_LOSS.SALES_OUTPUT_AMT)
            xPROFIT_LOSS.SALES_ACCOUNT_AMT = Trim(xPROFIT_LOSS.SALES_ACCOUNT_AMT)
            xPROFIT_LOSS.SALES_NOMAL_MI_AMT = Trim(xPROFIT_LOSS.SALES_NOMAL_MI_AMT)
            xPROFIT_LOSS.SALES_MONTH_MI_AMT = Trim(xPROFIT_LOSS.SALES_MONTH_MI_AMT)
            xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT = Trim(xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT)
            xPROFIT_LOSS.SALES_WORST_MI_AMT = Trim(xPROFIT_LOSS.SALES_WORST_MI_AMT)
            xPROFIT_LOSS.INS_CODE = Trim(xPROFIT_LOSS.INS_CODE)
            xPROFIT_LOSS.INS_DATE = Trim(xPROFIT_LOSS.INS_DATE)
            xPROFIT_LOSS.UP_CODE = Trim(xPROFIT_LOSS.UP_CODE)
            xPROFIT_LOSS.UP_DATE = Trim(xPROFIT_LOSS.UP_DATE)

            ' A key that is Nothing or only spaces becomes one space. For example, Nothing trims
            ' to "" and is then replaced by " ". That single space is what INSERT and UPDATE bind
            ' for @GUBUN.
            If Trim(xPROFIT_LOSS.GUBUN) = "" Then
                xPROFIT_LOSS.GUBUN = Space(1)
            End If
            If Trim(xPROFIT_LOSS.JDate) = "" Then
                xPROFIT_LOSS.JDate = Space(1)
            End If
            If Trim(xPROFIT_LOSS.PSEL) = "" Then
                xPROFIT_LOSS.PSEL = Space(1)
            End If
            If Trim(xPROFIT_LOSS.SALES_AMT) = "" Then
                xPROFIT_LOSS.SALES_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_UNPAID_AMT) = "" Then
                xPROFIT_LOSS.SALES_UNPAID_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_IWOL_AMT) = "" Then
                xPROFIT_LOSS.SALES_IWOL_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.BUY_AMT) = "" Then
                xPROFIT_LOSS.BUY_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.BUY_SALARY_AMT) = "" Then
                xPROFIT_LOSS.BUY_SALARY_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.BUY_RENTAL_AMT) = "" Then
                xPROFIT_LOSS.BUY_RENTAL_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.BUY_MAINTENANCE_AMT) = "" Then
                xPROFIT_LOSS.BUY_MAINTENANCE_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.BUY_MATERIALS_AMT) = "" Then
                xPROFIT_LOSS.BUY_MATERIALS_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.BUY_ETC_AMT) = "" Then
                xPROFIT_LOSS.BUY_ETC_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.STOCK_INDECREASE_AMT) = "" Then
                xPROFIT_LOSS.STOCK_INDECREASE_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.INDIRECT_SALARY_AMT) = "" Then
                xPROFIT_LOSS.INDIRECT_SALARY_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.INDIRECT_RENTAL_AMT) = "" Then
                xPROFIT_LOSS.INDIRECT_RENTAL_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.INDIRECT_MAINTENANCE_AMT) = "" Then
                xPROFIT_LOSS.INDIRECT_MAINTENANCE_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.INDIRECT_MATERIALS_AMT) = "" Then
                xPROFIT_LOSS.INDIRECT_MATERIALS_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.INDIRECT_ETC_AMT) = "" Then
                xPROFIT_LOSS.INDIRECT_ETC_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SUPPORT_SALARY_AMT) = "" Then
                xPROFIT_LOSS.SUPPORT_SALARY_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SUPPORT_RENTAL_AMT) = "" Then
                xPROFIT_LOSS.SUPPORT_RENTAL_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SUPPORT_MAINTENANCE_AMT) = "" Then
                xPROFIT_LOSS.SUPPORT_MAINTENANCE_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SUPPORT_MATERIALS_AMT) = "" Then
                xPROFIT_LOSS.SUPPORT_MATERIALS_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SUPPORT_ETC_AMT) = "" Then
                xPROFIT_LOSS.SUPPORT_ETC_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_ORDER_AMT) = "" Then
                xPROFIT_LOSS.SALES_ORDER_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_NEED_AMT) = "" Then
                xPROFIT_LOSS.SALES_NEED_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_INPUT_AMT) = "" Then
                xPROFIT_LOSS.SALES_INPUT_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_PROD_AMT) = "" Then
                xPROFIT_LOSS.SALES_PROD_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_OUTPUT_AMT) = "" Then
                xPROFIT_LOSS.SALES_OUTPUT_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_ACCOUNT_AMT) = "" Then
                xPROFIT_LOSS.SALES_ACCOUNT_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_NOMAL_MI_AMT) = "" Then
                xPROFIT_LOSS.SALES_NOMAL_MI_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_MONTH_MI_AMT) = "" Then
                xPROFIT_LOSS.SALES_MONTH_MI_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT) = "" Then
                xPROFIT_LOSS.SALES_LONG_TERM_MI_AMT = 0
            End If
            If Trim(xPROFIT_LOSS.SALES_WORST_MI_AMT) = "" Then
                xPROFIT_LOSS.SALES_WORST_MI_AMT = 0
            End If
            ' The audit fields get the same single-space fill, although INSERT and UPDATE do not
            ' send these struct values.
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
        Catch Err As Exception
            MsgBox(Err.Message, , "NULL_ZERO")

        End Try
    End Sub

    Public Sub MOVE_PROFIT_LOSS(ByVal drPROFIT_LOSS As SqlClient.SqlDataReader)
        '************************************************************************
        '***  FILE명    :  MOVE_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Copies the reader's current row into D_PROFIT_LOSS. The caller must already have
            ' called Read, as SEARCH does. Clearing first means a NULL column ends up as "" or 0
            ' instead of keeping a value from a row loaded earlier.
            CLEAR_PROFIT_LOSS()
            ' Each column is looked up by name and skipped when NULL. Trim turns the value into
            ' text, and for the amount fields that text is converted back to a Double on
            ' assignment. A column missing from the result set raises an error.
            If Not IsDBNull(drPROFIT_LOSS("GUBUN")) Then D_PROFIT_LOSS.GUBUN = Trim(drPROFIT_LOSS("GUBUN"))
            If Not IsDBNull(drPROFIT_LOSS("JDate")) Then D_PROFIT_LOSS.JDate = Trim(drPROFIT_LOSS("JDate"))
            If Not IsDBNull(drPROFIT_LOSS("PSEL")) Then D_PROFIT_LOSS.PSEL = Trim(drPROFIT_LOSS("PSEL"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_AMT")) Then D_PROFIT_LOSS.SALES_AMT = Trim(drPROFIT_LOSS("SALES_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_UNPAID_AMT")) Then D_PROFIT_LOSS.SALES_UNPAID_AMT = Trim(drPROFIT_LOSS("SALES_UNPAID_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_IWOL_AMT")) Then D_PROFIT_LOSS.SALES_IWOL_AMT = Trim(drPROFIT_LOSS("SALES_IWOL_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("BUY_AMT")) Then D_PROFIT_LOSS.BUY_AMT = Trim(drPROFIT_LOSS("BUY_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("BUY_SALARY_AMT")) Then D_PROFIT_LOSS.BUY_SALARY_AMT = Trim(drPROFIT_LOSS("BUY_SALARY_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("BUY_RENTAL_AMT")) Then D_PROFIT_LOSS.BUY_RENTAL_AMT = Trim(drPROFIT_LOSS("BUY_RENTAL_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("BUY_MAINTENANCE_AMT")) Then D_PROFIT_LOSS.BUY_MAINTENANCE_AMT = Trim(drPROFIT_LOSS("BUY_MAINTENANCE_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("BUY_MATERIALS_AMT")) Then D_PROFIT_LOSS.BUY_MATERIALS_AMT = Trim(drPROFIT_LOSS("BUY_MATERIALS_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("BUY_ETC_AMT")) Then D_PROFIT_LOSS.BUY_ETC_AMT = Trim(drPROFIT_LOSS("BUY_ETC_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("STOCK_INDECREASE_AMT")) Then D_PROFIT_LOSS.STOCK_INDECREASE_AMT = Trim(drPROFIT_LOSS("STOCK_INDECREASE_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("INDIRECT_SALARY_AMT")) Then D_PROFIT_LOSS.INDIRECT_SALARY_AMT = Trim(drPROFIT_LOSS("INDIRECT_SALARY_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("INDIRECT_RENTAL_AMT")) Then D_PROFIT_LOSS.INDIRECT_RENTAL_AMT = Trim(drPROFIT_LOSS("INDIRECT_RENTAL_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("INDIRECT_MAINTENANCE_AMT")) Then D_PROFIT_LOSS.INDIRECT_MAINTENANCE_AMT = Trim(drPROFIT_LOSS("INDIRECT_MAINTENANCE_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("INDIRECT_MATERIALS_AMT")) Then D_PROFIT_LOSS.INDIRECT_MATERIALS_AMT = Trim(drPROFIT_LOSS("INDIRECT_MATERIALS_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("INDIRECT_ETC_AMT")) Then D_PROFIT_LOSS.INDIRECT_ETC_AMT = Trim(drPROFIT_LOSS("INDIRECT_ETC_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SUPPORT_SALARY_AMT")) Then D_PROFIT_LOSS.SUPPORT_SALARY_AMT = Trim(drPROFIT_LOSS("SUPPORT_SALARY_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SUPPORT_RENTAL_AMT")) Then D_PROFIT_LOSS.SUPPORT_RENTAL_AMT = Trim(drPROFIT_LOSS("SUPPORT_RENTAL_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SUPPORT_MAINTENANCE_AMT")) Then D_PROFIT_LOSS.SUPPORT_MAINTENANCE_AMT = Trim(drPROFIT_LOSS("SUPPORT_MAINTENANCE_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SUPPORT_MATERIALS_AMT")) Then D_PROFIT_LOSS.SUPPORT_MATERIALS_AMT = Trim(drPROFIT_LOSS("SUPPORT_MATERIALS_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SUPPORT_ETC_AMT")) Then D_PROFIT_LOSS.SUPPORT_ETC_AMT = Trim(drPROFIT_LOSS("SUPPORT_ETC_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_ORDER_AMT")) Then D_PROFIT_LOSS.SALES_ORDER_AMT = Trim(drPROFIT_LOSS("SALES_ORDER_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_NEED_AMT")) Then D_PROFIT_LOSS.SALES_NEED_AMT = Trim(drPROFIT_LOSS("SALES_NEED_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_INPUT_AMT")) Then D_PROFIT_LOSS.SALES_INPUT_AMT = Trim(drPROFIT_LOSS("SALES_INPUT_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_PROD_AMT")) Then D_PROFIT_LOSS.SALES_PROD_AMT = Trim(drPROFIT_LOSS("SALES_PROD_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_OUTPUT_AMT")) Then D_PROFIT_LOSS.SALES_OUTPUT_AMT = Trim(drPROFIT_LOSS("SALES_OUTPUT_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_ACCOUNT_AMT")) Then D_PROFIT_LOSS.SALES_ACCOUNT_AMT = Trim(drPROFIT_LOSS("SALES_ACCOUNT_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_NOMAL_MI_AMT")) Then D_PROFIT_LOSS.SALES_NOMAL_MI_AMT = Trim(drPROFIT_LOSS("SALES_NOMAL_MI_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_MONTH_MI_AMT")) Then D_PROFIT_LOSS.SALES_MONTH_MI_AMT = Trim(drPROFIT_LOSS("SALES_MONTH_MI_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_LONG_TERM_MI_AMT")) Then D_PROFIT_LOSS.SALES_LONG_TERM_MI_AMT = Trim(drPROFIT_LOSS("SALES_LONG_TERM_MI_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("SALES_WORST_MI_AMT")) Then D_PROFIT_LOSS.SALES_WORST_MI_AMT = Trim(drPROFIT_LOSS("SALES_WORST_MI_AMT"))
            If Not IsDBNull(drPROFIT_LOSS("INS_CODE")) Then D_PROFIT_LOSS.INS_CODE = Trim(drPROFIT_LOSS("INS_CODE"))
            If Not IsDBNull(drPROFIT_LOSS("INS_DATE")) Then D_PROFIT_LOSS.INS_DATE = Trim(drPROFIT_LOSS("INS_DATE"))
            If Not IsDBNull(drPROFIT_LOSS("UP_CODE")) Then D_PROFIT_LOSS.UP_CODE = Trim(drPROFIT_LOSS("UP_CODE"))
            If Not IsDBNull(drPROFIT_LOSS("UP_DATE")) Then D_PROFIT_LOSS.UP_DATE = Trim(drPROFIT_LOSS("UP_DATE"))
        Catch Err As Exception
            ' An error stops the copy partway: fields already assigned keep their new values and
            ' the rest stay cleared. Unlike the other handlers, this message box has no title.
            MsgBox(Err.Message)

        End Try
    End Sub

    Public Sub MOVE_PROFIT_LOSS(ByVal rPROFIT_LOSS As DataRow)
        '************************************************************************
        '***  FILE명    :  MOVE_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Same copy as the reader overload but from a DataRow, such as a row of a DataTable
            ' filled elsewhere, so no Read call is involved. It likewise clears the buffer first.
            CLEAR_PROFIT_LOSS()
            ' The same null check, Trim and Double conversion apply. The row's table must contain
            ' every column named here, or the first missing one ends the copy in the catch.
            If Not IsDBNull(rPROFIT_LOSS("GUBUN")) Then D_PROFIT_LOSS.GUBUN = Trim(rPROFIT_LOSS("GUBUN"))
            If Not IsDBNull(rPROFIT_LOSS("JDate")) Then D_PROFIT_LOSS.JDate = Trim(rPROFIT_LOSS("JDate"))
            If Not IsDBNull(rPROFIT_LOSS("PSEL")) Then D_PROFIT_LOSS.PSEL = Trim(rPROFIT_LOSS("PSEL"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_AMT")) Then D_PROFIT_LOSS.SALES_AMT = Trim(rPROFIT_LOSS("SALES_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_UNPAID_AMT")) Then D_PROFIT_LOSS.SALES_UNPAID_AMT = Trim(rPROFIT_LOSS("SALES_UNPAID_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_IWOL_AMT")) Then D_PROFIT_LOSS.SALES_IWOL_AMT = Trim(rPROFIT_LOSS("SALES_IWOL_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("BUY_AMT")) Then D_PROFIT_LOSS.BUY_AMT = Trim(rPROFIT_LOSS("BUY_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("BUY_SALARY_AMT")) Then D_PROFIT_LOSS.BUY_SALARY_AMT = Trim(rPROFIT_LOSS("BUY_SALARY_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("BUY_RENTAL_AMT")) Then D_PROFIT_LOSS.BUY_RENTAL_AMT = Trim(rPROFIT_LOSS("BUY_RENTAL_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("BUY_MAINTENANCE_AMT")) Then D_PROFIT_LOSS.BUY_MAINTENANCE_AMT = Trim(rPROFIT_LOSS("BUY_MAINTENANCE_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("BUY_MATERIALS_AMT")) Then D_PROFIT_LOSS.BUY_MATERIALS_AMT = Trim(rPROFIT_LOSS("BUY_MATERIALS_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("BUY_ETC_AMT")) Then D_PROFIT_LOSS.BUY_ETC_AMT = Trim(rPROFIT_LOSS("BUY_ETC_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("STOCK_INDECREASE_AMT")) Then D_PROFIT_LOSS.STOCK_INDECREASE_AMT = Trim(rPROFIT_LOSS("STOCK_INDECREASE_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("INDIRECT_SALARY_AMT")) Then D_PROFIT_LOSS.INDIRECT_SALARY_AMT = Trim(rPROFIT_LOSS("INDIRECT_SALARY_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("INDIRECT_RENTAL_AMT")) Then D_PROFIT_LOSS.INDIRECT_RENTAL_AMT = Trim(rPROFIT_LOSS("INDIRECT_RENTAL_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("INDIRECT_MAINTENANCE_AMT")) Then D_PROFIT_LOSS.INDIRECT_MAINTENANCE_AMT = Trim(rPROFIT_LOSS("INDIRECT_MAINTENANCE_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("INDIRECT_MATERIALS_AMT")) Then D_PROFIT_LOSS.INDIRECT_MATERIALS_AMT = Trim(rPROFIT_LOSS("INDIRECT_MATERIALS_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("INDIRECT_ETC_AMT")) Then D_PROFIT_LOSS.INDIRECT_ETC_AMT = Trim(rPROFIT_LOSS("INDIRECT_ETC_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SUPPORT_SALARY_AMT")) Then D_PROFIT_LOSS.SUPPORT_SALARY_AMT = Trim(rPROFIT_LOSS("SUPPORT_SALARY_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SUPPORT_RENTAL_AMT")) Then D_PROFIT_LOSS.SUPPORT_RENTAL_AMT = Trim(rPROFIT_LOSS("SUPPORT_RENTAL_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SUPPORT_MAINTENANCE_AMT")) Then D_PROFIT_LOSS.SUPPORT_MAINTENANCE_AMT = Trim(rPROFIT_LOSS("SUPPORT_MAINTENANCE_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SUPPORT_MATERIALS_AMT")) Then D_PROFIT_LOSS.SUPPORT_MATERIALS_AMT = Trim(rPROFIT_LOSS("SUPPORT_MATERIALS_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SUPPORT_ETC_AMT")) Then D_PROFIT_LOSS.SUPPORT_ETC_AMT = Trim(rPROFIT_LOSS("SUPPORT_ETC_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_ORDER_AMT")) Then D_PROFIT_LOSS.SALES_ORDER_AMT = Trim(rPROFIT_LOSS("SALES_ORDER_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_NEED_AMT")) Then D_PROFIT_LOSS.SALES_NEED_AMT = Trim(rPROFIT_LOSS("SALES_NEED_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_INPUT_AMT")) Then D_PROFIT_LOSS.SALES_INPUT_AMT = Trim(rPROFIT_LOSS("SALES_INPUT_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_PROD_AMT")) Then D_PROFIT_LOSS.SALES_PROD_AMT = Trim(rPROFIT_LOSS("SALES_PROD_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_OUTPUT_AMT")) Then D_PROFIT_LOSS.SALES_OUTPUT_AMT = Trim(rPROFIT_LOSS("SALES_OUTPUT_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_ACCOUNT_AMT")) Then D_PROFIT_LOSS.SALES_ACCOUNT_AMT = Trim(rPROFIT_LOSS("SALES_ACCOUNT_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_NOMAL_MI_AMT")) Then D_PROFIT_LOSS.SALES_NOMAL_MI_AMT = Trim(rPROFIT_LOSS("SALES_NOMAL_MI_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_MONTH_MI_AMT")) Then D_PROFIT_LOSS.SALES_MONTH_MI_AMT = Trim(rPROFIT_LOSS("SALES_MONTH_MI_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_LONG_TERM_MI_AMT")) Then D_PROFIT_LOSS.SALES_LONG_TERM_MI_AMT = Trim(rPROFIT_LOSS("SALES_LONG_TERM_MI_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("SALES_WORST_MI_AMT")) Then D_PROFIT_LOSS.SALES_WORST_MI_AMT = Trim(rPROFIT_LOSS("SALES_WORST_MI_AMT"))
            If Not IsDBNull(rPROFIT_LOSS("INS_CODE")) Then D_PROFIT_LOSS.INS_CODE = Trim(rPROFIT_LOSS("INS_CODE"))
            If Not IsDBNull(rPROFIT_LOSS("INS_DATE")) Then D_PROFIT_LOSS.INS_DATE = Trim(rPROFIT_LOSS("INS_DATE"))
            If Not IsDBNull(rPROFIT_LOSS("UP_CODE")) Then D_PROFIT_LOSS.UP_CODE = Trim(rPROFIT_LOSS("UP_CODE"))
            If Not IsDBNull(rPROFIT_LOSS("UP_DATE")) Then D_PROFIT_LOSS.UP_DATE = Trim(rPROFIT_LOSS("UP_DATE"))
        Catch Err As Exception
            ' A failure leaves the buffer partly filled, exactly as in the reader overload.
            MsgBox(Err.Message, , "MOVE_PROFIT_LOSS")

        End Try
    End Sub

    '*************************************************************************************
    '***  FUNCTION IS FOR SQL AGGREGATE FUNCTIONS
    '*************************************************************************************

    Public Function COUNT_PROFIT_LOSS(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        '************************************************************************
        '***  FILE명    :  COUNT_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Returns the number of rows matching Condition, or -1 after a message box on error. A
            ' real count is never negative, so -1 unambiguously means failure.
            Dim SQL_Stat As String
            If CondUse Then
                ' Condition is appended verbatim and needs its own WHERE. COUNT(*) yields 0 rather
                ' than NULL on an empty match, so the result is 0 when nothing matches.
                SQL_Stat = " SELECT ISNULL(COUNT(*), 0) FROM T_PROFIT_LOSS " & Condition
            Else
                SQL_Stat = " SELECT ISNULL(COUNT(*), 0) FROM T_PROFIT_LOSS "
            End If
            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            ' ExecuteScalar runs here for the null check and again on the assignment below, so the
            ' query executes twice and the value returned comes from the second run.
            If IsDBNull(sqlComm.ExecuteScalar) = True Then
                COUNT_PROFIT_LOSS = -1
            Else
                COUNT_PROFIT_LOSS = sqlComm.ExecuteScalar()
            End If
        Catch Err As Exception
            MsgBox(Err.Message, , "COUNT_PROFIT_LOSS")
            Return -1
        End Try
    End Function

    Public Function MAX_PROFIT_LOSS(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        '************************************************************************
        '***  FILE명    :  MAX_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Returns the largest value of Field over the rows chosen by Condition, typed as
            ' Object because Field can be any column. It returns "0" when no row qualifies.
            Dim SQL_Stat As String
            ' Field and Condition are both inserted as written. For example, Field "SALES_AMT"
            ' with Condition " WHERE GUBUN = 'A'" gives the largest SALES_AMT for that GUBUN. The
            ' '0' fallback must convert to the column's type; for a numeric column the server
            ' returns 0.
            SQL_Stat = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PROFIT_LOSS " & Condition
            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            ' As in COUNT, the query runs once for this check and again for the value.
            If IsDBNull(sqlComm.ExecuteScalar) = True Then
                MAX_PROFIT_LOSS = "0"
            Else
                MAX_PROFIT_LOSS = sqlComm.ExecuteScalar()
            End If
        Catch Err As Exception
            MsgBox(Err.Message, , "MAX_PROFIT_LOSS")
            ' After the message box the exception is rethrown, so callers of MAX must handle
            ' errors themselves, unlike the other helpers here.
            Throw
        End Try
    End Function

    Public Function MIN_PROFIT_LOSS(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        '************************************************************************
        '***  FILE명    :  MIN_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Returns the smallest value of Field over the rows chosen by Condition, with the same
            ' verbatim insertion of Field and Condition and the same '0' fallback as MAX.
            Dim SQL_Stat As String
            SQL_Stat = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PROFIT_LOSS " & Condition
            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            If IsDBNull(sqlComm.ExecuteScalar) = True Then
                MIN_PROFIT_LOSS = "0"
            Else
                MIN_PROFIT_LOSS = sqlComm.ExecuteScalar()
            End If
        Catch Err As Exception
            MsgBox(Err.Message, , "MIN_PROFIT_LOSS")
            ' On error it returns "0" after the message box, so a caller cannot tell a failure
            ' from a true minimum of 0.
            Return "0"
        End Try
    End Function

    Public Function SUM_PROFIT_LOSS(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        '************************************************************************
        '***  FILE명    :  SUM_PROFIT_LOSS
        '***  TABLE명   :  PROFIT_LOSS
        '***  개정이력  : 2010/06/17
        '************************************************************************
        Try
            ' Returns the total of Field over the rows chosen by Condition, as a Double.
            Dim SQL_Stat As String
            ' For example, rows with SALES_AMT 100 and 250 give 350. When no row matches, SUM is
            ' NULL and ISNULL turns it into 0.
            SQL_Stat = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PROFIT_LOSS " & Condition
            Dim sqlComm As SqlClient.SqlCommand = New SqlClient.SqlCommand(SQL_Stat, cn)
            If IsDBNull(sqlComm.ExecuteScalar) = True Then
                SUM_PROFIT_LOSS = 0
            Else
                ' The scalar, which is executed a second time here, is converted to Double on
                ' assignment to the function name.
                SUM_PROFIT_LOSS = sqlComm.ExecuteScalar()
            End If
        Catch Err As Exception
            MsgBox(Err.Message, , "SUM_PROFIT_LOSS")
            ' On error it returns 0 after the message box, the same value as an empty sum.
            Return 0
        End Try
    End Function

End Module
