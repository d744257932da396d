Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Holds one row of T_DECISIONBOM at a time in the public D_DECISIONBOM buffer. The SEARCH
''' functions fill it through MOVE_DECISIONBOM, or blank it through CLEAR_DECISIONBOM when nothing
''' matches, so callers read the result from the buffer after a True return. The INSERT, UPDATE and
''' DELETE functions take their own structure by value and do not touch the buffer.
''' </summary>
Module T_DECISIONBOM
    '	-----------------------------------------------------------------------------
    '	DECLARE
    '	-----------------------------------------------------------------------------
    Structure T_DECISIONBOM_AREA
        ''' <summary>
        ''' SJCODE, SANO, DCODE and DSEQ together form the key that the keyed SEARCH, UPDATE and
        ''' DELETE match on; PERSON is the only column UPDATE changes.
        ''' </summary>
        Dim SJCODE As String
        Dim SANO As String
        Dim DCODE As String
        Dim DSEQ As String '순서
        Dim PERSON As String
    End Structure

    ''' <summary>
    ''' Module-wide buffer shared by every caller: each successful search overwrites it and each
    ''' empty search clears it, so values must be copied out before the next search.
    ''' </summary>
    Public D_DECISIONBOM As T_DECISIONBOM_AREA

    '-----------------------------------------------------------------------------
    '	데이타 입출력
    '-----------------------------------------------------------------------------
    '	데이타 조회

    '-----------------------------------------------------------------------------
    '조회
    Public Function SEARCH_DECISIONBOM(ByVal SJCODE As String, _
                                       ByVal SANO As String, _
                                       ByVal DCODE As String, _
                                       ByVal DSEQ As String) As Boolean

        ' Any exception, such as a failed query, shows a message box and yields False, the same
        ' result as "no row found", so callers cannot tell the two apart from the return value
        ' alone.
        Try

            Dim NewSqlStr As String
            NewSqlStr = " SELECT * FROM T_DECISIONBOM " & _
                " WHERE SJCODE		 = @SJCODE " & _
                "   AND SANO		 = @SANO " & _
                "   AND DCODE		 = @DCODE " & _
                "   AND DSEQ		 = @DSEQ "

            Dim cmdDECISIONBOM As SqlCommand = New SqlCommand(NewSqlStr, cn)
            ' If(x, "") sends an empty string for a Nothing argument, because a parameter added
            ' with a Nothing value is treated as not supplied and the command fails. Keys are not
            ' trimmed here, but SQL Server ignores trailing spaces in = comparisons, so an empty
            ' key still matches a row that NULL_ZERO stored as a single space.
            cmdDECISIONBOM.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@SANO", If(SANO, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DCODE", If(DCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DSEQ", If(DSEQ, ""))
            Using drDECISIONBOM As SqlDataReader = cmdDECISIONBOM.ExecuteReader()

            ' HasRows is tested before Read so that an empty result clears the buffer instead of
            ' leaving the previous row's values in it.
            If drDECISIONBOM.HasRows = False Then
                Call CLEAR_DECISIONBOM()
                drDECISIONBOM.Close()
                Return False
            End If

            ' Only the first row is read; if the key matches several rows, the rest are ignored.
            drDECISIONBOM.Read()

            Call MOVE_DECISIONBOM(drDECISIONBOM)

            drDECISIONBOM.Close()

            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_DECISIONBOM")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Condition is appended verbatim after the table name, so it must carry its own WHERE or ORDER
    ''' BY. For example, CondUse True with "WHERE SJCODE = 'A' ORDER BY DSEQ" loads the first A row
    ''' by DSEQ. With CondUse False, Condition is ignored and the first row of an unfiltered SELECT
    ''' is loaded.
    ''' </summary>
    Public Function SEARCH_DECISIONBOM(ByVal CondUse As Boolean, _
                                       Optional ByVal Condition As String = "") As Boolean

        Try

            Dim NewSqlStr As String
            If CondUse Then
                NewSqlStr = " SELECT * FROM T_DECISIONBOM " & Condition
            Else
                NewSqlStr = " SELECT * FROM T_DECISIONBOM "
            End If

            Dim cmdDECISIONBOM As SqlCommand = New SqlCommand(NewSqlStr, cn)
            Using drDECISIONBOM As SqlDataReader = cmdDECISIONBOM.ExecuteReader()

            If drDECISIONBOM.HasRows = False Then
                Call CLEAR_DECISIONBOM()
                drDECISIONBOM.Close()
                Return False
            End If

            drDECISIONBOM.Read()

            Call MOVE_DECISIONBOM(drDECISIONBOM)

            drDECISIONBOM.Close()

            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_DECISIONBOM")
            Return False
        End Try

    End Function

    '-----------------------------------------------------------------------------
    '	데이타 입력
    Public Function INSERT_DECISIONBOM(ByVal zDECISIONBOM As T_DECISIONBOM_AREA) As Integer
        ' Returns the affected-row count from ExecuteNonQuery, which is 1 for this single-row
        ' insert, or -1 after any error.
        Try

            ' zDECISIONBOM is a ByVal copy, so trimming and padding change only what is written,
            ' not the caller's structure. For example, a key "  A " is stored as "A", and an empty
            ' PERSON is stored as one space.
            Call NULL_ZERO(zDECISIONBOM) '널과 제로

            Dim NewSqlStr As String
            NewSqlStr = " INSERT INTO T_DECISIONBOM " & _
               " ( " & _
                " SJCODE," & _
                " SANO," & _
                " DCODE," & _
                " DSEQ," & _
                " PERSON " & _
                " ) VALUES ( " & _
                "  @SJCODE, " & _
                "  @SANO, " & _
                "  @DCODE, " & _
                "  @DSEQ, " & _
                "  @PERSON  " & _
                " ) "

            Dim Result As Integer
            Dim cmdDECISIONBOM As SqlCommand = New SqlCommand(NewSqlStr, cn)
            cmdDECISIONBOM.Parameters.AddWithValue("@SJCODE", If(zDECISIONBOM.SJCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@SANO", If(zDECISIONBOM.SANO, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DCODE", If(zDECISIONBOM.DCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DSEQ", If(zDECISIONBOM.DSEQ, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@PERSON", If(zDECISIONBOM.PERSON, ""))
            Result = cmdDECISIONBOM.ExecuteNonQuery()

            Return Result

        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_DECISIONBOM")
            Return -1
        End Try

    End Function

    '수정
    Public Function UPDATE_DECISIONBOM(ByVal zDECISIONBOM As T_DECISIONBOM_AREA) As Integer
        Try
            Call NULL_ZERO(zDECISIONBOM) '널과 제로

            Dim NewSqlStr As String
            NewSqlStr = " UPDATE T_DECISIONBOM SET " & _
                "    PERSON      = @PERSON  " & _
                " WHERE SJCODE		 = @SJCODE " & _
                "   AND SANO		 = @SANO " & _
                "   AND DCODE		 = @DCODE " & _
                "   AND DSEQ		 = @DSEQ "

            Dim Result As Integer
            Dim cmdDECISIONBOM As SqlCommand = New SqlCommand(NewSqlStr, cn)
            cmdDECISIONBOM.Parameters.AddWithValue("@PERSON", If(zDECISIONBOM.PERSON, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@SJCODE", If(zDECISIONBOM.SJCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@SANO", If(zDECISIONBOM.SANO, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DCODE", If(zDECISIONBOM.DCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DSEQ", If(zDECISIONBOM.DSEQ, ""))
            Result = cmdDECISIONBOM.ExecuteNonQuery()

            Return Result

        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_DECISIONBOM")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Unlike INSERT and UPDATE, this does not pass the keys through NULL_ZERO, so surrounding
    ''' spaces are sent as given. A key with leading spaces will not match a row whose key was
    ''' trimmed on insert.
    ''' </summary>
    Public Function DELETE_DECISIONBOM(ByVal zDECISIONBOM As T_DECISIONBOM_AREA) As Integer
        Try
            Dim NewSqlStr As String
            NewSqlStr = " DELETE FROM T_DECISIONBOM " & _
                " WHERE SJCODE		 = @SJCODE " & _
                "   AND SANO		 = @SANO " & _
                "   AND DCODE		 = @DCODE " & _
                "   AND DSEQ		 = @DSEQ "

            Dim Result As Integer
            Dim cmdDECISIONBOM As SqlCommand = New SqlCommand(NewSqlStr, cn)
            cmdDECISIONBOM.Parameters.AddWithValue("@SJCODE", If(zDECISIONBOM.SJCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@SANO", If(zDECISIONBOM.SANO, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DCODE", If(zDECISIONBOM.DCODE, ""))
            cmdDECISIONBOM.Parameters.AddWithValue("@DSEQ", If(zDECISIONBOM.DSEQ, ""))
            Result = cmdDECISIONBOM.ExecuteNonQuery()

            Return Result

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_DECISIONBOM")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' With CondUse False, every row in the table is deleted. With True, Condition is appended
    ''' verbatim and must begin with WHERE to limit the delete. Returns the number of rows removed,
    ''' or -1 on error.
    ''' </summary>
    Public Function DELETE_DECISIONBOM(ByVal CondUse As Boolean, _
                                       Optional ByVal Condition As String = "") As Integer
        Try
            Dim NewSqlStr As String
            If CondUse Then
                NewSqlStr = " DELETE FROM T_DECISIONBOM " & Condition
            Else
                NewSqlStr = " DELETE FROM T_DECISIONBOM "
            End If

            Dim Result As Integer
            Dim cmdDECISIONBOM As SqlCommand = New SqlCommand(NewSqlStr, cn)
            Result = cmdDECISIONBOM.ExecuteNonQuery()

            Return Result

        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_DECISIONBOM")
            Return -1
        End Try

    End Function

    '-----------------------------------------------------------------------------
    '	데이타 조작
    '-----------------------------------------------------------------------------

    '데이타 에리어 clear
    Public Sub CLEAR_DECISIONBOM()

        ' Sets every field to an empty string rather than Nothing, so readers of D_DECISIONBOM can
        ' compare fields with "" without a null check.
        Try

            D_DECISIONBOM.SJCODE = ""
            D_DECISIONBOM.SANO = ""
            D_DECISIONBOM.DCODE = ""
            D_DECISIONBOM.DSEQ = ""
            D_DECISIONBOM.PERSON = ""

        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_DECISIONBOM")
        End Try

    End Sub

    ''' <summary>
    ''' ByRef, so the trimmed values replace the fields of the structure that INSERT or UPDATE
    ''' passes in. Each field is trimmed, and any that ends up empty becomes one space. Because VB's
    ''' Trim returns "" for Nothing, a missing value also becomes a space. Example: "  " → "" → " ".
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xDECISIONBOM As T_DECISIONBOM_AREA)

        Try

            'NULL
            xDECISIONBOM.SJCODE = Trim(xDECISIONBOM.SJCODE)
            xDECISIONBOM.SANO = Trim(xDECISIONBOM.SANO)
            xDECISIONBOM.DCODE = Trim(xDECISIONBOM.DCODE)
            xDECISIONBOM.DSEQ = Trim(xDECISIONBOM.DSEQ)
            xDECISIONBOM.PERSON = Trim(xDECISIONBOM.PERSON)

            'ZERO
            If Trim(xDECISIONBOM.SJCODE) = "" Then xDECISIONBOM.SJCODE = Space(1)
            If Trim(xDECISIONBOM.SANO) = "" Then xDECISIONBOM.SANO = Space(1)
            If Trim(xDECISIONBOM.DCODE) = "" Then xDECISIONBOM.DCODE = Space(1)
            If Trim(xDECISIONBOM.DSEQ) = "" Then xDECISIONBOM.DSEQ = Space(1)
            If Trim(xDECISIONBOM.PERSON) = "" Then xDECISIONBOM.PERSON = Space(1)

        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try

    End Sub

    '	DB to 데이타 에리어
    Public Sub MOVE_DECISIONBOM(ByVal drDECISIONBOM As SqlDataReader)

        ' The reader must already be positioned on a row by Read. The buffer is cleared first, so
        ' a NULL column leaves its field as "" rather than a value from an earlier row. Non-null
        ' values are trimmed, which strips the single-space padding NULL_ZERO writes, so a padded
        ' field reads back as "".
        Try

            'clear
            Call CLEAR_DECISIONBOM()

            ' Trim accepts the column's Object value because Option Strict Off converts it to
            ' text. If a named column is missing from the result, the exception is shown and the
            ' remaining fields stay cleared.
            If IsDBNull(drDECISIONBOM("SJCODE")) = False Then D_DECISIONBOM.SJCODE = Trim(drDECISIONBOM("SJCODE"))
            If IsDBNull(drDECISIONBOM("SANO")) = False Then D_DECISIONBOM.SANO = Trim(drDECISIONBOM("SANO"))
            If IsDBNull(drDECISIONBOM("DCODE")) = False Then D_DECISIONBOM.DCODE = Trim(drDECISIONBOM("DCODE"))
            If IsDBNull(drDECISIONBOM("DSEQ")) = False Then D_DECISIONBOM.DSEQ = Trim(drDECISIONBOM("DSEQ"))
            If IsDBNull(drDECISIONBOM("PERSON")) = False Then D_DECISIONBOM.PERSON = Trim(drDECISIONBOM("PERSON"))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '나타나는 모양을 달리하는 경우에 변환펑션을 정의한다.
    Public Sub MOVE_DECISIONBOM(ByVal rDECISIONBOM As DataRow)

        ' Applies the same clear-then-copy rule to a row taken from a DataTable, so the buffer is
        ' filled the same way from either source.
        Try

            'clear
            Call CLEAR_DECISIONBOM()

            If IsDBNull(rDECISIONBOM("SJCODE")) = False Then D_DECISIONBOM.SJCODE = Trim(rDECISIONBOM("SJCODE"))
            If IsDBNull(rDECISIONBOM("SANO")) = False Then D_DECISIONBOM.SANO = Trim(rDECISIONBOM("SANO"))
            If IsDBNull(rDECISIONBOM("DCODE")) = False Then D_DECISIONBOM.DCODE = Trim(rDECISIONBOM("DCODE"))
            If IsDBNull(rDECISIONBOM("DSEQ")) = False Then D_DECISIONBOM.DSEQ = Trim(rDECISIONBOM("DSEQ"))
            If IsDBNull(rDECISIONBOM("PERSON")) = False Then D_DECISIONBOM.PERSON = Trim(rDECISIONBOM("PERSON"))

        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_DECISIONBOM")
        End Try
    End Sub

    '데이타 부가정보
    '	모음 정보
    Public Function COUNT_DECISIONBOM(ByVal CondUse As Boolean, _
                                      Optional ByVal Condition As String = "") As Integer

        Try
            Dim NewSqlStr As String
            If CondUse Then
                ' Uses the same CondUse and Condition convention as the other query functions.
                ' Returns the row count, or -1 when the query fails.
                NewSqlStr = " SELECT ISNULL(COUNT(*), 0) FROM T_DECISIONBOM " & Condition
            Else
                NewSqlStr = " SELECT ISNULL(COUNT(*), 0) FROM T_DECISIONBOM "
            End If

            Dim cmdDECISIONBOM As New SqlCommand(NewSqlStr, cn)
            If IsDBNull(cmdDECISIONBOM.ExecuteScalar()) Then
                Return -1
            End If
            Return cmdDECISIONBOM.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_DECISIONBOM")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Field is put into the SQL text as a column name or expression; for example, "DSEQ" gives
    ''' SELECT ISNULL(MAX(DSEQ), '0'). With no matching rows, ISNULL makes the result '0'. The
    ''' return type is not declared, so the Object carries whatever type the column has. Unlike MIN
    ''' and SUM, an error is shown and then rethrown to the caller.
    ''' </summary>
    Public Function MAX_DECISIONBOM(ByVal Field As String, _
                                    Optional ByVal Condition As String = "")

        Try

            Dim NewSqlStr As String
            NewSqlStr = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_DECISIONBOM " & Condition

            Dim cmdDECISIONBOM As New SqlCommand(NewSqlStr, cn)
            If IsDBNull(cmdDECISIONBOM.ExecuteScalar()) Then
                Return "0"
            End If
            Return cmdDECISIONBOM.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_DECISIONBOM")
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Builds the query the same way as MAX. On error it shows the message and returns "0", the
    ''' same result as an empty table.
    ''' </summary>
    Public Function MIN_DECISIONBOM(ByVal Field As String, _
                                    Optional ByVal Condition As String = "")

        Try

            Dim NewSqlStr As String
            NewSqlStr = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_DECISIONBOM " & Condition

            Dim cmdDECISIONBOM As New SqlCommand(NewSqlStr, cn)
            If IsDBNull(cmdDECISIONBOM.ExecuteScalar()) Then
                Return "0"
            End If
            Return cmdDECISIONBOM.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_DECISIONBOM")
            Return "0"
        End Try

    End Function

    ''' <summary>
    ''' The scalar is converted to Integer on return because Option Strict Off allows it. That
    ''' conversion rounds fractional sums to even, so 2.5 becomes 2. A sum outside the Integer range
    ''' goes to the Catch and yields 0.
    ''' </summary>
    Public Function SUM_DECISIONBOM(ByVal Field As String, _
                                    Optional ByVal Condition As String = "") As Integer

        Try

            Dim NewSqlStr As String
            NewSqlStr = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_DECISIONBOM " & Condition

            Dim cmdDECISIONBOM As New SqlCommand(NewSqlStr, cn)
            If IsDBNull(cmdDECISIONBOM.ExecuteScalar()) Then
                Return 0
            End If
            Return cmdDECISIONBOM.ExecuteScalar()

        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_DECISIONBOM")
            Return 0
        End Try

    End Function

End Module
