Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

''' <summary>
''' Maps rows of table T_PO_IN_F to and from the T_PO_IN_F_AREA structure, and runs keyed and
''' free-condition lookups, inserts, updates, deletes and COUNT/MAX/MIN/SUM queries on that table.
''' Lookups load only the first matching row into the shared D_PO_IN_F buffer through MOVE_PO_IN_F,
''' which first blanks the buffer with CLEAR_PO_IN_F. Insert and update normalise a copy of the
''' passed structure with NULL_ZERO, and the write methods return the affected-row count. Every
''' method catches its exceptions and shows the message in a box; the functions then return False,
''' -1, 0 or "0", except MAX_PO_IN_F, which rethrows.
''' </summary>
Module T_PO_IN_F
    ''' <summary>
    ''' Single module-wide buffer filled by the search and MOVE methods and reset by CLEAR_PO_IN_F,
    ''' so each later search or clear overwrites what an earlier caller read.
    ''' </summary>
    Public D_PO_IN_F As T_PO_IN_F_AREA
    ''' <summary>
    ''' One table row: the three amounts are Double and every other column, dates included, is held
    ''' as String.
    ''' </summary>
    Structure T_PO_IN_F_AREA
        Dim IDATE As String
        '契約番号
        Dim SEQ As String
        '見積コード
        Dim PRCCD As String
        '予定ヤード数
        Dim YD As Double
        '予定重量
        Dim KG As Double
        '見積金額
        Dim AMT As Double
        '備考
        Dim REMK As String
        '入力者
        Dim IN_SANO As String
        '入力日
        Dim IN_DATE As String
        'UP者
        Dim UP_SANO As String
        'UP日
        Dim UP_DATE As String
    End Structure

    ''' <summary>
    ''' Looks up rows whose IDATE, SEQ and FCODE columns equal the arguments and copies the first
    ''' one into D_PO_IN_F, returning True. If nothing matches, the buffer is cleared and False is
    ''' returned.
    ''' </summary>
    Public Function SEARCH_PO_IN_F(ByVal IDATE As String, ByVal SEQ As String, ByVal FCODE As String) As Boolean
        Try
            Dim strSQLc As String = " SELECT * FROM T_PO_IN_F "

            strSQLc = strSQLc & ("   WHERE IDATE		 = @IDATE ")
            strSQLc = strSQLc & ("   AND SEQ		 = @SEQ ")
            strSQLc = strSQLc & ("   AND FCODE		 = @FCODE ")

            Dim cmdSQL As New SqlCommand(strSQLc, cn)
            ' A Nothing argument is sent as an empty string rather than as Nothing.
            cmdSQL.Parameters.AddWithValue("@IDATE", If(IDATE, ""))
            cmdSQL.Parameters.AddWithValue("@SEQ", If(SEQ, ""))
            cmdSQL.Parameters.AddWithValue("@FCODE", If(FCODE, ""))
            Using drDR As SqlDataReader = cmdSQL.ExecuteReader()

            ' Clearing here keeps callers from reading a previous search's row after a miss.
            If drDR.HasRows = False Then
                CLEAR_PO_IN_F()
                drDR.Close()
                Return False
            End If

            ' Only the first row is read and any further matches are ignored; with no ORDER BY,
            ' which row comes first is not fixed.
            drDR.Read()

            MOVE_PO_IN_F(drDR)
            drDR.Close()

            Return True
            End Using
        Catch ex As Exception
            ' If the failure happened before CLEAR_PO_IN_F or MOVE_PO_IN_F ran, D_PO_IN_F still
            ' holds whatever it held before the call.
            MsgBox(ex.Message, 0, "SEARCH_PO_IN_F")
            SEARCH_PO_IN_F = False
        End Try
    End Function

    ''' <summary>
    ''' Condition is appended verbatim after the table name, so it must carry its own keywords. For
    ''' example, "WHERE SEQ = '001' ORDER BY IDATE" loads the earliest-IDATE row for that SEQ. With
    ''' CondUse False, Condition is ignored and the first row of the whole table is loaded.
    ''' </summary>
    Public Function SEARCH_PO_IN_F(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim strSQLc As String
            If CondUse = True Then
                strSQLc = " SELECT * FROM T_PO_IN_F " & Condition
            Else
                strSQLc = " SELECT * FROM T_PO_IN_F "
            End If
            Dim cmdSQL As New SqlCommand(strSQLc, cn)
            Using drDR As SqlDataReader = cmdSQL.ExecuteReader()

            If drDR.HasRows = False Then
                CLEAR_PO_IN_F()
                drDR.Close()
                Return False
            End If

            drDR.Read()

            MOVE_PO_IN_F(drDR)
            drDR.Close()

            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, 0, "SEARCH_PO_IN_F")
            SEARCH_PO_IN_F = False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row and returns the row count from ExecuteNonQuery, normally 1, or -1 on any
    ''' exception. The structure's IN_SANO, IN_DATE, UP_SANO and UP_DATE values are not written.
    ''' </summary>
    Public Function INSERT_PO_IN_F(ByVal zPO_IN_F As T_PO_IN_F_AREA) As Integer
        Try

            ' NULL_ZERO works on this ByVal copy, so the caller's structure keeps its untrimmed
            ' values. For example, an IDATE of "  A1 " is inserted as "A1", and an empty REMK is
            ' inserted as a single space.
            Call NULL_ZERO(zPO_IN_F)

            Dim strSQLc As String = " INSERT INTO T_PO_IN_F "

            strSQLc = strSQLc & (" ( ")
            strSQLc = strSQLc & ("IDATE			   ")
            strSQLc = strSQLc & (",SEQ			   ")
            strSQLc = strSQLc & (",PRCCD			   ")
            strSQLc = strSQLc & (",YD			   ")
            strSQLc = strSQLc & (",KG			   ")
            strSQLc = strSQLc & (",AMT			   ")
            strSQLc = strSQLc & (",REMK			   ")
            strSQLc = strSQLc & (",IN_SANO		   ")
            strSQLc = strSQLc & (",IN_DATE		   ")
            strSQLc = strSQLc & (" ) VALUES ( ")
            strSQLc = strSQLc & ("  @IDATE, ")
            strSQLc = strSQLc & ("  @SEQ, ")
            strSQLc = strSQLc & ("  @PRCCD, ")
            strSQLc = strSQLc & ("  @YD, ")
            strSQLc = strSQLc & ("  @KG, ")
            strSQLc = strSQLc & ("  @AMT, ")
            strSQLc = strSQLc & ("  @REMK, ")
            strSQLc = strSQLc & ("  @IN_SANO, ")
            ' IN_DATE is set from the server's GETDATE() when the statement runs, not from a
            ' parameter.
            strSQLc = strSQLc & ("   '' + GETDATE() + ''  ")
            strSQLc = strSQLc & (" ) ")

            Dim cmdSQL As SqlCommand
            cmdSQL = New SqlCommand(strSQLc, cn)
            cmdSQL.Parameters.AddWithValue("@IDATE", If(zPO_IN_F.IDATE, ""))
            cmdSQL.Parameters.AddWithValue("@SEQ", If(zPO_IN_F.SEQ, ""))
            cmdSQL.Parameters.AddWithValue("@PRCCD", If(zPO_IN_F.PRCCD, ""))
            cmdSQL.Parameters.AddWithValue("@YD", zPO_IN_F.YD)
            cmdSQL.Parameters.AddWithValue("@KG", zPO_IN_F.KG)
            cmdSQL.Parameters.AddWithValue("@AMT", zPO_IN_F.AMT)
            cmdSQL.Parameters.AddWithValue("@REMK", If(zPO_IN_F.REMK, ""))
            ' IN_SANO takes the value of Pub.SAN at call time instead of the structure's IN_SANO
            ' field.
            cmdSQL.Parameters.AddWithValue("@IN_SANO", If(Pub.SAN, ""))
            INSERT_PO_IN_F = cmdSQL.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "INSERT_PO_IN_F")
            INSERT_PO_IN_F = -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites YD, KG, AMT and REMK, and stamps UP_DATE and UP_SANO, for the row keyed by IDATE,
    ''' SEQ and PRCCD. It returns 0 when no row has that key, or -1 on an exception. Because
    ''' NULL_ZERO trims the keys first, a passed SEQ of " 01 " matches a stored "01", and a blank
    ''' key is searched as a single space.
    ''' </summary>
    Public Function UPDATE_PO_IN_F(ByVal zPO_IN_F As T_PO_IN_F_AREA) As Integer
        Try
            Call NULL_ZERO(zPO_IN_F)

            Dim strSQLc As String = " UPDATE T_PO_IN_F SET "

            strSQLc = strSQLc & ("    YD      = @YD, ")
            strSQLc = strSQLc & ("    KG      = @KG, ")
            strSQLc = strSQLc & ("    AMT      = @AMT, ")
            strSQLc = strSQLc & ("    REMK      = @REMK, ")
            ' The update time comes from the server clock, just as IN_DATE does on insert.
            strSQLc = strSQLc & ("    UP_DATE      =  '' + GETDATE() + ''  , ")
            strSQLc = strSQLc & ("    UP_SANO      = @UP_SANO  ")
            strSQLc = strSQLc & (" WHERE IDATE		 = @IDATE ")
            strSQLc = strSQLc & ("   AND SEQ		 = @SEQ ")
            strSQLc = strSQLc & ("   AND PRCCD		 = @PRCCD ")

            Dim cmdSQL As SqlCommand
            cmdSQL = New SqlCommand(strSQLc, cn)
            cmdSQL.Parameters.AddWithValue("@YD", zPO_IN_F.YD)
            cmdSQL.Parameters.AddWithValue("@KG", zPO_IN_F.KG)
            cmdSQL.Parameters.AddWithValue("@AMT", zPO_IN_F.AMT)
            cmdSQL.Parameters.AddWithValue("@REMK", If(zPO_IN_F.REMK, ""))
            ' UP_SANO takes the value of Pub.SAN, not the structure's UP_SANO field.
            cmdSQL.Parameters.AddWithValue("@UP_SANO", If(Pub.SAN, ""))
            cmdSQL.Parameters.AddWithValue("@IDATE", If(zPO_IN_F.IDATE, ""))
            cmdSQL.Parameters.AddWithValue("@SEQ", If(zPO_IN_F.SEQ, ""))
            cmdSQL.Parameters.AddWithValue("@PRCCD", If(zPO_IN_F.PRCCD, ""))
            UPDATE_PO_IN_F = cmdSQL.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "UPDATE_PO_IN_F")
            UPDATE_PO_IN_F = -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes by the same three key columns as UPDATE_PO_IN_F and returns the number of rows
    ''' removed, 0 when none matched. No NULL_ZERO call is made here, so keys are compared exactly
    ''' as passed, with Nothing sent as "".
    ''' </summary>
    Public Function DELETE_PO_IN_F(ByVal zPO_IN_F As T_PO_IN_F_AREA) As Integer
        Try
            Dim strSQLc As String = " DELETE FROM T_PO_IN_F "

            strSQLc = strSQLc & (" WHERE IDATE		 = @IDATE ")
            strSQLc = strSQLc & ("   AND SEQ		 = @SEQ ")
            strSQLc = strSQLc & ("   AND PRCCD		 = @PRCCD ")

            Dim cmdSQL As SqlCommand
            cmdSQL = New SqlCommand(strSQLc, cn)
            cmdSQL.Parameters.AddWithValue("@IDATE", If(zPO_IN_F.IDATE, ""))
            cmdSQL.Parameters.AddWithValue("@SEQ", If(zPO_IN_F.SEQ, ""))
            cmdSQL.Parameters.AddWithValue("@PRCCD", If(zPO_IN_F.PRCCD, ""))
            DELETE_PO_IN_F = cmdSQL.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "DELETE_PO")
            DELETE_PO_IN_F = -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse False every row in the table is deleted. Otherwise Condition is appended
    ''' verbatim and needs its own WHERE keyword.
    ''' </summary>
    Public Function DELETE_PO_IN_F(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQLc As String
            If CondUse = True Then
                strSQLc = " DELETE FROM T_PO_IN_F " & Condition
            Else
                strSQLc = " DELETE FROM T_PO_IN_F "
            End If
            Dim cmdSQL As SqlCommand
            cmdSQL = New SqlCommand(strSQLc, cn)
            DELETE_PO_IN_F = cmdSQL.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "DELETE_PO_IN_F")
            DELETE_PO_IN_F = -1
        End Try
    End Function

    ''' <summary>
    ''' Puts the buffer into its "no row" state: "" for every string and 0 for every amount. The
    ''' searches call it on a miss, and MOVE_PO_IN_F calls it before copying a row.
    ''' </summary>
    Public Sub CLEAR_PO_IN_F()
        Try
            D_PO_IN_F.IDATE = ""
            D_PO_IN_F.SEQ = ""
            D_PO_IN_F.PRCCD = ""
            D_PO_IN_F.YD = 0
            D_PO_IN_F.KG = 0
            D_PO_IN_F.AMT = 0
            D_PO_IN_F.REMK = ""
            D_PO_IN_F.IN_SANO = ""
            D_PO_IN_F.IN_DATE = ""
            D_PO_IN_F.UP_SANO = ""
            D_PO_IN_F.UP_DATE = ""
        Catch ex As Exception
            MsgBox(ex.Message, 0, "CLEAR_PO_IN_F")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the copy that INSERT_PO_IN_F and UPDATE_PO_IN_F are about to write. It first
    ''' trims every field, then replaces each string that ended up empty with a single space. Trim
    ''' turns Nothing into "", so a Nothing field also ends as " ".
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xPO_IN_F As T_PO_IN_F_AREA)
        Try
            '前後の空白を取る
            xPO_IN_F.IDATE = Trim(xPO_IN_F.IDATE)
            xPO_IN_F.SEQ = Trim(xPO_IN_F.SEQ)
            xPO_IN_F.PRCCD = Trim(xPO_IN_F.PRCCD)
            ' Under Option Strict Off, each amount passes through Trim as text and is converted
            ' back to Double unchanged; for example, 12.5 becomes "12.5" and then 12.5 again.
            xPO_IN_F.YD = Trim(xPO_IN_F.YD)
            xPO_IN_F.KG = Trim(xPO_IN_F.KG)
            xPO_IN_F.AMT = Trim(xPO_IN_F.AMT)
            xPO_IN_F.REMK = Trim(xPO_IN_F.REMK)
            xPO_IN_F.IN_SANO = Trim(xPO_IN_F.IN_SANO)
            xPO_IN_F.IN_DATE = Trim(xPO_IN_F.IN_DATE)
            xPO_IN_F.UP_SANO = Trim(xPO_IN_F.UP_SANO)
            xPO_IN_F.UP_DATE = Trim(xPO_IN_F.UP_DATE)
            '空白はスペースを入れる
            If Trim(xPO_IN_F.IDATE) = "" Then
                xPO_IN_F.IDATE = Space(1)
            End If
            If Trim(xPO_IN_F.SEQ) = "" Then
                xPO_IN_F.SEQ = Space(1)
            End If
            If Trim(xPO_IN_F.PRCCD) = "" Then
                xPO_IN_F.PRCCD = Space(1)
            End If
            If Trim(xPO_IN_F.YD) = "" Then
                xPO_IN_F.YD = 0
            End If
            If Trim(xPO_IN_F.KG) = "" Then
                xPO_IN_F.KG = 0
            End If
            If Trim(xPO_IN_F.AMT) = "" Then
                xPO_IN_F.AMT = 0
            End If
            If Trim(xPO_IN_F.REMK) = "" Then
                xPO_IN_F.REMK = Space(1)
            End If
            If Trim(xPO_IN_F.IN_SANO) = "" Then
                xPO_IN_F.IN_SANO = Space(1)
            End If
            If Trim(xPO_IN_F.IN_DATE) = "" Then
                xPO_IN_F.IN_DATE = Space(1)
            End If
            If Trim(xPO_IN_F.UP_SANO) = "" Then
                xPO_IN_F.UP_SANO = Space(1)
            End If
            If Trim(xPO_IN_F.UP_DATE) = "" Then
                xPO_IN_F.UP_DATE = Space(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 0, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_PO_IN_F, so the caller must already have called Read.
    ''' The buffer is cleared first, so a NULL column leaves "" or 0 rather than a value from an
    ''' earlier row. Each value is trimmed as text and assigned with implicit conversion; for
    ''' example, an AMT of 3.50 becomes "3.50" and then 3.5, and a datetime column arrives as its
    ''' text form.
    ''' </summary>
    Public Sub MOVE_PO_IN_F(ByVal drPO_IN_F_IN_F As SqlDataReader)
        Try
            Call CLEAR_PO_IN_F()
            If IsDBNull(drPO_IN_F_IN_F.Item("IDATE")) = False Then
                D_PO_IN_F.IDATE = Trim(drPO_IN_F_IN_F.Item("IDATE"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("SEQ")) = False Then
                D_PO_IN_F.SEQ = Trim(drPO_IN_F_IN_F.Item("SEQ"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("PRCCD")) = False Then
                D_PO_IN_F.PRCCD = Trim(drPO_IN_F_IN_F.Item("PRCCD"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("YD")) = False Then
                D_PO_IN_F.YD = Trim(drPO_IN_F_IN_F.Item("YD"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("KG")) = False Then
                D_PO_IN_F.KG = Trim(drPO_IN_F_IN_F.Item("KG"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("AMT")) = False Then
                D_PO_IN_F.AMT = Trim(drPO_IN_F_IN_F.Item("AMT"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("REMK")) = False Then
                D_PO_IN_F.REMK = Trim(drPO_IN_F_IN_F.Item("REMK"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("IN_SANO")) = False Then
                D_PO_IN_F.IN_SANO = Trim(drPO_IN_F_IN_F.Item("IN_SANO"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("IN_DATE")) = False Then
                D_PO_IN_F.IN_DATE = Trim(drPO_IN_F_IN_F.Item("IN_DATE"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("UP_SANO")) = False Then
                D_PO_IN_F.UP_SANO = Trim(drPO_IN_F_IN_F.Item("UP_SANO"))
            End If
            If IsDBNull(drPO_IN_F_IN_F.Item("UP_DATE")) = False Then
                D_PO_IN_F.UP_DATE = Trim(drPO_IN_F_IN_F.Item("UP_DATE"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same copy as the reader overload, with the same clearing and conversion rules, but taken
    ''' from a DataRow, so it can load rows of a DataTable one at a time.
    ''' </summary>
    Public Sub MOVE_PO_IN_F(ByVal rPO_IN_F_IN_F As DataRow)
        Try
            Call CLEAR_PO_IN_F()
            If IsDBNull(rPO_IN_F_IN_F.Item("IDATE")) = False Then
                D_PO_IN_F.IDATE = Trim(rPO_IN_F_IN_F.Item("IDATE"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("SEQ")) = False Then
                D_PO_IN_F.SEQ = Trim(rPO_IN_F_IN_F.Item("SEQ"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("PRCCD")) = False Then
                D_PO_IN_F.PRCCD = Trim(rPO_IN_F_IN_F.Item("PRCCD"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("YD")) = False Then
                D_PO_IN_F.YD = Trim(rPO_IN_F_IN_F.Item("YD"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("KG")) = False Then
                D_PO_IN_F.KG = Trim(rPO_IN_F_IN_F.Item("KG"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("AMT")) = False Then
                D_PO_IN_F.AMT = Trim(rPO_IN_F_IN_F.Item("AMT"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("REMK")) = False Then
                D_PO_IN_F.REMK = Trim(rPO_IN_F_IN_F.Item("REMK"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("IN_SANO")) = False Then
                D_PO_IN_F.IN_SANO = Trim(rPO_IN_F_IN_F.Item("IN_SANO"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("IN_DATE")) = False Then
                D_PO_IN_F.IN_DATE = Trim(rPO_IN_F_IN_F.Item("IN_DATE"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("UP_SANO")) = False Then
                D_PO_IN_F.UP_SANO = Trim(rPO_IN_F_IN_F.Item("UP_SANO"))
            End If
            If IsDBNull(rPO_IN_F_IN_F.Item("UP_DATE")) = False Then
                D_PO_IN_F.UP_DATE = Trim(rPO_IN_F_IN_F.Item("UP_DATE"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 0, "MOVE_PO_IN_F")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows that match Condition, or the number in the whole table when
    ''' CondUse is False, and -1 on an exception. Condition must start with WHERE.
    ''' </summary>
    Public Function COUNT_PO_IN_F(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim cmdSQL As SqlCommand

            Dim strSQLc As String
            If CondUse = True Then
                strSQLc = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN_F " & Condition
            Else
                strSQLc = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN_F "
            End If
            cmdSQL = New SqlCommand(strSQLc, cn)

            ' The scalar query is run once for this DBNull test and then run again on the next
            ' line to get the value that is returned.
            If IsDBNull(cmdSQL.ExecuteScalar) = True Then
                Return -1
            End If

            COUNT_PO_IN_F = cmdSQL.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, 0, "COUNT_PO_IN_F")
            COUNT_PO_IN_F = -1
        End Try
    End Function

    ''' <summary>
    ''' Field is pasted into the SQL text, so it may be a column name or an expression over columns.
    ''' ISNULL with '0' makes an empty match return 0 converted to the column's type; for example,
    ''' MAX over SEQ with no rows gives "0". The Object result keeps the column's type.
    ''' </summary>
    Public Function MAX_PO_IN_F(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim cmdSQL As SqlCommand

            Dim strSQLc As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PO_IN_F " & Condition
            cmdSQL = New SqlCommand(strSQLc, cn)

            If IsDBNull(cmdSQL.ExecuteScalar) = True Then
                Return "0"
            End If

            MAX_PO_IN_F = cmdSQL.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, 0, "MAX_PO_IN_F")
            ' The exception is rethrown after the message, so callers of MAX_PO_IN_F must handle
            ' it themselves.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works like MAX_PO_IN_F but returns "0" on an exception, so a failure looks the same as a
    ''' search that found no rows.
    ''' </summary>
    Public Function MIN_PO_IN_F(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim cmdSQL As SqlCommand

            Dim strSQLc As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PO_IN_F " & Condition
            cmdSQL = New SqlCommand(strSQLc, cn)

            If IsDBNull(cmdSQL.ExecuteScalar) = True Then
                Return "0"
            End If

            MIN_PO_IN_F = cmdSQL.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, 0, "MIN_PO_IN_F")
            MIN_PO_IN_F = "0"
        End Try
    End Function

    ''' <summary>
    ''' Returns the total of Field over the matching rows, converted to Double. For example, SUM of
    ''' AMT with no matching rows gives 0. Because an exception also returns 0, a 0 can mean no
    ''' rows, only NULL values, or an error.
    ''' </summary>
    Public Function SUM_PO_IN_F(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        Try
            Dim cmdSQL As SqlCommand

            Dim strSQLc As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PO_IN_F " & Condition
            cmdSQL = New SqlCommand(strSQLc, cn)

            If IsDBNull(cmdSQL.ExecuteScalar) = True Then
                Return 0
            End If

            SUM_PO_IN_F = cmdSQL.ExecuteScalar

        Catch ex As Exception
            MsgBox(ex.Message, 0, "SUM_PO_IN_F")
            SUM_PO_IN_F = 0
        End Try
    End Function

End Module
