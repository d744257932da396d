Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Module DEPT_SUB_VIEW

    ''' <summary>
    ''' Shared record holding the last row loaded. Both SEARCH overloads and both MOVE subs
    ''' overwrite it, and CLEAR resets it, so callers read the found values from here after a True
    ''' return.
    ''' </summary>
    Public D_DEPT_SUB_VIEW As DEPT_SUB_VIEW_AREA

    ''' <summary>
    ''' The seven fields match the DEPT_SUB_VIEW columns copied by the MOVE subs. A field stays ""
    ''' when its column is NULL.
    ''' </summary>
    Public Structure DEPT_SUB_VIEW_AREA
        Public CUST_CODE As String
        Public DEPT_CODE As String
        Public DEPT_NAME As String
        Public PART_CODE As String
        Public PART_NAME As String
        Public TEAM_CODE As String
        Public TEAM_NAME As String
    End Structure

    ''' <summary>
    ''' Looks up a row by the four codes, all of which must match. A Nothing argument is sent as "",
    ''' so it matches only rows whose column holds an empty string. If no row matches, the record is
    ''' cleared and False is returned. If a row matches, it is copied into D_DEPT_SUB_VIEW and True
    ''' is returned. An exception shows a message box and returns False.
    ''' </summary>
    Function SEARCH_DEPT_SUB_VIEW(ByVal CUST As String, ByVal DEPT As String, ByVal PART As String, ByVal TEAM As String) As Boolean
        Dim sSql As String
        Dim cmd As SqlCommand
        
        Try
            ' The key values are bound as parameters below rather than joined into the text. A
            ' code containing a quote therefore still compares literally.
            sSql = " SELECT * FROM DEPT_SUB_VIEW "
            sSql = sSql & "   WHERE CUST_CODE		 = @CUST_CODE "
            sSql = sSql & "   AND DEPT_CODE		 = @DEPT_CODE "
            sSql = sSql & "   AND PART_CODE		 = @PART_CODE "
            sSql = sSql & "   AND TEAM_CODE		 = @TEAM_CODE "
            
            cmd = New SqlCommand(sSql, cn)
            cmd.Parameters.AddWithValue("@CUST_CODE", If(CUST, ""))
            cmd.Parameters.AddWithValue("@DEPT_CODE", If(DEPT, ""))
            cmd.Parameters.AddWithValue("@PART_CODE", If(PART, ""))
            cmd.Parameters.AddWithValue("@TEAM_CODE", If(TEAM, ""))
            Using dr As SqlDataReader = cmd.ExecuteReader()

            ' The record is cleared on a miss so a caller that ignores the return value does not
            ' see the previous row's values.
            If dr.HasRows = False Then
                CLEAR_DEPT_SUB_VIEW()
                dr.Close()
                SEARCH_DEPT_SUB_VIEW = False
                Exit Function
            End If

            ' Only the first row is read. If several rows share the four codes, the rest are
            ' ignored.
            dr.Read()

            MOVE_DEPT_SUB_VIEW(dr)
            dr.Close()

            SEARCH_DEPT_SUB_VIEW = True
            End Using
            
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_DEPT_SUB_VIEW")
            SEARCH_DEPT_SUB_VIEW = False
        End Try
    End Function

    ''' <summary>
    ''' This overload is picked by a Boolean first argument, for example SEARCH_DEPT_SUB_VIEW(True,
    ''' "WHERE TEAM_CODE = '01' ORDER BY PART_CODE"). Condition is appended verbatim after the table
    ''' name, so it must start with a clause keyword. It is ignored when CondUse is False, and then
    ''' the first row the server returns is loaded. The results follow the same True/False and
    ''' record rules as the keyed overload.
    ''' </summary>
    Function SEARCH_DEPT_SUB_VIEW(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            If CondUse = True Then
                sSql = " SELECT * FROM DEPT_SUB_VIEW " & Condition
            Else
                sSql = " SELECT * FROM DEPT_SUB_VIEW "
            End If

            cmd = New SqlCommand(sSql, cn)
            Using dr As SqlDataReader = cmd.ExecuteReader()

            If dr.HasRows = False Then
                CLEAR_DEPT_SUB_VIEW()
                dr.Close()
                SEARCH_DEPT_SUB_VIEW = False
                Exit Function
            End If

            dr.Read()

            MOVE_DEPT_SUB_VIEW(dr)
            dr.Close()

            SEARCH_DEPT_SUB_VIEW = True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_DEPT_SUB_VIEW")
            SEARCH_DEPT_SUB_VIEW = False
        End Try
    End Function

    ''' <summary>
    ''' Fields are set to "" rather than Nothing, so later Trim calls and string comparisons on the
    ''' record work without null checks.
    ''' </summary>
    Sub CLEAR_DEPT_SUB_VIEW()
        Try

            D_DEPT_SUB_VIEW.CUST_CODE		= ""
            D_DEPT_SUB_VIEW.DEPT_CODE		= ""
            D_DEPT_SUB_VIEW.DEPT_NAME		= ""
            D_DEPT_SUB_VIEW.PART_CODE		= ""
            D_DEPT_SUB_VIEW.PART_NAME		= ""
            D_DEPT_SUB_VIEW.TEAM_CODE		= ""
            D_DEPT_SUB_VIEW.TEAM_NAME		= ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_DEPT_SUB_VIEW")
        End Try
    End Sub

    ''' <summary>
    ''' Trims each field of the structure it is given, then turns any empty field into a single
    ''' space. For example, "  " first becomes "" and then " ".
    ''' </summary>
    Private Sub NULL_ZERO(ByVal xDEPT_SUB_VIEW As DEPT_SUB_VIEW_AREA)
        Try
            xDEPT_SUB_VIEW.CUST_CODE		= Trim(xDEPT_SUB_VIEW.CUST_CODE)
            xDEPT_SUB_VIEW.DEPT_CODE		= Trim(xDEPT_SUB_VIEW.DEPT_CODE)
            xDEPT_SUB_VIEW.DEPT_NAME		= Trim(xDEPT_SUB_VIEW.DEPT_NAME)
            xDEPT_SUB_VIEW.PART_CODE		= Trim(xDEPT_SUB_VIEW.PART_CODE)
            xDEPT_SUB_VIEW.PART_NAME		= Trim(xDEPT_SUB_VIEW.PART_NAME)
            xDEPT_SUB_VIEW.TEAM_CODE		= Trim(xDEPT_SUB_VIEW.TEAM_CODE)
            xDEPT_SUB_VIEW.TEAM_NAME		= Trim(xDEPT_SUB_VIEW.TEAM_NAME)

            If Trim(xDEPT_SUB_VIEW.CUST_CODE) = "" Then
				xDEPT_SUB_VIEW.CUST_CODE = Space(1)
            End If

            If Trim(xDEPT_SUB_VIEW.DEPT_CODE) = "" Then
				xDEPT_SUB_VIEW.DEPT_CODE = Space(1)
            End If

            If Trim(xDEPT_SUB_VIEW.DEPT_NAME) = "" Then
				xDEPT_SUB_VIEW.DEPT_NAME = Space(1)
            End If

            If Trim(xDEPT_SUB_VIEW.PART_CODE) = "" Then
				xDEPT_SUB_VIEW.PART_CODE = Space(1)
            End If

            If Trim(xDEPT_SUB_VIEW.PART_NAME) = "" Then
				xDEPT_SUB_VIEW.PART_NAME = Space(1)
            End If

            If Trim(xDEPT_SUB_VIEW.TEAM_CODE) = "" Then
				xDEPT_SUB_VIEW.TEAM_CODE = Space(1)
            End If

            If Trim(xDEPT_SUB_VIEW.TEAM_NAME) = "" Then
				xDEPT_SUB_VIEW.TEAM_NAME = Space(1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' The reader must already be positioned on a row by Read. Clearing first means a NULL column
    ''' leaves "" instead of the previous row's value. Each non-NULL value is trimmed, for example
    ''' "A01  " becomes "A01". If a column is missing from the result, an exception stops the copy
    ''' and shows a message; fields set before the missing column keep their new values, and later
    ''' ones stay "".
    ''' </summary>
    Sub MOVE_DEPT_SUB_VIEW(ByVal drDEPT_SUB_VIEW As SqlDataReader)
        Try
            CLEAR_DEPT_SUB_VIEW()

            If IsDBNull(drDEPT_SUB_VIEW("CUST_CODE")) = False Then
				D_DEPT_SUB_VIEW.CUST_CODE		= Trim(drDEPT_SUB_VIEW("CUST_CODE"))
            End If

            If IsDBNull(drDEPT_SUB_VIEW("DEPT_CODE")) = False Then
				D_DEPT_SUB_VIEW.DEPT_CODE		= Trim(drDEPT_SUB_VIEW("DEPT_CODE"))
            End If

            If IsDBNull(drDEPT_SUB_VIEW("DEPT_NAME")) = False Then
				D_DEPT_SUB_VIEW.DEPT_NAME		= Trim(drDEPT_SUB_VIEW("DEPT_NAME"))
            End If

            If IsDBNull(drDEPT_SUB_VIEW("PART_CODE")) = False Then
				D_DEPT_SUB_VIEW.PART_CODE		= Trim(drDEPT_SUB_VIEW("PART_CODE"))
            End If

            If IsDBNull(drDEPT_SUB_VIEW("PART_NAME")) = False Then
				D_DEPT_SUB_VIEW.PART_NAME		= Trim(drDEPT_SUB_VIEW("PART_NAME"))
            End If

            If IsDBNull(drDEPT_SUB_VIEW("TEAM_CODE")) = False Then
				D_DEPT_SUB_VIEW.TEAM_CODE		= Trim(drDEPT_SUB_VIEW("TEAM_CODE"))
            End If

            If IsDBNull(drDEPT_SUB_VIEW("TEAM_NAME")) = False Then
				D_DEPT_SUB_VIEW.TEAM_NAME		= Trim(drDEPT_SUB_VIEW("TEAM_NAME"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

	''' <summary>
	''' Applies the same column-to-field mapping to a DataRow, such as one from a filled DataTable,
	''' so no open reader is needed. NULL handling and trimming match the reader version.
	''' </summary>
	Sub MOVE_DEPT_SUB_VIEW(ByVal rDEPT_SUB_VIEW As DataRow)
		Try
			CLEAR_DEPT_SUB_VIEW()

			If IsDBNull(rDEPT_SUB_VIEW("CUST_CODE")) = False Then
				D_DEPT_SUB_VIEW.CUST_CODE		= Trim(rDEPT_SUB_VIEW("CUST_CODE"))
			End If

			If IsDBNull(rDEPT_SUB_VIEW("DEPT_CODE")) = False Then
				D_DEPT_SUB_VIEW.DEPT_CODE		= Trim(rDEPT_SUB_VIEW("DEPT_CODE"))
			End If

			If IsDBNull(rDEPT_SUB_VIEW("DEPT_NAME")) = False Then
				D_DEPT_SUB_VIEW.DEPT_NAME		= Trim(rDEPT_SUB_VIEW("DEPT_NAME"))
			End If

			If IsDBNull(rDEPT_SUB_VIEW("PART_CODE")) = False Then
				D_DEPT_SUB_VIEW.PART_CODE		= Trim(rDEPT_SUB_VIEW("PART_CODE"))
			End If

			If IsDBNull(rDEPT_SUB_VIEW("PART_NAME")) = False Then
				D_DEPT_SUB_VIEW.PART_NAME		= Trim(rDEPT_SUB_VIEW("PART_NAME"))
			End If

			If IsDBNull(rDEPT_SUB_VIEW("TEAM_CODE")) = False Then
				D_DEPT_SUB_VIEW.TEAM_CODE		= Trim(rDEPT_SUB_VIEW("TEAM_CODE"))
			End If

			If IsDBNull(rDEPT_SUB_VIEW("TEAM_NAME")) = False Then
				D_DEPT_SUB_VIEW.TEAM_NAME		= Trim(rDEPT_SUB_VIEW("TEAM_NAME"))
			End If


		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_DEPT_SUB_VIEW")
		End Try
	End Sub

	''' <summary>
	''' Returns the number of rows matching Condition, or all rows when CondUse is False. Any
	''' exception shows a message and returns -1, so failure can be told apart from zero matches.
	''' The scalar is converted to Integer on assignment.
	''' </summary>
	Function COUNDEPT_SUB_VIEW(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
		Dim sSql As String
		Dim cmd As SqlCommand

		Try
            If CondUse = True Then
                sSql = " SELECT ISNULL(COUNT(*), 0) FROM DEPT_SUB_VIEW " & Condition
            Else
                sSql = " SELECT ISNULL(COUNT(*), 0) FROM DEPT_SUB_VIEW "
            End If

            cmd = New SqlCommand(sSql, cn)

			If IsDBNull(cmd.ExecuteScalar()) Then
				COUNDEPT_SUB_VIEW = -1
				Exit Function
			End If

			COUNDEPT_SUB_VIEW = cmd.ExecuteScalar()

		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.OkOnly, "COUNDEPT_SUB_VIEW")
			COUNDEPT_SUB_VIEW = -1
		End Try
	End Function

	''' <summary>
	''' Field is inserted as an SQL expression inside MAX, and Condition is appended after the table
	''' name. With no As clause the function returns Object, keeping the column's type. An empty
	''' match set yields the ISNULL fallback '0', converted to the column's type. Errors show a
	''' message and are then rethrown to the caller.
	''' </summary>
	Function MAX_DEPT_SUB_VIEW(ByVal Field As String, Optional ByVal Condition As String = "") 
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            sSql = " SELECT ISNULL(MAX(" & Field & "), '0') FROM DEPT_SUB_VIEW " & Condition

            cmd = New SqlCommand(sSql, cn)

            If IsDBNull(cmd.ExecuteScalar()) Then
                MAX_DEPT_SUB_VIEW = "0"
                Exit Function
            End If

            MAX_DEPT_SUB_VIEW = cmd.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MAX_DEPT_SUB_VIEW")
            Throw
        End Try
    End Function


    ''' <summary>
    ''' This works like MAX_DEPT_SUB_VIEW, but errors are not rethrown. After the message box it
    ''' returns "0", so a caller cannot tell a failure from a minimum of zero.
    ''' </summary>
    Function MIN_DEPT_SUB_VIEW(ByVal Field As String, Optional ByVal Condition As String = "") 
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
            sSql = " SELECT ISNULL(MIN(" & Field & "), '0') FROM DEPT_SUB_VIEW " & Condition

            cmd = New SqlCommand(sSql, cn)

            If IsDBNull(cmd.ExecuteScalar()) Then
                MIN_DEPT_SUB_VIEW = "0"
                Exit Function
            End If

            MIN_DEPT_SUB_VIEW = cmd.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MIN_DEPT_SUB_VIEW")
            MIN_DEPT_SUB_VIEW = "0"
        End Try
    End Function

    ''' <summary>
    ''' The sum is converted to Integer on assignment. A fractional total is rounded to the nearest
    ''' even integer, so 2.5 gives 2. A total beyond the Integer range raises an overflow, which is
    ''' caught and returns 0, the same value as an empty match set.
    ''' </summary>
    Function SUM_DEPT_SUB_VIEW(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Dim sSql As String
        Dim cmd As SqlCommand

        Try
			sSql = " SELECT ISNULL(SUM(" & Field & "), '0') FROM DEPT_SUB_VIEW " & Condition

			cmd = New SqlCommand(sSql, cn)

			If IsDBNull(cmd.ExecuteScalar()) Then
				SUM_DEPT_SUB_VIEW = 0
				Exit Function
			End If

			SUM_DEPT_SUB_VIEW = cmd.ExecuteScalar()

		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SUM_DEPT_SUB_VIEW")
			SUM_DEPT_SUB_VIEW = 0
		End Try
	End Function

End Module
