Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Every routine here works on the table CALDANOR9000 and on the module-level record
''' D_CALDANOR9000. The search and move routines fill that record, and the clear routine resets it.
''' Insert, update and delete take a record value as their argument instead. Each routine catches
''' its own exceptions and shows the message in a message box. MAX_CALDANOR9000 is the one routine
''' that rethrows afterwards.
''' </summary>
Module T_CALDANOR9000

    ''' <summary>
    ''' Shared current row. Each successful search or move overwrites it. CLEAR_CALDANOR9000 resets
    ''' it to empty strings and zeros, which also happens when a search finds nothing or fails.
    ''' Callers should therefore read it right after the call that filled it, before another search
    ''' replaces it.
    ''' </summary>
    Public D_CALDANOR9000 As T_CALDANOR9000_AREA

    ''' <summary>
    ''' Holds one field per table column, with matching names. The column lists in the SQL below
    ''' must stay in step with the field lists in CLEAR_CALDANOR9000, NULL_ZERO and both
    ''' MOVE_CALDANOR9000 routines when a column is added. Thirteen fields form the key that keyed
    ''' search, update and delete match on: STD_DATE through K9000_FLOT, plus K9000_STATUS and
    ''' K9000_STOCKGONGJUNG.
    ''' </summary>
    Public Structure T_CALDANOR9000_AREA
        Public STD_DATE As String           '일자
        Public K9000_LOC As String             '로케이션
        Public K9000_RACK As String           '랙
        Public K9000_NO As String              '번호
        Public K9000_DGUBN As String           '품목구분
        Public K9000_GCODE As String           '품목코드
        Public K9000_FILENO As String          '화일번호
        Public K9000_FCODE As String           '창고코드
        Public K9000_CBNO As String            '출고번호
        Public K9000_YLOT As String            '요청로트
        Public K9000_FLOT As String            '입고로트
        Public K9000_WSNO As String            '위탁처
        Public K9000_FBNO As String            '입고번호
        Public MIX_RATIO As String             'MIX비율(HL)
        ''' <summary>
        ''' NULL_ZERO and the MOVE routines write the three numeric fields through Trim. This works
        ''' because Option Strict Off lets the string result convert back to Integer or Double. A
        ''' value that is not numeric makes that conversion throw, and the routine's own handler
        ''' catches it.
        ''' </summary>
        Public K9000_JUL As Integer            '줄수
        Public K9000_YD As Integer             '자수
        Public K9000_KG As Double              '중량
        Public K9000_CCODE As String           '지점코드
        Public INS_SCODE As String             '사번
        ''' <summary>
        ''' This field is filled when a row is read back. Insert never sends it, because the server
        ''' stamps getdate() into the column instead.
        ''' </summary>
        Public INS_DATE As String              '입력일자
        Public REMK As String                  '비고
        Public K9000_STATUS As String          '수정후 복구 'A'
        Public K9000_STOCKGONGJUNG As String   '스톡공정
    End Structure
    ''' <summary>
    ''' Loads the single row matching all thirteen key columns into D_CALDANOR9000 and returns True;
    ''' returns False when nothing matches. Arguments are not trimmed here, unlike in insert and
    ''' update. A leading space in an argument therefore stops a match, while trailing spaces are
    ''' ignored by SQL Server's = comparison. So an empty argument still matches a column that
    ''' NULL_ZERO stored as a single space.
    ''' </summary>
    Public Function SEARCH_CALDANOR9000(ByVal STD_DATE As String,
                                   ByVal K9000_LOC As String,
                                   ByVal K9000_RACK As String,
                                   ByVal K9000_NO As String,
                                   ByVal K9000_DGUBN As String,
                                   ByVal K9000_GCODE As String,
                                   ByVal K9000_FILENO As String,
                                   ByVal K9000_FCODE As String,
                                   ByVal K9000_CBNO As String,
                                   ByVal K9000_YLOT As String,
                                   ByVal K9000_FLOT As String,
                                   ByVal K9000_STATUS As String,
                                   ByVal K9000_STOCKGONGJUNG As String) As Boolean

        Try
            Dim SQL As String

            ' SELECT * feeds MOVE_CALDANOR9000, which reads each column by name. The table must
            ' keep every column that routine names; extra columns are simply ignored.
            SQL = " SELECT * FROM CALDANOR9000 "
            SQL += " WHERE STD_DATE = @STD_DATE "
            SQL += " AND K9000_LOC = @K9000_LOC "
            SQL += " AND K9000_RACK = @K9000_RACK "
            SQL += " AND K9000_NO = @K9000_NO "
            SQL += " AND K9000_DGUBN = @K9000_DGUBN "
            SQL += " AND K9000_GCODE = @K9000_GCODE "
            SQL += " AND K9000_FILENO = @K9000_FILENO "
            SQL += " AND K9000_FCODE = @K9000_FCODE "
            SQL += " AND K9000_CBNO = @K9000_CBNO "
            SQL += " AND K9000_YLOT = @K9000_YLOT "
            SQL += " AND K9000_FLOT = @K9000_FLOT "
            SQL += " AND K9000_STATUS = @K9000_STATUS "
            SQL += " AND K9000_STOCKGONGJUNG = @K9000_STOCKGONGJUNG "

            Dim cmdCALDANOR9000 As New SqlClient.SqlCommand(SQL, cn)
            ' If(x, "") turns a Nothing argument into an empty string, so every parameter carries
            ' a value. AddWithValue infers nvarchar from each String.
            cmdCALDANOR9000.Parameters.AddWithValue("@STD_DATE", If(STD_DATE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_LOC", If(K9000_LOC, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_RACK", If(K9000_RACK, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_NO", If(K9000_NO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_DGUBN", If(K9000_DGUBN, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_GCODE", If(K9000_GCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FILENO", If(K9000_FILENO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FCODE", If(K9000_FCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_CBNO", If(K9000_CBNO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_YLOT", If(K9000_YLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FLOT", If(K9000_FLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STATUS", If(K9000_STATUS, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STOCKGONGJUNG", If(K9000_STOCKGONGJUNG, ""))
            Using drCALDANOR9000 As SqlClient.SqlDataReader = cmdCALDANOR9000.ExecuteReader

            ' When nothing matches, the shared record is cleared. A caller that ignores the return
            ' value then sees blanks rather than a stale row from an earlier search.
            If drCALDANOR9000.HasRows = False Then
                CLEAR_CALDANOR9000()
                drCALDANOR9000.Close()
                Return False
            End If
            ' Only the first row is read. With no ORDER BY, the server decides which of several
            ' matching rows comes first, and the result is True whether one row or many matched.
            drCALDANOR9000.Read()
            MOVE_CALDANOR9000(drCALDANOR9000)
            drCALDANOR9000.Close()

            Return True
            End Using
        Catch ex As Exception
            ' A failure clears the record and returns False, exactly like "not found". The return
            ' value alone cannot tell the two apart; only the message box shows the error.
            CLEAR_CALDANOR9000()
            MsgBox(ex.Message, , "SEARCH_CALDANOR9000")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Condition is pasted into the statement text as is, after the table name and a space. It must
    ''' be a complete clause starting with a keyword such as WHERE or ORDER BY. When CondUse is
    ''' False, Condition is ignored and the first row of the whole table is loaded. Adding ORDER BY
    ''' to the condition fixes which row that is when several qualify.
    ''' </summary>
    Public Function SEARCH_CALDANOR9000(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean

        Try
            Dim SQL As String

            If CondUse Then
                SQL = " SELECT * FROM CALDANOR9000 " & Condition
            Else
                SQL = " SELECT * FROM CALDANOR9000 "
            End If
            Dim cmdCALDANOR9000 As New SqlClient.SqlCommand(SQL, cn)
            Using drCALDANOR9000 As SqlClient.SqlDataReader = cmdCALDANOR9000.ExecuteReader

            ' Not found and first-row handling are the same as in the keyed overload above: clear
            ' and return False, or move the first row and return True.
            If drCALDANOR9000.HasRows = False Then
                CLEAR_CALDANOR9000()
                drCALDANOR9000.Close()
                Return False
            End If
            drCALDANOR9000.Read()
            MOVE_CALDANOR9000(drCALDANOR9000)
            drCALDANOR9000.Close()

            Return True
            End Using
        Catch ex As Exception
            CLEAR_CALDANOR9000()
            MsgBox(ex.Message, , "SEARCH_CALDANOR9000")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds one row built from the given record and returns the row count from ExecuteNonQuery,
    ''' which is 1 on success. If the server rejects the row, for example because of a constraint on
    ''' the table, the exception is shown and -1 is returned. Callers should treat any value below 1
    ''' as not inserted.
    ''' </summary>
    Public Function INSERT_CALDANOR9000(ByVal zCALDANOR9000 As T_CALDANOR9000_AREA) As Integer

        Try
            Dim nResult As Integer
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            ' The structure arrives ByVal, so NULL_ZERO normalises only this local copy; the
            ' caller's record is unchanged. Afterwards every string is trimmed, and an empty or
            ' Nothing string becomes a single space. For example, K9000_RACK "  A3 " is stored as
            ' "A3", and a Nothing REMK is stored as " ".
            NULL_ZERO(zCALDANOR9000)
            SQL = " INSERT INTO CALDANOR9000 "
            SQL += " ( "
            SQL += " STD_DATE, "
            SQL += " K9000_LOC, "
            SQL += " K9000_RACK, "
            SQL += " K9000_NO, "
            SQL += " K9000_DGUBN, "
            SQL += " K9000_GCODE, "
            SQL += " K9000_FILENO, "
            SQL += " K9000_FCODE, "
            SQL += " K9000_CBNO, "
            SQL += " K9000_YLOT, "
            SQL += " K9000_FLOT, "
            SQL += " K9000_WSNO, "
            SQL += " K9000_FBNO, "
            SQL += " MIX_RATIO, "
            SQL += " K9000_JUL, "
            SQL += " K9000_YD, "
            SQL += " K9000_KG, "
            SQL += " K9000_CCODE, "
            SQL += " INS_SCODE, "
            SQL += " INS_DATE, "
            SQL += " REMK, "
            SQL += " K9000_STATUS, "
            SQL += " K9000_STOCKGONGJUNG "
            SQL += " ) VALUES ( "
            SQL += "  @STD_DATE, "
            SQL += "  @K9000_LOC, "
            SQL += "  @K9000_RACK, "
            SQL += "  @K9000_NO, "
            SQL += "  @K9000_DGUBN, "
            SQL += "  @K9000_GCODE, "
            SQL += "  @K9000_FILENO, "
            SQL += "  @K9000_FCODE, "
            SQL += "  @K9000_CBNO, "
            SQL += "  @K9000_YLOT, "
            SQL += "  @K9000_FLOT, "
            SQL += "  @K9000_WSNO, "
            SQL += "  @K9000_FBNO, "
            SQL += "  @MIX_RATIO, "
            SQL += "  @K9000_JUL, "
            SQL += "  @K9000_YD, "
            SQL += "  @K9000_KG, "
            SQL += "  @K9000_CCODE, "
            SQL += "  @INS_SCODE, "
            ' INS_DATE takes the server's clock, and the record's INS_DATE field is never used.
            ' That is why 23 columns are listed but only 22 parameters are added below.
            SQL += "  getdate(),  "
            SQL += "  @REMK, "
            SQL += "  @K9000_STATUS, "
            SQL += "  @K9000_STOCKGONGJUNG "
            SQL += " ) "

            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            ' SqlClient binds parameters by name, so the order of these AddWithValue calls need
            ' not follow the column order. Each name must still match a placeholder exactly.
            cmdCALDANOR9000.Parameters.AddWithValue("@STD_DATE", If(zCALDANOR9000.STD_DATE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_LOC", If(zCALDANOR9000.K9000_LOC, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_RACK", If(zCALDANOR9000.K9000_RACK, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_NO", If(zCALDANOR9000.K9000_NO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_DGUBN", If(zCALDANOR9000.K9000_DGUBN, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_GCODE", If(zCALDANOR9000.K9000_GCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FILENO", If(zCALDANOR9000.K9000_FILENO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FCODE", If(zCALDANOR9000.K9000_FCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_CBNO", If(zCALDANOR9000.K9000_CBNO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_YLOT", If(zCALDANOR9000.K9000_YLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FLOT", If(zCALDANOR9000.K9000_FLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_WSNO", If(zCALDANOR9000.K9000_WSNO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FBNO", If(zCALDANOR9000.K9000_FBNO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@MIX_RATIO", If(zCALDANOR9000.MIX_RATIO, ""))
            ' The numeric fields are passed without If because value types cannot be Nothing.
            ' AddWithValue types them from Integer and Double.
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_JUL", zCALDANOR9000.K9000_JUL)
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_YD", zCALDANOR9000.K9000_YD)
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_KG", zCALDANOR9000.K9000_KG)
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_CCODE", If(zCALDANOR9000.K9000_CCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@INS_SCODE", If(zCALDANOR9000.INS_SCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@REMK", If(zCALDANOR9000.REMK, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STATUS", If(zCALDANOR9000.K9000_STATUS, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STOCKGONGJUNG", If(zCALDANOR9000.K9000_STOCKGONGJUNG, ""))
            nResult = cmdCALDANOR9000.ExecuteNonQuery()

            Return nResult
        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_CALDANOR9000")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Changes only MIX_RATIO, K9000_JUL, K9000_YD, K9000_KG and REMK on the row or rows matching
    ''' all thirteen key columns. K9000_WSNO, K9000_FBNO, K9000_CCODE, INS_SCODE and INS_DATE are
    ''' left as stored, and a key column cannot be changed through this routine. The result is the
    ''' number of rows changed: 0 when no key matches, -1 on an exception.
    ''' </summary>
    Public Function UPDATE_CALDANOR9000(ByVal zCALDANOR9000 As T_CALDANOR9000_AREA) As Integer

        Try
            Dim nResult As Integer
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            ' NULL_ZERO trims the key values just as insert did, and it turns blank keys into a
            ' single space. A record saved by insert or loaded by MOVE_CALDANOR9000 (which also
            ' trims) therefore finds its stored row again.
            NULL_ZERO(zCALDANOR9000)
            SQL = " UPDATE CALDANOR9000 SET "
            SQL += "    MIX_RATIO     = @MIX_RATIO,  "
            SQL += "    K9000_JUL     = @K9000_JUL,  "
            SQL += "    K9000_YD     = @K9000_YD,  "
            SQL += "    K9000_KG     = @K9000_KG,  "
            SQL += "    REMK     = @REMK   "
            SQL += " WHERE STD_DATE = @STD_DATE "
            SQL += " AND K9000_LOC = @K9000_LOC "
            SQL += " AND K9000_RACK = @K9000_RACK "
            SQL += " AND K9000_NO = @K9000_NO "
            SQL += " AND K9000_DGUBN = @K9000_DGUBN "
            SQL += " AND K9000_GCODE = @K9000_GCODE "
            SQL += " AND K9000_FILENO = @K9000_FILENO "
            SQL += " AND K9000_FCODE = @K9000_FCODE "
            SQL += " AND K9000_CBNO = @K9000_CBNO "
            SQL += " AND K9000_YLOT = @K9000_YLOT "
            SQL += " AND K9000_FLOT = @K9000_FLOT "
            SQL += " AND K9000_STATUS = @K9000_STATUS "
            SQL += " AND K9000_STOCKGONGJUNG = @K9000_STOCKGONGJUNG "

            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            cmdCALDANOR9000.Parameters.AddWithValue("@MIX_RATIO", If(zCALDANOR9000.MIX_RATIO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_JUL", zCALDANOR9000.K9000_JUL)
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_YD", zCALDANOR9000.K9000_YD)
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_KG", zCALDANOR9000.K9000_KG)
            cmdCALDANOR9000.Parameters.AddWithValue("@REMK", If(zCALDANOR9000.REMK, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@STD_DATE", If(zCALDANOR9000.STD_DATE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_LOC", If(zCALDANOR9000.K9000_LOC, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_RACK", If(zCALDANOR9000.K9000_RACK, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_NO", If(zCALDANOR9000.K9000_NO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_DGUBN", If(zCALDANOR9000.K9000_DGUBN, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_GCODE", If(zCALDANOR9000.K9000_GCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FILENO", If(zCALDANOR9000.K9000_FILENO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FCODE", If(zCALDANOR9000.K9000_FCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_CBNO", If(zCALDANOR9000.K9000_CBNO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_YLOT", If(zCALDANOR9000.K9000_YLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FLOT", If(zCALDANOR9000.K9000_FLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STATUS", If(zCALDANOR9000.K9000_STATUS, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STOCKGONGJUNG", If(zCALDANOR9000.K9000_STOCKGONGJUNG, ""))
            nResult = cmdCALDANOR9000.ExecuteNonQuery()

            Return nResult
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_CALDANOR9000")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Removes the rows matching all thirteen key columns and returns how many went: 0 if none, -1
    ''' on an exception. Unlike insert and update, it does not call NULL_ZERO, so keys go to the
    ''' server as given. Trailing spaces do not affect SQL Server's = comparison, but leading spaces
    ''' do.
    ''' </summary>
    Public Function DELETE_CALDANOR9000(zCALDANOR9000 As T_CALDANOR9000_AREA) As Integer

        Try
            Dim nResult As Integer
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            SQL = " DELETE FROM CALDANOR9000 "
            SQL += " WHERE STD_DATE = @STD_DATE "
            SQL += " AND K9000_LOC = @K9000_LOC "
            SQL += " AND K9000_RACK = @K9000_RACK "
            SQL += " AND K9000_NO = @K9000_NO "
            SQL += " AND K9000_DGUBN = @K9000_DGUBN "
            SQL += " AND K9000_GCODE = @K9000_GCODE "
            SQL += " AND K9000_FILENO = @K9000_FILENO "
            SQL += " AND K9000_FCODE = @K9000_FCODE "
            SQL += " AND K9000_CBNO = @K9000_CBNO "
            SQL += " AND K9000_YLOT = @K9000_YLOT "
            SQL += " AND K9000_FLOT = @K9000_FLOT "
            SQL += " AND K9000_STATUS = @K9000_STATUS "
            SQL += " AND K9000_STOCKGONGJUNG = @K9000_STOCKGONGJUNG "

            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            cmdCALDANOR9000.Parameters.AddWithValue("@STD_DATE", If(zCALDANOR9000.STD_DATE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_LOC", If(zCALDANOR9000.K9000_LOC, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_RACK", If(zCALDANOR9000.K9000_RACK, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_NO", If(zCALDANOR9000.K9000_NO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_DGUBN", If(zCALDANOR9000.K9000_DGUBN, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_GCODE", If(zCALDANOR9000.K9000_GCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FILENO", If(zCALDANOR9000.K9000_FILENO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FCODE", If(zCALDANOR9000.K9000_FCODE, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_CBNO", If(zCALDANOR9000.K9000_CBNO, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_YLOT", If(zCALDANOR9000.K9000_YLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_FLOT", If(zCALDANOR9000.K9000_FLOT, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STATUS", If(zCALDANOR9000.K9000_STATUS, ""))
            cmdCALDANOR9000.Parameters.AddWithValue("@K9000_STOCKGONGJUNG", If(zCALDANOR9000.K9000_STOCKGONGJUNG, ""))
            nResult = cmdCALDANOR9000.ExecuteNonQuery()

            Return nResult
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CALDANOR9000")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' With CondUse False, Condition is ignored and every row of the table is deleted. With CondUse
    ''' True, Condition is appended as is and must start with WHERE to limit the delete. The return
    ''' value is the number of rows removed, or -1 after an exception.
    ''' </summary>
    Public Function DELETE_CALDANOR9000(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer

        Try
            Dim nResult As Integer
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            If CondUse Then
                SQL = " DELETE FROM CALDANOR9000 " & Condition
            Else
                SQL = " DELETE FROM CALDANOR9000 "
            End If

            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            nResult = cmdCALDANOR9000.ExecuteNonQuery()

            Return nResult
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CALDANOR9000")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Blanks are reset to empty strings here, not to the single space NULL_ZERO uses. A cleared
    ''' record passed straight to insert is still stored with single spaces, because insert
    ''' normalises it first. The numeric fields go back to 0.
    ''' </summary>
    Public Sub CLEAR_CALDANOR9000()
        Try
            D_CALDANOR9000.STD_DATE = ""
            D_CALDANOR9000.K9000_LOC = ""
            D_CALDANOR9000.K9000_RACK = ""
            D_CALDANOR9000.K9000_NO = ""
            D_CALDANOR9000.K9000_DGUBN = ""
            D_CALDANOR9000.K9000_GCODE = ""
            D_CALDANOR9000.K9000_FILENO = ""
            D_CALDANOR9000.K9000_FCODE = ""
            D_CALDANOR9000.K9000_CBNO = ""
            D_CALDANOR9000.K9000_YLOT = ""
            D_CALDANOR9000.K9000_FLOT = ""
            D_CALDANOR9000.K9000_WSNO = ""
            D_CALDANOR9000.K9000_FBNO = ""
            D_CALDANOR9000.MIX_RATIO = ""
            D_CALDANOR9000.K9000_JUL = 0
            D_CALDANOR9000.K9000_YD = 0
            D_CALDANOR9000.K9000_KG = 0
            D_CALDANOR9000.K9000_CCODE = ""
            D_CALDANOR9000.INS_SCODE = ""
            D_CALDANOR9000.INS_DATE = ""
            D_CALDANOR9000.REMK = ""
            D_CALDANOR9000.K9000_STATUS = ""
            D_CALDANOR9000.K9000_STOCKGONGJUNG = ""
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_CALDANOR9000")
        End Try
    End Sub
    ''' <summary>
    ''' Normalises a record before insert and update. It trims every string and replaces blanks with
    ''' one space, so those columns never receive an empty string from those two routines. ByRef
    ''' lets the changes reach the caller's variable, which is the local copy inside
    ''' INSERT_CALDANOR9000 or UPDATE_CALDANOR9000. If a step throws, the message is shown and the
    ''' fields already processed stay changed. The calling routine still goes on to run its
    ''' statement.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xCALDANOR9000 As T_CALDANOR9000_AREA)
        Try
            ' Trim returns an empty string for Nothing. The blank checks further down therefore
            ' catch Nothing as well as empty and all-space values.
            xCALDANOR9000.STD_DATE = Trim(xCALDANOR9000.STD_DATE)
            xCALDANOR9000.K9000_LOC = Trim(xCALDANOR9000.K9000_LOC)
            xCALDANOR9000.K9000_RACK = Trim(xCALDANOR9000.K9000_RACK)
            xCALDANOR9000.K9000_NO = Trim(xCALDANOR9000.K9000_NO)
            xCALDANOR9000.K9000_DGUBN = Trim(xCALDANOR9000.K9000_DGUBN)
            xCALDANOR9000.K9000_GCODE = Trim(xCALDANOR9000.K9000_GCODE)
            xCALDANOR9000.K9000_FILENO = Trim(xCALDANOR9000.K9000_FILENO)
            xCALDANOR9000.K9000_FCODE = Trim(xCALDANOR9000.K9000_FCODE)
            xCALDANOR9000.K9000_CBNO = Trim(xCALDANOR9000.K9000_CBNO)
            xCALDANOR9000.K9000_YLOT = Trim(xCALDANOR9000.K9000_YLOT)
            xCALDANOR9000.K9000_FLOT = Trim(xCALDANOR9000.K9000_FLOT)
            xCALDANOR9000.K9000_WSNO = Trim(xCALDANOR9000.K9000_WSNO)
            xCALDANOR9000.K9000_FBNO = Trim(xCALDANOR9000.K9000_FBNO)
            xCALDANOR9000.MIX_RATIO = Trim(xCALDANOR9000.MIX_RATIO)
            ' Trim of a number formats it as text, and Option Strict Off converts it back. For
            ' example, K9000_KG 12.5 becomes "12.5" and then 12.5 again, and K9000_JUL 3 stays 3.
            xCALDANOR9000.K9000_JUL = Trim(xCALDANOR9000.K9000_JUL)
            xCALDANOR9000.K9000_YD = Trim(xCALDANOR9000.K9000_YD)
            xCALDANOR9000.K9000_KG = Trim(xCALDANOR9000.K9000_KG)
            xCALDANOR9000.K9000_CCODE = Trim(xCALDANOR9000.K9000_CCODE)
            xCALDANOR9000.INS_SCODE = Trim(xCALDANOR9000.INS_SCODE)
            xCALDANOR9000.INS_DATE = Trim(xCALDANOR9000.INS_DATE)
            xCALDANOR9000.REMK = Trim(xCALDANOR9000.REMK)
            xCALDANOR9000.K9000_STATUS = Trim(xCALDANOR9000.K9000_STATUS)
            xCALDANOR9000.K9000_STOCKGONGJUNG = Trim(xCALDANOR9000.K9000_STOCKGONGJUNG)

            ' The field has already been trimmed, so only an empty value reaches the assignment.
            ' Space(1) is a one-character string holding a space.
            If Trim(xCALDANOR9000.STD_DATE) = "" Then
                xCALDANOR9000.STD_DATE = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_LOC) = "" Then
                xCALDANOR9000.K9000_LOC = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_RACK) = "" Then
                xCALDANOR9000.K9000_RACK = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_NO) = "" Then
                xCALDANOR9000.K9000_NO = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_DGUBN) = "" Then
                xCALDANOR9000.K9000_DGUBN = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_GCODE) = "" Then
                xCALDANOR9000.K9000_GCODE = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_FILENO) = "" Then
                xCALDANOR9000.K9000_FILENO = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_FCODE) = "" Then
                xCALDANOR9000.K9000_FCODE = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_CBNO) = "" Then
                xCALDANOR9000.K9000_CBNO = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_YLOT) = "" Then
                xCALDANOR9000.K9000_YLOT = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_FLOT) = "" Then
                xCALDANOR9000.K9000_FLOT = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_WSNO) = "" Then
                xCALDANOR9000.K9000_WSNO = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_FBNO) = "" Then
                xCALDANOR9000.K9000_FBNO = Space(1)
            End If
            If Trim(xCALDANOR9000.MIX_RATIO) = "" Then
                xCALDANOR9000.MIX_RATIO = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_JUL) = 0 Then
                xCALDANOR9000.K9000_JUL = 0
            End If
            If Trim(xCALDANOR9000.K9000_YD) = 0 Then
                xCALDANOR9000.K9000_YD = 0
            End If
            If Trim(xCALDANOR9000.K9000_KG) = 0 Then
                xCALDANOR9000.K9000_KG = 0
            End If
            If Trim(xCALDANOR9000.K9000_CCODE) = "" Then
                xCALDANOR9000.K9000_CCODE = Space(1)
            End If
            If Trim(xCALDANOR9000.INS_SCODE) = "" Then
                xCALDANOR9000.INS_SCODE = Space(1)
            End If
            If Trim(xCALDANOR9000.INS_DATE) = "" Then
                xCALDANOR9000.INS_DATE = Space(1)
            End If
            If Trim(xCALDANOR9000.REMK) = "" Then
                xCALDANOR9000.REMK = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_STATUS) = "" Then
                xCALDANOR9000.K9000_STATUS = Space(1)
            End If
            If Trim(xCALDANOR9000.K9000_STOCKGONGJUNG) = "" Then
                xCALDANOR9000.K9000_STOCKGONGJUNG = Space(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub
    ''' <summary>
    ''' Copies the row the reader is currently on into D_CALDANOR9000. The caller must already have
    ''' called Read, as both SEARCH_CALDANOR9000 overloads do. Clearing first means a DBNull column
    ''' leaves its field as "" or 0 rather than a value from the previous row. Trim also strips the
    ''' padding that fixed-width char columns return.
    ''' </summary>
    Public Sub MOVE_CALDANOR9000(drCALDANOR9000 As SqlClient.SqlDataReader)
        Try
            CLEAR_CALDANOR9000()

            ' Item with a name that is not in the result set throws. Every column listed here must
            ' therefore be selected by the query behind the reader.
            If IsDBNull(drCALDANOR9000.Item("STD_DATE")) = False Then
                D_CALDANOR9000.STD_DATE = Trim(drCALDANOR9000.Item("STD_DATE"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_LOC")) = False Then
                D_CALDANOR9000.K9000_LOC = Trim(drCALDANOR9000.Item("K9000_LOC"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_RACK")) = False Then
                D_CALDANOR9000.K9000_RACK = Trim(drCALDANOR9000.Item("K9000_RACK"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_NO")) = False Then
                D_CALDANOR9000.K9000_NO = Trim(drCALDANOR9000.Item("K9000_NO"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_DGUBN")) = False Then
                D_CALDANOR9000.K9000_DGUBN = Trim(drCALDANOR9000.Item("K9000_DGUBN"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_GCODE")) = False Then
                D_CALDANOR9000.K9000_GCODE = Trim(drCALDANOR9000.Item("K9000_GCODE"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_FILENO")) = False Then
                D_CALDANOR9000.K9000_FILENO = Trim(drCALDANOR9000.Item("K9000_FILENO"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_FCODE")) = False Then
                D_CALDANOR9000.K9000_FCODE = Trim(drCALDANOR9000.Item("K9000_FCODE"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_CBNO")) = False Then
                D_CALDANOR9000.K9000_CBNO = Trim(drCALDANOR9000.Item("K9000_CBNO"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_YLOT")) = False Then
                D_CALDANOR9000.K9000_YLOT = Trim(drCALDANOR9000.Item("K9000_YLOT"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_FLOT")) = False Then
                D_CALDANOR9000.K9000_FLOT = Trim(drCALDANOR9000.Item("K9000_FLOT"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_WSNO")) = False Then
                D_CALDANOR9000.K9000_WSNO = Trim(drCALDANOR9000.Item("K9000_WSNO"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_FBNO")) = False Then
                D_CALDANOR9000.K9000_FBNO = Trim(drCALDANOR9000.Item("K9000_FBNO"))
            End If
            If IsDBNull(drCALDANOR9000.Item("MIX_RATIO")) = False Then
                D_CALDANOR9000.MIX_RATIO = Trim(drCALDANOR9000.Item("MIX_RATIO"))
            End If
            ' The numeric columns pass through Trim as text and are converted back by Option
            ' Strict Off, as in NULL_ZERO. For example, a stored 40 arrives as "40" and then
            ' becomes 40 in K9000_JUL.
            If IsDBNull(drCALDANOR9000.Item("K9000_JUL")) = False Then
                D_CALDANOR9000.K9000_JUL = Trim(drCALDANOR9000.Item("K9000_JUL"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_YD")) = False Then
                D_CALDANOR9000.K9000_YD = Trim(drCALDANOR9000.Item("K9000_YD"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_KG")) = False Then
                D_CALDANOR9000.K9000_KG = Trim(drCALDANOR9000.Item("K9000_KG"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_CCODE")) = False Then
                D_CALDANOR9000.K9000_CCODE = Trim(drCALDANOR9000.Item("K9000_CCODE"))
            End If
            If IsDBNull(drCALDANOR9000.Item("INS_SCODE")) = False Then
                D_CALDANOR9000.INS_SCODE = Trim(drCALDANOR9000.Item("INS_SCODE"))
            End If
            If IsDBNull(drCALDANOR9000.Item("INS_DATE")) = False Then
                D_CALDANOR9000.INS_DATE = Trim(drCALDANOR9000.Item("INS_DATE"))
            End If
            If IsDBNull(drCALDANOR9000.Item("REMK")) = False Then
                D_CALDANOR9000.REMK = Trim(drCALDANOR9000.Item("REMK"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_STATUS")) = False Then
                D_CALDANOR9000.K9000_STATUS = Trim(drCALDANOR9000.Item("K9000_STATUS"))
            End If
            If IsDBNull(drCALDANOR9000.Item("K9000_STOCKGONGJUNG")) = False Then
                D_CALDANOR9000.K9000_STOCKGONGJUNG = Trim(drCALDANOR9000.Item("K9000_STOCKGONGJUNG"))
            End If
        Catch ex As Exception
            ' If a read fails part way, the fields copied before the failure keep their values,
            ' and the rest stay cleared. This handler shows the message without a title.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same copy as the reader overload, for a DataRow taken from a DataTable. The column
    ''' names, the DBNull handling and the clear-first rule are identical. A row whose table lacks
    ''' one of these columns throws at that column, leaving the earlier fields filled.
    ''' </summary>
    Public Sub MOVE_CALDANOR9000(rCALDANOR9000 As DataRow)
        Try
            CLEAR_CALDANOR9000()

            ' DataRow.Item returns DBNull.Value for a null column. So, as with the reader,
            ' IsDBNull decides whether the cleared default stays.
            If IsDBNull(rCALDANOR9000.Item("STD_DATE")) = False Then
                D_CALDANOR9000.STD_DATE = Trim(rCALDANOR9000.Item("STD_DATE"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_LOC")) = False Then
                D_CALDANOR9000.K9000_LOC = Trim(rCALDANOR9000.Item("K9000_LOC"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_RACK")) = False Then
                D_CALDANOR9000.K9000_RACK = Trim(rCALDANOR9000.Item("K9000_RACK"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_NO")) = False Then
                D_CALDANOR9000.K9000_NO = Trim(rCALDANOR9000.Item("K9000_NO"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_DGUBN")) = False Then
                D_CALDANOR9000.K9000_DGUBN = Trim(rCALDANOR9000.Item("K9000_DGUBN"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_GCODE")) = False Then
                D_CALDANOR9000.K9000_GCODE = Trim(rCALDANOR9000.Item("K9000_GCODE"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_FILENO")) = False Then
                D_CALDANOR9000.K9000_FILENO = Trim(rCALDANOR9000.Item("K9000_FILENO"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_FCODE")) = False Then
                D_CALDANOR9000.K9000_FCODE = Trim(rCALDANOR9000.Item("K9000_FCODE"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_CBNO")) = False Then
                D_CALDANOR9000.K9000_CBNO = Trim(rCALDANOR9000.Item("K9000_CBNO"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_YLOT")) = False Then
                D_CALDANOR9000.K9000_YLOT = Trim(rCALDANOR9000.Item("K9000_YLOT"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_FLOT")) = False Then
                D_CALDANOR9000.K9000_FLOT = Trim(rCALDANOR9000.Item("K9000_FLOT"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_WSNO")) = False Then
                D_CALDANOR9000.K9000_WSNO = Trim(rCALDANOR9000.Item("K9000_WSNO"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_FBNO")) = False Then
                D_CALDANOR9000.K9000_FBNO = Trim(rCALDANOR9000.Item("K9000_FBNO"))
            End If
            If IsDBNull(rCALDANOR9000.Item("MIX_RATIO")) = False Then
                D_CALDANOR9000.MIX_RATIO = Trim(rCALDANOR9000.Item("MIX_RATIO"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_JUL")) = False Then
                D_CALDANOR9000.K9000_JUL = Trim(rCALDANOR9000.Item("K9000_JUL"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_YD")) = False Then
                D_CALDANOR9000.K9000_YD = Trim(rCALDANOR9000.Item("K9000_YD"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_KG")) = False Then
                D_CALDANOR9000.K9000_KG = Trim(rCALDANOR9000.Item("K9000_KG"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_CCODE")) = False Then
                D_CALDANOR9000.K9000_CCODE = Trim(rCALDANOR9000.Item("K9000_CCODE"))
            End If
            If IsDBNull(rCALDANOR9000.Item("INS_SCODE")) = False Then
                D_CALDANOR9000.INS_SCODE = Trim(rCALDANOR9000.Item("INS_SCODE"))
            End If
            If IsDBNull(rCALDANOR9000.Item("INS_DATE")) = False Then
                D_CALDANOR9000.INS_DATE = Trim(rCALDANOR9000.Item("INS_DATE"))
            End If
            If IsDBNull(rCALDANOR9000.Item("REMK")) = False Then
                D_CALDANOR9000.REMK = Trim(rCALDANOR9000.Item("REMK"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_STATUS")) = False Then
                D_CALDANOR9000.K9000_STATUS = Trim(rCALDANOR9000.Item("K9000_STATUS"))
            End If
            If IsDBNull(rCALDANOR9000.Item("K9000_STOCKGONGJUNG")) = False Then
                D_CALDANOR9000.K9000_STOCKGONGJUNG = Trim(rCALDANOR9000.Item("K9000_STOCKGONGJUNG"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MOVE_CALDANOR9000")
        End Try
    End Sub
    ''' <summary>
    ''' Returns how many rows match. Condition must be a full clause starting with WHERE, since it
    ''' is appended as is; for example, "WHERE K9000_LOC = 'A'" counts the rows at that location.
    ''' COUNT(*) yields 0 when no row matches, so a zero result means an empty match. -1 means the
    ''' query failed.
    ''' </summary>
    Public Function COUNT_CALDANOR9000(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer

        Try
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            If CondUse Then
                ' ISNULL here never changes the result, because COUNT(*) always returns a number.
                ' The scalar is converted to Integer on return through Option Strict Off.
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR9000 " & Condition
            Else
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR9000 "
            End If
            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdCALDANOR9000.ExecuteScalar) = False Then
                Return cmdCALDANOR9000.ExecuteScalar
            Else
                Return -1
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_CALDANOR9000")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns the largest value of Field over the rows picked by Condition. Field is pasted into
    ''' MAX(...) as text, so it must be a column name or SQL expression of this table. ISNULL's
    ''' result takes the type of its first argument. With no rows, the '0' fallback comes back as 0
    ''' for a numeric column and as the text "0" for a character column. This is the only routine
    ''' here that rethrows after showing the message, so callers must handle the exception.
    ''' </summary>
    Public Function MAX_CALDANOR9000(ByVal Field As String, Optional ByVal Condition As String = "") As Object

        Try
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            ' Condition follows the table name directly and needs its own WHERE. For example,
            ' Field "K9000_NO" with Condition "WHERE K9000_LOC = 'A'" returns the highest number
            ' used at that location, or "0" if none.
            SQL = " SELECT ISNULL(MAX(" & Field & "), '0') FROM CALDANOR9000 " & Condition
            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdCALDANOR9000.ExecuteScalar) = False Then
                Return cmdCALDANOR9000.ExecuteScalar
            Else
                Return "0"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_CALDANOR9000")
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Works like MAX_CALDANOR9000 with MIN, using the same ISNULL fallback to '0'. On an
    ''' exception, however, it returns "0" instead of rethrowing. A result of "0" can therefore mean
    ''' the true minimum, no matching rows, or a failure that was reported in the message box.
    ''' </summary>
    Public Function MIN_CALDANOR9000(ByVal Field As String, Optional ByVal Condition As String = "") As Object

        Try
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            SQL = " SELECT ISNULL(MIN(" & Field & "), '0') FROM CALDANOR9000 " & Condition
            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdCALDANOR9000.ExecuteScalar) = False Then
                Return cmdCALDANOR9000.ExecuteScalar
            Else
                Return "0"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_CALDANOR9000")
            Return "0"
        End Try
    End Function
    ''' <summary>
    ''' Adds up Field over the rows picked by Condition and returns the total as Double; Field
    ''' should be a numeric column. For example, rows with K9000_KG 12.5 and 7.5 give 20. No
    ''' matching rows give 0 through the ISNULL fallback. An exception also gives 0 after the
    ''' message box, so 0 alone does not prove that the rows sum to zero.
    ''' </summary>
    Public Function SUM_CALDANOR9000(ByVal Field As String, Optional ByVal Condition As String = "") As Double

        Try
            Dim cmdCALDANOR9000 As SqlClient.SqlCommand
            Dim SQL As String

            SQL = " SELECT ISNULL(SUM(" & Field & "), '0') FROM CALDANOR9000 " & Condition
            cmdCALDANOR9000 = New SqlClient.SqlCommand(SQL, cn)
            If IsDBNull(cmdCALDANOR9000.ExecuteScalar) = False Then
                Return cmdCALDANOR9000.ExecuteScalar
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_CALDANOR9000")
            Return 0
        End Try
    End Function
End Module
