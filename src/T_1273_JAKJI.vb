''' <summary>
''' Reads and writes rows of the CALDANOR1273_JAKJI table through the connection cn, with the
''' module-wide structure D1273_JAKJI as the buffer that lookups fill and key numbering writes to. A
''' caller can get the next sequence for a JDATE with KEY_COUNT_CALDANOR1273_JAKJI, fill a
''' T1273_JAKJI_AREA, and pass it to insert, update or delete. Those three address exactly one row
''' by JDATE plus JSEQ. Insert and update first pass their own copy through NULL_ZERO, which trims
''' text and turns blank text into a single space, so neither writes NULL. Each public method
''' catches its own exceptions, shows the message in a box, and reports failure through False or a
''' fallback value instead of rethrowing.
''' </summary>
Module T_1273_JAKJI
    '	장입번호 	K1273_JDATE	char(8)		NOT NULL,
    '	순번 	K1273_JSEQ	char(3)		NOT NULL,
    '	자재코드 	K1273_JCODE	char(9)		NOT NULL,
    '	내품 	K1273_IGCODE	char(7)	0		NOT NULL,
    '	외품 	K1273_OGCODE	char(7)	0		NOT NULL,
    '	환위치 	K1273_JCHCD	char(2)	0		NOT NULL,
    '	환산계수 	K1273_EXCHANGE	char(5)	0		NOT NULL,
    '	수량 	K1273_QTY	decimal(11, 2)	((0))		NOT NULL,
    '	단가 	K1273_PRI	decimal(11, 4)	((0))		NOT NULL,
    '	금액 	K1273_AMT	decimal(14, 0)	((0))		NOT NULL,
    '	부가세 	K1273_VAT	decimal(14, 0)	((0))		NOT NULL,
    '	매입단가 	K1273_VNDPRI	decimal(11, 4)	((0))		NOT NULL,
    '	매입금액 	K1273_VNDAMT	decimal(14, 0)	((0))		NOT NULL,
    '	매입부가세 	K1273_VNDVAT	decimal(14, 0)	((0))		NOT NULL,
    '	전표구분 	K1273_SECD	char(1)		NOT NULL,
    '	거래처체크 	K1273_GCHK	char(1)		NOT NULL,
    '	적요 	K1273_REMK	varchar(100)		NULL,
    '	대분류 	K1273_LSORT	char(2)		NOT NULL,
    '	중분류 	K1273_MSORT	char(2)		NOT NULL,
    '	소분류 	K1273_SSORT	char(2)		NOT NULL,
    '	단위 	K1273_UNIT	char(2)		NOT NULL,
    '	입수 	K1273_FACT	char(5)		NOT NULL,
    '	입고일자 	K1273_IDATE	char(8)		NOT NULL,
    '	입고번호 	K1273_JPNO	char(12)		NOT NULL,
    '	사번 	K1273_SANO	char(5)		NOT NULL,
    '  레시피코드  RECIPE_CODE char(2) null
    Public D1273_JAKJI As T1273_JAKJI_AREA
    ''' <summary>
    ''' One line of CALDANOR1273_JAKJI. JDATE with JSEQ is the key that every lookup, update and delete
    ''' matches on. PER and JAKJI_NO are written and read by name, though they are absent from the
    ''' column list above. Amounts are Double while the columns are decimal, so the server converts
    ''' them on every write.
    ''' </summary>
    Public Structure T1273_JAKJI_AREA
        ''' <summary>
        ''' Together with JSEQ this forms the row key. CLEAR_CALDANOR1273_JAKJI leaves both
        ''' untouched, so the key survives a reset of the other fields.
        ''' </summary>
        Dim JDATE As String '장입번호
        ''' <summary>
        ''' Three-digit text such as "008", as produced by KEY_COUNT_CALDANOR1273_JAKJI. The
        ''' numbering query casts this column to decimal, so stored values must hold digits only or
        ''' that query fails.
        ''' </summary>
        Dim JSEQ As String '순번
        Dim JCODE As String '자재코드 
        Dim IGCODE As String '내품
        Dim OGCODE As String '외품
        Dim JCHCD As String '환위치
        Dim EXCHANGE As String '환산계수
        ''' <summary>
        ''' The Double fields here are sent as float parameters and fitted by the server to each
        ''' column's scale. For example, QTY keeps two decimals, PRI four, and AMT none.
        ''' </summary>
        Dim QTY As Double '수량
        Dim PRI As Double '단가
        Dim AMT As Double '금액
        Dim VAT As Double '부가세
        Dim VNDPRI As Double '매입단가
        Dim VNDAMT As Double '매입금액
        Dim VNDVAT As Double '매입부가세
        Dim SECD As String '전표구분
        Dim GCHK As String '거래처체크
        Dim REMK As String '적요
        Dim LSORT As String '대분류
        Dim MSORT As String '중분류
        Dim SSORT As String '소분류
        Dim UNIT As String '단위
        Dim FACT As String '입수
        Dim IDATE As String '입고일자
        Dim JPNO As String '입고번호
        Dim SANO As String '사번
        ''' <summary>
        ''' The column list allows NULL here, yet NULL_ZERO turns a blank value into a single space.
        ''' Writes from this module therefore store a space rather than NULL, and the same holds for
        ''' REMK.
        ''' </summary>
        Dim RECIPE_CODE As String ' 레시피코드
        ''' <summary>
        ''' When read back, the column value is passed through Trim, so it becomes text before being
        ''' converted to Double.
        ''' </summary>
        Dim PER As Double ' 몇%   
        Dim JAKJI_NO As String
    End Structure
    ''' <summary>
    ''' Looks up one row by its key and, when found, hands the reader positioned on it to
    ''' MOVE_CALDANOR1273. Returns True only if a row came back, and False both for no match and for
    ''' any error, which is shown in a message box first. Nothing arguments are sent as empty
    ''' strings.
    ''' </summary>
    Public Function SEARCH_CALDANOR1273_JAKJI(ByVal JDATE As String, ByVal JSEQ As String) As Boolean
        Try
            Dim SQL As String
            ' This isolation level lets the lookup avoid waiting on rows other transactions are
            ' changing, so it may return data they have not yet committed.
            SQL = " SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED       "
            SQL += " SELECT * FROM CALDANOR1273_JAKJI "
            SQL += " WHERE K1273_JDATE = @JDATE  "
            SQL += "   AND K1273_JSEQ  = @JSEQ  "

            Dim myCommand As New SqlClient.SqlCommand(SQL, cn)
            myCommand.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            myCommand.Parameters.AddWithValue("@JSEQ", If(JSEQ, ""))
            ' The Using block disposes the reader even on the Exit Function paths below, so the
            ' explicit Close calls only release it a little earlier.
            Using MyReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
            If Not MyReader.HasRows Then
                ' No row exists for this key, so CLEAR_CALDANOR1273 is called and False is
                ' returned without reading any data.
                Call CLEAR_CALDANOR1273()
                MyReader.Close()
                SEARCH_CALDANOR1273_JAKJI = False
                Exit Function
            End If
            ' Only the first row is read. The key is expected to match at most one row, and any
            ' further rows would be ignored.
            MyReader.Read()
            Call MOVE_CALDANOR1273(MyReader)
            MyReader.Close()
            SEARCH_CALDANOR1273_JAKJI = True
            Exit Function
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_CALDANOR1273_JAKJI")
            SEARCH_CALDANOR1273_JAKJI = False
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Adds one row built from a copy of the passed structure. Returns True when the server reports
    ''' an affected row. Returns False, after a message box, on any exception raised by the command.
    ''' </summary>
    Public Function INSERT_CALDANOR1273_JAKJI(ByVal Z1273_JAKJI As T1273_JAKJI_AREA) As Boolean
        Try

            Dim SQL As String

            ' Z1273_JAKJI is passed ByVal, so the trimming and blank-to-space rewrite done by
            ' NULL_ZERO change only this local copy, never the caller's structure.
            Call NULL_ZERO(Z1273_JAKJI)

            SQL = " INSERT INTO CALDANOR1273_JAKJI "
            SQL += " ( "
            SQL += " K1273_JDATE,"
            SQL += " K1273_JSEQ,"
            SQL += " K1273_JCODE,"
            SQL += " K1273_IGCODE,"
            SQL += " K1273_OGCODE,"
            SQL += " K1273_JCHCD,"
            SQL += " K1273_EXCHANGE,"
            SQL += " K1273_QTY,"
            SQL += " K1273_PRI,"
            SQL += " K1273_AMT,"
            SQL += " K1273_VAT,"
            SQL += " K1273_VNDPRI,"
            SQL += " K1273_VNDAMT,"
            SQL += " K1273_VNDVAT,"
            SQL += " K1273_SECD,"
            SQL += " K1273_GCHK,"
            SQL += " K1273_REMK,"
            SQL += " K1273_LSORT,"
            SQL += " K1273_MSORT,"
            SQL += " K1273_SSORT,"
            SQL += " K1273_UNIT, "
            SQL += " K1273_FACT, "
            SQL += " K1273_IDATE, "
            SQL += " K1273_JPNO, "
            SQL += " K1273_SANO, "
            SQL += " RECIPE_CODE, "
            ' RECIPE_CODE, PER and JAKJI_NO carry no K1273_ prefix. They are spelled exactly as
            ' the table names them, and a mismatch makes the whole insert fail.
            SQL += " PER, "
            SQL += " JAKJI_NO "
            SQL += " ) VALUES ( "
            SQL += "  @JDATE, "
            SQL += "  @JSEQ, "
            SQL += "  @JCODE, "
            SQL += "  @IGCODE, "
            SQL += "  @OGCODE, "
            SQL += "  @JCHCD, "
            SQL += "  @EXCHANGE, "
            SQL += "   @QTY , "
            SQL += "   @PRI , "
            SQL += "   @AMT , "
            SQL += "   @VAT , "
            SQL += "   @VNDPRI , "
            SQL += "   @VNDAMT , "
            SQL += "   @VNDVAT , "
            SQL += "  @SECD, "
            SQL += "  @GCHK, "
            SQL += "  @REMK, "
            SQL += "  @LSORT, "
            SQL += "  @MSORT, "
            SQL += "  @SSORT, "
            SQL += "  @UNIT,  "
            SQL += "  @FACT,  "
            SQL += "  @IDATE,  "
            SQL += "  @JPNO,  "
            SQL += "  @SANO , "
            SQL += "  @RECIPE_CODE,  "
            SQL += "  @PER,  "
            SQL += "  @JAKJI_NO  "
            SQL += "          ) "

            Dim Cmd As New SqlClient.SqlCommand(SQL, cn)
            ' Parameters bind by name, so their order need not follow the column list. The If(...,
            ' "") guards cover any string NULL_ZERO left as Nothing, which can only happen if it
            ' stopped early on an error.
            Cmd.Parameters.AddWithValue("@JDATE", If(Z1273_JAKJI.JDATE, ""))
            Cmd.Parameters.AddWithValue("@JSEQ", If(Z1273_JAKJI.JSEQ, ""))
            Cmd.Parameters.AddWithValue("@JCODE", If(Z1273_JAKJI.JCODE, ""))
            Cmd.Parameters.AddWithValue("@IGCODE", If(Z1273_JAKJI.IGCODE, ""))
            Cmd.Parameters.AddWithValue("@OGCODE", If(Z1273_JAKJI.OGCODE, ""))
            Cmd.Parameters.AddWithValue("@JCHCD", If(Z1273_JAKJI.JCHCD, ""))
            Cmd.Parameters.AddWithValue("@EXCHANGE", If(Z1273_JAKJI.EXCHANGE, ""))
            Cmd.Parameters.AddWithValue("@QTY", Z1273_JAKJI.QTY)
            Cmd.Parameters.AddWithValue("@PRI", Z1273_JAKJI.PRI)
            Cmd.Parameters.AddWithValue("@AMT", Z1273_JAKJI.AMT)
            Cmd.Parameters.AddWithValue("@VAT", Z1273_JAKJI.VAT)
            Cmd.Parameters.AddWithValue("@VNDPRI", Z1273_JAKJI.VNDPRI)
            Cmd.Parameters.AddWithValue("@VNDAMT", Z1273_JAKJI.VNDAMT)
            Cmd.Parameters.AddWithValue("@VNDVAT", Z1273_JAKJI.VNDVAT)
            Cmd.Parameters.AddWithValue("@SECD", If(Z1273_JAKJI.SECD, ""))
            Cmd.Parameters.AddWithValue("@GCHK", If(Z1273_JAKJI.GCHK, ""))
            Cmd.Parameters.AddWithValue("@REMK", If(Z1273_JAKJI.REMK, ""))
            Cmd.Parameters.AddWithValue("@LSORT", If(Z1273_JAKJI.LSORT, ""))
            Cmd.Parameters.AddWithValue("@MSORT", If(Z1273_JAKJI.MSORT, ""))
            Cmd.Parameters.AddWithValue("@SSORT", If(Z1273_JAKJI.SSORT, ""))
            Cmd.Parameters.AddWithValue("@UNIT", If(Z1273_JAKJI.UNIT, ""))
            Cmd.Parameters.AddWithValue("@FACT", If(Z1273_JAKJI.FACT, ""))
            Cmd.Parameters.AddWithValue("@IDATE", If(Z1273_JAKJI.IDATE, ""))
            Cmd.Parameters.AddWithValue("@JPNO", If(Z1273_JAKJI.JPNO, ""))
            Cmd.Parameters.AddWithValue("@SANO", If(Z1273_JAKJI.SANO, ""))
            Cmd.Parameters.AddWithValue("@RECIPE_CODE", If(Z1273_JAKJI.RECIPE_CODE, ""))
            Cmd.Parameters.AddWithValue("@PER", Z1273_JAKJI.PER)
            Cmd.Parameters.AddWithValue("@JAKJI_NO", If(Z1273_JAKJI.JAKJI_NO, ""))
            ' ExecuteNonQuery returns the number of affected rows. A single-row insert gives 1,
            ' which maps to True, and 0 maps to False.
            INSERT_CALDANOR1273_JAKJI = IIf(Cmd.ExecuteNonQuery = 0, False, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_CALDANOR1273_JAKJI")
            INSERT_CALDANOR1273_JAKJI = False
        End Try
    End Function
    ''' <summary>
    ''' Overwrites every non-key column of the row whose JDATE and JSEQ match the structure. The key
    ''' itself cannot be changed here, so moving a row to another key takes a delete followed by an
    ''' insert. Returns False when no row matches, as well as on any exception.
    ''' </summary>
    Public Function UPDATE_CALDANOR1273_JAKJI(ByVal Z1273_JAKJI As T1273_JAKJI_AREA) As Boolean
        Try

            Dim SQL As String

            ' The normalization also applies to the key used in the WHERE clause. The row is
            ' matched on the trimmed key, or on a single space if the key was blank.
            Call NULL_ZERO(Z1273_JAKJI)

            SQL = " UPDATE CALDANOR1273_JAKJI SET "
            SQL += " K1273_JCODE      = @JCODE, "
            SQL += " K1273_IGCODE      = @IGCODE, "
            SQL += " K1273_OGCODE      = @OGCODE, "
            SQL += " K1273_JCHCD      = @JCHCD, "
            SQL += " K1273_EXCHANGE      = @EXCHANGE, "
            SQL += " K1273_QTY      =  @QTY , "
            SQL += " K1273_PRI      =  @PRI , "
            SQL += " K1273_AMT      =  @AMT , "
            SQL += " K1273_VAT      =  @VAT , "
            SQL += " K1273_VNDPRI      =  @VNDPRI , "
            SQL += " K1273_VNDAMT      =  @VNDAMT , "
            SQL += " K1273_VNDVAT      =  @VNDVAT , "
            SQL += " K1273_SECD     = @SECD, "
            SQL += " K1273_GCHK      = @GCHK, "
            SQL += " K1273_REMK      = @REMK, "
            SQL += " K1273_LSORT      = @LSORT, "
            SQL += " K1273_MSORT      = @MSORT, "
            SQL += " K1273_SSORT      = @SSORT, "
            SQL += " K1273_UNIT       = @UNIT,  "
            SQL += " K1273_FACT       = @FACT,  "
            SQL += " K1273_IDATE       = @IDATE,  "
            SQL += " K1273_JPNO       = @JPNO,  "
            SQL += " K1273_SANO       = @SANO,  "
            SQL += " RECIPE_CODE       = @RECIPE_CODE,  "
            SQL += " PER       = @PER,  "
            SQL += " JAKJI_NO       = @JAKJI_NO  "
            SQL += " WHERE K1273_JDATE              = @JDATE  "
            SQL += "   AND K1273_JSEQ       = @JSEQ  "
            Dim Cmd As New SqlClient.SqlCommand(SQL, cn)
            Cmd.Parameters.AddWithValue("@JCODE", If(Z1273_JAKJI.JCODE, ""))
            Cmd.Parameters.AddWithValue("@IGCODE", If(Z1273_JAKJI.IGCODE, ""))
            Cmd.Parameters.AddWithValue("@OGCODE", If(Z1273_JAKJI.OGCODE, ""))
            Cmd.Parameters.AddWithValue("@JCHCD", If(Z1273_JAKJI.JCHCD, ""))
            Cmd.Parameters.AddWithValue("@EXCHANGE", If(Z1273_JAKJI.EXCHANGE, ""))
            Cmd.Parameters.AddWithValue("@QTY", Z1273_JAKJI.QTY)
            Cmd.Parameters.AddWithValue("@PRI", Z1273_JAKJI.PRI)
            Cmd.Parameters.AddWithValue("@AMT", Z1273_JAKJI.AMT)
            Cmd.Parameters.AddWithValue("@VAT", Z1273_JAKJI.VAT)
            Cmd.Parameters.AddWithValue("@VNDPRI", Z1273_JAKJI.VNDPRI)
            Cmd.Parameters.AddWithValue("@VNDAMT", Z1273_JAKJI.VNDAMT)
            Cmd.Parameters.AddWithValue("@VNDVAT", Z1273_JAKJI.VNDVAT)
            Cmd.Parameters.AddWithValue("@SECD", If(Z1273_JAKJI.SECD, ""))
            Cmd.Parameters.AddWithValue("@GCHK", If(Z1273_JAKJI.GCHK, ""))
            Cmd.Parameters.AddWithValue("@REMK", If(Z1273_JAKJI.REMK, ""))
            Cmd.Parameters.AddWithValue("@LSORT", If(Z1273_JAKJI.LSORT, ""))
            Cmd.Parameters.AddWithValue("@MSORT", If(Z1273_JAKJI.MSORT, ""))
            Cmd.Parameters.AddWithValue("@SSORT", If(Z1273_JAKJI.SSORT, ""))
            Cmd.Parameters.AddWithValue("@UNIT", If(Z1273_JAKJI.UNIT, ""))
            Cmd.Parameters.AddWithValue("@FACT", If(Z1273_JAKJI.FACT, ""))
            Cmd.Parameters.AddWithValue("@IDATE", If(Z1273_JAKJI.IDATE, ""))
            Cmd.Parameters.AddWithValue("@JPNO", If(Z1273_JAKJI.JPNO, ""))
            Cmd.Parameters.AddWithValue("@SANO", If(Z1273_JAKJI.SANO, ""))
            Cmd.Parameters.AddWithValue("@RECIPE_CODE", If(Z1273_JAKJI.RECIPE_CODE, ""))
            Cmd.Parameters.AddWithValue("@PER", Z1273_JAKJI.PER)
            Cmd.Parameters.AddWithValue("@JAKJI_NO", If(Z1273_JAKJI.JAKJI_NO, ""))
            ' The key parameters are added last but bind by name to the WHERE clause, not by
            ' position.
            Cmd.Parameters.AddWithValue("@JDATE", If(Z1273_JAKJI.JDATE, ""))
            Cmd.Parameters.AddWithValue("@JSEQ", If(Z1273_JAKJI.JSEQ, ""))
            UPDATE_CALDANOR1273_JAKJI = IIf(Cmd.ExecuteNonQuery = 0, False, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_CALDANOR1273_JAKJI")
            UPDATE_CALDANOR1273_JAKJI = False
        End Try
    End Function
    ''' <summary>
    ''' Removes the row matching the structure's JDATE and JSEQ and ignores every other field. It
    ''' does not call NULL_ZERO, so the key is sent untrimmed, and a Nothing key is sent as an empty
    ''' string. Returns True if a row was removed.
    ''' </summary>
    Public Function DELETE_CALDANOR1273_JAKJI(ByVal Z1273_JAKJI As T1273_JAKJI_AREA) As Boolean
        Try

            Dim SQL As String

            SQL = " DELETE FROM CALDANOR1273_JAKJI "
            SQL += " WHERE K1273_JDATE              = @JDATE  "
            SQL += "   AND K1273_JSEQ       = @JSEQ  "
            Dim Cmd As New SqlClient.SqlCommand(SQL, cn)
            Cmd.Parameters.AddWithValue("@JDATE", If(Z1273_JAKJI.JDATE, ""))
            Cmd.Parameters.AddWithValue("@JSEQ", If(Z1273_JAKJI.JSEQ, ""))
            DELETE_CALDANOR1273_JAKJI = IIf(Cmd.ExecuteNonQuery = 0, False, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_CALDANOR1273_JAKJI")
            DELETE_CALDANOR1273_JAKJI = False
        End Try
    End Function
    ''' <summary>
    ''' Resets every field of the shared buffer D1273_JAKJI except JDATE and JSEQ, so the key placed
    ''' there by a lookup or by KEY_COUNT_CALDANOR1273_JAKJI is kept.
    ''' </summary>
    Public Sub CLEAR_CALDANOR1273_JAKJI()
        Try
            D1273_JAKJI.JCODE = "" '자재코드 
            D1273_JAKJI.IGCODE = ""
            D1273_JAKJI.OGCODE = ""
            D1273_JAKJI.JCHCD = "" '환위치
            D1273_JAKJI.EXCHANGE = "" '환산계수
            D1273_JAKJI.QTY = 0 ''수량
            D1273_JAKJI.PRI = 0 '단가
            D1273_JAKJI.AMT = 0 '금액
            D1273_JAKJI.VAT = 0 '부가세
            D1273_JAKJI.VNDPRI = 0 '매입단가
            D1273_JAKJI.VNDAMT = 0 '매입금액
            D1273_JAKJI.VNDVAT = 0 '매입부가세
            D1273_JAKJI.SECD = ""
            D1273_JAKJI.GCHK = ""
            D1273_JAKJI.REMK = ""
            D1273_JAKJI.LSORT = ""
            D1273_JAKJI.MSORT = ""
            D1273_JAKJI.SSORT = ""
            D1273_JAKJI.UNIT = ""
            D1273_JAKJI.FACT = ""
            D1273_JAKJI.IDATE = ""
            D1273_JAKJI.JPNO = ""
            D1273_JAKJI.SANO = ""
            D1273_JAKJI.RECIPE_CODE = ""
            D1273_JAKJI.PER = 0
            ' JAKJI_NO is a String, so assigning 0 leaves it holding "0" rather than an empty
            ' string.
            D1273_JAKJI.JAKJI_NO = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_CALDANOR1273_JAKJI")
        End Try
    End Sub
    ''' <summary>
    ''' Normalizes a record in place before it is written. Each text field is trimmed, and the VB
    ''' Trim function turns Nothing into an empty string. Any text field that is then empty is
    ''' replaced by one space, so every NOT NULL text column receives a value. Numeric fields are
    ''' converted to text, trimmed and converted back.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef x1273 As T1273_JAKJI_AREA)
        Try
            x1273.JDATE = Trim(x1273.JDATE)
            x1273.JSEQ = Trim(x1273.JSEQ)
            x1273.JCODE = Trim(x1273.JCODE)
            x1273.IGCODE = Trim(x1273.IGCODE)
            x1273.OGCODE = Trim(x1273.OGCODE)
            x1273.JCHCD = Trim(x1273.JCHCD) '환위치
            x1273.EXCHANGE = Trim(x1273.EXCHANGE) '환산계수
            ' This is a round trip through text. CStr gives "12.5" for 12.5, Trim leaves it as is,
            ' and the assignment converts it back to Double under the current culture, giving 12.5
            ' again.
            x1273.QTY = Trim(CStr(x1273.QTY)) ''수량
            x1273.PRI = Trim(CStr(x1273.PRI)) '단가
            x1273.AMT = Trim(CStr(x1273.AMT)) '금액
            x1273.VAT = Trim(CStr(x1273.VAT)) '부가세
            x1273.VNDPRI = Trim(CStr(x1273.VNDPRI)) '단가
            x1273.VNDAMT = Trim(CStr(x1273.VNDAMT)) '금액
            x1273.VNDVAT = Trim(CStr(x1273.VNDVAT)) '부가세
            x1273.SECD = Trim(x1273.SECD)
            x1273.GCHK = Trim(x1273.GCHK)
            x1273.REMK = Trim(x1273.REMK)
            x1273.LSORT = Trim(x1273.LSORT)
            x1273.MSORT = Trim(x1273.MSORT)
            x1273.SSORT = Trim(x1273.SSORT)
            x1273.UNIT = Trim(x1273.UNIT)
            x1273.FACT = Trim(x1273.FACT)
            x1273.IDATE = Trim(x1273.IDATE)
            x1273.JPNO = Trim(x1273.JPNO)
            x1273.SANO = Trim(x1273.SANO)
            x1273.RECIPE_CODE = Trim(x1273.RECIPE_CODE)
            x1273.PER = Trim(CStr(x1273.PER))
            x1273.JAKJI_NO = Trim(x1273.JAKJI_NO)

            ' A blank key becomes a single space. SQL Server ignores trailing spaces when
            ' comparing char values, so such a row is still matched by an empty-string key in
            ' search, update or delete.
            If Trim(x1273.JDATE) = "" Then
                x1273.JDATE = Space(1)
            End If
            If Trim(x1273.JSEQ) = "" Then
                x1273.JSEQ = Space(1)
            End If
            If Trim(x1273.JCODE) = "" Then
                x1273.JCODE = Space(1)
            End If
            If Trim(x1273.IGCODE) = "" Then
                x1273.IGCODE = Space(1)
            End If
            If Trim(x1273.OGCODE) = "" Then
                x1273.OGCODE = Space(1)
            End If
            If Trim(x1273.JCHCD) = "" Then
                x1273.JCHCD = Space(1)
            End If
            If Trim(x1273.EXCHANGE) = "" Then
                x1273.EXCHANGE = Space(1)
            End If
            If Trim(CStr(x1273.QTY)) = "" Then
                x1273.QTY = 0
            End If
            If Trim(CStr(x1273.PRI)) = "" Then
                x1273.PRI = 0
            End If
            If Trim(CStr(x1273.AMT)) = "" Then
                x1273.AMT = 0
            End If
            If Trim(CStr(x1273.VAT)) = "" Then
                x1273.VAT = 0
            End If
            If Trim(CStr(x1273.VNDPRI)) = "" Then
                x1273.VNDPRI = 0
            End If
            If Trim(CStr(x1273.VNDAMT)) = "" Then
                x1273.VNDAMT = 0
            End If
            If Trim(CStr(x1273.VNDVAT)) = "" Then
                x1273.VNDVAT = 0
            End If
            If Trim(x1273.SECD) = "" Then
                x1273.SECD = Space(1)
            End If
            If Trim(x1273.GCHK) = "" Then
                x1273.GCHK = Space(1)
            End If
            If Trim(x1273.REMK) = "" Then
                x1273.REMK = Space(1)
            End If
            If Trim(x1273.LSORT) = "" Then
                x1273.LSORT = Space(1)
            End If
            If Trim(x1273.MSORT) = "" Then
                x1273.MSORT = Space(1)
            End If
            If Trim(x1273.SSORT) = "" Then
                x1273.SSORT = Space(1)
            End If
            If Trim(x1273.UNIT) = "" Then
                x1273.UNIT = Space(1)
            End If
            If Trim(x1273.FACT) = "" Then
                x1273.FACT = Space(1)
            End If
            If Trim(x1273.IDATE) = "" Then
                x1273.IDATE = Space(1)
            End If
            If Trim(x1273.JPNO) = "" Then
                x1273.JPNO = Space(1)
            End If
            If Trim(x1273.SANO) = "" Then
                x1273.SANO = Space(1)
            End If
            If Trim(x1273.RECIPE_CODE) = "" Then
                x1273.RECIPE_CODE = Space(1)
            End If
            If Trim(CStr(x1273.PER)) = "" Then
                x1273.PER = Space(1)
            End If
            If Trim(x1273.JAKJI_NO) = "" Then
                x1273.JAKJI_NO = Space(1)
            End If
        Catch ex As Exception
            ' On error the message is shown and the remaining fields stay unnormalized. The insert
            ' or update that called this still goes ahead with the partly processed record.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Copies the current row of an open reader into the shared buffer D1273_JAKJI by column name,
    ''' so the reader must already be positioned by Read. A NULL column leaves the buffer's previous
    ''' value in place rather than clearing it. A column missing from the result raises an error,
    ''' which stops the copy at that field and shows a message box.
    ''' </summary>
    Public Sub MOVE_CALDANOR1273_JAKJI(ByVal drCALDANOR1273_JAKJI As SqlClient.SqlDataReader)
        Try
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_JDATE")) Then D1273_JAKJI.JDATE = Trim(drCALDANOR1273_JAKJI("K1273_JDATE"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_JSEQ")) Then D1273_JAKJI.JSEQ = Trim(drCALDANOR1273_JAKJI("K1273_JSEQ"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_JCODE")) Then D1273_JAKJI.JCODE = Trim(drCALDANOR1273_JAKJI("K1273_JCODE"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_IGCODE")) Then D1273_JAKJI.IGCODE = Trim(drCALDANOR1273_JAKJI("K1273_IGCODE"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_OGCODE")) Then D1273_JAKJI.OGCODE = Trim(drCALDANOR1273_JAKJI("K1273_OGCODE"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_JCHCD")) Then D1273_JAKJI.JCHCD = Trim(drCALDANOR1273_JAKJI("K1273_JCHCD")) '환위치
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_EXCHANGE")) Then D1273_JAKJI.EXCHANGE = Trim(drCALDANOR1273_JAKJI("K1273_EXCHANGE")) '환산계수
            ' Decimal columns are trimmed as text and then converted to Double. For example,
            ' 1500.0000 read from K1273_PRI ends up as 1500.
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_QTY")) Then D1273_JAKJI.QTY = Trim(drCALDANOR1273_JAKJI("K1273_QTY")) ''수량
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_PRI")) Then D1273_JAKJI.PRI = Trim(drCALDANOR1273_JAKJI("K1273_PRI")) '단가
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_AMT")) Then D1273_JAKJI.AMT = Trim(drCALDANOR1273_JAKJI("K1273_AMT")) '금액
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_VAT")) Then D1273_JAKJI.VAT = Trim(drCALDANOR1273_JAKJI("K1273_VAT")) '부가세
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_VNDPRI")) Then D1273_JAKJI.VNDPRI = Trim(drCALDANOR1273_JAKJI("K1273_VNDPRI")) '매입단가
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_VNDAMT")) Then D1273_JAKJI.VNDAMT = Trim(drCALDANOR1273_JAKJI("K1273_VNDAMT")) '매입금액
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_VNDVAT")) Then D1273_JAKJI.VNDVAT = Trim(drCALDANOR1273_JAKJI("K1273_VNDVAT")) '매입부가세
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_SECD")) Then D1273_JAKJI.SECD = Trim(drCALDANOR1273_JAKJI("K1273_SECD"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_GCHK")) Then D1273_JAKJI.GCHK = Trim(drCALDANOR1273_JAKJI("K1273_GCHK"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_REMK")) Then D1273_JAKJI.REMK = Trim(drCALDANOR1273_JAKJI("K1273_REMK"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_LSORT")) Then D1273_JAKJI.LSORT = Trim(drCALDANOR1273_JAKJI("K1273_LSORT"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_MSORT")) Then D1273_JAKJI.MSORT = Trim(drCALDANOR1273_JAKJI("K1273_MSORT"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_SSORT")) Then D1273_JAKJI.SSORT = Trim(drCALDANOR1273_JAKJI("K1273_SSORT"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_UNIT")) Then D1273_JAKJI.UNIT = Trim(drCALDANOR1273_JAKJI("K1273_UNIT"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_FACT")) Then D1273_JAKJI.FACT = Trim(drCALDANOR1273_JAKJI("K1273_FACT"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_IDATE")) Then D1273_JAKJI.IDATE = Trim(drCALDANOR1273_JAKJI("K1273_IDATE"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_JPNO")) Then D1273_JAKJI.JPNO = Trim(drCALDANOR1273_JAKJI("K1273_JPNO"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("K1273_SANO")) Then D1273_JAKJI.SANO = Trim(drCALDANOR1273_JAKJI("K1273_SANO"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("RECIPE_CODE")) Then D1273_JAKJI.RECIPE_CODE = Trim(drCALDANOR1273_JAKJI("RECIPE_CODE"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("PER")) Then D1273_JAKJI.PER = Trim(drCALDANOR1273_JAKJI("PER"))
            If Not IsDBNull(drCALDANOR1273_JAKJI("JAKJI_NO")) Then D1273_JAKJI.JAKJI_NO = Trim(drCALDANOR1273_JAKJI("JAKJI_NO"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Computes the next sequence number for a JDATE and stores it in D1273_JAKJI.JSEQ, returning
    ''' nothing, so the caller reads the result from the buffer afterward. On any error JSEQ is set
    ''' to "000", a value the normal path does not produce because numbering starts at 1.
    ''' </summary>
    Public Sub KEY_COUNT_CALDANOR1273_JAKJI(JDATE As String)
        Dim MyReader As SqlClient.SqlDataReader = Nothing
        Try
            ' SQL is not declared in this method, so this assignment writes a variable that other
            ' code in the same scope also sees.
            SQL = " SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED       "
            ' MAX is taken over the sequence cast to a number, and ISNULL gives 0 when the date
            ' has no rows yet. An aggregate without GROUP BY returns one row, so HasRows is True
            ' even for a new date, and the first number comes out as 1.
            SQL += " SELECT ISNULL(MAX(CAST(K1273_JSEQ AS DECIMAL)),0) AS MAX_CODE FROM CALDANOR1273_JAKJI "
            SQL += " WHERE K1273_JDATE = @JDATE "
            Dim myCommand As New SqlClient.SqlCommand(SQL, cn)
            myCommand.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            MyReader = myCommand.ExecuteReader()
            If MyReader.HasRows Then
                MyReader.Read()
                ' Worked example: stored sequences 001, 002 and 007 give MAX_CODE 7, plus 1 makes
                ' 8, and the format "0##" pads this to three digits, "008". After 999 the result
                ' is "1000", which has four characters and is wider than the char(3) column.
                D1273_JAKJI.JSEQ = Format(Int(MyReader("MAX_CODE") + 1), "0##").ToString
            Else
                D1273_JAKJI.JSEQ = "001"
            End If
            MyReader.Close()
        Catch ex As Exception
            ' The reader is not wrapped in Using here, unlike in the search, so it has to be
            ' closed explicitly on failure.
            If MyReader IsNot Nothing AndAlso Not MyReader.IsClosed Then MyReader.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "KEY_COUNT_CALDANOR1273_JAKJI")
            D1273_JAKJI.JSEQ = "000"
        End Try
    End Sub
End Module
