Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
''' <summary>
''' Data access for the T_PO_IN_F_KNIT table, whose rows are keyed by IDATE, SEQ and FNAME. The two
''' searches and both MOVE overloads copy one row into the shared buffer D_PO_IN_F_KNIT. Each clears
''' the buffer first, so an absent row or a NULL column reads as "" or 0, and callers read the
''' buffer after a search returns True. Insert and update take a T_PO_IN_F_KNIT_AREA by value, tidy
''' it through NULL_ZERO and send its values as parameters. The Condition variants and the aggregate
''' helpers append caller text straight onto the SQL. Every method shows its own errors in a message
''' box and returns a fallback value, except MAX, which rethrows.
''' </summary>
Module T_PO_IN_F_KNIT


    ''' <summary>
    ''' One row of T_PO_IN_F_KNIT: YD, KG and AMT are held as Double, and every other field, the
    ''' dates included, is held as a string.
    ''' </summary>
    Structure T_PO_IN_F_KNIT_AREA
        Dim IDATE As String
        Dim SEQ As String
        Dim FNAME As String
        Dim YD As Double
        Dim KG As Double
        Dim AMT As Double
        Dim REMK As String
        Dim IN_SANO As String
        Dim IN_DATE As String
        Dim UP_SANO As String
        Dim UP_DATE As String
    End Structure
    ''' <summary>
    ''' Shared single-row buffer: both searches and both MOVE overloads overwrite it and
    ''' CLEAR_PO_IN_F_KNIT resets it, so each new load replaces whatever an earlier call left here.
    ''' </summary>
    Public D_PO_IN_F_KNIT As T_PO_IN_F_KNIT_AREA


    ''' <summary>
    ''' Looks up one row by its three key values and loads it into D_PO_IN_F_KNIT. Returns True when
    ''' a row was loaded. It returns False both when nothing matched, with the buffer cleared, and
    ''' after a reported error, so False alone does not tell the two apart.
    ''' </summary>
    Public Function SEARCH_PO_IN_F_KNIT(ByVal IDATE As String, ByVal SEQ As String, ByVal FNAME As String) As Boolean
        Try
            Dim Sql As String

            Sql = " SELECT * FROM T_PO_IN_F_KNIT "
            Sql = Sql & "   WHERE IDATE		 = @IDATE "
            Sql = Sql & "   AND SEQ		 = @SEQ "
            Sql = Sql & "   AND FNAME		 = @FNAME "
            Dim Cmd As New SqlCommand(Sql, cn)
            ' If(x, "") makes a Nothing key match as an empty string rather than leave the
            ' parameter without a value.
            Cmd.Parameters.AddWithValue("@IDATE", If(IDATE, ""))
            Cmd.Parameters.AddWithValue("@SEQ", If(SEQ, ""))
            Cmd.Parameters.AddWithValue("@FNAME", If(FNAME, ""))

            ' Using releases the reader on the error path too, where the Close calls below are
            ' never reached.
            Using Dr As SqlDataReader = Cmd.ExecuteReader()

            ' With no rows the buffer is cleared rather than left holding the previous row, so a
            ' caller that ignores the result sees blanks.
            If Dr.HasRows() = False Then
                CLEAR_PO_IN_F_KNIT()
                Dr.Close()
                Return False
            End If

            ' Only the first row is read; if several rows share the key, the rest are ignored.
            Dr.Read()

            MOVE_PO_IN_F_KNIT(Dr)

            Dr.Close()

            Return True
            End Using

        Catch Ex As Exception
            MsgBox(Ex.Message, , "SEARCH_PO_IN_F_KNIT")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same load as the key lookup, but the filter comes from the caller. Condition is appended
    ''' verbatim after the table name, so it must be complete SQL such as "WHERE SEQ = '01' ORDER BY
    ''' IDATE DESC". An ORDER BY decides which row is loaded, and with CondUse False the first row
    ''' the server returns is taken.
    ''' </summary>
    Public Function SEARCH_PO_IN_F_KNIT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim Sql As String

            If CondUse = True Then
                Sql = " SELECT * FROM T_PO_IN_F_KNIT " & Condition
            Else
                Sql = " SELECT * FROM T_PO_IN_F_KNIT "
            End If
            Dim Cmd As New SqlCommand(Sql, cn)

            Using Dr As SqlDataReader = Cmd.ExecuteReader()

            If Dr.HasRows() = False Then
                CLEAR_PO_IN_F_KNIT()
                Dr.Close()
                Return False
            End If

            ' As in the key lookup, only the first returned row reaches the buffer.
            Dr.Read()

            MOVE_PO_IN_F_KNIT(Dr)

            Dr.Close()

            Return True
            End Using

        Catch Ex As Exception
            MsgBox(Ex.Message, , "SEARCH_PO_IN_F_KNIT")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Inserts one row and returns ExecuteNonQuery's row count, 1 on success, or -1 after a
    ''' reported error. The structure arrives by value, so NULL_ZERO tidies a copy and the caller's
    ''' variable keeps its original text.
    ''' </summary>
    Public Function INSERT_PO_IN_F_KNIT(ByVal zPO_IN_F_KNIT As T_PO_IN_F_KNIT_AREA) As Integer
        Try

            ' After this call, strings are trimmed and a blank one becomes a single space, so an
            ' empty REMK is stored as " " and "  A1 " as "A1".
            NULL_ZERO(zPO_IN_F_KNIT)
            Dim Sql As String = ""
            Sql = " INSERT INTO T_PO_IN_F_KNIT "
            Sql = Sql & " ( "
            Sql = Sql & "IDATE			   "
            Sql = Sql & ",SEQ			   "
            Sql = Sql & ",FNAME			   "
            Sql = Sql & ",YD			   "
            Sql = Sql & ",KG			   "
            Sql = Sql & ",AMT			   "
            Sql = Sql & ",REMK			   "
            ' IN_SANO and IN_DATE are not taken from the structure: IN_SANO gets Pub.SAN and
            ' IN_DATE gets the server's GETDATE(). UP_SANO and UP_DATE are left out of the insert
            ' entirely.
            Sql = Sql & ",IN_SANO		   "
            Sql = Sql & ",IN_DATE		   "
            Sql = Sql & " ) VALUES ( "
            Sql = Sql & "  @IDATE, "
            Sql = Sql & "  @SEQ, "
            Sql = Sql & "  @FNAME, "
            Sql = Sql & "  @YD, "
            Sql = Sql & "  @KG, "
            Sql = Sql & "  @AMT, "
            Sql = Sql & "  @REMK, "
            Sql = Sql & "  @SANO, "
            ' The timestamp is produced by SQL Server when the statement runs, not by the client
            ' clock.
            Sql = Sql & "   '' + GETDATE() + ''  "
            Sql = Sql & " ) "
            Dim Cmd As New SqlCommand(Sql, cn)
            Cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN_F_KNIT.IDATE, ""))
            Cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN_F_KNIT.SEQ, ""))
            Cmd.Parameters.AddWithValue("@FNAME", If(zPO_IN_F_KNIT.FNAME, ""))
            Cmd.Parameters.AddWithValue("@YD", zPO_IN_F_KNIT.YD)
            Cmd.Parameters.AddWithValue("@KG", zPO_IN_F_KNIT.KG)
            Cmd.Parameters.AddWithValue("@AMT", zPO_IN_F_KNIT.AMT)
            Cmd.Parameters.AddWithValue("@REMK", If(zPO_IN_F_KNIT.REMK, ""))
            ' Appending "" turns a Nothing Pub.SAN into an empty string, so the parameter always
            ' carries a value.
            Cmd.Parameters.AddWithValue("@SANO", Pub.SAN & "")
            Return Cmd.ExecuteNonQuery()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "INSERT_PO_IN_F_KNIT")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Rewrites YD, KG, AMT and REMK of the row matching the three keys and stamps UP_DATE and
    ''' UP_SANO; the key columns and the IN_ columns are not changed. Returns the rows affected, so
    ''' 0 means no row had those keys, and -1 after a reported error.
    ''' </summary>
    Public Function UPDATE_PO_IN_F_KNIT(ByVal zPO_IN_F_KNIT As T_PO_IN_F_KNIT_AREA) As Integer
        Try

            ' Trimming the keys here, as the insert does, lets a caller's " A1" match the "A1"
            ' that the insert stored.
            NULL_ZERO(zPO_IN_F_KNIT)
            Dim Sql As String
            Sql = " UPDATE T_PO_IN_F_KNIT SET "
            Sql = Sql & "    YD      = @YD, "
            Sql = Sql & "    KG      = @KG, "
            Sql = Sql & "    AMT      = @AMT, "
            Sql = Sql & "    REMK      = @REMK, "
            Sql = Sql & "    UP_DATE      =  '' + GETDATE() + ''  , "
            Sql = Sql & "    UP_SANO      = @SANO  "
            Sql = Sql & " WHERE IDATE		 = @IDATE "
            Sql = Sql & "   AND SEQ		 = @SEQ "
            Sql = Sql & "   AND FNAME		 = @FNAME "
            Dim Cmd As New SqlCommand(Sql, cn)
            Cmd.Parameters.AddWithValue("@YD", zPO_IN_F_KNIT.YD)
            Cmd.Parameters.AddWithValue("@KG", zPO_IN_F_KNIT.KG)
            Cmd.Parameters.AddWithValue("@AMT", zPO_IN_F_KNIT.AMT)
            Cmd.Parameters.AddWithValue("@REMK", If(zPO_IN_F_KNIT.REMK, ""))
            Cmd.Parameters.AddWithValue("@SANO", Pub.SAN & "")
            ' SqlClient binds parameters by name, so their order here need not follow their order
            ' in the SQL text.
            Cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN_F_KNIT.IDATE, ""))
            Cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN_F_KNIT.SEQ, ""))
            Cmd.Parameters.AddWithValue("@FNAME", If(zPO_IN_F_KNIT.FNAME, ""))
            Return Cmd.ExecuteNonQuery()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "UPDATE_PO_IN_F_KNIT")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row with the given keys and returns how many rows were removed. NULL_ZERO is not
    ''' called, so unlike insert and update the keys are sent untrimmed.
    ''' </summary>
    Public Function DELETE_PO_IN_F_KNIT(ByVal zPO_IN_F_KNIT As T_PO_IN_F_KNIT_AREA) As Integer
        Try
            Dim Sql As String
            Sql = " DELETE FROM T_PO_IN_F_KNIT "
            Sql = Sql & " WHERE IDATE		 = @IDATE "
            Sql = Sql & "   AND SEQ		 = @SEQ "
            Sql = Sql & "   AND FNAME		 = @FNAME "
            Dim Cmd As New SqlCommand(Sql, cn)
            Cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN_F_KNIT.IDATE, ""))
            Cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN_F_KNIT.SEQ, ""))
            Cmd.Parameters.AddWithValue("@FNAME", If(zPO_IN_F_KNIT.FNAME, ""))
            Return Cmd.ExecuteNonQuery()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "DELETE_PO")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Deletes using a caller-built clause appended verbatim. With CondUse False, or with True and
    ''' an empty Condition, the statement has no WHERE and removes every row in the table.
    ''' </summary>
    Public Function DELETE_PO_IN_F_KNIT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim Sql As String
            If CondUse = True Then
                Sql = " DELETE FROM T_PO_IN_F_KNIT " & Condition
            Else
                Sql = " DELETE FROM T_PO_IN_F_KNIT "
            End If
            Dim Cmd As New SqlCommand(Sql, cn)
            Return Cmd.ExecuteNonQuery()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "DELETE_PO_IN_F_KNIT")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Resets every field of the shared buffer to "" or 0, the values a caller sees for a row that
    ''' was not found or for a column that was NULL.
    ''' </summary>
    Public Sub CLEAR_PO_IN_F_KNIT()
        Try
            D_PO_IN_F_KNIT.IDATE = ""
            D_PO_IN_F_KNIT.SEQ =""
            D_PO_IN_F_KNIT.FNAME=""
            D_PO_IN_F_KNIT.YD=0
            D_PO_IN_F_KNIT.KG=0
            D_PO_IN_F_KNIT.AMT=0
            D_PO_IN_F_KNIT.REMK=""
            D_PO_IN_F_KNIT.IN_SANO=""
            D_PO_IN_F_KNIT.IN_DATE=""
            D_PO_IN_F_KNIT.UP_SANO=""
            D_PO_IN_F_KNIT.UP_DATE=""

        Catch Ex As Exception
            MsgBox(Ex.Message, , "CLEAR_PO_IN_F_KNIT")
        End Try

    End Sub
    ''' <summary>
    ''' Works ByRef on the caller's copy: it trims each string and replaces one left empty with a
    ''' single space, so "  K1 " becomes "K1" and "   " becomes " ". Trim of Nothing yields "", so a
    ''' Nothing field also ends as " ".
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xPO_IN_F_KNIT As T_PO_IN_F_KNIT_AREA)
        Try
            xPO_IN_F_KNIT.IDATE = Trim(xPO_IN_F_KNIT.IDATE)
            xPO_IN_F_KNIT.SEQ = Trim(xPO_IN_F_KNIT.SEQ)
            xPO_IN_F_KNIT.FNAME = Trim(xPO_IN_F_KNIT.FNAME)
            xPO_IN_F_KNIT.YD = Trim(xPO_IN_F_KNIT.YD)
            xPO_IN_F_KNIT.KG = Trim(xPO_IN_F_KNIT.KG)
            xPO_IN_F_KNIT.AMT = Trim(xPO_IN_F_KNIT.AMT)
            xPO_IN_F_KNIT.REMK = Trim(xPO_IN_F_KNIT.REMK)
            xPO_IN_F_KNIT.IN_SANO = Trim(xPO_IN_F_KNIT.IN_SANO)
            xPO_IN_F_KNIT.IN_DATE = Trim(xPO_IN_F_KNIT.IN_DATE)
            xPO_IN_F_KNIT.UP_SANO = Trim(xPO_IN_F_KNIT.UP_SANO)
            xPO_IN_F_KNIT.UP_DATE = Trim(xPO_IN_F_KNIT.UP_DATE)

            If Trim(xPO_IN_F_KNIT.IDATE) = "" Then
                xPO_IN_F_KNIT.IDATE = Space(1)
            End If
            If Trim(xPO_IN_F_KNIT.SEQ) = "" Then
                xPO_IN_F_KNIT.SEQ = Space(1)
            End If
            If Trim(xPO_IN_F_KNIT.FNAME) = "" Then
                xPO_IN_F_KNIT.FNAME = Space(1)
            End If
            If Trim(xPO_IN_F_KNIT.YD) = "" Then
                xPO_IN_F_KNIT.YD = 0
            End If
            If Trim(xPO_IN_F_KNIT.KG) = "" Then
                xPO_IN_F_KNIT.KG = 0
            End If
            If Trim(xPO_IN_F_KNIT.AMT) = "" Then
                xPO_IN_F_KNIT.AMT = 0
            End If
            If Trim(xPO_IN_F_KNIT.REMK) = "" Then
                xPO_IN_F_KNIT.REMK = Space(1)
            End If
            If Trim(xPO_IN_F_KNIT.IN_SANO) = "" Then
                xPO_IN_F_KNIT.IN_SANO = Space(1)
            End If
            If Trim(xPO_IN_F_KNIT.IN_DATE) = "" Then
                xPO_IN_F_KNIT.IN_DATE = Space(1)
            End If
            If Trim(xPO_IN_F_KNIT.UP_SANO) = "" Then
                xPO_IN_F_KNIT.UP_SANO = Space(1)
            End If
            If Trim(xPO_IN_F_KNIT.UP_DATE) = "" Then
                xPO_IN_F_KNIT.UP_DATE = Space(1)
            End If

        Catch Ex As Exception
            MsgBox(Ex.Message, , "NULL_ZERO")

        End Try
    End Sub
    ''' <summary>
    ''' Copies the reader's current row into D_PO_IN_F_KNIT, so the reader must already be
    ''' positioned by Read. Columns are looked up by name and all eleven must be in the result. A
    ''' missing one raises an error that is shown, leaving the buffer only partly filled.
    ''' </summary>
    Public Sub MOVE_PO_IN_F_KNIT(ByVal drPO_IN_F_KNIT_IN_F As SqlDataReader)
        Try
            ' Clearing first means a NULL column keeps the "" or 0 default instead of the previous
            ' row's value.
            CLEAR_PO_IN_F_KNIT()

            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("IDATE")) = False Then
                D_PO_IN_F_KNIT.IDATE = Trim(drPO_IN_F_KNIT_IN_F.Item("IDATE").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("SEQ")) = False Then
                D_PO_IN_F_KNIT.SEQ = Trim(drPO_IN_F_KNIT_IN_F.Item("SEQ").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("FNAME")) = False Then
                D_PO_IN_F_KNIT.FNAME = Trim(drPO_IN_F_KNIT_IN_F.Item("FNAME").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("YD")) = False Then
                ' Under Option Strict Off the trimmed text is converted to Double implicitly. Text
                ' that cannot be parsed raises an error, shown by the Catch, and the fields after
                ' it stay cleared.
                D_PO_IN_F_KNIT.YD = Trim(drPO_IN_F_KNIT_IN_F.Item("YD").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("KG")) = False Then
                D_PO_IN_F_KNIT.KG = Trim(drPO_IN_F_KNIT_IN_F.Item("KG").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("AMT")) = False Then
                D_PO_IN_F_KNIT.AMT = Trim(drPO_IN_F_KNIT_IN_F.Item("AMT").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("REMK")) = False Then
                D_PO_IN_F_KNIT.REMK = Trim(drPO_IN_F_KNIT_IN_F.Item("REMK").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("IN_SANO")) = False Then
                D_PO_IN_F_KNIT.IN_SANO = Trim(drPO_IN_F_KNIT_IN_F.Item("IN_SANO").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("IN_DATE")) = False Then
                D_PO_IN_F_KNIT.IN_DATE = Trim(drPO_IN_F_KNIT_IN_F.Item("IN_DATE").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("UP_SANO")) = False Then
                D_PO_IN_F_KNIT.UP_SANO = Trim(drPO_IN_F_KNIT_IN_F.Item("UP_SANO").ToString)
            End If
            If IsDBNull(drPO_IN_F_KNIT_IN_F.Item("UP_DATE")) = False Then
                D_PO_IN_F_KNIT.UP_DATE = Trim(drPO_IN_F_KNIT_IN_F.Item("UP_DATE").ToString)
            End If

        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same copy as the reader overload but from a DataRow, so rows already held in a DataTable can
    ''' be loaded into the buffer one at a time.
    ''' </summary>
    Public Sub MOVE_PO_IN_F_KNIT(ByVal rPO_IN_F_KNIT_IN_F As DataRow)
        Try
            CLEAR_PO_IN_F_KNIT()

            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("IDATE")) = False Then
                D_PO_IN_F_KNIT.IDATE = Trim(rPO_IN_F_KNIT_IN_F.Item("IDATE").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("SEQ")) = False Then
                D_PO_IN_F_KNIT.SEQ = Trim(rPO_IN_F_KNIT_IN_F.Item("SEQ").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("FNAME")) = False Then
                D_PO_IN_F_KNIT.FNAME = Trim(rPO_IN_F_KNIT_IN_F.Item("FNAME").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("YD")) = False Then
                D_PO_IN_F_KNIT.YD = Trim(rPO_IN_F_KNIT_IN_F.Item("YD").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("KG")) = False Then
                D_PO_IN_F_KNIT.KG = Trim(rPO_IN_F_KNIT_IN_F.Item("KG").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("AMT")) = False Then
                D_PO_IN_F_KNIT.AMT = Trim(rPO_IN_F_KNIT_IN_F.Item("AMT").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("REMK")) = False Then
                D_PO_IN_F_KNIT.REMK = Trim(rPO_IN_F_KNIT_IN_F.Item("REMK").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("IN_SANO")) = False Then
                D_PO_IN_F_KNIT.IN_SANO = Trim(rPO_IN_F_KNIT_IN_F.Item("IN_SANO").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("IN_DATE")) = False Then
                D_PO_IN_F_KNIT.IN_DATE = Trim(rPO_IN_F_KNIT_IN_F.Item("IN_DATE").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("UP_SANO")) = False Then
                D_PO_IN_F_KNIT.UP_SANO = Trim(rPO_IN_F_KNIT_IN_F.Item("UP_SANO").ToString)
            End If
            If IsDBNull(rPO_IN_F_KNIT_IN_F.Item("UP_DATE")) = False Then
                D_PO_IN_F_KNIT.UP_DATE = Trim(rPO_IN_F_KNIT_IN_F.Item("UP_DATE").ToString)
            End If

        Catch Ex As Exception
            MsgBox(Ex.Message, , "MOVE_PO_IN_F_KNIT")

        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows matching the optional Condition, or -1 after an error. COUNT(*)
    ''' never yields NULL, so the ISNULL and IsDBNull checks serve only as guards.
    ''' </summary>
    Public Function COUNT_PO_IN_F_KNIT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim Sql As String
            Dim Cmd As SqlCommand
            If CondUse = True Then
                Sql = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN_F_KNIT " & Condition
            Else
                Sql = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN_F_KNIT "
            End If
            Cmd = New SqlCommand(Sql, cn)

            ' The query runs once here for the check and again on the next line to obtain the
            ' value returned.
            If IsDBNull(Cmd.ExecuteScalar()) Then
                Return -1
            End If
            COUNT_PO_IN_F_KNIT = Cmd.ExecuteScalar()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "COUNT_PO_IN_F_KNIT")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Returns the largest value of Field, a column name or expression placed verbatim inside
    ''' MAX(). When no rows match, ISNULL yields '0' converted to the type of Field's values, so a
    ''' numeric column gives 0. Unlike MIN and SUM, an error is shown and then rethrown, so callers
    ''' must catch it.
    ''' </summary>
    Public Function MAX_PO_IN_F_KNIT(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim Sql As String
            Dim Cmd As SqlCommand

            Sql = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PO_IN_F_KNIT " & Condition
            Cmd = New SqlCommand(Sql, cn)

            If IsDBNull(Cmd.ExecuteScalar()) Then
                Return "0"
            End If
            MAX_PO_IN_F_KNIT = Cmd.ExecuteScalar()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "MAX_PO_IN_F_KNIT")
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Mirror of MAX for the smallest value, but on error it returns "0" instead of rethrowing, so
    ''' a failure looks the same as an empty result.
    ''' </summary>
    Public Function MIN_PO_IN_F_KNIT(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim Sql As String
            Dim Cmd As SqlCommand

            Sql = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PO_IN_F_KNIT " & Condition
            Cmd = New SqlCommand(Sql, cn)

            If IsDBNull(Cmd.ExecuteScalar()) Then
                Return "0"
            End If
            MIN_PO_IN_F_KNIT = Cmd.ExecuteScalar()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "MIN_PO_IN_F_KNIT")
            Return "0"
        End Try

    End Function

    ''' <summary>
    ''' Totals Field over the matching rows, giving 0 when none match, and converts the Object
    ''' scalar to Double on return. It also returns 0 on error, so a failed query cannot be told
    ''' from an empty one.
    ''' </summary>
    Public Function SUM_PO_IN_F_KNIT(ByVal Field As String, Optional ByVal Condition As String = "") As Double
        Try
            Dim Sql As String
            Dim Cmd As SqlCommand

            Sql = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PO_IN_F_KNIT " & Condition
            Cmd = New SqlCommand(Sql, cn)

            If IsDBNull(Cmd.ExecuteScalar()) Then
                Return 0
            End If
            SUM_PO_IN_F_KNIT = Cmd.ExecuteScalar()

        Catch Ex As Exception
            MsgBox(Ex.Message, , "SUM_PO_IN_F_KNIT")
            Return 0
        End Try

    End Function

End Module
