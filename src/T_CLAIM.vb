Option Explicit On
Imports System.Data.SqlClient
''' <summary>
''' Provides all reads and writes for the T_CLAIM table over the shared connection cn, with one row
''' keyed by JDATE and POTCD. Lookups copy the first matching row into the module-level buffer
''' D_CLAIM through MOVE_CLAIM, and callers then read that buffer. Insert, update and delete take a
''' T_CLAIM_AREA value and pass it to the database as parameters, setting the audit fields from
''' Pub.SAN and the server clock. The overloads that take CondUse and Condition, and the COUNT, MAX,
''' MIN and SUM helpers, append the caller's text to a fixed statement. Every routine catches its
''' own exceptions, shows a message box and returns a fallback value, except MAX_CLAIM, which
''' rethrows.
''' </summary>
Module T_CLAIM
    ''' <summary>
    ''' Shared result buffer. It is valid only after a search returns True, and both a failed search
    ''' and CLEAR_CLAIM reset it.
    ''' </summary>
    Public D_CLAIM As T_CLAIM_AREA
    ''' <summary>
    ''' The trailing comments give the database column type and length. The INS_ and UP_ fields are
    ''' never filled by MOVE_CLAIM, so they keep whatever the caller last put in them.
    ''' </summary>
    Public Structure T_CLAIM_AREA
        Public JDATE As String          'String  L   10
        Public POTCD As String          'String  L   20
        Public CLAIM As Double          'Decimal 18  0
        Public INS_CODE As String       'String  L   10 
        Public INS_DATE As String       'String  L   23 
        Public UP_CODE As String        'String  L   10
        Public UP_DATE As String        'String  L   23
    End Structure

    ''' <summary>
    ''' Looks up one row by its full key. It returns True and fills D_CLAIM when a row exists, and
    ''' returns False with D_CLAIM cleared when none does.
    ''' </summary>
    Public Function SEARCH_CLAIM(ByVal JDATE As String, _
                                 ByVal POTCD As String) _
                                 As Boolean
        Try
            Dim sqlstat As String
            sqlstat = " SELECT * FROM T_CLAIM "
            sqlstat = sqlstat + "   WHERE JDATE		 = @JDATE "
            sqlstat = sqlstat & " AND POTCD		 = @POTCD "
            Dim sqlcom As New SqlCommand(sqlstat, cn)
            ' If(x, "") sends an empty string instead of Nothing, so the parameter always has a
            ' value.
            sqlcom.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            sqlcom.Parameters.AddWithValue("@POTCD", If(POTCD, ""))
            Using drCLAIM As SqlDataReader = sqlcom.ExecuteReader()
            If Not drCLAIM.HasRows() Then
                CLEAR_CLAIM()
                drCLAIM.Close()
                Return False
            Else
                ' Only the first row is read. Any further matches are ignored.
                drCLAIM.Read()
                MOVE_CLAIM(drCLAIM)
                drCLAIM.Close()
                Return True
            End If
            End Using
        Catch ex As Exception
            ' On an exception D_CLAIM is not cleared, so it may still hold an earlier row.
            MsgBox(ex.Message, , "SEARCH_CLAIM")
            SEARCH_CLAIM = False
        End Try
    End Function
    ''' <summary>
    ''' Condition is appended directly after the table name, so it must carry its own keyword, for
    ''' example " WHERE POTCD = 'A1' ORDER BY JDATE". With CondUse False, the first row of the whole
    ''' table is loaded.
    ''' </summary>
    Public Function SEARCH_CLAIM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim sqlstat As String
            If CondUse Then
                sqlstat = " SELECT * FROM T_CLAIM " & Condition
            Else
                sqlstat = " SELECT * FROM T_CLAIM "
            End If
            Dim sqlcom As New SqlCommand(sqlstat, cn)
            Using drCLAIM As SqlDataReader = sqlcom.ExecuteReader()
            If Not drCLAIM.HasRows() Then
                CLEAR_CLAIM()
                drCLAIM.Close()
                Return False
            Else
                drCLAIM.Read()
                MOVE_CLAIM(drCLAIM)
                drCLAIM.Close()
                Return True
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_CLAIM")
            SEARCH_CLAIM = False
        End Try
    End Function
    ''' <summary>
    ''' Returns the affected row count from ExecuteNonQuery, which is 1 on success, or -1 after an
    ''' exception such as a duplicate key.
    ''' </summary>
    Public Function INSERT_CLAIM(ByVal zCLAIM As T_CLAIM_AREA) As Integer
        Try
            ' NULL_ZERO works on this by-value copy, so the caller's structure keeps its untrimmed
            ' values.
            NULL_ZERO(zCLAIM)
            Dim sqlstat As String
            sqlstat = " INSERT INTO T_CLAIM "
            sqlstat = sqlstat + " ( "
            sqlstat = sqlstat + "JDATE							"
            sqlstat = sqlstat + ",POTCD							"
            sqlstat = sqlstat + ",CLAIM			"
            sqlstat = sqlstat + ",INS_CODE						"
            sqlstat = sqlstat + ",INS_DATE						"
            sqlstat = sqlstat + " ) VALUES ( "
            sqlstat = sqlstat & "  @JDATE, "
            sqlstat = sqlstat & "  @POTCD, "
            sqlstat = sqlstat & "  @CLAIM, "
            sqlstat = sqlstat & "  @SAN, "
            ' INS_DATE comes from the database server's clock rather than the client's. UP_CODE
            ' and UP_DATE are left out of the insert.
            sqlstat = sqlstat & "   '' + GETDATE() + ''  "
            sqlstat = sqlstat & " ) "
            Dim sqlcom As New SqlCommand(sqlstat, cn)
            sqlcom.Parameters.AddWithValue("@JDATE", If(zCLAIM.JDATE, ""))
            sqlcom.Parameters.AddWithValue("@POTCD", If(zCLAIM.POTCD, ""))
            sqlcom.Parameters.AddWithValue("@CLAIM", zCLAIM.CLAIM)
            ' Pub.SAN becomes both INS_CODE here and UP_CODE in UPDATE_CLAIM.
            sqlcom.Parameters.AddWithValue("@SAN", If(CStr(Pub.SAN), ""))
            Return sqlcom.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_CLAIM")
            INSERT_CLAIM = -1
        End Try
    End Function

    ''' <summary>
    ''' Changes only CLAIM and the update audit columns of the row matching JDATE and POTCD. It
    ''' returns 0 when no row matches and -1 after an exception.
    ''' </summary>
    Public Function UPDATE_CLAIM(ByVal zCLAIM As T_CLAIM_AREA) As Integer
        Try
            NULL_ZERO(zCLAIM)
            Dim sqlstat As String
            sqlstat = " UPDATE T_CLAIM SET "
            sqlstat = sqlstat & "    CLAIM      = @CLAIM, "
            sqlstat = sqlstat & "    UP_DATE      =  '' + GETDATE() + ''  , "
            sqlstat = sqlstat & "    UP_CODE      = @SAN  "
            sqlstat = sqlstat & " WHERE JDATE		 = @JDATE "
            sqlstat = sqlstat & " AND POTCD		 = @POTCD "
            Dim sqlcom As New SqlCommand(sqlstat, cn)
            sqlcom.Parameters.AddWithValue("@CLAIM", zCLAIM.CLAIM)
            sqlcom.Parameters.AddWithValue("@SAN", If(CStr(Pub.SAN), ""))
            sqlcom.Parameters.AddWithValue("@JDATE", If(zCLAIM.JDATE, ""))
            sqlcom.Parameters.AddWithValue("@POTCD", If(zCLAIM.POTCD, ""))
            Return sqlcom.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_CLAIM")
            UPDATE_CLAIM = -1
        End Try
    End Function
    ''' <summary>
    ''' Deletes by key and returns the number of rows removed, or -1 on error. The other fields of
    ''' zCLAIM are ignored.
    ''' </summary>
    Public Function DELETE_CLAIM(ByVal zCLAIM As T_CLAIM_AREA) As Integer
        Try
            Dim sqlstat As String
            sqlstat = " DELETE FROM T_CLAIM "
            sqlstat = sqlstat & " WHERE JDATE		 = @JDATE "
            sqlstat = sqlstat & " AND POTCD		 = @POTCD "
            Dim sqlcom As New SqlCommand(sqlstat, cn)
            sqlcom.Parameters.AddWithValue("@JDATE", If(zCLAIM.JDATE, ""))
            sqlcom.Parameters.AddWithValue("@POTCD", If(zCLAIM.POTCD, ""))
            Return sqlcom.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CLAIM")
            DELETE_CLAIM = -1
        End Try
    End Function
    ''' <summary>
    ''' With CondUse False, or an empty Condition, every row in T_CLAIM is deleted.
    ''' </summary>
    Public Function DELETE_CLAIM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim sqlstat As String
            If CondUse Then
                sqlstat = " DELETE FROM T_CLAIM " & Condition
            Else
                sqlstat = " DELETE FROM T_CLAIM "
            End If
            Return New SqlCommand(sqlstat, cn).ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CLAIM")
            DELETE_CLAIM = -1
        End Try
    End Function
    ''' <summary>
    ''' Resets only the key and amount fields. The audit fields of D_CLAIM are untouched.
    ''' </summary>
    Public Sub CLEAR_CLAIM()
        Try
            D_CLAIM.JDATE = ""
            D_CLAIM.POTCD = ""
            D_CLAIM.CLAIM = 0.0
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_CLAIM")
        End Try
    End Sub
    ''' <summary>
    ''' Normalises a record before writing. For example, "  A01 " becomes "A01", while a blank or
    ''' all-space key becomes a single space rather than an empty string.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xCLAIM As T_CLAIM_AREA)
        Try
            xCLAIM.JDATE = Trim$(xCLAIM.JDATE)
            xCLAIM.POTCD = Trim$(xCLAIM.POTCD)
            ' Trim$ turns the Double into text and the assignment converts it back, so 1500 goes
            ' to "1500" and returns as 1500.
            xCLAIM.CLAIM = Trim$(xCLAIM.CLAIM)
            If Trim$(xCLAIM.JDATE) = "" Then
                xCLAIM.JDATE = Space(1)
            End If
            If Trim$(xCLAIM.POTCD) = "" Then
                xCLAIM.POTCD = Space(1)
            End If
            If Trim$(xCLAIM.CLAIM) = "" Then
                xCLAIM.CLAIM = 0.0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub
    ''' <summary>
    ''' Expects the reader to be positioned on a row already, as SEARCH_CLAIM does with Read. It
    ''' clears D_CLAIM first so that NULL columns end up as "" or 0.
    ''' </summary>
    Public Sub MOVE_CLAIM(ByVal drCLAIM As SqlDataReader)
        Try
            CLEAR_CLAIM()
            If Not IsDBNull(drCLAIM.Item("JDate")) Then _
                      D_CLAIM.JDATE = Trim$(drCLAIM.Item("JDate"))
            If Not IsDBNull(drCLAIM.Item("POTCD")) Then _
                      D_CLAIM.POTCD = Trim$(drCLAIM.Item("POTCD"))
            ' The column value is trimmed as text and then converted implicitly to Double.
            If Not IsDBNull(drCLAIM.Item("CLAIM")) Then _
                      D_CLAIM.CLAIM = Trim$(drCLAIM.Item("CLAIM"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same mapping for a DataRow, for callers that loaded rows into a DataTable.
    ''' </summary>
    Public Sub MOVE_CLAIM(ByVal rCLAIM As DataRow)
        Try
            CLEAR_CLAIM()
            If Not IsDBNull(rCLAIM.Item("JDate")) Then _
                      D_CLAIM.JDATE = Trim$(rCLAIM.Item("JDate"))
            If Not IsDBNull(rCLAIM.Item("POTCD")) Then _
                      D_CLAIM.POTCD = Trim$(rCLAIM.Item("POTCD"))
            If Not IsDBNull(rCLAIM.Item("CLAIM")) Then _
                      D_CLAIM.CLAIM = Trim$(rCLAIM.Item("CLAIM"))
        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_CLAIM")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the row count, optionally filtered by Condition, which must begin with WHERE. It
    ''' returns -1 on error.
    ''' </summary>
    Public Function COUNT_CLAIM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim sqlcom As SqlCommand
            Dim sqlstat As String
            If CondUse Then
                sqlstat = " SELECT ISNULL(COUNT(*), 0) FROM T_CLAIM " & Condition
            Else
                sqlstat = " SELECT ISNULL(COUNT(*), 0) FROM T_CLAIM "
            End If
            sqlcom = New SqlCommand(sqlstat, cn)
            ' The query runs once for this null check and again to fetch the value that is
            ' returned.
            If IsDBNull(sqlcom.ExecuteScalar()) Then
                Return -1
            Else
                Return sqlcom.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_CLAIM")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Field is placed inside MAX() as SQL text. With no rows, ISNULL yields '0'. The result is
    ''' returned as an Object of the column's type, and errors are rethrown after the message.
    ''' </summary>
    Public Function MAX_CLAIM(ByVal Field As String, Optional ByVal Condition As String = "")
        Try
            Dim sqlcom As SqlCommand
            Dim sqlstat As String
            sqlstat = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_CLAIM " & Condition
            sqlcom = New SqlCommand(sqlstat, cn)
            If IsDBNull(sqlcom.ExecuteScalar()) Then
                Return "0"
            Else
                Return sqlcom.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_CLAIM")
            Throw
        End Try
    End Function
    Public Function MIN_CLAIM(ByVal Field As String, Optional ByVal Condition As String = "")
        Try
            Dim sqlcom As SqlCommand
            Dim sqlstat As String
            sqlstat = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_CLAIM " & Condition
            sqlcom = New SqlCommand(sqlstat, cn)
            ' Same pattern as MAX_CLAIM, but on an exception it returns "0" instead of rethrowing.
            If IsDBNull(sqlcom.ExecuteScalar()) Then
                Return "0"
            Else
                Return sqlcom.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_CLAIM")
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' Sums the expression in Field over the matching rows. No rows gives 0 through ISNULL, and the
    ''' result is converted to Double; 0 is also returned on error.
    ''' </summary>
    Public Function SUM_CLAIM(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        Try
            Dim sqlcom As SqlCommand
            Dim sqlstat As String
            sqlstat = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_CLAIM " & Condition
            sqlcom = New SqlCommand(sqlstat, cn)
            If IsDBNull(sqlcom.ExecuteScalar()) Then
                Return 0
            Else
                Return sqlcom.ExecuteScalar()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_CLAIM")
            Return 0
        End Try
    End Function

End Module
