Option Explicit On
Imports System.Data
Imports System.Data.SqlClient

Module T_REPORT
    ''' <summary>
    ''' Holds one T_REPORT row in memory. Every member except REPORT_NAME is a Double, so text
    ''' values assigned to them are converted on assignment; for example "0" becomes 0.
    ''' </summary>
    Public Structure T_REPORT_AREA
        Public AUTOKEY As Double
        Public REPORT_NAME As String
        Public MARGIN_TOP As Double
        Public MARGIN_BOTTON As Double
        Public REPEATROWEND As Double
        Public ORIENTATION As Double
        Public CENTERING As Double
        Public SELECTION As Double
        Public ZOOM As Double
    End Structure

    ''' <summary>
    ''' This is the shared current record. SEARCH_REPORT and MOVE_REPORT fill it, CLEAR_REPORT
    ''' resets it, and callers read it after a search returns True. All callers see this one copy.
    ''' </summary>
    Public D_REPORT As T_REPORT_AREA

    ''' <summary>
    ''' Looks up one row by key. If a row is found, it is copied into D_REPORT and True is returned.
    ''' If no row matches, D_REPORT is reset to blanks and False is returned. On an error the
    ''' message is shown, False is returned and D_REPORT keeps whatever it held before.
    ''' </summary>
    Public Function SEARCH_REPORT(ByVal AUTOKEY As Double) As Boolean
        Try
            Dim pSql As String
            pSql = " SELECT * FROM T_REPORT "
            pSql = pSql & " WHERE AUTOKEY		 = @AUTOKEY "
            Dim command As SqlCommand = New SqlCommand(pSql, cn)
            ' The key is sent as text, so 12 becomes "12", and SQL Server converts it when
            ' comparing it with the AUTOKEY column.
            command.Parameters.AddWithValue("@AUTOKEY", CStr(AUTOKEY))
            ' ExecuteReader needs cn to be open. The Using block disposes the reader even if an
            ' exception leaves the block.
            Using drREPORT As SqlDataReader = command.ExecuteReader()
            ' HasRows is tested before Read, so an empty result resets D_REPORT instead of leaving
            ' the previous record in place.
            If Not drREPORT.HasRows Then
                CLEAR_REPORT()
                drREPORT.Close()
                Return False
            Else
                ' Read must come before MOVE_REPORT, because MOVE_REPORT copies the row the reader
                ' is currently positioned on. Only the first row is used.
                drREPORT.Read()
                MOVE_REPORT(drREPORT)
                drREPORT.Close()
                Return True
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_REPORT")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Works like the key lookup, but Condition is appended verbatim after the table name, so it
    ''' must carry its own keyword, for example " WHERE REPORT_NAME = 'A' ORDER BY AUTOKEY". When
    ''' several rows match, only the first one returned lands in D_REPORT, so an ORDER BY decides
    ''' which row that is. With CondUse False, the first row of the whole table is taken.
    ''' </summary>
    Public Function SEARCH_REPORT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim pSql As String
            If CondUse Then
                pSql = " SELECT * FROM T_REPORT " & Condition
            Else
                pSql = " SELECT * FROM T_REPORT "
            End If
            Dim command As SqlCommand = New SqlCommand(pSql, cn)
            Using drREPORT As SqlDataReader = command.ExecuteReader()
            If Not drREPORT.HasRows Then
                CLEAR_REPORT()
                drREPORT.Close()
                Return False
            Else
                drREPORT.Read()
                MOVE_REPORT(drREPORT)
                drREPORT.Close()
                Return True
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_REPORT")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one row built from the given record. It returns the number of rows written, or -1 after
    ''' showing the error. The record is passed by value, so the changes NULL_ZERO makes affect only
    ''' this local copy and never the caller's variable.
    ''' </summary>
    Public Function INSERT_REPORT(ByVal zREPORT As T_REPORT_AREA) As Integer
        Try
            ' Normalizes the copy before its values are bound. A name that is empty or only spaces
            ' becomes a single space.
            NULL_ZERO(zREPORT)
            Dim pSql As String
            pSql = " INSERT INTO T_REPORT "
            pSql = pSql & " ( "
            pSql = pSql & " REPORT_NAME,"
            pSql = pSql & " MARGIN_TOP,"
            pSql = pSql & " MARGIN_BOTTON,"
            pSql = pSql & " REPEATROWEND,"
            pSql = pSql & " ORIENTATION,"
            pSql = pSql & " CENTERING, "
            pSql = pSql & " SELECTION "
            pSql = pSql & " ) VALUES ( "
            pSql = pSql & "  @REPORT_NAME, "
            pSql = pSql & "  @MARGIN_TOP, "
            pSql = pSql & "  @MARGIN_BOTTON, "
            pSql = pSql & "  @REPEATROWEND, "
            pSql = pSql & "  @ORIENTATION, "
            pSql = pSql & "  @CENTERING, "
            pSql = pSql & "  @SELECTION "
            pSql = pSql & " ) "

            Dim command As SqlCommand = New SqlCommand(pSql, cn)
            ' If() binds an empty string when the name is Nothing.
            command.Parameters.AddWithValue("@REPORT_NAME", If(zREPORT.REPORT_NAME, ""))
            command.Parameters.AddWithValue("@MARGIN_TOP", zREPORT.MARGIN_TOP)
            command.Parameters.AddWithValue("@MARGIN_BOTTON", zREPORT.MARGIN_BOTTON)
            command.Parameters.AddWithValue("@REPEATROWEND", zREPORT.REPEATROWEND)
            command.Parameters.AddWithValue("@ORIENTATION", zREPORT.ORIENTATION)
            command.Parameters.AddWithValue("@CENTERING", zREPORT.CENTERING)
            command.Parameters.AddWithValue("@SELECTION", zREPORT.SELECTION)
            INSERT_REPORT = command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_REPORT")
            INSERT_REPORT = -1
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the listed columns of the row whose AUTOKEY matches the record's key. It returns
    ''' the number of rows changed: 0 when no row has that key, or -1 after an error message.
    ''' </summary>
    Public Function UPDATE_REPORT(ByVal zREPORT As T_REPORT_AREA) As Integer
        Try
            ' Applies the same normalization as INSERT_REPORT, again to the local copy only.
            NULL_ZERO(zREPORT)
            Dim pSql As String
            pSql = " UPDATE T_REPORT SET "
            pSql = pSql & "    REPORT_NAME      = @REPORT_NAME, "
            pSql = pSql & "    MARGIN_TOP      = @MARGIN_TOP, "
            pSql = pSql & "    MARGIN_BOTTON      = @MARGIN_BOTTON, "
            pSql = pSql & "    REPEATROWEND      = @REPEATROWEND, "
            pSql = pSql & "    ORIENTATION      = @ORIENTATION, "
            pSql = pSql & "    CENTERING      = @CENTERING,  "
            pSql = pSql & "    SELECTION      = @SELECTION  "
            pSql = pSql & " WHERE AUTOKEY		 = @AUTOKEY "

            Dim command As SqlCommand = New SqlCommand(pSql, cn)
            command.Parameters.AddWithValue("@REPORT_NAME", If(zREPORT.REPORT_NAME, ""))
            command.Parameters.AddWithValue("@MARGIN_TOP", zREPORT.MARGIN_TOP)
            command.Parameters.AddWithValue("@MARGIN_BOTTON", zREPORT.MARGIN_BOTTON)
            command.Parameters.AddWithValue("@REPEATROWEND", zREPORT.REPEATROWEND)
            command.Parameters.AddWithValue("@ORIENTATION", zREPORT.ORIENTATION)
            command.Parameters.AddWithValue("@CENTERING", zREPORT.CENTERING)
            command.Parameters.AddWithValue("@SELECTION", zREPORT.SELECTION)
            ' The key is sent as text, as in the key lookup.
            command.Parameters.AddWithValue("@AUTOKEY", CStr(zREPORT.AUTOKEY))
            UPDATE_REPORT = command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_REPORT")
            UPDATE_REPORT = -1
        End Try
    End Function

    ''' <summary>
    ''' Removes the row whose AUTOKEY matches the record's key; no other member of the record is
    ''' used. It returns the number of rows removed, 0 when none match, or -1 after an error
    ''' message.
    ''' </summary>
    Public Function DELETE_REPORT(ByVal zREPORT As T_REPORT_AREA) As Integer
        Try
            Dim pSql As String
            pSql = " DELETE FROM T_REPORT "
            pSql = pSql & " WHERE AUTOKEY		 = @AUTOKEY "

            Dim command As SqlCommand = New SqlCommand(pSql, cn)
            command.Parameters.AddWithValue("@AUTOKEY", CStr(zREPORT.AUTOKEY))
            DELETE_REPORT = command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_REPORT")
            DELETE_REPORT = -1
        End Try
    End Function

    ''' <summary>
    ''' Condition is appended verbatim, as in the conditional SEARCH_REPORT. With CondUse False, or
    ''' with an empty Condition, every row of T_REPORT is deleted.
    ''' </summary>
    Public Function DELETE_REPORT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim pSql As String
            If CondUse Then
                pSql = " DELETE FROM T_REPORT " & Condition
            Else
                pSql = " DELETE FROM T_REPORT "
            End If
            Dim command As SqlCommand = New SqlCommand(pSql, cn)
            DELETE_REPORT = command.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_REPORT")
            DELETE_REPORT = -1
        End Try
    End Function

    ''' <summary>
    ''' Resets D_REPORT to blanks: every number becomes 0 and the name becomes an empty string. The
    ''' "0" strings are converted implicitly to the Double value 0.
    ''' </summary>
    Public Sub CLEAR_REPORT()
        Try
            D_REPORT.AUTOKEY = "0"
            D_REPORT.REPORT_NAME = ""
            D_REPORT.MARGIN_TOP = "0"
            D_REPORT.MARGIN_BOTTON = "0"
            D_REPORT.REPEATROWEND = "0"
            D_REPORT.ORIENTATION = "0"
            D_REPORT.CENTERING = "0"
            D_REPORT.SELECTION = "0"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_REPORT")
        End Try
    End Sub

    ''' <summary>
    ''' Trims each member of the caller's record in place through ByRef, then fills blanks with
    ''' defaults: a single space for the key and name, 0 for the numbers. For a Double member, Trim
    ''' works on the number's text form, so 2.5 goes to "2.5" and back to 2.5.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xREPORT As T_REPORT_AREA)
        Try
            xREPORT.AUTOKEY = Trim(xREPORT.AUTOKEY)
            xREPORT.REPORT_NAME = Trim(xREPORT.REPORT_NAME)
            xREPORT.MARGIN_TOP = Trim(xREPORT.MARGIN_TOP)
            xREPORT.MARGIN_BOTTON = Trim(xREPORT.MARGIN_BOTTON)
            xREPORT.REPEATROWEND = Trim(xREPORT.REPEATROWEND)
            xREPORT.ORIENTATION = Trim(xREPORT.ORIENTATION)
            xREPORT.CENTERING = Trim(xREPORT.CENTERING)
            xREPORT.SELECTION = Trim(xREPORT.SELECTION)

            If Trim(xREPORT.AUTOKEY) = "" Then
                xREPORT.AUTOKEY = Space(1)
            End If
            If Trim(xREPORT.REPORT_NAME) = "" Then
                xREPORT.REPORT_NAME = Space(1)
            End If
            If Trim(xREPORT.MARGIN_TOP) = "" Then
                xREPORT.MARGIN_TOP = 0
            End If
            If Trim(xREPORT.MARGIN_BOTTON) = "" Then
                xREPORT.MARGIN_BOTTON = 0
            End If
            If Trim(xREPORT.REPEATROWEND) = "" Then
                xREPORT.REPEATROWEND = 0
            End If
            If Trim(xREPORT.ORIENTATION) = "" Then
                xREPORT.ORIENTATION = 0
            End If
            If Trim(xREPORT.CENTERING) = "" Then
                xREPORT.CENTERING = 0
            End If
            If Trim(xREPORT.SELECTION) = "" Then
                xREPORT.SELECTION = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_REPORT. Clearing first means a NULL column leaves the
    ''' blank default rather than a value from the previous record. Each value passes through Trim,
    ''' which turns it into text that is then converted to the member's type; for example, a column
    ''' value of 10 becomes "10" and then 10.
    ''' </summary>
    Public Sub MOVE_REPORT(ByVal drREPORT As SqlDataReader)
        Try
            CLEAR_REPORT()
            If Not IsDBNull(drREPORT.Item("AUTOKEY")) Then
                D_REPORT.AUTOKEY = Trim(drREPORT.Item("AUTOKEY"))
            End If
            If Not IsDBNull(drREPORT.Item("REPORT_NAME")) Then
                D_REPORT.REPORT_NAME = Trim(drREPORT.Item("REPORT_NAME"))
            End If
            If Not IsDBNull(drREPORT.Item("MARGIN_TOP")) Then
                D_REPORT.MARGIN_TOP = Trim(drREPORT.Item("MARGIN_TOP"))
            End If
            If Not IsDBNull(drREPORT.Item("MARGIN_BOTTON")) Then
                D_REPORT.MARGIN_BOTTON = Trim(drREPORT.Item("MARGIN_BOTTON"))
            End If
            If Not IsDBNull(drREPORT.Item("REPEATROWEND")) Then
                D_REPORT.REPEATROWEND = Trim(drREPORT.Item("REPEATROWEND"))
            End If
            If Not IsDBNull(drREPORT.Item("ORIENTATION")) Then
                D_REPORT.ORIENTATION = Trim(drREPORT.Item("ORIENTATION"))
            End If
            If Not IsDBNull(drREPORT.Item("CENTERING")) Then
                D_REPORT.CENTERING = Trim(drREPORT.Item("CENTERING"))
            End If
            If Not IsDBNull(drREPORT.Item("SELECTION")) Then
                D_REPORT.SELECTION = Trim(drREPORT.Item("SELECTION"))
            End If

        Catch ex As Exception
            ' This message box has no title, unlike those in the other routines.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same copy from a DataRow, such as a row of a filled DataTable, so rows can be
    ''' loaded one at a time without an open reader.
    ''' </summary>
    Public Sub MOVE_REPORT(ByVal rREPORT As DataRow)
        Try
            CLEAR_REPORT()
            If Not IsDBNull(rREPORT.Item("AUTOKEY")) Then
                D_REPORT.AUTOKEY = Trim(rREPORT.Item("AUTOKEY"))
            End If
            If Not IsDBNull(rREPORT.Item("REPORT_NAME")) Then
                D_REPORT.REPORT_NAME = Trim(rREPORT.Item("REPORT_NAME"))
            End If
            If Not IsDBNull(rREPORT.Item("MARGIN_TOP")) Then
                D_REPORT.MARGIN_TOP = Trim(rREPORT.Item("MARGIN_TOP"))
            End If
            If Not IsDBNull(rREPORT.Item("MARGIN_BOTTON")) Then
                D_REPORT.MARGIN_BOTTON = Trim(rREPORT.Item("MARGIN_BOTTON"))
            End If
            If Not IsDBNull(rREPORT.Item("REPEATROWEND")) Then
                D_REPORT.REPEATROWEND = Trim(rREPORT.Item("REPEATROWEND"))
            End If
            If Not IsDBNull(rREPORT.Item("ORIENTATION")) Then
                D_REPORT.ORIENTATION = Trim(rREPORT.Item("ORIENTATION"))
            End If
            If Not IsDBNull(rREPORT.Item("CENTERING")) Then
                D_REPORT.CENTERING = Trim(rREPORT.Item("CENTERING"))
            End If
            If Not IsDBNull(rREPORT.Item("SELECTION")) Then
                D_REPORT.SELECTION = Trim(rREPORT.Item("SELECTION"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_REPORT")
        End Try
    End Sub

    ''' <summary>
    ''' Counts the rows that match Condition, which is appended verbatim, or all rows when CondUse
    ''' is False. It returns -1 on error, so callers can tell a failure from a genuine count of 0.
    ''' </summary>
    Public Function COUNT_REPORT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        ' Retrun Count Number
        Try
            Dim pSql As String
            Dim command As SqlCommand

            If CondUse Then
                ' ISNULL wraps the count, although COUNT(*) already gives 0 when no rows match.
                pSql = " SELECT ISNULL(COUNT(*), 0) FROM T_REPORT " & Condition
            Else
                pSql = " SELECT ISNULL(COUNT(*), 0) FROM T_REPORT "
            End If
            command = New SqlCommand(pSql, cn)
            If IsDBNull(command.ExecuteScalar) Then
                COUNT_REPORT = -1
            Else
                COUNT_REPORT = command.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "COUNT_REPORT")
            COUNT_REPORT = -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the largest value of Field over the rows that match Condition. Field is a column
    ''' name or expression pasted straight into the SQL. With no As clause, the result is an Object
    ''' of whatever type the column holds. On error the message is shown and the exception is passed
    ''' on to the caller.
    ''' </summary>
    Public Function MAX_REPORT(ByVal Field As String, Optional ByVal Condition As String = "")
        ' Return Max Count
        Try
            Dim pSql As String
            Dim command As SqlCommand

            ' Chr(39) is a single quote, so the fallback is the SQL literal '0'. When no row
            ' matches, MAX yields NULL, and ISNULL substitutes '0', which SQL Server converts to
            ' the column's type.
            pSql = " SELECT ISNULL(MAX(" & Field & "), " & Chr(39) & "0" & Chr(39) & ") FROM T_REPORT " & Condition
            command = New SqlCommand(pSql, cn)
            If IsDBNull(command.ExecuteScalar) Then
                MAX_REPORT = "0"
            Else
                MAX_REPORT = command.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MAX_REPORT")
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Mirrors MAX_REPORT but uses MIN. On error it shows the message and returns "0" instead of
    ''' passing the exception on.
    ''' </summary>
    Public Function MIN_REPORT(ByVal Field As String, Optional ByVal Condition As String = "")
        ' Reteurn MIN Count
        Try
            Dim pSql As String
            Dim command As SqlCommand

            pSql = " SELECT ISNULL(MIN(" & Field & "), " & Chr(39) & "0" & Chr(39) & ") FROM T_REPORT " & Condition
            command = New SqlCommand(pSql, cn)
            If IsDBNull(command.ExecuteScalar) Then
                MIN_REPORT = "0"
            Else
                MIN_REPORT = command.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MIN_REPORT")
            MIN_REPORT = "0"
        End Try
    End Function

    ''' <summary>
    ''' Adds up Field over the matching rows and returns the sum as a Double; for values 1.5 and 2
    ''' it returns 3.5. With no matching rows, ISNULL turns the NULL sum into 0. An error also gives
    ''' 0, after the message box.
    ''' </summary>
    Public Function SUM_REPORT(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        ' Return Sum number
        Try
            Dim pSql As String
            Dim command As SqlCommand

            pSql = " SELECT ISNULL(SUM(" & Field & "), " & Chr(39) & "0" & Chr(39) & ") FROM T_REPORT " & Condition
            command = New SqlCommand(pSql, cn)
            If IsDBNull(command.ExecuteScalar) Then
                SUM_REPORT = 0
            Else
                SUM_REPORT = command.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SUM_REPORT")
            SUM_REPORT = 0
        End Try
    End Function
End Module
