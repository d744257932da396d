Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

''' <summary>
''' Members of a Module are shared and usable from anywhere in the project without qualification, so
''' D_ORDER and these routines work as global state. Option Strict Off, set at the top of the file,
''' permits the implicit conversions the methods use: Object to String, Integer or Double, and
''' String back to Double.
''' </summary>
Module T_ORDER

    '**********************************************************************************;
    '   TABLE NAME : T_ORDER --- 오더 정보                                      ;
    '   -------------------- 1. 수정 이력 ----------------------------------------------------------;
    '   DATE   PART   NAME           COMMENT                                         ;
    '   -------- ------ -------------- -------------------------------------------------------------;
    '   2018/08/07                      OFNAME 추가
    '**********************************************************************************;

    Public Structure T_ORDER_AREA
        ''' <summary>
        ''' T_ORDER_AREA mirrors one T_ORDER row field by field. Text columns are held as String,
        ''' ACCOUNT_PER1 and ACCOUNT_PER2 as Double, and DAY_QTY as Integer. Because it is a
        ''' Structure, it is copied on assignment and when passed ByVal. That is why the NULL_ZERO
        ''' normalising inside INSERT_ORDER and UPDATE_ORDER never reaches the caller's own
        ''' variable. FILENO is the key that every single-row read, update and delete filters on.
        ''' </summary>
        Dim FILENO As String '                           '파일번호
        Dim PONO As String '                           'P/O NO
        Dim STNO As String '                           '작번
        Dim GCODE As String '                           'GROUP CODE
        Dim BUYER As String '                           '바이어
        Dim DIVISION As String '                           'DIVISION
        Dim JDATE As String '                           '작지날짜
        Dim PERSON As String '                           '담당자
        Dim CUSPERSON As String '                           '선사담당자
        Dim POTCD As String '                           '선사코드
        Dim TEAM As String '                           '부서1
        Dim ORIGIN As String
        Dim BRAND As String
        Dim SEASON As String
        Dim ACCOUNT_SEL As String
        ''' <summary>
        ''' ACCOUNT_PER1 and ACCOUNT_PER2 are sent to the database as text built with CStr.
        ''' MOVE_ORDER reads them back through Trim, which turns the column value into text and
        ''' assigns it back as a Double. For example, a stored 12.50 arrives as "12.50" and lands
        ''' here as 12.5.
        ''' </summary>
        Dim ACCOUNT_PER1 As Double
        Dim ACCOUNT_PER2 As Double
        Dim ACCOUNT_DATE As String
        Dim NDATE As String '                           '납기
        Dim APPCD As String '                           '출항항구코드
        Dim PTECD As String '                           '도착항구코드
        Dim DESTINATION As String '                           '목적지(인도지)
        Dim SHMCD As String '                           'SHIPMENT FROM
        Dim PTSCD As String '                           'PART SHIPMENT ALLOWED
        Dim OSEL As String '                           '원산지
        Dim WSEL As String '                           'WAREHOUSE INVOICE
        Dim PSEL As String '                           'PAYMENT TERM
        Dim DISPETCH As String '                           'DISPATCH CHARGE
        Dim TELFAX As String '                           'TEL/FAX
        Dim EMAIL As String '                           'EMAIL
        Dim WCHK As String '                           '보고서 작성여부 체크
        Dim STARTDATE As String '                           '기간1
        Dim ENDDATE As String '                           '기간2
        Dim BUYCHK As String '                           '구매체크
        Dim BUYDATE As String '                           '구매요청
        Dim SALESCHK As String '                           '외주체크
        Dim SALESDATE As String '                           '외주액취소요청날짜
        Dim STYLECHK As String '                           '스타일 승인체크
        Dim STYLEDATE As String '                           '스타일 승인요청날짜
        Dim CANCELDATE As String '                           '행번샘플 취소요청날짜
        Dim STOPDATE As String '                           '행번샘플 스톱요쳥날짜
        Dim LCCHK As String '                           'LC 접수
        Dim ACCHK As String '                           '전도금 입금요청
        Dim PRCHK As String '                           '행번샘플 행번복사
        Dim TRCHK As String '                           '행번샘플 취소
        Dim ETCHK As String '                           '기타사항
        Dim AREA As String '    추가                       'GCODE 구분
        Dim REMK As String '                           '비고
        Dim JSEL As String '                           '작지구분
        Dim SFILENO As String '                           '참조번호
        Dim OFNAME As String '                           '원단공급처 (2018/08/07 추가)
        Dim ORD_CHK As String '                           '완결 체크
        Dim INS_CODE As String '                           '입력자
        ''' <summary>
        ''' INS_DATE and UP_DATE are only filled when reading. INSERT_ORDER stamps INS_DATE and
        ''' UPDATE_ORDER stamps UP_DATE with the server's GETDATE(), so whatever is set in these
        ''' fields before a write is not sent.
        ''' </summary>
        Dim INS_DATE As String '                           '입력날짜
        Dim UP_CODE As String '                           '수정자
        Dim UP_DATE As String '                           '수정날짜
        ''' <summary>
        ''' DELI_1, DELI_2 and DAY_QTY are written only by UPDATE_ORDER_DELI, into the columns
        ''' DELI_YARN1, DELI_YARN2 and DAY_QTY. Neither MOVE_ORDER overload fills them, so after a
        ''' load they hold the "" and 0 that CLEAR_ORDER set. Passing such a freshly loaded record
        ''' to UPDATE_ORDER_DELI would therefore write "" and 0 over the stored values.
        ''' </summary>
        Dim DELI_1 As String
        Dim DELI_2 As String
        Dim DAY_QTY As Integer
        Dim SAMPLE_GU As String
    End Structure

    ''' <summary>
    ''' D_ORDER is the one module-wide record that SEARCH_ORDER, CLEAR_ORDER and both MOVE_ORDER
    ''' overloads write into. Callers read the result from here after a successful search. Every
    ''' load first clears it and then overwrites it completely, so values needed across two searches
    ''' must be kept elsewhere.
    ''' </summary>
    Public D_ORDER As T_ORDER_AREA

    '**********************************************************************************;
    '   PROCEDURE    : SEARCH_ORDER                                           ;
    '   INPUT        :                                                       ;
    '   OUTPUT       : INCLUDE RECORD INFORMATION                            ;
    '   DESCRIPTION  :                                                       ;
    '**********************************************************************************;

    Public Function SEARCH_ORDER(ByVal FILENO As String) As Boolean

        ' Loads the row whose FILENO equals the argument into D_ORDER and returns True. It returns
        ' False in two cases. When no row matches, D_ORDER is cleared. When any exception occurs,
        ' the message is shown and D_ORDER is left as it stood at the failure point. The caller
        ' cannot tell these two False results apart.
        Try
            Dim SQL As String

            ' Reads go through a four-part, server-qualified table name. INSERT_ORDER,
            ' UPDATE_ORDER, DELETE_ORDER and the aggregate helpers use the plain T_ORDER of the
            ' connection's current database instead. Both spellings have to be kept in step if the
            ' table moves.
            SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_ORDER "
            SQL = SQL & " WHERE FILENO		 = @FILENO "

            Dim cmd As SqlCommand
            cmd = New SqlCommand(SQL, cn)
            ' A Nothing FILENO is sent as "" so the parameter always carries a value, since
            ' SqlClient does not send a parameter whose value is Nothing. The key is not trimmed
            ' here, unlike in the write methods. SQL Server ignores trailing spaces when comparing
            ' strings, so "A1 " still finds "A1" but " A1" does not.
            cmd.Parameters.AddWithValue("@FILENO", If(FILENO, ""))
            ' The reader has to be closed before another command runs on the same connection,
            ' unless multiple active result sets are enabled. The explicit Close calls and the
            ' Using block each close it on every way out, including when an exception jumps to the
            ' Catch.
            Using dr As SqlDataReader = cmd.ExecuteReader

            ' On an empty result the shared record is reset so the caller never sees the previous
            ' order, and False signals that nothing was found.
            If dr.HasRows = False Then
                CLEAR_ORDER()
                dr.Close()
                Return False
            End If

            ' Only the first row is used. If several rows share the FILENO the rest are ignored,
            ' and which one comes first is not fixed because the query has no ORDER BY.
            dr.Read()
            ' MOVE_ORDER catches its own errors. A missing or unconvertible column therefore shows
            ' a message there, and this method still returns True with D_ORDER only partly filled.
            MOVE_ORDER(dr)
            dr.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, 0, "SEARCH_ORDER")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' This overload loads the first row of a caller-shaped query into D_ORDER. With CondUse True,
    ''' Condition is appended exactly as written after the table name, so it must be complete SQL
    ''' such as a WHERE clause and/or an ORDER BY. With CondUse False, Condition is ignored even if
    ''' it is not empty, and the first row of the whole table is taken.
    ''' </summary>
    Public Function SEARCH_ORDER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean

        Try
            Dim SQL As String

            If CondUse = True Then
                ' Example: Condition "WHERE JSEL = 'A' ORDER BY FILENO DESC" produces "SELECT *
                ' FROM ...T_ORDER  WHERE JSEL = 'A' ORDER BY FILENO DESC". The trailing spaces in
                ' the literal mean Condition needs no leading space. The text goes in unchanged
                ' and without parameters, so any literal values inside it must already be quoted
                ' and escaped as SQL.
                SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_ORDER  " & Condition
            Else
                SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_ORDER  "
            End If

            Dim cmd As SqlCommand
            cmd = New SqlCommand(SQL, cn)
            Using dr As SqlDataReader = cmd.ExecuteReader

            If dr.HasRows = False Then
                CLEAR_ORDER()
                dr.Close()
                Return False
            End If

            ' Only the first row is kept. With an ORDER BY in Condition this is the top of that
            ' ordering; without one, the server decides which row comes first.
            dr.Read()
            MOVE_ORDER(dr)
            dr.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, 0, "SEARCH_ORDER")
            Return False
        End Try

    End Function

    '**********************************************************************************;
    '   PROCEDURE    : INSERT_ORDER                                          ;
    '   INPUT        : RECORD INFORMATION                                    ;
    '   OUTPUT       : EXECUTE RESULT(FLAG)                                  ;
    '   DESCRIPTION  :                                                       ;
    '**********************************************************************************;

    Public Function INSERT_ORDER(ByVal zORDER As T_ORDER_AREA) As Integer

        ' Inserts zORDER as a new T_ORDER row. It returns ExecuteNonQuery's affected-row count,
        ' which is 1 for the single VALUES row. If anything throws, such as a constraint violation
        ' or a conversion error on the server, it shows a message box and returns -1.
        Try
            Dim SQL As String
            ' NULL_ZERO works on this method's own copy, because zORDER is ByVal. It trims every
            ' text field and turns each blank one into a single space, so no parameter below is
            ' Nothing and those columns receive " " rather than NULL or ''. The caller's variable
            ' keeps its untrimmed values.
            NULL_ZERO(zORDER)

            ' The column list and the VALUES list must stay in the same order and have the same
            ' count. The AddWithValue bindings below match by name, not position, but every @name
            ' in the text needs one.
            SQL = " INSERT INTO T_ORDER "
            SQL = SQL & " ( "
            SQL = SQL & " FILENO,"
            SQL = SQL & " PONO,"
            SQL = SQL & " STNO,"
            SQL = SQL & " GCODE,"
            SQL = SQL & " BUYER,"       '2015.08.02 추가
            SQL = SQL & " DIVISION,"
            SQL = SQL & " JDATE,"
            SQL = SQL & " PERSON,"
            SQL = SQL & " CUSPERSON," '2017.09.15 선사담당자
            SQL = SQL & " POTCD,"
            SQL = SQL & " TEAM," '2017.01.16 추가
            SQL = SQL & " ORIGIN," '2015.08.02 추가
            SQL = SQL & " BRAND," '2015.09.22 추가
            SQL = SQL & " SEASON," '2016.04.20 추가
            SQL = SQL & " ACCOUNT_SEL," '2016.04.20 추가
            SQL = SQL & " ACCOUNT_PER1," '2016.04.20 추가
            SQL = SQL & " ACCOUNT_PER2," '2016.04.20 추가
            SQL = SQL & " ACCOUNT_DATE," '2016.04.20 추가
            SQL = SQL & " NDATE,"
            SQL = SQL & " APPCD,"
            SQL = SQL & " PTECD,"
            SQL = SQL & " DESTINATION," '2015.03.24 추가
            SQL = SQL & " SHMCD,"
            SQL = SQL & " PTSCD,"
            SQL = SQL & " OSEL,"
            SQL = SQL & " WSEL,"
            SQL = SQL & " PSEL,"
            SQL = SQL & " DISPETCH,"
            SQL = SQL & " TELFAX,"
            SQL = SQL & " EMAIL,"
            SQL = SQL & " WCHK,"
            SQL = SQL & " STARTDATE,"
            SQL = SQL & " ENDDATE,"
            SQL = SQL & " BUYCHK,"
            SQL = SQL & " BUYDATE,"
            SQL = SQL & " SALESCHK,"
            SQL = SQL & " SALESDATE,"
            SQL = SQL & " STYLECHK,"
            SQL = SQL & " STYLEDATE,"
            SQL = SQL & " CANCELDATE,"
            SQL = SQL & " STOPDATE,"
            SQL = SQL & " LCCHK,"
            SQL = SQL & " ACCHK,"
            SQL = SQL & " PRCHK,"
            SQL = SQL & " TRCHK,"
            SQL = SQL & " ETCHK,"
            SQL = SQL & " JSEL,"
            SQL = SQL & " SFILENO,"
            SQL = SQL & " OFNAME,"
            SQL = SQL & " ORD_CHK,"
            SQL = SQL & " AREA,"
            SQL = SQL & " REMK, "
            SQL = SQL & " INS_CODE, "
            SQL = SQL & " INS_DATE, "
            ' UP_CODE, UP_DATE, DELI_YARN1, DELI_YARN2 and DAY_QTY are absent from the insert, so
            ' a new row gets the table's defaults (or NULL) for them.
            SQL = SQL & " SAMPLE_GU "
            SQL = SQL & " ) VALUES ( "
            SQL = SQL & "  @FILENO, "
            SQL = SQL & "  @PONO, "
            SQL = SQL & "  @STNO, "
            SQL = SQL & "  @GCODE, "
            SQL = SQL & "  @BUYER, "       '2015.08.02 추가
            SQL = SQL & "  @DIVISION, "
            SQL = SQL & "  @JDATE, "
            SQL = SQL & "  @PERSON, "
            SQL = SQL & "  @CUSPERSON, "      '2017.09.15 선사담당자
            SQL = SQL & "  @POTCD, "
            SQL = SQL & "  @TEAM, "       '2017.01.16 추가
            SQL = SQL & "  @ORIGIN, "       '2015.08.02 추가
            SQL = SQL & "  @BRAND, "       '2015.09.22 추가
            SQL = SQL & "  @SEASON, "       '2016.04.20 추가
            SQL = SQL & "  @ACCOUNT_SEL, "       '2016.04.20 추가
            SQL = SQL & "  @ACCOUNT_PER1, "       '2016.04.20 추가
            SQL = SQL & "  @ACCOUNT_PER2, "       '2016.04.20 추가
            SQL = SQL & "  @ACCOUNT_DATE, "       '2016.04.20 추가
            SQL = SQL & "  @NDATE, "
            SQL = SQL & "  @APPCD, "
            SQL = SQL & "  @PTECD, "
            SQL = SQL & "  @DESTINATION, "       '2015.03.24 추가
            SQL = SQL & "  @SHMCD, "
            SQL = SQL & "  @PTSCD, "
            SQL = SQL & "  @OSEL, "
            SQL = SQL & "  @WSEL, "
            SQL = SQL & "  @PSEL, "
            SQL = SQL & "  @DISPETCH, "
            SQL = SQL & "  @TELFAX, "
            SQL = SQL & "  @EMAIL, "
            SQL = SQL & "  @WCHK, "
            SQL = SQL & "  @STARTDATE, "
            SQL = SQL & "  @ENDDATE, "
            SQL = SQL & "  @BUYCHK, "
            SQL = SQL & "  @BUYDATE, "
            SQL = SQL & "  @SALESCHK, "
            SQL = SQL & "  @SALESDATE, "
            SQL = SQL & "  @STYLECHK, "
            SQL = SQL & "  @STYLEDATE, "
            SQL = SQL & "  @CANCELDATE, "
            SQL = SQL & "  @STOPDATE, "
            SQL = SQL & "  @LCCHK, "
            SQL = SQL & "  @ACCHK, "
            SQL = SQL & "  @PRCHK, "
            SQL = SQL & "  @TRCHK, "
            SQL = SQL & "  @ETCHK, "
            SQL = SQL & "  @JSEL, "
            SQL = SQL & "  @SFILENO, "
            SQL = SQL & "  @OFNAME, "
            SQL = SQL & "  @ORD_CHK, "
            SQL = SQL & "  @AREA, "
            SQL = SQL & "  @REMK,  "
            SQL = SQL & "  @INS_CODE,  "
            ' INS_DATE is taken from the server clock through GETDATE() inside the statement.
            ' zORDER.INS_DATE is never sent, so the client's clock plays no part.
            SQL = SQL & "  '' + GETDATE() + ''  , "
            SQL = SQL & "  @SAMPLE_GU  "
            SQL = SQL & " ) "

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@FILENO", zORDER.FILENO)
            cmd.Parameters.AddWithValue("@PONO", zORDER.PONO)
            cmd.Parameters.AddWithValue("@STNO", zORDER.STNO)
            cmd.Parameters.AddWithValue("@GCODE", zORDER.GCODE)
            cmd.Parameters.AddWithValue("@BUYER", zORDER.BUYER)
            cmd.Parameters.AddWithValue("@DIVISION", zORDER.DIVISION)
            cmd.Parameters.AddWithValue("@JDATE", zORDER.JDATE)
            cmd.Parameters.AddWithValue("@PERSON", zORDER.PERSON)
            cmd.Parameters.AddWithValue("@CUSPERSON", zORDER.CUSPERSON)
            cmd.Parameters.AddWithValue("@POTCD", zORDER.POTCD)
            cmd.Parameters.AddWithValue("@TEAM", zORDER.TEAM)
            cmd.Parameters.AddWithValue("@ORIGIN", zORDER.ORIGIN)
            cmd.Parameters.AddWithValue("@BRAND", zORDER.BRAND)
            cmd.Parameters.AddWithValue("@SEASON", zORDER.SEASON)
            cmd.Parameters.AddWithValue("@ACCOUNT_SEL", zORDER.ACCOUNT_SEL)
            ' The Double is turned into text with CStr, so the parameter goes as a string and SQL
            ' Server converts it to the column's type. For example, 0 is sent as "0" and 7.5 as
            ' "7.5".
            cmd.Parameters.AddWithValue("@ACCOUNT_PER1", CStr(zORDER.ACCOUNT_PER1))
            cmd.Parameters.AddWithValue("@ACCOUNT_PER2", CStr(zORDER.ACCOUNT_PER2))
            cmd.Parameters.AddWithValue("@ACCOUNT_DATE", zORDER.ACCOUNT_DATE)
            cmd.Parameters.AddWithValue("@NDATE", zORDER.NDATE)
            cmd.Parameters.AddWithValue("@APPCD", zORDER.APPCD)
            cmd.Parameters.AddWithValue("@PTECD", zORDER.PTECD)
            cmd.Parameters.AddWithValue("@DESTINATION", zORDER.DESTINATION)
            cmd.Parameters.AddWithValue("@SHMCD", zORDER.SHMCD)
            cmd.Parameters.AddWithValue("@PTSCD", zORDER.PTSCD)
            cmd.Parameters.AddWithValue("@OSEL", zORDER.OSEL)
            cmd.Parameters.AddWithValue("@WSEL", zORDER.WSEL)
            cmd.Parameters.AddWithValue("@PSEL", zORDER.PSEL)
            cmd.Parameters.AddWithValue("@DISPETCH", zORDER.DISPETCH)
            cmd.Parameters.AddWithValue("@TELFAX", zORDER.TELFAX)
            cmd.Parameters.AddWithValue("@EMAIL", zORDER.EMAIL)
            cmd.Parameters.AddWithValue("@WCHK", zORDER.WCHK)
            cmd.Parameters.AddWithValue("@STARTDATE", zORDER.STARTDATE)
            cmd.Parameters.AddWithValue("@ENDDATE", zORDER.ENDDATE)
            cmd.Parameters.AddWithValue("@BUYCHK", zORDER.BUYCHK)
            cmd.Parameters.AddWithValue("@BUYDATE", zORDER.BUYDATE)
            cmd.Parameters.AddWithValue("@SALESCHK", zORDER.SALESCHK)
            cmd.Parameters.AddWithValue("@SALESDATE", zORDER.SALESDATE)
            cmd.Parameters.AddWithValue("@STYLECHK", zORDER.STYLECHK)
            cmd.Parameters.AddWithValue("@STYLEDATE", zORDER.STYLEDATE)
            cmd.Parameters.AddWithValue("@CANCELDATE", zORDER.CANCELDATE)
            cmd.Parameters.AddWithValue("@STOPDATE", zORDER.STOPDATE)
            cmd.Parameters.AddWithValue("@LCCHK", zORDER.LCCHK)
            cmd.Parameters.AddWithValue("@ACCHK", zORDER.ACCHK)
            cmd.Parameters.AddWithValue("@PRCHK", zORDER.PRCHK)
            cmd.Parameters.AddWithValue("@TRCHK", zORDER.TRCHK)
            cmd.Parameters.AddWithValue("@ETCHK", zORDER.ETCHK)
            cmd.Parameters.AddWithValue("@JSEL", zORDER.JSEL)
            cmd.Parameters.AddWithValue("@SFILENO", zORDER.SFILENO)
            cmd.Parameters.AddWithValue("@OFNAME", zORDER.OFNAME)
            cmd.Parameters.AddWithValue("@ORD_CHK", zORDER.ORD_CHK)
            cmd.Parameters.AddWithValue("@AREA", zORDER.AREA)
            cmd.Parameters.AddWithValue("@REMK", zORDER.REMK)
            cmd.Parameters.AddWithValue("@INS_CODE", zORDER.INS_CODE)
            cmd.Parameters.AddWithValue("@SAMPLE_GU", zORDER.SAMPLE_GU)

            ' The affected-row count goes straight back to the caller. 1 means the row was
            ' written; -1 comes only from the Catch below.
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, 0, "INSERT_ORDER")
            Return -1
        End Try

    End Function

    '**********************************************************************************;
    '   PROCEDURE    : UPDATE_ORDER                                          ;
    '   INPUT        : RECORD INFORMATION                                    ;
    '   OUTPUT       : EXECUTE RESULT(FLAG)                                  ;
    '   DESCRIPTION  :                                                       ;
    '**********************************************************************************;

    Public Function UPDATE_ORDER(ByVal zORDER As T_ORDER_AREA) As Integer

        ' Overwrites every editable column of the row whose FILENO equals zORDER.FILENO. It
        ' returns the number of rows changed: 0 when no row has that FILENO, or -1 after a message
        ' box on error. This is a full overwrite, not a partial one. Any text field the caller
        ' left unset is Nothing, which NULL_ZERO turns into " ", so that column is blanked in the
        ' table.
        Try
            Dim SQL As String
            ' Trimming also applies to FILENO, so the WHERE clause uses the trimmed key. A blank
            ' key becomes " ", which under SQL Server's trailing-space rule matches rows stored
            ' with "" or spaces as FILENO.
            NULL_ZERO(zORDER)

            ' FILENO, INS_CODE and INS_DATE are not in the SET list, so an update never changes
            ' the key or the creation stamp. DELI_YARN1, DELI_YARN2 and DAY_QTY are also left out;
            ' only UPDATE_ORDER_DELI writes them.
            SQL = " UPDATE T_ORDER SET "
            SQL = SQL & "    PONO      = @PONO, "
            SQL = SQL & "    STNO      = @STNO, "
            SQL = SQL & "    GCODE      = @GCODE, "
            SQL = SQL & "    BUYER      = @BUYER, "        '2015.08.02 추가
            SQL = SQL & "    DIVISION      = @DIVISION, "
            SQL = SQL & "    JDATE      = @JDATE, "
            SQL = SQL & "    PERSON      = @PERSON, "
            SQL = SQL & "    CUSPERSON      = @CUSPERSON, "     '2017.09.15 선사담당자
            SQL = SQL & "    POTCD      = @POTCD, "
            SQL = SQL & "    TEAM      = @TEAM, "     '2017.01.16 추가
            SQL = SQL & "    ORIGIN      = @ORIGIN, "        '2015.08.02 추가
            SQL = SQL & "    BRAND      = @BRAND, "        '2015.09.22 추가
            SQL = SQL & "    SEASON      = @SEASON, "        '2016.04.20 추가
            SQL = SQL & "    ACCOUNT_SEL      = @ACCOUNT_SEL, "        '2016.04.20 추가
            SQL = SQL & "    ACCOUNT_PER1      = @ACCOUNT_PER1, "        '2016.04.20 추가
            SQL = SQL & "    ACCOUNT_PER2      = @ACCOUNT_PER2, "        '2016.04.20 추가
            SQL = SQL & "    ACCOUNT_DATE      = @ACCOUNT_DATE, "        '2016.04.20 추가
            SQL = SQL & "    NDATE      = @NDATE, "
            SQL = SQL & "    APPCD      = @APPCD, "
            SQL = SQL & "    PTECD      = @PTECD, "
            SQL = SQL & "    DESTINATION      = @DESTINATION, "        '2015.03.24 추가
            SQL = SQL & "    SHMCD      = @SHMCD, "
            SQL = SQL & "    PTSCD      = @PTSCD, "
            SQL = SQL & "    OSEL      = @OSEL, "
            SQL = SQL & "    WSEL      = @WSEL, "
            SQL = SQL & "    PSEL      = @PSEL, "
            SQL = SQL & "    DISPETCH      = @DISPETCH, "
            SQL = SQL & "    TELFAX      = @TELFAX, "
            SQL = SQL & "    EMAIL      = @EMAIL, "
            SQL = SQL & "    WCHK      = @WCHK, "
            SQL = SQL & "    STARTDATE      = @STARTDATE, "
            SQL = SQL & "    ENDDATE      = @ENDDATE, "
            SQL = SQL & "    BUYCHK      = @BUYCHK, "
            SQL = SQL & "    BUYDATE      = @BUYDATE, "
            SQL = SQL & "    SALESCHK      = @SALESCHK, "
            SQL = SQL & "    SALESDATE      = @SALESDATE, "
            SQL = SQL & "    STYLECHK      = @STYLECHK, "
            SQL = SQL & "    STYLEDATE      = @STYLEDATE, "
            SQL = SQL & "    CANCELDATE      = @CANCELDATE, "
            SQL = SQL & "    STOPDATE      = @STOPDATE, "
            SQL = SQL & "    LCCHK      = @LCCHK, "
            SQL = SQL & "    ACCHK      = @ACCHK, "
            SQL = SQL & "    PRCHK      = @PRCHK, "
            SQL = SQL & "    TRCHK      = @TRCHK, "
            SQL = SQL & "    ETCHK      = @ETCHK, "
            SQL = SQL & "    JSEL      = @JSEL, "
            SQL = SQL & "    SFILENO      = @SFILENO, "
            SQL = SQL & "    OFNAME      = @OFNAME, "
            SQL = SQL & "    ORD_CHK      = @ORD_CHK, "
            SQL = SQL & "    AREA      = @AREA, "
            SQL = SQL & "    REMK      = @REMK,  "
            SQL = SQL & "    UP_CODE      = @UP_CODE,  "
            ' UP_DATE is set from the server clock, so zORDER.UP_DATE is never sent. UP_CODE, in
            ' contrast, comes from the structure and must be filled by the caller, or it is stored
            ' as " ".
            SQL = SQL & "    UP_DATE      =   GETDATE()   , "
            SQL = SQL & "    SAMPLE_GU      = @SAMPLE_GU  "
            SQL = SQL & " WHERE FILENO		 = @FILENO "

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@PONO", zORDER.PONO)
            cmd.Parameters.AddWithValue("@STNO", zORDER.STNO)
            cmd.Parameters.AddWithValue("@GCODE", zORDER.GCODE)
            cmd.Parameters.AddWithValue("@BUYER", zORDER.BUYER)
            cmd.Parameters.AddWithValue("@DIVISION", zORDER.DIVISION)
            cmd.Parameters.AddWithValue("@JDATE", zORDER.JDATE)
            cmd.Parameters.AddWithValue("@PERSON", zORDER.PERSON)
            cmd.Parameters.AddWithValue("@CUSPERSON", zORDER.CUSPERSON)
            cmd.Parameters.AddWithValue("@POTCD", zORDER.POTCD)
            cmd.Parameters.AddWithValue("@TEAM", zORDER.TEAM)
            cmd.Parameters.AddWithValue("@ORIGIN", zORDER.ORIGIN)
            cmd.Parameters.AddWithValue("@BRAND", zORDER.BRAND)
            cmd.Parameters.AddWithValue("@SEASON", zORDER.SEASON)
            cmd.Parameters.AddWithValue("@ACCOUNT_SEL", zORDER.ACCOUNT_SEL)
            cmd.Parameters.AddWithValue("@ACCOUNT_PER1", CStr(zORDER.ACCOUNT_PER1))
            cmd.Parameters.AddWithValue("@ACCOUNT_PER2", CStr(zORDER.ACCOUNT_PER2))
            cmd.Parameters.AddWithValue("@ACCOUNT_DATE", zORDER.ACCOUNT_DATE)
            cmd.Parameters.AddWithValue("@NDATE", zORDER.NDATE)
            cmd.Parameters.AddWithValue("@APPCD", zORDER.APPCD)
            cmd.Parameters.AddWithValue("@PTECD", zORDER.PTECD)
            cmd.Parameters.AddWithValue("@DESTINATION", zORDER.DESTINATION)
            cmd.Parameters.AddWithValue("@SHMCD", zORDER.SHMCD)
            cmd.Parameters.AddWithValue("@PTSCD", zORDER.PTSCD)
            cmd.Parameters.AddWithValue("@OSEL", zORDER.OSEL)
            cmd.Parameters.AddWithValue("@WSEL", zORDER.WSEL)
            cmd.Parameters.AddWithValue("@PSEL", zORDER.PSEL)
            cmd.Parameters.AddWithValue("@DISPETCH", zORDER.DISPETCH)
            cmd.Parameters.AddWithValue("@TELFAX", zORDER.TELFAX)
            cmd.Parameters.AddWithValue("@EMAIL", zORDER.EMAIL)
            cmd.Parameters.AddWithValue("@WCHK", zORDER.WCHK)
            cmd.Parameters.AddWithValue("@STARTDATE", zORDER.STARTDATE)
            cmd.Parameters.AddWithValue("@ENDDATE", zORDER.ENDDATE)
            cmd.Parameters.AddWithValue("@BUYCHK", zORDER.BUYCHK)
            cmd.Parameters.AddWithValue("@BUYDATE", zORDER.BUYDATE)
            cmd.Parameters.AddWithValue("@SALESCHK", zORDER.SALESCHK)
            cmd.Parameters.AddWithValue("@SALESDATE", zORDER.SALESDATE)
            cmd.Parameters.AddWithValue("@STYLECHK", zORDER.STYLECHK)
            cmd.Parameters.AddWithValue("@STYLEDATE", zORDER.STYLEDATE)
            cmd.Parameters.AddWithValue("@CANCELDATE", zORDER.CANCELDATE)
            cmd.Parameters.AddWithValue("@STOPDATE", zORDER.STOPDATE)
            cmd.Parameters.AddWithValue("@LCCHK", zORDER.LCCHK)
            cmd.Parameters.AddWithValue("@ACCHK", zORDER.ACCHK)
            cmd.Parameters.AddWithValue("@PRCHK", zORDER.PRCHK)
            cmd.Parameters.AddWithValue("@TRCHK", zORDER.TRCHK)
            cmd.Parameters.AddWithValue("@ETCHK", zORDER.ETCHK)
            cmd.Parameters.AddWithValue("@JSEL", zORDER.JSEL)
            cmd.Parameters.AddWithValue("@SFILENO", zORDER.SFILENO)
            cmd.Parameters.AddWithValue("@OFNAME", zORDER.OFNAME)
            cmd.Parameters.AddWithValue("@ORD_CHK", zORDER.ORD_CHK)
            cmd.Parameters.AddWithValue("@AREA", zORDER.AREA)
            cmd.Parameters.AddWithValue("@REMK", zORDER.REMK)
            cmd.Parameters.AddWithValue("@UP_CODE", zORDER.UP_CODE)
            cmd.Parameters.AddWithValue("@SAMPLE_GU", zORDER.SAMPLE_GU)
            ' The key is bound last, but SqlClient matches parameters by name, so its position in
            ' the list does not matter.
            cmd.Parameters.AddWithValue("@FILENO", zORDER.FILENO)

            Return cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "UPDATE_ORDER")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Writes only the two DELI columns and DAY_QTY for the row with zORDER.FILENO and leaves every
    ''' other column alone. It returns the rows changed: 0 if the FILENO is not found, or -1 after a
    ''' message box on error.
    ''' </summary>
    Public Function UPDATE_ORDER_DELI(ByVal zORDER As T_ORDER_AREA) As Integer

        Try
            Dim SQL As String
            ' NULL_ZERO trims the FILENO used in the WHERE clause. It does not touch DELI_1,
            ' DELI_2 or DAY_QTY, which is why the bindings below guard against Nothing themselves.
            NULL_ZERO(zORDER)

            SQL = " UPDATE T_ORDER SET "
            ' The structure fields DELI_1 and DELI_2 land in the columns DELI_YARN1 and
            ' DELI_YARN2. The parameter names follow the fields, while the column names follow the
            ' table.
            SQL = SQL & "    DELI_YARN1      = @DELI_1, "
            SQL = SQL & "    DELI_YARN2      = @DELI_2, "
            SQL = SQL & "    DAY_QTY      = @DAY_QTY "
            SQL = SQL & " WHERE FILENO		 = @FILENO "

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)
            ' If(x, "") sends "" for Nothing, so the parameter always carries a value. Unlike
            ' fields passed through NULL_ZERO, a blank here is stored as '' rather than ' ', and
            ' the value is not trimmed.
            cmd.Parameters.AddWithValue("@DELI_1", If(zORDER.DELI_1, ""))
            cmd.Parameters.AddWithValue("@DELI_2", If(zORDER.DELI_2, ""))
            ' The Integer goes as text, so 25 is sent as "25" and SQL Server converts it to the
            ' column's type. A 0 left by CLEAR_ORDER is written as "0".
            cmd.Parameters.AddWithValue("@DAY_QTY", CStr(zORDER.DAY_QTY))
            cmd.Parameters.AddWithValue("@FILENO", zORDER.FILENO)

            Return cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "UPDATE_ORDER")
            Return -1
        End Try

    End Function

    '**********************************************************************************;
    '   PROCEDURE    : DELETE_ORDER                                          ;
    '   INPUT        : RECORD INFORMATION                                    ;
    '   OUTPUT       : EXECUTE RESULT(FLAG)                                  ;
    '   DESCRIPTION  :                                                       ;
    '**********************************************************************************;

    Public Function DELETE_ORDER(ByVal zORDER As T_ORDER_AREA) As Integer

        ' Removes the rows whose FILENO equals zORDER.FILENO and returns how many were removed: 0
        ' when none matched, or -1 after a message box on error. Only FILENO is read from the
        ' structure.
        Try
            Dim SQL As String

            SQL = " DELETE FROM T_ORDER "
            SQL = SQL & " WHERE FILENO		 = @FILENO "

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)
            ' There is no NULL_ZERO step here, so the key is used untrimmed, apart from Nothing
            ' becoming "". With SQL Server's trailing-space rule, "A1  " still deletes "A1" but "
            ' A1" does not.
            cmd.Parameters.AddWithValue("@FILENO", If(zORDER.FILENO, ""))

            Return cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "DELETE_ORDER")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' With CondUse True, Condition (for example "WHERE ORD_CHK = 'Y'") is appended unchanged. With
    ''' CondUse False, or with CondUse True and an empty Condition, the statement has no WHERE and
    ''' every row of T_ORDER is deleted. The return value is the number of rows removed, or -1 after
    ''' a message box.
    ''' </summary>
    Public Function DELETE_ORDER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer

        Try
            Dim SQL As String

            If CondUse = True Then
                SQL = " DELETE FROM T_ORDER " & Condition
            Else
                SQL = " DELETE FROM T_ORDER "
            End If

            ' The command is built and run in one expression, and the affected-row count is
            ' returned directly.
            Return New SqlClient.SqlCommand(SQL, cn).ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, 0, "DELETE_ORDER")
            Return -1
        End Try

    End Function

    '**********************************************************************************;
    '   PROCEDURE    : CLEAR_ORDER                                           ;
    '   INPUT        :                                                       ;
    '   OUTPUT       :                                                       ;
    '   DESCRIPTION  :                                                       ;
    '**********************************************************************************;

    Public Sub CLEAR_ORDER()

        ' Resets every field of D_ORDER: text fields to "" and the Double and Integer fields to 0.
        ' SEARCH_ORDER calls it when nothing matches, and both MOVE_ORDER overloads call it first.
        ' Fields whose column is NULL therefore end up "" rather than keeping values from the
        ' previously loaded order.
        Try
            D_ORDER.FILENO = ""
            D_ORDER.PONO = ""
            D_ORDER.STNO = ""
            D_ORDER.GCODE = ""
            D_ORDER.BUYER = ""
            D_ORDER.DIVISION = ""
            D_ORDER.JDATE = ""
            D_ORDER.PERSON = ""
            D_ORDER.CUSPERSON = ""
            D_ORDER.POTCD = ""
            D_ORDER.TEAM = ""
            D_ORDER.ORIGIN = ""
            D_ORDER.BRAND = ""
            D_ORDER.SEASON = ""
            D_ORDER.ACCOUNT_SEL = ""
            D_ORDER.ACCOUNT_PER1 = 0
            D_ORDER.ACCOUNT_PER2 = 0
            D_ORDER.ACCOUNT_DATE = ""
            D_ORDER.NDATE = ""
            D_ORDER.APPCD = ""
            D_ORDER.PTECD = ""
            D_ORDER.DESTINATION = ""
            D_ORDER.SHMCD = ""
            D_ORDER.PTSCD = ""
            D_ORDER.OSEL = ""
            D_ORDER.WSEL = ""
            D_ORDER.PSEL = ""
            D_ORDER.DISPETCH = ""
            D_ORDER.TELFAX = ""
            D_ORDER.EMAIL = ""
            D_ORDER.WCHK = ""
            D_ORDER.STARTDATE = ""
            D_ORDER.ENDDATE = ""
            D_ORDER.BUYCHK = ""
            D_ORDER.BUYDATE = ""
            D_ORDER.SALESCHK = ""
            D_ORDER.SALESDATE = ""
            D_ORDER.STYLECHK = ""
            D_ORDER.STYLEDATE = ""
            D_ORDER.CANCELDATE = ""
            D_ORDER.STOPDATE = ""
            D_ORDER.LCCHK = ""
            D_ORDER.ACCHK = ""
            D_ORDER.PRCHK = ""
            D_ORDER.TRCHK = ""
            D_ORDER.ETCHK = ""
            D_ORDER.JSEL = ""
            D_ORDER.SFILENO = ""
            D_ORDER.OFNAME = ""
            D_ORDER.ORD_CHK = ""
            D_ORDER.AREA = ""
            D_ORDER.REMK = ""
            D_ORDER.INS_CODE = ""
            D_ORDER.INS_DATE = ""
            D_ORDER.UP_CODE = ""
            D_ORDER.UP_DATE = ""
            D_ORDER.SAMPLE_GU = ""
            ' DELI_1, DELI_2 and DAY_QTY are reset here, but neither MOVE_ORDER overload refills
            ' them, so after any load they stay "" and 0.
            D_ORDER.DELI_1 = ""
            D_ORDER.DELI_2 = ""
            D_ORDER.DAY_QTY = 0
        Catch ex As Exception
            MsgBox(ex.Message, 0, "CLEAR_ORDER")
        End Try

    End Sub

    '**********************************************************************************;
    '   PROCEDURE    : NULL_ZERO                                             ;
    '   INPUT        :                                                       ;
    '   OUTPUT       :                                                       ;
    '   DESCRIPTION  :                                                       ;
    '**********************************************************************************;

    Private Sub NULL_ZERO(ByRef xORDER As T_ORDER_AREA)

        ' Normalises a record before it is written, in two passes. The first pass trims every text
        ' field; VB's Trim turns Nothing into "". The second pass sets any field that is still
        ' empty to a single space. Examples: "  A1 " becomes "A1", Nothing becomes "" and then "
        ' ", and "   " becomes "" and then " ". The structure is changed in place through ByRef.
        ' DELI_1, DELI_2 and DAY_QTY are not handled here.
        Try
            xORDER.FILENO = Trim(xORDER.FILENO)
            xORDER.PONO = Trim(xORDER.PONO)
            xORDER.STNO = Trim(xORDER.STNO)
            xORDER.GCODE = Trim(xORDER.GCODE)
            xORDER.BUYER = Trim(xORDER.BUYER)
            xORDER.DIVISION = Trim(xORDER.DIVISION)
            xORDER.JDATE = Trim(xORDER.JDATE)
            xORDER.PERSON = Trim(xORDER.PERSON)
            xORDER.CUSPERSON = Trim(xORDER.CUSPERSON)
            xORDER.POTCD = Trim(xORDER.POTCD)
            xORDER.TEAM = Trim(xORDER.TEAM)
            xORDER.ORIGIN = Trim(xORDER.ORIGIN)
            xORDER.BRAND = Trim(xORDER.BRAND)
            xORDER.SEASON = Trim(xORDER.SEASON)
            xORDER.ACCOUNT_SEL = Trim(xORDER.ACCOUNT_SEL)
            ' Under Option Strict Off, Trim turns the Double into text and the assignment converts
            ' that text back to a Double. For example, 3.5 becomes "3.5" and then 3.5 again.
            xORDER.ACCOUNT_PER1 = Trim(xORDER.ACCOUNT_PER1)
            xORDER.ACCOUNT_PER2 = Trim(xORDER.ACCOUNT_PER2)
            xORDER.ACCOUNT_DATE = Trim(xORDER.ACCOUNT_DATE)
            xORDER.NDATE = Trim(xORDER.NDATE)
            xORDER.APPCD = Trim(xORDER.APPCD)
            xORDER.PTECD = Trim(xORDER.PTECD)
            xORDER.DESTINATION = Trim(xORDER.DESTINATION)
            xORDER.SHMCD = Trim(xORDER.SHMCD)
            xORDER.PTSCD = Trim(xORDER.PTSCD)
            xORDER.OSEL = Trim(xORDER.OSEL)
            xORDER.WSEL = Trim(xORDER.WSEL)
            xORDER.PSEL = Trim(xORDER.PSEL)
            xORDER.DISPETCH = Trim(xORDER.DISPETCH)
            xORDER.TELFAX = Trim(xORDER.TELFAX)
            xORDER.EMAIL = Trim(xORDER.EMAIL)
            xORDER.WCHK = Trim(xORDER.WCHK)
            xORDER.STARTDATE = Trim(xORDER.STARTDATE)
            xORDER.ENDDATE = Trim(xORDER.ENDDATE)
            xORDER.BUYCHK = Trim(xORDER.BUYCHK)
            xORDER.BUYDATE = Trim(xORDER.BUYDATE)
            xORDER.SALESCHK = Trim(xORDER.SALESCHK)
            xORDER.SALESDATE = Trim(xORDER.SALESDATE)
            xORDER.STYLECHK = Trim(xORDER.STYLECHK)
            xORDER.STYLEDATE = Trim(xORDER.STYLEDATE)
            xORDER.CANCELDATE = Trim(xORDER.CANCELDATE)
            xORDER.STOPDATE = Trim(xORDER.STOPDATE)
            xORDER.LCCHK = Trim(xORDER.LCCHK)
            xORDER.ACCHK = Trim(xORDER.ACCHK)
            xORDER.PRCHK = Trim(xORDER.PRCHK)
            xORDER.TRCHK = Trim(xORDER.TRCHK)
            xORDER.ETCHK = Trim(xORDER.ETCHK)
            xORDER.JSEL = Trim(xORDER.JSEL)
            xORDER.SFILENO = Trim(xORDER.SFILENO)
            xORDER.OFNAME = Trim(xORDER.OFNAME)
            xORDER.ORD_CHK = Trim(xORDER.ORD_CHK)
            xORDER.AREA = Trim(xORDER.AREA)
            xORDER.REMK = Trim(xORDER.REMK)
            xORDER.INS_CODE = Trim(xORDER.INS_CODE)
            xORDER.INS_DATE = Trim(xORDER.INS_DATE)
            xORDER.UP_CODE = Trim(xORDER.UP_CODE)
            xORDER.UP_DATE = Trim(xORDER.UP_DATE)
            xORDER.SAMPLE_GU = Trim(xORDER.SAMPLE_GU)
            ' In the second pass the values have already been trimmed, so each test simply checks
            ' for an empty string. The single space keeps every parameter non-Nothing, and SQL
            ' Server stores " " in the column.
            If Trim(xORDER.FILENO) = "" Then xORDER.FILENO = Space(1)
            If Trim(xORDER.PONO) = "" Then xORDER.PONO = Space(1)
            If Trim(xORDER.STNO) = "" Then xORDER.STNO = Space(1)
            If Trim(xORDER.GCODE) = "" Then xORDER.GCODE = Space(1)
            If Trim(xORDER.BUYER) = "" Then xORDER.BUYER = Space(1)
            If Trim(xORDER.DIVISION) = "" Then xORDER.DIVISION = Space(1)
            If Trim(xORDER.JDATE) = "" Then xORDER.JDATE = Space(1)
            If Trim(xORDER.PERSON) = "" Then xORDER.PERSON = Space(1)
            If Trim(xORDER.CUSPERSON) = "" Then xORDER.CUSPERSON = Space(1)
            If Trim(xORDER.POTCD) = "" Then xORDER.POTCD = Space(1)
            If Trim(xORDER.TEAM) = "" Then xORDER.TEAM = Space(1)
            If Trim(xORDER.ORIGIN) = "" Then xORDER.ORIGIN = Space(1)
            If Trim(xORDER.BRAND) = "" Then xORDER.BRAND = Space(1)
            If Trim(xORDER.SEASON) = "" Then xORDER.SEASON = Space(1)
            If Trim(xORDER.ACCOUNT_SEL) = "" Then xORDER.ACCOUNT_SEL = Space(1)
            If Trim(xORDER.ACCOUNT_PER1) = "" Then xORDER.ACCOUNT_PER1 = 0
            If Trim(xORDER.ACCOUNT_PER2) = "" Then xORDER.ACCOUNT_PER2 = 0
            If Trim(xORDER.ACCOUNT_DATE) = "" Then xORDER.ACCOUNT_DATE = Space(1)
            If Trim(xORDER.NDATE) = "" Then xORDER.NDATE = Space(1)
            If Trim(xORDER.APPCD) = "" Then xORDER.APPCD = Space(1)
            If Trim(xORDER.PTECD) = "" Then xORDER.PTECD = Space(1)
            If Trim(xORDER.DESTINATION) = "" Then xORDER.DESTINATION = Space(1)
            If Trim(xORDER.SHMCD) = "" Then xORDER.SHMCD = Space(1)
            If Trim(xORDER.PTSCD) = "" Then xORDER.PTSCD = Space(1)
            If Trim(xORDER.OSEL) = "" Then xORDER.OSEL = Space(1)
            If Trim(xORDER.WSEL) = "" Then xORDER.WSEL = Space(1)
            If Trim(xORDER.PSEL) = "" Then xORDER.PSEL = Space(1)
            If Trim(xORDER.DISPETCH) = "" Then xORDER.DISPETCH = Space(1)
            If Trim(xORDER.TELFAX) = "" Then xORDER.TELFAX = Space(1)
            If Trim(xORDER.EMAIL) = "" Then xORDER.EMAIL = Space(1)
            If Trim(xORDER.WCHK) = "" Then xORDER.WCHK = Space(1)
            If Trim(xORDER.STARTDATE) = "" Then xORDER.STARTDATE = Space(1)
            If Trim(xORDER.ENDDATE) = "" Then xORDER.ENDDATE = Space(1)
            If Trim(xORDER.BUYCHK) = "" Then xORDER.BUYCHK = Space(1)
            If Trim(xORDER.BUYDATE) = "" Then xORDER.BUYDATE = Space(1)
            If Trim(xORDER.SALESCHK) = "" Then xORDER.SALESCHK = Space(1)
            If Trim(xORDER.SALESDATE) = "" Then xORDER.SALESDATE = Space(1)
            If Trim(xORDER.STYLECHK) = "" Then xORDER.STYLECHK = Space(1)
            If Trim(xORDER.STYLEDATE) = "" Then xORDER.STYLEDATE = Space(1)
            If Trim(xORDER.CANCELDATE) = "" Then xORDER.CANCELDATE = Space(1)
            If Trim(xORDER.STOPDATE) = "" Then xORDER.STOPDATE = Space(1)
            If Trim(xORDER.LCCHK) = "" Then xORDER.LCCHK = Space(1)
            If Trim(xORDER.ACCHK) = "" Then xORDER.ACCHK = Space(1)
            If Trim(xORDER.PRCHK) = "" Then xORDER.PRCHK = Space(1)
            If Trim(xORDER.TRCHK) = "" Then xORDER.TRCHK = Space(1)
            If Trim(xORDER.ETCHK) = "" Then xORDER.ETCHK = Space(1)
            If Trim(xORDER.JSEL) = "" Then xORDER.JSEL = Space(1)
            If Trim(xORDER.SFILENO) = "" Then xORDER.SFILENO = Space(1)
            If Trim(xORDER.OFNAME) = "" Then xORDER.OFNAME = Space(1)
            If Trim(xORDER.ORD_CHK) = "" Then xORDER.ORD_CHK = Space(1)
            If Trim(xORDER.AREA) = "" Then xORDER.AREA = Space(1)
            If Trim(xORDER.REMK) = "" Then xORDER.REMK = Space(1)
            If Trim(xORDER.INS_CODE) = "" Then xORDER.INS_CODE = Space(1)
            If Trim(xORDER.INS_DATE) = "" Then xORDER.INS_DATE = Space(1)
            If Trim(xORDER.UP_CODE) = "" Then xORDER.UP_CODE = Space(1)
            If Trim(xORDER.UP_DATE) = "" Then xORDER.UP_DATE = Space(1)
            If Trim(xORDER.SAMPLE_GU) = "" Then xORDER.SAMPLE_GU = Space(1)
        Catch ex As Exception
            MsgBox(ex.Message, 0, "NULL_ZERO")
        End Try

    End Sub

    '**********************************************************************************;
    '   PROCEDURE    : MOVE_ORDER                                            ;
    '   INPUT        :                                                       ;
    '   OUTPUT       :                                                       ;
    '   DESCRIPTION  :                                                       ;
    '**********************************************************************************;

    Public Sub MOVE_ORDER(ByVal drORDER As SqlDataReader)

        ' Copies the current row of an open reader into D_ORDER. The caller must already have
        ' called Read, because the reader is not advanced here. Columns are looked up by name, so
        ' the result set must contain every column named below, as SELECT * does. A missing name
        ' throws; the message box shows, and D_ORDER keeps the fields filled before the failure,
        ' with the rest cleared.
        Try
            ' Clearing first is what makes NULL columns come out as "" or 0. The IsDBNull guards
            ' below skip the assignment rather than setting a value.
            CLEAR_ORDER()

            ' Trim strips the padding of fixed-width character columns, so "A1      " becomes
            ' "A1". Under Option Strict Off, a non-text column value is first converted to its
            ' string form in the current culture, so dates and numbers arrive formatted that way.
            If Not IsDBNull(drORDER("FILENO")) Then D_ORDER.FILENO = Trim(drORDER("FILENO"))
            If Not IsDBNull(drORDER("PONO")) Then D_ORDER.PONO = Trim(drORDER("PONO"))
            If Not IsDBNull(drORDER("STNO")) Then D_ORDER.STNO = Trim(drORDER("STNO"))
            If Not IsDBNull(drORDER("GCODE")) Then D_ORDER.GCODE = Trim(drORDER("GCODE"))
            If Not IsDBNull(drORDER("BUYER")) Then D_ORDER.BUYER = Trim(drORDER("BUYER"))       '2015.08.02 추가
            If Not IsDBNull(drORDER("DIVISION")) Then D_ORDER.DIVISION = Trim(drORDER("DIVISION"))
            If Not IsDBNull(drORDER("JDATE")) Then D_ORDER.JDATE = Trim(drORDER("JDATE"))
            If Not IsDBNull(drORDER("PERSON")) Then D_ORDER.PERSON = Trim(drORDER("PERSON"))
            If Not IsDBNull(drORDER("CUSPERSON")) Then D_ORDER.CUSPERSON = Trim(drORDER("CUSPERSON")) Else D_ORDER.CUSPERSON = "" '2017.09.15 선사담당자
            If Not IsDBNull(drORDER("POTCD")) Then D_ORDER.POTCD = Trim(drORDER("POTCD"))
            If Not IsDBNull(drORDER("TEAM")) Then D_ORDER.TEAM = Trim(drORDER("TEAM"))     '2017.01.16 추가
            If Not IsDBNull(drORDER("ORIGIN")) Then D_ORDER.ORIGIN = Trim(drORDER("ORIGIN"))       '2015.08.02 추가
            If Not IsDBNull(drORDER("BRAND")) Then D_ORDER.BRAND = Trim(drORDER("BRAND"))       '2015.09.22 추가
            If Not IsDBNull(drORDER("SEASON")) Then D_ORDER.SEASON = Trim(drORDER("SEASON"))       '2016.04.20 추가
            If Not IsDBNull(drORDER("ACCOUNT_SEL")) Then D_ORDER.ACCOUNT_SEL = Trim(drORDER("ACCOUNT_SEL"))       '2016.04.20 추가
            ' A numeric column comes back as text through Trim and is then converted to Double on
            ' assignment. For example, a decimal 12.50 becomes "12.50" and then 12.5.
            If Not IsDBNull(drORDER("ACCOUNT_PER1")) Then D_ORDER.ACCOUNT_PER1 = Trim(drORDER("ACCOUNT_PER1"))       '2016.04.20 추가
            If Not IsDBNull(drORDER("ACCOUNT_PER2")) Then D_ORDER.ACCOUNT_PER2 = Trim(drORDER("ACCOUNT_PER2"))       '2016.04.20 추가
            If Not IsDBNull(drORDER("ACCOUNT_DATE")) Then D_ORDER.ACCOUNT_DATE = Trim(drORDER("ACCOUNT_DATE"))       '2016.04.20 추가
            If Not IsDBNull(drORDER("NDATE")) Then D_ORDER.NDATE = Trim(drORDER("NDATE"))
            If Not IsDBNull(drORDER("APPCD")) Then D_ORDER.APPCD = Trim(drORDER("APPCD"))
            If Not IsDBNull(drORDER("PTECD")) Then D_ORDER.PTECD = Trim(drORDER("PTECD"))
            If Not IsDBNull(drORDER("DESTINATION")) Then D_ORDER.DESTINATION = Trim(drORDER("DESTINATION"))       '2015.03.24 추가
            If Not IsDBNull(drORDER("SHMCD")) Then D_ORDER.SHMCD = Trim(drORDER("SHMCD"))
            If Not IsDBNull(drORDER("PTSCD")) Then D_ORDER.PTSCD = Trim(drORDER("PTSCD"))
            If Not IsDBNull(drORDER("OSEL")) Then D_ORDER.OSEL = Trim(drORDER("OSEL"))
            If Not IsDBNull(drORDER("WSEL")) Then D_ORDER.WSEL = Trim(drORDER("WSEL"))
            If Not IsDBNull(drORDER("PSEL")) Then D_ORDER.PSEL = Trim(drORDER("PSEL"))
            If Not IsDBNull(drORDER("DISPETCH")) Then D_ORDER.DISPETCH = Trim(drORDER("DISPETCH"))
            If Not IsDBNull(drORDER("TELFAX")) Then D_ORDER.TELFAX = Trim(drORDER("TELFAX"))
            If Not IsDBNull(drORDER("EMAIL")) Then D_ORDER.EMAIL = Trim(drORDER("EMAIL"))
            If Not IsDBNull(drORDER("WCHK")) Then D_ORDER.WCHK = Trim(drORDER("WCHK"))
            If Not IsDBNull(drORDER("STARTDATE")) Then D_ORDER.STARTDATE = Trim(drORDER("STARTDATE"))
            If Not IsDBNull(drORDER("ENDDATE")) Then D_ORDER.ENDDATE = Trim(drORDER("ENDDATE"))
            If Not IsDBNull(drORDER("BUYCHK")) Then D_ORDER.BUYCHK = Trim(drORDER("BUYCHK"))
            If Not IsDBNull(drORDER("BUYDATE")) Then D_ORDER.BUYDATE = Trim(drORDER("BUYDATE"))
            If Not IsDBNull(drORDER("SALESCHK")) Then D_ORDER.SALESCHK = Trim(drORDER("SALESCHK"))
            If Not IsDBNull(drORDER("SALESDATE")) Then D_ORDER.SALESDATE = Trim(drORDER("SALESDATE"))
            If Not IsDBNull(drORDER("STYLECHK")) Then D_ORDER.STYLECHK = Trim(drORDER("STYLECHK"))
            If Not IsDBNull(drORDER("STYLEDATE")) Then D_ORDER.STYLEDATE = Trim(drORDER("STYLEDATE"))
            If Not IsDBNull(drORDER("CANCELDATE")) Then D_ORDER.CANCELDATE = Trim(drORDER("CANCELDATE"))
            If Not IsDBNull(drORDER("STOPDATE")) Then D_ORDER.STOPDATE = Trim(drORDER("STOPDATE"))
            If Not IsDBNull(drORDER("LCCHK")) Then D_ORDER.LCCHK = Trim(drORDER("LCCHK"))
            If Not IsDBNull(drORDER("ACCHK")) Then D_ORDER.ACCHK = Trim(drORDER("ACCHK"))
            If Not IsDBNull(drORDER("PRCHK")) Then D_ORDER.PRCHK = Trim(drORDER("PRCHK"))
            If Not IsDBNull(drORDER("TRCHK")) Then D_ORDER.TRCHK = Trim(drORDER("TRCHK"))
            If Not IsDBNull(drORDER("ETCHK")) Then D_ORDER.ETCHK = Trim(drORDER("ETCHK"))
            If Not IsDBNull(drORDER("JSEL")) Then D_ORDER.JSEL = Trim(drORDER("JSEL"))
            If Not IsDBNull(drORDER("SFILENO")) Then D_ORDER.SFILENO = Trim(drORDER("SFILENO"))
            If Not IsDBNull(drORDER("OFNAME")) Then D_ORDER.OFNAME = Trim(drORDER("OFNAME")) Else D_ORDER.OFNAME = ""
            If Not IsDBNull(drORDER("ORD_CHK")) Then D_ORDER.ORD_CHK = Trim(drORDER("ORD_CHK")) Else D_ORDER.ORD_CHK = ""
            If Not IsDBNull(drORDER("AREA")) Then D_ORDER.AREA = Trim(drORDER("AREA")) Else D_ORDER.AREA = ""
            If Not IsDBNull(drORDER("REMK")) Then D_ORDER.REMK = Trim(drORDER("REMK"))
            If Not IsDBNull(drORDER("INS_CODE")) Then D_ORDER.INS_CODE = Trim(drORDER("INS_CODE"))
            ' INS_DATE and UP_DATE are held as strings. If the columns are date types, their
            ' format here depends on how the value converts to text on this machine.
            If Not IsDBNull(drORDER("INS_DATE")) Then D_ORDER.INS_DATE = Trim(drORDER("INS_DATE"))
            If Not IsDBNull(drORDER("UP_CODE")) Then D_ORDER.UP_CODE = Trim(drORDER("UP_CODE"))
            If Not IsDBNull(drORDER("UP_DATE")) Then D_ORDER.UP_DATE = Trim(drORDER("UP_DATE"))
            If Not IsDBNull(drORDER("SAMPLE_GU")) Then D_ORDER.SAMPLE_GU = Trim(drORDER("SAMPLE_GU"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Performs the same column-to-field mapping as the reader overload, for rows taken from a
    ''' DataTable filled elsewhere. A missing column name makes the DataRow indexer throw, which is
    ''' caught here with a message box. A column added to the table has to be added to both
    ''' overloads, to CLEAR_ORDER and NULL_ZERO, and to the insert and update statements.
    ''' </summary>
    Public Sub MOVE_ORDER(ByVal rORDER As DataRow)

        Try
            ' Clearing first makes NULL columns, which the IsDBNull guards skip, end up as "" or 0
            ' instead of holding the previous record's values.
            CLEAR_ORDER()

            If Not IsDBNull(rORDER("FILENO")) Then D_ORDER.FILENO = Trim(rORDER("FILENO"))
            If Not IsDBNull(rORDER("PONO")) Then D_ORDER.PONO = Trim(rORDER("PONO"))
            If Not IsDBNull(rORDER("STNO")) Then D_ORDER.STNO = Trim(rORDER("STNO"))
            If Not IsDBNull(rORDER("GCODE")) Then D_ORDER.GCODE = Trim(rORDER("GCODE"))
            If Not IsDBNull(rORDER("BUYER")) Then D_ORDER.BUYER = Trim(rORDER("BUYER"))       '2015.08.02 추가
            If Not IsDBNull(rORDER("DIVISION")) Then D_ORDER.DIVISION = Trim(rORDER("DIVISION"))
            If Not IsDBNull(rORDER("JDATE")) Then D_ORDER.JDATE = Trim(rORDER("JDATE"))
            If Not IsDBNull(rORDER("PERSON")) Then D_ORDER.PERSON = Trim(rORDER("PERSON"))
            If Not IsDBNull(rORDER("CUSPERSON")) Then D_ORDER.CUSPERSON = Trim(rORDER("CUSPERSON")) Else D_ORDER.CUSPERSON = "" '2017.09.15 선사담당자
            If Not IsDBNull(rORDER("POTCD")) Then D_ORDER.POTCD = Trim(rORDER("POTCD"))
            If Not IsDBNull(rORDER("TEAM")) Then D_ORDER.TEAM = Trim(rORDER("TEAM"))     '2017.01.16 추가
            If Not IsDBNull(rORDER("ORIGIN")) Then D_ORDER.ORIGIN = Trim(rORDER("ORIGIN"))       '2015.08.02 추가
            If Not IsDBNull(rORDER("BRAND")) Then D_ORDER.BRAND = Trim(rORDER("BRAND"))       '2015.09.22 추가
            If Not IsDBNull(rORDER("SEASON")) Then D_ORDER.SEASON = Trim(rORDER("SEASON"))       '2016.04.20 추가
            If Not IsDBNull(rORDER("ACCOUNT_SEL")) Then D_ORDER.ACCOUNT_SEL = Trim(rORDER("ACCOUNT_SEL"))       '2016.04.20 추가
            ' As in the reader overload, the numeric value passes through text on its way into the
            ' Double field.
            If Not IsDBNull(rORDER("ACCOUNT_PER1")) Then D_ORDER.ACCOUNT_PER1 = Trim(rORDER("ACCOUNT_PER1"))       '2016.04.20 추가
            If Not IsDBNull(rORDER("ACCOUNT_PER2")) Then D_ORDER.ACCOUNT_PER2 = Trim(rORDER("ACCOUNT_PER2"))       '2016.04.20 추가
            If Not IsDBNull(rORDER("ACCOUNT_DATE")) Then D_ORDER.ACCOUNT_DATE = Trim(rORDER("ACCOUNT_DATE"))       '2016.04.20 추가
            If Not IsDBNull(rORDER("NDATE")) Then D_ORDER.NDATE = Trim(rORDER("NDATE"))
            If Not IsDBNull(rORDER("APPCD")) Then D_ORDER.APPCD = Trim(rORDER("APPCD"))
            If Not IsDBNull(rORDER("PTECD")) Then D_ORDER.PTECD = Trim(rORDER("PTECD"))
            If Not IsDBNull(rORDER("DESTINATION")) Then D_ORDER.DESTINATION = Trim(rORDER("DESTINATION"))       '2015.03.24 추가
            If Not IsDBNull(rORDER("SHMCD")) Then D_ORDER.SHMCD = Trim(rORDER("SHMCD"))
            If Not IsDBNull(rORDER("PTSCD")) Then D_ORDER.PTSCD = Trim(rORDER("PTSCD"))
            If Not IsDBNull(rORDER("OSEL")) Then D_ORDER.OSEL = Trim(rORDER("OSEL"))
            If Not IsDBNull(rORDER("WSEL")) Then D_ORDER.WSEL = Trim(rORDER("WSEL"))
            If Not IsDBNull(rORDER("PSEL")) Then D_ORDER.PSEL = Trim(rORDER("PSEL"))
            If Not IsDBNull(rORDER("DISPETCH")) Then D_ORDER.DISPETCH = Trim(rORDER("DISPETCH"))
            If Not IsDBNull(rORDER("TELFAX")) Then D_ORDER.TELFAX = Trim(rORDER("TELFAX"))
            If Not IsDBNull(rORDER("EMAIL")) Then D_ORDER.EMAIL = Trim(rORDER("EMAIL"))
            If Not IsDBNull(rORDER("WCHK")) Then D_ORDER.WCHK = Trim(rORDER("WCHK"))
            If Not IsDBNull(rORDER("STARTDATE")) Then D_ORDER.STARTDATE = Trim(rORDER("STARTDATE"))
            If Not IsDBNull(rORDER("ENDDATE")) Then D_ORDER.ENDDATE = Trim(rORDER("ENDDATE"))
            If Not IsDBNull(rORDER("BUYCHK")) Then D_ORDER.BUYCHK = Trim(rORDER("BUYCHK"))
            If Not IsDBNull(rORDER("BUYDATE")) Then D_ORDER.BUYDATE = Trim(rORDER("BUYDATE"))
            If Not IsDBNull(rORDER("SALESCHK")) Then D_ORDER.SALESCHK = Trim(rORDER("SALESCHK"))
            If Not IsDBNull(rORDER("SALESDATE")) Then D_ORDER.SALESDATE = Trim(rORDER("SALESDATE"))
            If Not IsDBNull(rORDER("STYLECHK")) Then D_ORDER.STYLECHK = Trim(rORDER("STYLECHK"))
            If Not IsDBNull(rORDER("STYLEDATE")) Then D_ORDER.STYLEDATE = Trim(rORDER("STYLEDATE"))
            If Not IsDBNull(rORDER("CANCELDATE")) Then D_ORDER.CANCELDATE = Trim(rORDER("CANCELDATE"))
            If Not IsDBNull(rORDER("STOPDATE")) Then D_ORDER.STOPDATE = Trim(rORDER("STOPDATE"))
            If Not IsDBNull(rORDER("LCCHK")) Then D_ORDER.LCCHK = Trim(rORDER("LCCHK"))
            If Not IsDBNull(rORDER("ACCHK")) Then D_ORDER.ACCHK = Trim(rORDER("ACCHK"))
            If Not IsDBNull(rORDER("PRCHK")) Then D_ORDER.PRCHK = Trim(rORDER("PRCHK"))
            If Not IsDBNull(rORDER("TRCHK")) Then D_ORDER.TRCHK = Trim(rORDER("TRCHK"))
            If Not IsDBNull(rORDER("ETCHK")) Then D_ORDER.ETCHK = Trim(rORDER("ETCHK"))
            If Not IsDBNull(rORDER("JSEL")) Then D_ORDER.JSEL = Trim(rORDER("JSEL"))
            If Not IsDBNull(rORDER("SFILENO")) Then D_ORDER.SFILENO = Trim(rORDER("SFILENO"))
            If Not IsDBNull(rORDER("OFNAME")) Then D_ORDER.OFNAME = Trim(rORDER("OFNAME")) Else D_ORDER.OFNAME = ""
            If Not IsDBNull(rORDER("ORD_CHK")) Then D_ORDER.ORD_CHK = Trim(rORDER("ORD_CHK")) Else D_ORDER.ORD_CHK = ""
            If Not IsDBNull(rORDER("AREA")) Then D_ORDER.AREA = Trim(rORDER("AREA")) Else D_ORDER.AREA = ""
            If Not IsDBNull(rORDER("REMK")) Then D_ORDER.REMK = Trim(rORDER("REMK"))
            If Not IsDBNull(rORDER("INS_CODE")) Then D_ORDER.INS_CODE = Trim(rORDER("INS_CODE"))
            If Not IsDBNull(rORDER("INS_DATE")) Then D_ORDER.INS_DATE = Trim(rORDER("INS_DATE"))
            If Not IsDBNull(rORDER("UP_CODE")) Then D_ORDER.UP_CODE = Trim(rORDER("UP_CODE"))
            If Not IsDBNull(rORDER("UP_DATE")) Then D_ORDER.UP_DATE = Trim(rORDER("UP_DATE"))
            If Not IsDBNull(rORDER("SAMPLE_GU")) Then D_ORDER.SAMPLE_GU = Trim(rORDER("SAMPLE_GU"))
        Catch ex As Exception
            MsgBox(ex.Message, 0, "MOVE_ORDER")
        End Try

    End Sub

    '**********************************************************************************;
    '   USER FUNCTION                                                        ;
    '**********************************************************************************;

    Public Function COUNT_ORDER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer

        ' Returns the number of T_ORDER rows that match Condition, or the whole table's count when
        ' CondUse is False. It returns -1 after a message box on error. Condition is appended
        ' unchanged, for example "WHERE ORD_CHK = 'Y'", so it must include its own WHERE.
        Try
            Dim SQL As String

            If CondUse = True Then
                ' COUNT(*) yields 0 when no rows match. A count of 0 therefore means "none", and
                ' -1 only ever means an error.
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_ORDER " & Condition
            Else
                SQL = " SELECT ISNULL(COUNT(*), 0) FROM T_ORDER "
            End If

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(cmd.ExecuteScalar) Then
                Return -1
            Else
                ' ExecuteScalar runs the query again here, and the resulting Object is converted
                ' implicitly to the Integer return type under Option Strict Off.
                Return cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 0, "COUNT_ORDER")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Returns the largest value of Field among rows matching Condition. Field is inserted into the
    ''' SQL as text, so it may be a column name or an expression such as "CAST(FILENO AS INT)". When
    ''' no row matches, ISNULL returns '0' converted to the type of the MAX result, so a character
    ''' column yields "0" and a numeric one 0. On error it shows a message box and then rethrows, so
    ''' callers must handle the exception.
    ''' </summary>
    Public Function MAX_ORDER(ByVal Field As String, Optional ByVal Condition As String = "") As Object

        Try
            Dim SQL As String

            ' Condition is appended without adding WHERE. For example, "WHERE FILENO LIKE 'A%'"
            ' produces "... FROM T_ORDER WHERE FILENO LIKE 'A%'", and the literal's trailing space
            ' keeps the two parts separate.
            SQL = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_ORDER " & Condition

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(cmd.ExecuteScalar) Then
                Return "0"
            Else
                Return cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 0, "MAX_ORDER")
            ' Throw without an argument rethrows the original exception, so the caller receives it
            ' after the message box has already been shown.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Works like MAX_ORDER but returns the smallest value. On error it shows a message box and
    ''' returns "0" instead of rethrowing. A result of "0" can therefore mean no matching rows, a
    ''' real minimum of 0, or a failure.
    ''' </summary>
    Public Function MIN_ORDER(ByVal Field As String, Optional ByVal Condition As String = "") As Object

        Try
            Dim SQL As String

            SQL = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_ORDER " & Condition

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(cmd.ExecuteScalar) Then
                Return "0"
            Else
                Return cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 0, "MIN_ORDER")
            Return "0"
        End Try

    End Function

    ''' <summary>
    ''' Totals Field over the rows matching Condition and returns the result as a Double. No
    ''' matching rows give 0 through ISNULL, and an error gives 0 after a message box. Field must be
    ''' numeric for SUM, and Condition must supply its own WHERE.
    ''' </summary>
    Public Function SUM_ORDER(ByVal Field As String, Optional ByVal Condition As String = "") As Double

        Try
            Dim SQL As String

            ' ISNULL takes its type from the SUM result, so the '0' fallback becomes numeric 0.
            ' The Object returned below converts implicitly to Double; for example, a decimal
            ' total of 1250.75 becomes 1250.75.
            SQL = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_ORDER " & Condition

            Dim cmd As New SqlClient.SqlCommand(SQL, cn)

            If IsDBNull(cmd.ExecuteScalar) Then
                Return 0
            Else
                Return cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 0, "SUM_ORDER")
            Return 0
        End Try

    End Function

End Module
