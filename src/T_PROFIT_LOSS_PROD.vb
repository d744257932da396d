Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Module T_PROFIT_LOSS_PROD

    ''' <summary>
    ''' Holds one table row in memory. JDATE is the key that every single-row search, update and
    ''' delete matches on. Each cost category is a _WGT/_AMT pair of Doubles. The last four strings
    ''' are audit columns that the insert and update statements fill on the server side rather than
    ''' from this structure.
    ''' </summary>
    Structure T_PROFIT_LOSS_PROD_AREA
        Dim JDATE As String '조회일자    
        ''' <summary>
        ''' The Double fields are written into SQL as literal text and read back by converting
        ''' column values through strings. Changing one of them to another type therefore affects
        ''' insert, update, both MOVE routines, CLEAR and NULL_ZERO together.
        ''' </summary>
        Dim BOILER_WGT As Double
        Dim BOILER_AMT As Double
        Dim WASTEWATER_WGT As Double
        Dim WASTEWATER_AMT As Double
        Dim INDUSTRIALWATER_WGT As Double
        Dim INDUSTRIALWATER_AMT As Double
        Dim ELECTRIC_WGT As Double
        Dim ELECTRIC_AMT As Double
        Dim DYE_WGT As Double
        Dim DYE_AMT As Double
        Dim RECIPE_WGT As Double
        Dim RECIPE_AMT As Double
        Dim COMPONENT_WGT As Double
        Dim COMPONENT_AMT As Double
        Dim CONSUMABLES_WGT As Double
        Dim CONSUMABLES_AMT As Double
        Dim DOMESTIC_EMPLOYEE_WGT As Double
        Dim DOMESTIC_EMPLOYEE_AMT As Double
        Dim FOREIGN_EMPLOYEE_WGT As Double
        Dim FOREIGN_EMPLOYEE_AMT As Double
        ''' <summary>
        ''' ETC_AMT is the only amount without a matching weight. Insert and update both list it
        ''' just before the audit columns, so a new field has to go into each list in the same
        ''' position.
        ''' </summary>
        Dim ETC_AMT As Double
        Dim INS_CODE As String '입력자ID         
        Dim INS_DATE As String '입력일         
        Dim UP_CODE As String '수정자ID         
        Dim UP_DATE As String '수정일         
    End Structure

    ''' <summary>
    ''' Module-wide buffer shared by every caller. Both searches and both MOVE routines overwrite it
    ''' and CLEAR resets it. Insert, update and delete never read it; they work on the structure
    ''' passed to them instead.
    ''' </summary>
    Public D_PROFIT_LOSS_PROD As T_PROFIT_LOSS_PROD_AREA


    ''' <summary>
    ''' 데이터를 조회한다.
    ''' </summary>
    ''' <param name="JDATE">[String]</param>
    ''' <returns>Boolean</returns>
    Public Function SEARCH_PROFIT_LOSS_PROD(ByVal JDATE As String) As Boolean
        ' Loads the first row whose JDATE equals the argument into D_PROFIT_LOSS_PROD and returns
        ' True. With no match the buffer is cleared and False is returned. A database error is
        ' shown in a message box and also gives False, so False alone does not tell an empty
        ' result from a failure.
        Try

            Dim mySql As String = " SELECT * FROM T_PROFIT_LOSS_PROD "
            mySql = mySql & "   WHERE JDATE		 = @JDATE "

            Dim Command As New SqlCommand(mySql, cn)
            ' A Nothing date is replaced by an empty string so the parameter is always sent with a
            ' value. An empty date then simply matches no stored key and the method returns False.
            Command.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            ' The Using block disposes the reader on every path, including the early returns
            ' inside it.
            Using myReader As SqlDataReader = Command.ExecuteReader

            ' HasRows is checked before Read so that an empty result clears the buffer instead of
            ' leaving values from an earlier search in it.
            If myReader.HasRows = False Then
                Call CLEAR_PROFIT_LOSS_PROD()
                myReader.Close()

                Return False

            Else

                ' Only the first row is read, even if several rows share the JDATE. Any further
                ' rows are discarded when the reader closes.
                myReader.Read()
                Call MOVE_PROFIT_LOSS_PROD(myReader)
                ' Closing the reader before returning frees the connection for the next command,
                ' because a SqlConnection allows only one open data reader at a time unless
                ' multiple active result sets are enabled.
                myReader.Close()

                Return True

            End If
            End Using

        Catch ex As Exception
            ' The message box is titled with the method name. The method then returns the same
            ' False as the no-row case.
            MsgBox(ex.Message, , "SEARCH_PROFIT_LOSS_PROD")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 데이터를 조회한다.
    ''' </summary>
    ''' <param name="CondUse">조건문 사용여부</param>
    ''' <param name="Condition">조건문</param>
    ''' <returns>Boolean</returns>
    Public Function SEARCH_PROFIT_LOSS_PROD(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        ' Follows the same result contract as the date search, but the filter is text supplied by
        ' the caller. When several rows match, only the first one the server returns is loaded, so
        ' a Condition that needs a particular row has to include its own ORDER BY.
        Try

            Dim mySql As String
            ' Condition is appended verbatim after a trailing space, so it must carry its own
            ' keyword. For example, " WHERE ETC_AMT > 0 ORDER BY JDATE DESC" yields "SELECT * FROM
            ' T_PROFIT_LOSS_PROD  WHERE ETC_AMT > 0 ORDER BY JDATE DESC". When CondUse is False
            ' the Condition argument is ignored.
            If CondUse = True Then
                mySql = " SELECT * FROM T_PROFIT_LOSS_PROD " & Condition
            Else
                mySql = " SELECT * FROM T_PROFIT_LOSS_PROD "
            End If

            ' No parameters are added to this command, so the Condition text cannot use
            ' @-placeholders. Any value it compares against has to be written into the text
            ' itself.
            Dim Command As New SqlCommand(mySql, cn)
            Using myReader As SqlDataReader = Command.ExecuteReader

            ' An empty result clears the shared buffer and returns False, exactly as in the date
            ' search.
            If myReader.HasRows = False Then
                Call CLEAR_PROFIT_LOSS_PROD()
                myReader.Close()

                Return False

            Else

                myReader.Read()
                Call MOVE_PROFIT_LOSS_PROD(myReader)
                myReader.Close()

                Return True

            End If
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_PROFIT_LOSS_PROD")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 데이터를 입력한다.
    ''' </summary>
    ''' <param name="zPROFIT_LOSS_PROD"></param>
    ''' <returns>Integer</returns>
    Public Function INSERT_PROFIT_LOSS_PROD(ByVal zPROFIT_LOSS_PROD As T_PROFIT_LOSS_PROD_AREA) As Integer
        ' Inserts one row built from the passed structure and returns the affected row count, 1 on
        ' success. On any error it shows a message box and returns -1, so only 1 means the row was
        ' written.
        Try

            ' The structure arrives ByVal, so NULL_ZERO's ByRef changes reach only this local copy
            ' and never the caller's variable.
            Call NULL_ZERO(zPROFIT_LOSS_PROD)

            Dim mySql As String

            ' The column list and the VALUES list below must stay in the same order and have the
            ' same count, 24 entries each. Adding a field means editing both lists and the
            ' structure.
            mySql = " INSERT INTO T_PROFIT_LOSS_PROD "

            mySql = mySql & " ( "
            mySql = mySql & "JDATE							 "
            mySql = mySql & ",BOILER_WGT					 "
            mySql = mySql & ",BOILER_AMT					 "
            mySql = mySql & ",WASTEWATER_WGT				 "
            mySql = mySql & ",WASTEWATER_AMT				 "
            mySql = mySql & ",INDUSTRIALWATER_WGT			 "
            mySql = mySql & ",INDUSTRIALWATER_AMT			 "
            mySql = mySql & ",ELECTRIC_WGT					 "
            mySql = mySql & ",ELECTRIC_AMT					 "
            mySql = mySql & ",DYE_WGT						 "
            mySql = mySql & ",DYE_AMT						 "
            mySql = mySql & ",RECIPE_WGT					 "
            mySql = mySql & ",RECIPE_AMT					 "
            mySql = mySql & ",COMPONENT_WGT					 "
            mySql = mySql & ",COMPONENT_AMT					 "
            mySql = mySql & ",CONSUMABLES_WGT				 "
            mySql = mySql & ",CONSUMABLES_AMT				 "
            mySql = mySql & ",DOMESTIC_EMPLOYEE_WGT			 "
            mySql = mySql & ",DOMESTIC_EMPLOYEE_AMT			 "
            mySql = mySql & ",FOREIGN_EMPLOYEE_WGT			 "
            mySql = mySql & ",FOREIGN_EMPLOYEE_AMT			 "
            mySql = mySql & ",ETC_AMT			 "
            ' INS_CODE and INS_DATE take their values from Pub.SAN and the server clock, not from
            ' the structure. UP_CODE and UP_DATE are not listed, so the insert leaves them out.
            mySql = mySql & ",INS_CODE			 "
            mySql = mySql & ",INS_DATE			 "

            mySql = mySql & " ) VALUES ( "

            ' JDATE goes in as a parameter, while the numeric fields that follow are pasted into
            ' the statement as text.
            mySql = mySql & " @JDATE, "
            ' The & operator turns each Double into text, which is pasted in as a numeric literal.
            ' For example, a BOILER_WGT of 12.5 adds " 12.5, " to the statement.
            mySql = mySql & " " & zPROFIT_LOSS_PROD.BOILER_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.BOILER_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.WASTEWATER_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.WASTEWATER_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.INDUSTRIALWATER_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.INDUSTRIALWATER_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.ELECTRIC_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.ELECTRIC_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.DYE_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.DYE_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.RECIPE_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.RECIPE_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.COMPONENT_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.COMPONENT_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.CONSUMABLES_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.CONSUMABLES_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT & ", "
            mySql = mySql & " " & zPROFIT_LOSS_PROD.ETC_AMT & ", "
            ' @SAN carries Pub.SAN, with Nothing mapped to an empty string in the same way as
            ' @JDATE.
            mySql = mySql & "  @SAN, "
            ' The insert time comes from GETDATE() on the database server, so it follows the
            ' server clock rather than the client's.
            mySql = mySql & "   '' + GETDATE() + ''  "

            mySql = mySql & " ) "

            Dim myCommand As New SqlCommand(mySql, cn)
            myCommand.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS_PROD.JDATE, ""))
            myCommand.Parameters.AddWithValue("@SAN", If(Pub.SAN, ""))
            ' ExecuteNonQuery returns the number of rows the statement affected.
            Dim retValue As Integer = myCommand.ExecuteNonQuery

            Return retValue

        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_PROFIT_LOSS_PROD")
            ' -1 marks an error and keeps it distinct from a statement that affected 0 rows.
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' 데이터를 수정한다.
    ''' </summary>
    ''' <param name="zPROFIT_LOSS_PROD"></param>
    ''' <returns>Integer</returns>
    Public Function UPDATE_PROFIT_LOSS_PROD(ByVal zPROFIT_LOSS_PROD As T_PROFIT_LOSS_PROD_AREA) As Integer
        ' Overwrites every value column of the row whose JDATE matches and stamps UP_CODE and
        ' UP_DATE. It returns the affected count: 0 means no row had that JDATE and nothing was
        ' inserted in its place, and -1 means an error that has already been shown to the user.
        Try

            ' As in insert, only the local ByVal copy is normalised.
            Call NULL_ZERO(zPROFIT_LOSS_PROD)

            Dim mySql As String

            mySql = " UPDATE T_PROFIT_LOSS_PROD SET "

            ' JDATE is set to the same @JDATE value the WHERE clause matches, so this method never
            ' changes a row's key. Moving a row to another date takes a delete followed by an
            ' insert.
            mySql = mySql & "JDATE = @JDATE, "
            ' Values are pasted in the same way as in insert. For example, a BOILER_AMT of 3000
            ' produces "BOILER_AMT = 3000, ".
            mySql = mySql & "BOILER_WGT	      = " & zPROFIT_LOSS_PROD.BOILER_WGT & ", "
            mySql = mySql & "BOILER_AMT = " & zPROFIT_LOSS_PROD.BOILER_AMT & ", "
            mySql = mySql & "WASTEWATER_WGT	      = " & zPROFIT_LOSS_PROD.WASTEWATER_WGT & ", "
            mySql = mySql & "WASTEWATER_AMT = " & zPROFIT_LOSS_PROD.WASTEWATER_AMT & ", "
            mySql = mySql & "INDUSTRIALWATER_WGT	      = " & zPROFIT_LOSS_PROD.INDUSTRIALWATER_WGT & ", "
            mySql = mySql & "INDUSTRIALWATER_AMT = " & zPROFIT_LOSS_PROD.INDUSTRIALWATER_AMT & ", "
            mySql = mySql & "ELECTRIC_WGT	      = " & zPROFIT_LOSS_PROD.ELECTRIC_WGT & ", "
            mySql = mySql & "ELECTRIC_AMT = " & zPROFIT_LOSS_PROD.ELECTRIC_AMT & ", "
            mySql = mySql & "DYE_WGT	      = " & zPROFIT_LOSS_PROD.DYE_WGT & ", "
            mySql = mySql & "DYE_AMT = " & zPROFIT_LOSS_PROD.DYE_AMT & ", "
            mySql = mySql & "RECIPE_WGT	      = " & zPROFIT_LOSS_PROD.RECIPE_WGT & ", "
            mySql = mySql & "RECIPE_AMT = " & zPROFIT_LOSS_PROD.RECIPE_AMT & ", "
            mySql = mySql & "COMPONENT_WGT	      = " & zPROFIT_LOSS_PROD.COMPONENT_WGT & ", "
            mySql = mySql & "COMPONENT_AMT = " & zPROFIT_LOSS_PROD.COMPONENT_AMT & ", "
            mySql = mySql & "CONSUMABLES_WGT	      = " & zPROFIT_LOSS_PROD.CONSUMABLES_WGT & ", "
            mySql = mySql & "CONSUMABLES_AMT = " & zPROFIT_LOSS_PROD.CONSUMABLES_AMT & ", "
            mySql = mySql & "DOMESTIC_EMPLOYEE_WGT	      = " & zPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT & ", "
            mySql = mySql & "DOMESTIC_EMPLOYEE_AMT = " & zPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT & ", "
            mySql = mySql & "FOREIGN_EMPLOYEE_WGT	      = " & zPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT & ", "
            mySql = mySql & "FOREIGN_EMPLOYEE_AMT = " & zPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT & ", "
            mySql = mySql & "ETC_AMT = " & zPROFIT_LOSS_PROD.ETC_AMT & ", "
            ' UP_DATE comes from the server clock. INS_CODE and INS_DATE are absent from the SET
            ' list, so the row keeps its original creation stamp.
            mySql = mySql & "UP_DATE      =  '' + GETDATE() + ''  , "
            mySql = mySql & "UP_CODE      = @SAN  "

            ' Only the key match limits the update. A JDATE with no stored row affects nothing,
            ' and the method returns 0.
            mySql = mySql & " WHERE JDATE		 = @JDATE "

            Dim myCommand As New SqlCommand(mySql, cn)
            myCommand.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS_PROD.JDATE, ""))
            myCommand.Parameters.AddWithValue("@SAN", If(Pub.SAN, ""))
            ' The row count tells the caller whether the key existed.
            Dim retValue As Integer = myCommand.ExecuteNonQuery

            Return retValue

        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_PROFIT_LOSS_PROD")
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' 데이터를 삭제한다.
    ''' </summary>
    ''' <param name="zPROFIT_LOSS_PROD"></param>
    ''' <returns>Integer</returns>
    Public Function DELETE_PROFIT_LOSS_PROD(ByVal zPROFIT_LOSS_PROD As T_PROFIT_LOSS_PROD_AREA) As Integer
        ' Removes the rows whose JDATE matches. Only JDATE is read from the structure, so its
        ' other fields can be left unset. It returns the affected count: 0 if nothing matched, -1
        ' on error.
        Try

            Dim mySql As String

            mySql = " DELETE FROM T_PROFIT_LOSS_PROD "

            mySql = mySql & " WHERE JDATE		 = @JDATE "

            Dim myCommand As New SqlCommand(mySql, cn)
            ' Nothing becomes an empty string, as in the other key-based statements.
            myCommand.Parameters.AddWithValue("@JDATE", If(zPROFIT_LOSS_PROD.JDATE, ""))
            Dim retValue As Integer = myCommand.ExecuteNonQuery

            Return retValue

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_PROFIT_LOSS_PROD")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' 데이터를 삭제한다.
    ''' </summary>
    ''' <param name="CondUse">조건문 사용여부</param>
    ''' <param name="Condition">조건문</param>
    ''' <returns>Integer</returns>
    Public Function DELETE_PROFIT_LOSS_PROD(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        ' Deletes by a caller-built filter and returns the affected count, or -1 on error after a
        ' message box.
        Try

            Dim mySql As String
            ' With CondUse True the Condition is appended verbatim, as in the conditional search.
            ' For example, " WHERE ETC_AMT = 0" removes only the rows with a zero ETC_AMT.
            If CondUse = True Then
                mySql = " DELETE FROM T_PROFIT_LOSS_PROD " & Condition
            Else
                ' With CondUse False the statement has no WHERE clause and removes every row in
                ' the table.
                mySql = " DELETE FROM T_PROFIT_LOSS_PROD "
            End If

            Dim myCommand As New SqlCommand(mySql, cn)
            ' The count reports how many rows went, for example 0 when the condition matched none.
            Dim retValue As Integer = myCommand.ExecuteNonQuery

            Return retValue

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_PROFIT_LOSS_PROD")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' 변수를 클리어한다. 
    ''' </summary>
    Public Sub CLEAR_PROFIT_LOSS_PROD()
        ' Resets the shared buffer, setting strings to "" and numbers to 0. The searches call it
        ' on an empty result and both MOVE routines call it first, so a DBNull column ends up ""
        ' or 0 in the buffer.
        Try
            D_PROFIT_LOSS_PROD.JDATE = ""
            D_PROFIT_LOSS_PROD.BOILER_WGT = 0
            D_PROFIT_LOSS_PROD.BOILER_AMT = 0
            D_PROFIT_LOSS_PROD.WASTEWATER_WGT = 0
            D_PROFIT_LOSS_PROD.WASTEWATER_AMT = 0
            D_PROFIT_LOSS_PROD.INDUSTRIALWATER_WGT = 0
            D_PROFIT_LOSS_PROD.INDUSTRIALWATER_AMT = 0
            D_PROFIT_LOSS_PROD.ELECTRIC_WGT = 0
            D_PROFIT_LOSS_PROD.ELECTRIC_AMT = 0
            D_PROFIT_LOSS_PROD.DYE_WGT = 0
            D_PROFIT_LOSS_PROD.DYE_AMT = 0
            D_PROFIT_LOSS_PROD.RECIPE_WGT = 0
            D_PROFIT_LOSS_PROD.RECIPE_AMT = 0
            D_PROFIT_LOSS_PROD.COMPONENT_WGT = 0
            D_PROFIT_LOSS_PROD.COMPONENT_AMT = 0
            D_PROFIT_LOSS_PROD.CONSUMABLES_WGT = 0
            D_PROFIT_LOSS_PROD.CONSUMABLES_AMT = 0
            D_PROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT = 0
            D_PROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT = 0
            D_PROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT = 0
            D_PROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT = 0
            D_PROFIT_LOSS_PROD.ETC_AMT = 0
            D_PROFIT_LOSS_PROD.INS_CODE = ""
            D_PROFIT_LOSS_PROD.INS_DATE = ""
            D_PROFIT_LOSS_PROD.UP_CODE = ""
            D_PROFIT_LOSS_PROD.UP_DATE = ""
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_PROFIT_LOSS_PROD")
        End Try
    End Sub

    ''' <summary>
    ''' 스트럭쳐 값에 널 값이 들어왔을 경우 스페이스나 0으로 바꾸어준다.
    ''' </summary>
    ''' <param name="xPROFIT_LOSS_PROD"></param>
    Private Sub NULL_ZERO(ByRef xPROFIT_LOSS_PROD As T_PROFIT_LOSS_PROD_AREA)
        ' Normalises the copy handed to insert and update. Strings lose surrounding spaces, and
        ' any string that is blank after trimming becomes a single space.
        Try


            ' The trimmed JDATE is the value later sent as @JDATE, so a key typed with surrounding
            ' spaces is matched without them.
            xPROFIT_LOSS_PROD.JDATE = Trim(xPROFIT_LOSS_PROD.JDATE)
            ' Under Option Strict Off, Trim on a Double converts it to its string form, and the
            ' assignment converts that back to Double. A value such as 12.5 therefore comes back
            ' as 12.5.
            xPROFIT_LOSS_PROD.BOILER_WGT = Trim(xPROFIT_LOSS_PROD.BOILER_WGT)
            xPROFIT_LOSS_PROD.BOILER_AMT = Trim(xPROFIT_LOSS_PROD.BOILER_AMT)
            xPROFIT_LOSS_PROD.WASTEWATER_WGT = Trim(xPROFIT_LOSS_PROD.WASTEWATER_WGT)
            xPROFIT_LOSS_PROD.WASTEWATER_AMT = Trim(xPROFIT_LOSS_PROD.WASTEWATER_AMT)
            xPROFIT_LOSS_PROD.INDUSTRIALWATER_WGT = Trim(xPROFIT_LOSS_PROD.INDUSTRIALWATER_WGT)
            xPROFIT_LOSS_PROD.INDUSTRIALWATER_AMT = Trim(xPROFIT_LOSS_PROD.INDUSTRIALWATER_AMT)
            xPROFIT_LOSS_PROD.ELECTRIC_WGT = Trim(xPROFIT_LOSS_PROD.ELECTRIC_WGT)
            xPROFIT_LOSS_PROD.ELECTRIC_AMT = Trim(xPROFIT_LOSS_PROD.ELECTRIC_AMT)
            xPROFIT_LOSS_PROD.DYE_WGT = Trim(xPROFIT_LOSS_PROD.DYE_WGT)
            xPROFIT_LOSS_PROD.DYE_AMT = Trim(xPROFIT_LOSS_PROD.DYE_AMT)
            xPROFIT_LOSS_PROD.RECIPE_WGT = Trim(xPROFIT_LOSS_PROD.RECIPE_WGT)
            xPROFIT_LOSS_PROD.RECIPE_AMT = Trim(xPROFIT_LOSS_PROD.RECIPE_AMT)
            xPROFIT_LOSS_PROD.COMPONENT_WGT = Trim(xPROFIT_LOSS_PROD.COMPONENT_WGT)
            xPROFIT_LOSS_PROD.COMPONENT_AMT = Trim(xPROFIT_LOSS_PROD.COMPONENT_AMT)
            xPROFIT_LOSS_PROD.CONSUMABLES_WGT = Trim(xPROFIT_LOSS_PROD.CONSUMABLES_WGT)
            xPROFIT_LOSS_PROD.CONSUMABLES_AMT = Trim(xPROFIT_LOSS_PROD.CONSUMABLES_AMT)
            xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT = Trim(xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT)
            xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT = Trim(xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT)
            xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT = Trim(xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT)
            xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT = Trim(xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT)
            xPROFIT_LOSS_PROD.ETC_AMT = Trim(xPROFIT_LOSS_PROD.ETC_AMT)
            xPROFIT_LOSS_PROD.INS_CODE = Trim(xPROFIT_LOSS_PROD.INS_CODE)
            xPROFIT_LOSS_PROD.INS_DATE = Trim(xPROFIT_LOSS_PROD.INS_DATE)
            xPROFIT_LOSS_PROD.UP_CODE = Trim(xPROFIT_LOSS_PROD.UP_CODE)
            xPROFIT_LOSS_PROD.UP_DATE = Trim(xPROFIT_LOSS_PROD.UP_DATE)

            ' A blank JDATE becomes a single space, so @JDATE then carries one space rather than
            ' an empty string.
            If Trim(xPROFIT_LOSS_PROD.JDATE) = "" Then xPROFIT_LOSS_PROD.JDATE = Space(1)
            If Trim(xPROFIT_LOSS_PROD.BOILER_WGT) = "" Then xPROFIT_LOSS_PROD.BOILER_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.BOILER_AMT) = "" Then xPROFIT_LOSS_PROD.BOILER_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.WASTEWATER_WGT) = "" Then xPROFIT_LOSS_PROD.WASTEWATER_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.WASTEWATER_AMT) = "" Then xPROFIT_LOSS_PROD.WASTEWATER_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.INDUSTRIALWATER_WGT) = "" Then xPROFIT_LOSS_PROD.INDUSTRIALWATER_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.INDUSTRIALWATER_AMT) = "" Then xPROFIT_LOSS_PROD.INDUSTRIALWATER_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.ELECTRIC_WGT) = "" Then xPROFIT_LOSS_PROD.ELECTRIC_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.ELECTRIC_AMT) = "" Then xPROFIT_LOSS_PROD.ELECTRIC_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.DYE_WGT) = "" Then xPROFIT_LOSS_PROD.DYE_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.DYE_AMT) = "" Then xPROFIT_LOSS_PROD.DYE_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.RECIPE_WGT) = "" Then xPROFIT_LOSS_PROD.RECIPE_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.RECIPE_AMT) = "" Then xPROFIT_LOSS_PROD.RECIPE_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.COMPONENT_WGT) = "" Then xPROFIT_LOSS_PROD.COMPONENT_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.COMPONENT_AMT) = "" Then xPROFIT_LOSS_PROD.COMPONENT_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.CONSUMABLES_WGT) = "" Then xPROFIT_LOSS_PROD.CONSUMABLES_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.CONSUMABLES_AMT) = "" Then xPROFIT_LOSS_PROD.CONSUMABLES_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT) = "" Then xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT) = "" Then xPROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT) = "" Then xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT = 0
            If Trim(xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT) = "" Then xPROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.ETC_AMT) = "" Then xPROFIT_LOSS_PROD.ETC_AMT = 0
            If Trim(xPROFIT_LOSS_PROD.INS_CODE) = "" Then xPROFIT_LOSS_PROD.INS_CODE = Space(1)
            If Trim(xPROFIT_LOSS_PROD.INS_DATE) = "" Then xPROFIT_LOSS_PROD.INS_DATE = Space(1)
            If Trim(xPROFIT_LOSS_PROD.UP_CODE) = "" Then xPROFIT_LOSS_PROD.UP_CODE = Space(1)
            If Trim(xPROFIT_LOSS_PROD.UP_DATE) = "" Then xPROFIT_LOSS_PROD.UP_DATE = Space(1)

        Catch ex As Exception
            ' The error is shown but not rethrown, so insert or update goes on with whatever
            ' normalisation finished before the failure.
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' 변수에 데이터를 옮긴다.
    ''' </summary>
    ''' <param name="drPROFIT_LOSS_PROD"></param>
    Public Sub MOVE_PROFIT_LOSS_PROD(ByVal drPROFIT_LOSS_PROD As SqlDataReader)
        ' Copies the current row of a reader that the caller has already advanced with Read, as
        ' the searches do. The result must contain all 26 columns, for example from SELECT *. A
        ' missing column name makes Item throw, the message box appears, and the buffer stays
        ' partly filled.
        Try

            ' Clearing first means a DBNull column falls back to "" or 0 instead of keeping a
            ' value from a previous row.
            Call CLEAR_PROFIT_LOSS_PROD()

            If IsDBNull(drPROFIT_LOSS_PROD.Item("JDATE")) = False Then
                ' Trim removes surrounding spaces from the stored key before it reaches the
                ' buffer.
                D_PROFIT_LOSS_PROD.JDATE = Trim(CType(drPROFIT_LOSS_PROD.Item("JDATE"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("BOILER_WGT")) = False Then
                ' For numeric columns the value is converted to a string, trimmed, and then
                ' converted to Double by the implicit conversion Option Strict Off allows. For
                ' example, a stored 1250.50 becomes "1250.50" and then 1250.5.
                D_PROFIT_LOSS_PROD.BOILER_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("BOILER_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("BOILER_AMT")) = False Then
                D_PROFIT_LOSS_PROD.BOILER_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("BOILER_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("WASTEWATER_WGT")) = False Then
                D_PROFIT_LOSS_PROD.WASTEWATER_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("WASTEWATER_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("WASTEWATER_AMT")) = False Then
                D_PROFIT_LOSS_PROD.WASTEWATER_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("WASTEWATER_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_WGT")) = False Then
                D_PROFIT_LOSS_PROD.INDUSTRIALWATER_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_AMT")) = False Then
                D_PROFIT_LOSS_PROD.INDUSTRIALWATER_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_AMT"), String))
            End If

            If IsDBNull(drPROFIT_LOSS_PROD.Item("ELECTRIC_WGT")) = False Then
                D_PROFIT_LOSS_PROD.ELECTRIC_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("ELECTRIC_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("ELECTRIC_AMT")) = False Then
                D_PROFIT_LOSS_PROD.ELECTRIC_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("ELECTRIC_AMT"), String))
            End If

            If IsDBNull(drPROFIT_LOSS_PROD.Item("DYE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.DYE_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("DYE_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("DYE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.DYE_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("DYE_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("RECIPE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.RECIPE_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("RECIPE_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("RECIPE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.RECIPE_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("RECIPE_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("COMPONENT_WGT")) = False Then
                D_PROFIT_LOSS_PROD.COMPONENT_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("COMPONENT_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("COMPONENT_AMT")) = False Then
                D_PROFIT_LOSS_PROD.COMPONENT_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("COMPONENT_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("CONSUMABLES_WGT")) = False Then
                D_PROFIT_LOSS_PROD.CONSUMABLES_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("CONSUMABLES_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("CONSUMABLES_AMT")) = False Then
                D_PROFIT_LOSS_PROD.CONSUMABLES_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("CONSUMABLES_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT = Trim(CType(drPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_WGT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_AMT"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("ETC_AMT")) = False Then
                D_PROFIT_LOSS_PROD.ETC_AMT = Trim(CType(drPROFIT_LOSS_PROD.Item("ETC_AMT"), String))
            End If

            If IsDBNull(drPROFIT_LOSS_PROD.Item("INS_CODE")) = False Then
                ' The audit columns are converted to String by CType whatever their database type,
                ' so a date column arrives as its text form.
                D_PROFIT_LOSS_PROD.INS_CODE = Trim(CType(drPROFIT_LOSS_PROD.Item("INS_CODE"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("INS_DATE")) = False Then
                D_PROFIT_LOSS_PROD.INS_DATE = Trim(CType(drPROFIT_LOSS_PROD.Item("INS_DATE"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("UP_CODE")) = False Then
                D_PROFIT_LOSS_PROD.UP_CODE = Trim(CType(drPROFIT_LOSS_PROD.Item("UP_CODE"), String))
            End If
            If IsDBNull(drPROFIT_LOSS_PROD.Item("UP_DATE")) = False Then
                D_PROFIT_LOSS_PROD.UP_DATE = Trim(CType(drPROFIT_LOSS_PROD.Item("UP_DATE"), String))
            End If

        Catch ex As Exception
            ' This message box has no title, unlike the other handlers. The buffer holds whatever
            ' columns were copied before the failure.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 변수에 데이터를 옮긴다.
    ''' </summary>
    ''' <param name="rPROFIT_LOSS_PROD"></param>
    Public Sub MOVE_PROFIT_LOSS_PROD(ByVal rPROFIT_LOSS_PROD As DataRow)
        ' Applies the same column-to-field mapping to a DataRow, such as one taken from a filled
        ' DataTable. The same 26 columns must be present.
        Try

            ' Clears first, as in the reader overload, so null columns become "" or 0.
            Call CLEAR_PROFIT_LOSS_PROD()

            ' DataRow.Item by name throws when the column is absent, which sends control to the
            ' message box with the buffer partly filled.
            If IsDBNull(rPROFIT_LOSS_PROD.Item("JDATE")) = False Then
                D_PROFIT_LOSS_PROD.JDATE = Trim(CType(rPROFIT_LOSS_PROD.Item("JDATE"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("BOILER_WGT")) = False Then
                D_PROFIT_LOSS_PROD.BOILER_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("BOILER_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("BOILER_AMT")) = False Then
                D_PROFIT_LOSS_PROD.BOILER_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("BOILER_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("WASTEWATER_WGT")) = False Then
                D_PROFIT_LOSS_PROD.WASTEWATER_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("WASTEWATER_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("WASTEWATER_AMT")) = False Then
                D_PROFIT_LOSS_PROD.WASTEWATER_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("WASTEWATER_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_WGT")) = False Then
                D_PROFIT_LOSS_PROD.INDUSTRIALWATER_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_AMT")) = False Then
                D_PROFIT_LOSS_PROD.INDUSTRIALWATER_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("INDUSTRIALWATER_AMT"), String))
            End If

            If IsDBNull(rPROFIT_LOSS_PROD.Item("ELECTRIC_WGT")) = False Then
                D_PROFIT_LOSS_PROD.ELECTRIC_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("ELECTRIC_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("ELECTRIC_AMT")) = False Then
                D_PROFIT_LOSS_PROD.ELECTRIC_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("ELECTRIC_AMT"), String))
            End If

            If IsDBNull(rPROFIT_LOSS_PROD.Item("DYE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.DYE_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("DYE_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("DYE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.DYE_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("DYE_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("RECIPE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.RECIPE_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("RECIPE_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("RECIPE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.RECIPE_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("RECIPE_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("COMPONENT_WGT")) = False Then
                D_PROFIT_LOSS_PROD.COMPONENT_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("COMPONENT_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("COMPONENT_AMT")) = False Then
                D_PROFIT_LOSS_PROD.COMPONENT_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("COMPONENT_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("CONSUMABLES_WGT")) = False Then
                D_PROFIT_LOSS_PROD.CONSUMABLES_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("CONSUMABLES_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("CONSUMABLES_AMT")) = False Then
                D_PROFIT_LOSS_PROD.CONSUMABLES_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("CONSUMABLES_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.DOMESTIC_EMPLOYEE_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("DOMESTIC_EMPLOYEE_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_WGT")) = False Then
                D_PROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_WGT = Trim(CType(rPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_WGT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_AMT")) = False Then
                D_PROFIT_LOSS_PROD.FOREIGN_EMPLOYEE_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("FOREIGN_EMPLOYEE_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("ETC_AMT")) = False Then
                D_PROFIT_LOSS_PROD.ETC_AMT = Trim(CType(rPROFIT_LOSS_PROD.Item("ETC_AMT"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("INS_CODE")) = False Then
                D_PROFIT_LOSS_PROD.INS_CODE = Trim(CType(rPROFIT_LOSS_PROD.Item("INS_CODE"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("INS_DATE")) = False Then
                D_PROFIT_LOSS_PROD.INS_DATE = Trim(CType(rPROFIT_LOSS_PROD.Item("INS_DATE"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("UP_CODE")) = False Then
                D_PROFIT_LOSS_PROD.UP_CODE = Trim(CType(rPROFIT_LOSS_PROD.Item("UP_CODE"), String))
            End If
            If IsDBNull(rPROFIT_LOSS_PROD.Item("UP_DATE")) = False Then
                D_PROFIT_LOSS_PROD.UP_DATE = Trim(CType(rPROFIT_LOSS_PROD.Item("UP_DATE"), String))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_PROFIT_LOSS_PROD")
        End Try
    End Sub

    ''' <summary>
    ''' Table의 Record의 숫자를 반환한다.
    ''' </summary>
    ''' <param name="CondUse">조건문 사용여부</param>
    ''' <param name="Condition">조건문</param>
    ''' <returns>Integer</returns>
    Public Function COUNT_PROFIT_LOSS_PROD(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        ' Counts rows, optionally filtered. COUNT(*) gives 0 for an empty table, so 0 means no
        ' rows and -1 means an error.
        Try
            Dim mySql As String
            If CondUse = True Then
                ' Condition is appended verbatim. For example, " WHERE BOILER_AMT > 0" counts only
                ' rows with a positive boiler amount.
                mySql = " SELECT ISNULL(COUNT(*), 0) FROM T_PROFIT_LOSS_PROD " & Condition
            Else
                mySql = " SELECT ISNULL(COUNT(*), 0) FROM T_PROFIT_LOSS_PROD "
            End If

            Dim myCommand As New SqlCommand(mySql, cn)
            ' The scalar query runs once for this DBNull test and runs again on the next line to
            ' get the value returned.
            If IsDBNull(myCommand.ExecuteScalar()) = True Then
                Return -1
            Else
                ' CType converts the boxed count to Integer.
                Return CType(myCommand.ExecuteScalar(), Integer)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_PROFIT_LOSS_PROD")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' 최대값을 반환한다.
    ''' </summary>
    ''' <param name="Field">필드명</param>
    ''' <param name="Condition">조건문</param>
    ''' <returns>Object(String)</returns>
    Public Function MAX_PROFIT_LOSS_PROD(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        ' Returns the highest value of the named column as an Object of the column's type. Field
        ' is pasted into the SQL, so it must be a column name or expression that MAX accepts, for
        ' example "JDATE". When nothing matches, ISNULL substitutes '0', converted by the server
        ' to the column's type.
        Try
            Dim mySql As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PROFIT_LOSS_PROD " & Condition

            Dim myCommand As New SqlCommand(mySql, cn)
            ' The query runs once for this test and again to return the value.
            If IsDBNull(myCommand.ExecuteScalar()) = True Then
                Return "0"
            Else
                Return myCommand.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_PROFIT_LOSS_PROD")
            ' Unlike MIN and SUM, this method rethrows after the message box, so the caller
            ' receives the exception as well.
            Throw
        End Try
    End Function


    ''' <summary>
    ''' 최소값을 반환한다.
    ''' </summary>
    ''' <param name="Field">필드명</param>
    ''' <param name="Condition">조건문</param>
    ''' <returns>Object(String)</returns>
    Public Function MIN_PROFIT_LOSS_PROD(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        ' Uses the same query shape as MAX with MIN. Here an error returns the string "0" instead
        ' of throwing.
        Try
            Dim mySql As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PROFIT_LOSS_PROD " & Condition

            Dim myCommand As New SqlCommand(mySql, cn)
            If IsDBNull(myCommand.ExecuteScalar()) = True Then
                Return "0"
            Else
                Return myCommand.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_PROFIT_LOSS_PROD")
            ' An error result of "0" looks the same as a real minimum of 0 to the caller.
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' 합계값을 반환한다.
    ''' </summary>
    ''' <param name="Field">필드명</param>
    ''' <param name="Condition">조건문</param>
    ''' <returns>double</returns>
    Public Function SUM_PROFIT_LOSS_PROD(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        Try
            ' Adds up the named column over the matching rows. For example, three rows with
            ' BOILER_AMT 100, 250 and 50 give 400. With no matching rows ISNULL turns the NULL sum
            ' into 0.
            Dim mySql As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PROFIT_LOSS_PROD " & Condition

            Dim myCommand As New SqlCommand(mySql, cn)
            If IsDBNull(myCommand.ExecuteScalar()) = True Then
                Return 0
            Else
                ' CType converts the server's numeric result to Double.
                Return CType(myCommand.ExecuteScalar(), Double)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_PROFIT_LOSS_PROD")
            ' Errors also return 0, which the caller cannot tell apart from a real total of 0.
            Return 0
        End Try
    End Function
End Module
