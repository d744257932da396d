Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Module T_BUYERBOM

    '-- BUYERBOM
    Public D_BUYERBOM As T_BUYERBOM_AREA
    ''' <summary>
    ''' One T_BUYERBOM row held as strings; SJCODE, BUYER and BSEQ together form the match key used
    ''' by the keyed search, update and delete.
    ''' </summary>
    Public Structure T_BUYERBOM_AREA
        Dim SJCODE As String
        Dim BUYER As String
        Dim BSEQ As String
        Dim DIVNAME As String
    End Structure

    ''' <summary>
    ''' Finds the row matching all three key values and copies it into D_BUYERBOM, returning True;
    ''' with no match it blanks D_BUYERBOM and returns False. An error is shown in a message box and
    ''' also gives False, so False alone does not tell a miss from a failure.
    ''' </summary>
    Public Function SEARCH_BUYERBOM(ByVal SJCODE As String _
                                    , ByVal BUYER As String _
                                    , ByVal BSEQ As String
                                    ) As Boolean
        Try
            Dim W_SQL As String =
                " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM "

            W_SQL = W_SQL _
                & " WHERE SJCODE		 = @SJCODE " _
                & "   AND BUYER		 = @BUYER " _
                & "   AND BSEQ		 = @BSEQ "

            Dim W_Cmd As New SqlCommand(W_SQL, cn)
            ' Concatenating with "" turns a Nothing argument into an empty string, so AddWithValue
            ' always receives a String value.
            W_Cmd.Parameters.AddWithValue("@SJCODE", SJCODE & "")
            W_Cmd.Parameters.AddWithValue("@BUYER", BUYER & "")
            W_Cmd.Parameters.AddWithValue("@BSEQ", BSEQ & "")
            ' The Using block disposes the reader on every exit path, including the early Return
            ' False.
            Using W_dr As SqlDataReader = W_Cmd.ExecuteReader

            If W_dr.HasRows = False Then
                CLEAR_BUYERBOM()
                W_dr.Close()
                Return False
            End If

            ' Only the first row is read; if the key matched more than one row, the others are
            ' ignored.
            W_dr.Read()
            MOVE_BUYERBOM(W_dr)
            W_dr.Close()

            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_BUYERBOM")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Condition is appended as SQL text right after the table name and is ignored when CondUse is
    ''' False, e.g. CondUse True with " WHERE BUYER = 'X' ORDER BY BSEQ" loads the first row of that
    ''' ordering into D_BUYERBOM. With CondUse False the first row the server returns is loaded.
    ''' </summary>
    Public Function SEARCH_BUYERBOM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim W_SQL As String

            If CondUse = True Then
                W_SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM " & Condition
            Else
                W_SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM "
            End If

            Dim W_Cmd As New SqlCommand(W_SQL, cn)
            Using W_dr As SqlDataReader = W_Cmd.ExecuteReader

            If W_dr.HasRows = False Then
                CLEAR_BUYERBOM()
                W_dr.Close()
                Return False
            End If

            W_dr.Read()
            MOVE_BUYERBOM(W_dr)
            W_dr.Close()

            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_BUYERBOM")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts all four fields and returns the rows affected (1 on success), or -1 after showing
    ''' the error. The record arrives ByVal, so NULL_ZERO trims and blanks only this copy and the
    ''' caller's variable is left unchanged.
    ''' </summary>
    Public Function INSERT_BUYERBOM(ByVal zBUYERBOM As T_BUYERBOM_AREA) As Integer
        Try
            Call NULL_ZERO(zBUYERBOM)

            Dim W_SQL As String

            W_SQL = " INSERT INTO LANDENIX.GALVORIA.DBO.T_BUYERBOM "

            W_SQL = W_SQL _
                & " ( "

            W_SQL = W_SQL _
                & " SJCODE," _
                & " BUYER," _
                & " BSEQ," _
                & " DIVNAME "

            W_SQL = W_SQL _
                & " ) VALUES ( "

            W_SQL = W_SQL _
                & "  @SJCODE, " _
                & "  @BUYER, " _
                & "  @BSEQ, " _
                & "  @DIVNAME  "

            W_SQL = W_SQL _
                & " ) "

            Dim W_Cmd As New SqlCommand(W_SQL, cn)
            W_Cmd.Parameters.AddWithValue("@SJCODE", zBUYERBOM.SJCODE & "")
            W_Cmd.Parameters.AddWithValue("@BUYER", zBUYERBOM.BUYER & "")
            W_Cmd.Parameters.AddWithValue("@BSEQ", zBUYERBOM.BSEQ & "")
            ' After NULL_ZERO, an empty DIVNAME is stored as a single space rather than an empty
            ' string.
            W_Cmd.Parameters.AddWithValue("@DIVNAME", zBUYERBOM.DIVNAME & "")

            Return W_Cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_BUYERBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Changes only DIVNAME for the row whose trimmed key matches; the key fields themselves cannot
    ''' be changed here. Returns 0 when no row has that key and -1 after an error.
    ''' </summary>
    Public Function UPDATE_BUYERBOM(ByVal zBUYERBOM As T_BUYERBOM_AREA) As Integer
        Try
            Call NULL_ZERO(zBUYERBOM)

            Dim W_SQL As String =
                " UPDATE LANDENIX.GALVORIA.DBO.T_BUYERBOM SET "

            W_SQL = W_SQL _
                & "    DIVNAME      = @DIVNAME  "

            W_SQL = W_SQL _
                & " WHERE SJCODE		 = @SJCODE " _
                & "   AND BUYER		 = @BUYER " _
                & "   AND BSEQ		 = @BSEQ "

            Dim W_Cmd As New SqlCommand(W_SQL, cn)
            W_Cmd.Parameters.AddWithValue("@DIVNAME", zBUYERBOM.DIVNAME & "")
            W_Cmd.Parameters.AddWithValue("@SJCODE", zBUYERBOM.SJCODE & "")
            W_Cmd.Parameters.AddWithValue("@BUYER", zBUYERBOM.BUYER & "")
            W_Cmd.Parameters.AddWithValue("@BSEQ", zBUYERBOM.BSEQ & "")

            Return W_Cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_BUYERBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes by key and returns the rows removed, or -1 after an error. NULL_ZERO is not called
    ''' here, so key values are sent exactly as given rather than trimmed as INSERT and UPDATE do.
    ''' </summary>
    Public Function DELETE_BUYERBOM(ByVal zBUYERBOM As T_BUYERBOM_AREA) As Integer
        Try
            Dim W_SQL As String

            W_SQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM "

            W_SQL = W_SQL _
                & " WHERE SJCODE		 = @SJCODE " _
                & "   AND BUYER		 = @BUYER " _
                & "   AND BSEQ		 = @BSEQ "

            Dim W_Cmd As New SqlCommand(W_SQL, cn)
            W_Cmd.Parameters.AddWithValue("@SJCODE", zBUYERBOM.SJCODE & "")
            W_Cmd.Parameters.AddWithValue("@BUYER", zBUYERBOM.BUYER & "")
            W_Cmd.Parameters.AddWithValue("@BSEQ", zBUYERBOM.BSEQ & "")

            Return W_Cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_BUYERBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse False, every row in the table is deleted; with CondUse True, Condition is
    ''' appended as SQL text and selects which rows go.
    ''' </summary>
    Public Function DELETE_BUYERBOM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim W_SQL As String

            If CondUse = True Then
                W_SQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM " & Condition
            Else
                W_SQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM "
            End If

            Dim W_Cmd As New SqlCommand(W_SQL, cn)

            Return W_Cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_BUYERBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Sets every field to a single space, the same blank marker that NULL_ZERO writes, so a
    ''' cleared buffer and a stored blank field look alike.
    ''' </summary>
    Public Sub CLEAR_BUYERBOM()
        Try
            D_BUYERBOM.SJCODE = Space(1)

            D_BUYERBOM.BUYER = Space(1)

            D_BUYERBOM.BSEQ = Space(1)

            D_BUYERBOM.DIVNAME = Space(1)

        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_BUYERBOM")
        End Try
    End Sub

    ''' <summary>
    ''' ByRef, so the changes reach the caller's copy. Each field is trimmed, and an empty result
    ''' becomes one space, e.g. "  12 " becomes "12" and "   " becomes " ". A Nothing field also
    ''' ends as " ", since Trim of Nothing gives "".
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xBUYERBOM As T_BUYERBOM_AREA)
        Try
            xBUYERBOM.SJCODE = Trim(xBUYERBOM.SJCODE)
            xBUYERBOM.BUYER = Trim(xBUYERBOM.BUYER)
            xBUYERBOM.BSEQ = Trim(xBUYERBOM.BSEQ)
            xBUYERBOM.DIVNAME = Trim(xBUYERBOM.DIVNAME)

            If Trim(xBUYERBOM.SJCODE) = "" Then
                xBUYERBOM.SJCODE = Space(1)
            End If

            If Trim(xBUYERBOM.BUYER) = "" Then
                xBUYERBOM.BUYER = Space(1)
            End If

            If Trim(xBUYERBOM.BSEQ) = "" Then
                xBUYERBOM.BSEQ = Space(1)
            End If

            If Trim(xBUYERBOM.DIVNAME) = "" Then
                xBUYERBOM.DIVNAME = Space(1)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' The reader must already be positioned on a row by Read. Clearing first means a DBNull column
    ''' stays a single space instead of keeping the previous record's value, and each non-null value
    ''' is stored trimmed.
    ''' </summary>
    Public Sub MOVE_BUYERBOM(ByVal drBUYERBOM As SqlDataReader)
        Try
            Call CLEAR_BUYERBOM()

            If IsDBNull(drBUYERBOM.Item("SJCODE")) = False Then
                D_BUYERBOM.SJCODE = Trim(drBUYERBOM.Item("SJCODE"))
            End If

            If IsDBNull(drBUYERBOM.Item("BUYER")) = False Then
                D_BUYERBOM.BUYER = Trim(drBUYERBOM.Item("BUYER"))
            End If

            If IsDBNull(drBUYERBOM.Item("BSEQ")) = False Then
                D_BUYERBOM.BSEQ = Trim(drBUYERBOM.Item("BSEQ"))
            End If

            If IsDBNull(drBUYERBOM.Item("DIVNAME")) = False Then
                D_BUYERBOM.DIVNAME = Trim(drBUYERBOM.Item("DIVNAME"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload, for a row taken from a DataTable; the row must have all
    ''' four columns or Item throws, and the error is shown in a message box.
    ''' </summary>
    Public Sub MOVE_BUYERBOM(ByVal rBUYERBOM As DataRow)
        Try
            Call CLEAR_BUYERBOM()

            If IsDBNull(rBUYERBOM.Item("SJCODE")) = False Then
                D_BUYERBOM.SJCODE = Trim(rBUYERBOM.Item("SJCODE"))
            End If

            If IsDBNull(rBUYERBOM.Item("BUYER")) = False Then
                D_BUYERBOM.BUYER = Trim(rBUYERBOM.Item("BUYER"))
            End If

            If IsDBNull(rBUYERBOM.Item("BSEQ")) = False Then
                D_BUYERBOM.BSEQ = Trim(rBUYERBOM.Item("BSEQ"))
            End If

            If IsDBNull(rBUYERBOM.Item("DIVNAME")) = False Then
                D_BUYERBOM.DIVNAME = Trim(rBUYERBOM.Item("DIVNAME"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_BUYERBOM")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows in the table, or of those matched by the appended Condition when
    ''' CondUse is True, or -1 after showing an error.
    ''' </summary>
    Public Function COUNT_BUYERBOM(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim W_SQL As String

            If CondUse = True Then
                W_SQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM " & Condition
            Else
                W_SQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM "
            End If

            Dim W_Cmd As New SqlCommand(W_SQL, cn)

            If IsDBNull(W_Cmd.ExecuteScalar) = True Then
                Return -1
            End If

            Return W_Cmd.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_BUYERBOM")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Field is inserted into MAX() as SQL text, so it may be a column name or an expression. When
    ''' no row matches, ISNULL yields '0'. Unlike the other helpers, an error here is shown and then
    ''' rethrown to the caller.
    ''' </summary>
    Public Function MAX_BUYERBOM(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim W_SQL As String =
                " SELECT ISNULL(MAX(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM " & Condition

            Dim W_Cmd As New SqlCommand(W_SQL, cn)

            If IsDBNull(W_Cmd.ExecuteScalar) = True Then
                Return "0"
            End If

            Return W_Cmd.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_BUYERBOM")
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Same as MAX_BUYERBOM but with MIN; an error is shown and "0" is returned instead of being
    ''' rethrown.
    ''' </summary>
    Public Function MIN_BUYERBOM(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim W_SQL As String =
                " SELECT ISNULL(MIN(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM " & Condition

            Dim W_Cmd As New SqlCommand(W_SQL, cn)

            If IsDBNull(W_Cmd.ExecuteScalar) = True Then
                Return "0"
            End If

            Return W_Cmd.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_BUYERBOM")
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' The SUM is converted to Integer on return under Option Strict Off, so a fractional total is
    ''' rounded, e.g. 2.5 becomes 2. A total outside Integer range raises an overflow, which is
    ''' caught here and returns 0.
    ''' </summary>
    Public Function SUM_BUYERBOM(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Try
            Dim W_SQL As String =
                " SELECT ISNULL(SUM(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_BUYERBOM " & Condition

            Dim W_Cmd As New SqlCommand(W_SQL, cn)

            If IsDBNull(W_Cmd.ExecuteScalar) = True Then
                Return 0
            End If

            Return W_Cmd.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_BUYERBOM")
            Return 0
        End Try
    End Function


End Module
