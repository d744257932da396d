Option Explicit On
Module T_PO_IN_KNIT

    ''' <summary>
    ''' Every column is held as a String, DEGREE included, so numeric values travel as text and are
    ''' converted implicitly wherever the code does arithmetic on them. IDATE plus SEQ together
    ''' select the row in the key-based search, update and delete.
    ''' </summary>
    Structure T_PO_IN_KNIT_AREA
        Dim IDATE As String             'PK,NOT NULL
        Dim SEQ As String               'PK,NOT NULL
        Dim PSEL As String              'NOT NULL
        Dim AREA As String              'NOT NULL
        Dim POTCD As String             'NOT NULL
        Dim TEAM As String              'NOT NULL
        Dim PERSON As String            'NOT NULL
        Dim STNO As String              'NOT NULL
        Dim GCODE_SALES As String       'NOT NULL
        Dim BUYER As String             'NOT NULL
        Dim DEGREE As String            'NOT NULL
        Dim SJCODE As String            'NOT NULL
        Dim IN_SANO As String           'NOT NULL
        Dim IN_DATE As String           'NOT NULL
        Dim UP_SANO As String           'NOT NULL
        Dim UP_DATE As String           'NOT NULL
    End Structure

    ''' <summary>
    ''' Shared single-row buffer. Both SEARCH overloads and both MOVE overloads overwrite it, and
    ''' CLEAR resets it, so it only ever holds the result of the most recent of those calls.
    ''' </summary>
    Public D_PO_IN_KNIT As T_PO_IN_KNIT_AREA


    ' <summary>
    ' TABLE에서 KEY로 정보를  READ하여 DATA AREA에 MOVE하는 Function
    ' </summary>
    ' <param name="IDATE"></param>
    ' <param name="SEQ"></param>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function SEARCH_PO_IN_KNIT(ByVal IDATE As String, ByVal SEQ As String) As Boolean
        ' Looks up one row by the IDATE/SEQ pair through parameters, and a Nothing argument is
        ' sent as an empty string. On a match the row is copied into D_PO_IN_KNIT and True is
        ' returned. With no match the buffer is cleared and False is returned. On an exception a
        ' message box is shown and False is returned.
        Try
            Dim Sql As String = ""

            Sql = " SELECT * FROM T_PO_IN_KNIT "
            Sql = Sql & "   WHERE IDATE		 = @IDATE "
            Sql = Sql & "   AND SEQ		 = @SEQ "
            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            cmd.Parameters.AddWithValue("@IDATE", If(IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(SEQ, ""))
            ' Only the first returned row is read; any further rows are ignored.
            Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
            If dr.HasRows = False Then
                CLEAR_PO_IN_KNIT()
                dr.Close()
                Return False
            End If
            dr.Read()
            MOVE_PO_IN_KNIT(dr)
            dr.Close()
            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "SEARCH_PO_IN_KNIT")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Condition is appended verbatim after the table name, so it must bring its own WHERE (and any
    ''' ORDER BY), with single quotes in values already doubled, as the KEY_COUNT functions do with
    ''' Replace. When CondUse is False, Condition is ignored and the first row of the whole table is
    ''' taken. Without an ORDER BY, which row comes first is left to the database.
    ''' </summary>
    Public Function SEARCH_PO_IN_KNIT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim Sql As String = ""
            If CondUse = True Then
                Sql = " SELECT * FROM T_PO_IN_KNIT " & Condition
            Else
                Sql = " SELECT * FROM T_PO_IN_KNIT "
            End If

            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()
            ' Same outcome rules as the key overload: no rows clears the buffer and returns False,
            ' otherwise the first row is copied and True is returned.
            If dr.HasRows = False Then
                CLEAR_PO_IN_KNIT()
                dr.Close()
                Return False
            End If
            dr.Read()
            MOVE_PO_IN_KNIT(dr)
            dr.Close()
            Return True
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "SEARCH_PO_IN_KNIT")
            Return False
        End Try
    End Function

    ' <summary>
    ' INSERT SQL문을 생성하고 DATA AREA로부터 VALUE를 설정하여 SQL문을 실행한다.
    ' </summary>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function INSERT_PO_IN_KNIT(ByVal zPO_IN_KNIT As T_PO_IN_KNIT_AREA) As Integer
        ' The structure arrives ByVal, so NULL_ZERO trims and space-fills a local copy. The
        ' caller's variable keeps its original values, while the cleaned ones are what get
        ' inserted. Returns the affected row count (1 for a successful insert), or -1 after
        ' showing the error.
        Try
            NULL_ZERO(zPO_IN_KNIT)

            Dim Sql As String = ""

            ' Fourteen columns are listed; UP_SANO and UP_DATE are not set by this statement.
            Sql = " INSERT INTO T_PO_IN_KNIT "
            Sql = Sql & " ( "
            Sql = Sql & "IDATE			"
            Sql = Sql & ",SEQ			"
            Sql = Sql & ",PSEL			"
            Sql = Sql & ",AREA			"
            Sql = Sql & ",POTCD			"
            Sql = Sql & ",TEAM			"
            Sql = Sql & ",PERSON		"
            Sql = Sql & ",STNO			"
            Sql = Sql & ",GCODE_SALES	"
            Sql = Sql & ",BUYER			"
            Sql = Sql & ",DEGREE		"
            Sql = Sql & ",SJCODE		"
            Sql = Sql & ",IN_SANO		"
            Sql = Sql & ",IN_DATE		"

            Sql = Sql & " ) VALUES ( "
            Sql = Sql & "  @IDATE, "
            Sql = Sql & "  @SEQ, "
            Sql = Sql & "  @PSEL, "
            Sql = Sql & "  @AREA, "
            Sql = Sql & "  @POTCD, "
            Sql = Sql & "  @TEAM, "
            Sql = Sql & "  @PERSON, "
            Sql = Sql & "  @STNO, "
            Sql = Sql & "  @GCODE_SALES, "
            Sql = Sql & "  @BUYER, "
            Sql = Sql & "  @DEGREE, "
            Sql = Sql & "  @SJCODE, "
            Sql = Sql & "  @IN_SANO, "
            ' IN_DATE is not taken from the structure. The server evaluates GETDATE() when the
            ' statement runs, so the stamp follows the database clock rather than the client's.
            Sql = Sql & "   '' + GETDATE() + ''  "

            Sql = Sql & " ) "

            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN_KNIT.IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN_KNIT.SEQ, ""))
            cmd.Parameters.AddWithValue("@PSEL", If(zPO_IN_KNIT.PSEL, ""))
            cmd.Parameters.AddWithValue("@AREA", If(zPO_IN_KNIT.AREA, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(zPO_IN_KNIT.POTCD, ""))
            cmd.Parameters.AddWithValue("@TEAM", If(zPO_IN_KNIT.TEAM, ""))
            cmd.Parameters.AddWithValue("@PERSON", If(zPO_IN_KNIT.PERSON, ""))
            cmd.Parameters.AddWithValue("@STNO", If(zPO_IN_KNIT.STNO, ""))
            cmd.Parameters.AddWithValue("@GCODE_SALES", If(zPO_IN_KNIT.GCODE_SALES, ""))
            cmd.Parameters.AddWithValue("@BUYER", If(zPO_IN_KNIT.BUYER, ""))
            cmd.Parameters.AddWithValue("@DEGREE", If(zPO_IN_KNIT.DEGREE, ""))
            cmd.Parameters.AddWithValue("@SJCODE", If(zPO_IN_KNIT.SJCODE, ""))
            ' IN_SANO likewise ignores the structure field and records Pub.SAN instead; Nothing
            ' there is sent as an empty string.
            cmd.Parameters.AddWithValue("@IN_SANO", If(Pub.SAN, ""))
            Dim Cnt As Integer = cmd.ExecuteNonQuery()
            Return Cnt
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "INSERT_PO_IN_KNIT")
            Return -1
        End Try
    End Function

    ' <summary>
    ' Update SQL문을 생성하고 DATA AREA로부터 VALUE를 설정하여 SQL문을 실행한다.
    ' </summary>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function UPDATE_PO_IN_KNIT(ByVal zPO_IN_KNIT As T_PO_IN_KNIT_AREA) As Integer
        ' IDATE and SEQ only pick the row, and every other data column is overwritten from the
        ' cleaned local copy. Returns 0 when no row has that key, the affected count otherwise,
        ' and -1 after an error message.
        Try
            NULL_ZERO(zPO_IN_KNIT)

            Dim Sql As String = ""

            Sql = " UPDATE T_PO_IN_KNIT SET "
            Sql = Sql & "    PSEL      = @PSEL, "
            Sql = Sql & "    AREA      = @AREA, "
            Sql = Sql & "    POTCD      = @POTCD, "
            Sql = Sql & "    TEAM      = @TEAM, "
            Sql = Sql & "    PERSON      = @PERSON, "
            Sql = Sql & "    STNO      = @STNO, "
            Sql = Sql & "    GCODE_SALES      = @GCODE_SALES, "
            Sql = Sql & "    BUYER      = @BUYER, "
            Sql = Sql & "    DEGREE      = @DEGREE, "
            Sql = Sql & "    SJCODE      = @SJCODE, "
            ' IN_SANO and IN_DATE are not in the SET list, so the insert stamp survives every
            ' update. UP_DATE and UP_SANO are restamped from GETDATE() and Pub.SAN on each call.
            Sql = Sql & "    UP_DATE      =  '' + GETDATE() + ''  , "
            Sql = Sql & "    UP_SANO      = @UP_SANO  "
            Sql = Sql & " WHERE IDATE		 = @IDATE "
            Sql = Sql & "   AND SEQ		 = @SEQ "

            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            cmd.Parameters.AddWithValue("@PSEL", If(zPO_IN_KNIT.PSEL, ""))
            cmd.Parameters.AddWithValue("@AREA", If(zPO_IN_KNIT.AREA, ""))
            cmd.Parameters.AddWithValue("@POTCD", If(zPO_IN_KNIT.POTCD, ""))
            cmd.Parameters.AddWithValue("@TEAM", If(zPO_IN_KNIT.TEAM, ""))
            cmd.Parameters.AddWithValue("@PERSON", If(zPO_IN_KNIT.PERSON, ""))
            cmd.Parameters.AddWithValue("@STNO", If(zPO_IN_KNIT.STNO, ""))
            cmd.Parameters.AddWithValue("@GCODE_SALES", If(zPO_IN_KNIT.GCODE_SALES, ""))
            cmd.Parameters.AddWithValue("@BUYER", If(zPO_IN_KNIT.BUYER, ""))
            cmd.Parameters.AddWithValue("@DEGREE", If(zPO_IN_KNIT.DEGREE, ""))
            cmd.Parameters.AddWithValue("@SJCODE", If(zPO_IN_KNIT.SJCODE, ""))
            cmd.Parameters.AddWithValue("@UP_SANO", If(Pub.SAN, ""))
            ' SqlClient binds parameters by name, so adding the key parameters last does not
            ' affect their placement in the WHERE clause.
            cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN_KNIT.IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN_KNIT.SEQ, ""))
            Dim Cnt As Integer = cmd.ExecuteNonQuery()
            Return Cnt
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "UPDATE_PO_IN_KNIT")
            Return -1
        End Try
    End Function

    ' <summary>
    ' DELETE SQL문을 생성하고 KEY AREA로부터 VALUE를 설정하여 SQL문을 실행한다.
    ' </summary>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function DELETE_PO_IN_KNIT(ByVal zPO_IN_KNIT As T_PO_IN_KNIT_AREA) As Integer
        ' Unlike insert and update, the key does not pass through NULL_ZERO, so values are
        ' compared as given and Nothing is sent as an empty string. Returns the number of rows
        ' deleted, 0 if the key is absent, and -1 on error.
        Try
            Dim Sql As String = " DELETE FROM T_PO_IN_KNIT "
            Sql = Sql & " WHERE IDATE		 = @IDATE "
            Sql = Sql & "   AND SEQ		 = @SEQ "

            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            cmd.Parameters.AddWithValue("@IDATE", If(zPO_IN_KNIT.IDATE, ""))
            cmd.Parameters.AddWithValue("@SEQ", If(zPO_IN_KNIT.SEQ, ""))
            Dim Cnt As Integer = cmd.ExecuteNonQuery()
            Return Cnt
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "DELETE_PO_IN_KNIT")
            Return -1
        End Try
    End Function


    ' <summary>
    ' DELETE SQL문을 생성하고 KEY AREA로부터 VALUE를 설정하여 SQL문을 실행한다.
    ' </summary>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function DELETE_PO_IN_KNIT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        ' With CondUse False the statement has no WHERE and removes every row of the table. With
        ' True, the Condition text is appended verbatim and must carry its own WHERE, with quotes
        ' already escaped.
        Try
            Dim Sql As String = ""
            If CondUse = True Then
                Sql = " DELETE FROM T_PO_IN_KNIT " & Condition
            Else
                Sql = " DELETE FROM T_PO_IN_KNIT "
            End If

            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            Dim Cnt As Integer = cmd.ExecuteNonQuery()
            Return Cnt
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "DELETE_PO_IN_KNIT")
            Return -1
        End Try
    End Function

    ' <summary>
    ' DATA AREA를 CLEAR한다.
    ' </summary>
    ' <remarks></remarks>
    Public Sub CLEAR_PO_IN_KNIT()
        ' Every field becomes an empty string except DEGREE, which is handled separately below.
        Try
            D_PO_IN_KNIT.IDATE = ""
            D_PO_IN_KNIT.SEQ = ""
            D_PO_IN_KNIT.PSEL = ""
            D_PO_IN_KNIT.AREA = ""
            D_PO_IN_KNIT.POTCD = ""
            D_PO_IN_KNIT.TEAM = ""
            D_PO_IN_KNIT.PERSON = ""
            D_PO_IN_KNIT.STNO = ""
            D_PO_IN_KNIT.GCODE_SALES = ""
            D_PO_IN_KNIT.BUYER = ""
            ' DEGREE is a String, so the integer 0 is stored as the text "0". A row read through
            ' MOVE whose DEGREE column is NULL therefore also ends up with "0" rather than an
            ' empty string.
            D_PO_IN_KNIT.DEGREE = 0
            D_PO_IN_KNIT.SJCODE = ""
            D_PO_IN_KNIT.IN_SANO = ""
            D_PO_IN_KNIT.IN_DATE = ""
            D_PO_IN_KNIT.UP_SANO = ""
            D_PO_IN_KNIT.UP_DATE = ""

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "CLEAR_PO_IN_KNIT")
        End Try
    End Sub


    ' <summary>
    ' DATA AREA의 빈값을 NULL이나 0으로 변환한다.
    ' </summary>
    ' <param name="xPO_IN_KNIT"></param>
    ' <remarks></remarks>
    Private Sub NULL_ZERO(ByRef xPO_IN_KNIT As T_PO_IN_KNIT_AREA)

        ' Works on the caller's variable through ByRef; insert and update hand it their own ByVal
        ' copy. Each field is trimmed, then any field left empty becomes one space. For example, "
        ' K01 " becomes "K01", while "   " or Nothing becomes " ". Because the check follows the
        ' trim, no field leaves here as Nothing or as an empty string.
        Try
            xPO_IN_KNIT.IDATE = Trim(xPO_IN_KNIT.IDATE)
            xPO_IN_KNIT.SEQ = Trim(xPO_IN_KNIT.SEQ)
            xPO_IN_KNIT.PSEL = Trim(xPO_IN_KNIT.PSEL)
            xPO_IN_KNIT.AREA = Trim(xPO_IN_KNIT.AREA)
            xPO_IN_KNIT.POTCD = Trim(xPO_IN_KNIT.POTCD)
            xPO_IN_KNIT.TEAM = Trim(xPO_IN_KNIT.TEAM)
            xPO_IN_KNIT.PERSON = Trim(xPO_IN_KNIT.PERSON)
            xPO_IN_KNIT.STNO = Trim(xPO_IN_KNIT.STNO)
            xPO_IN_KNIT.GCODE_SALES = Trim(xPO_IN_KNIT.GCODE_SALES)
            xPO_IN_KNIT.BUYER = Trim(xPO_IN_KNIT.BUYER)
            ' DEGREE is trimmed like the text fields, so the "0" set by CLEAR passes through
            ' unchanged.
            xPO_IN_KNIT.DEGREE = Trim(xPO_IN_KNIT.DEGREE)
            xPO_IN_KNIT.SJCODE = Trim(xPO_IN_KNIT.SJCODE)
            xPO_IN_KNIT.IN_SANO = Trim(xPO_IN_KNIT.IN_SANO)
            xPO_IN_KNIT.IN_DATE = Trim(xPO_IN_KNIT.IN_DATE)
            xPO_IN_KNIT.UP_SANO = Trim(xPO_IN_KNIT.UP_SANO)
            xPO_IN_KNIT.UP_DATE = Trim(xPO_IN_KNIT.UP_DATE)

            'SQL Server였으면 공백은 ''로 표현하여 오류가 발생하지 않겠지만
            'Oracle의 경우 공백은 NULL로 간주되고 NULL은 길이가 0인 문자열로
            'SELECT되기 때문에 DATABASE에 LOAD할 때 NOT NULL Column에 대해서는
            '공백을 처리해주어야 오류가 발생하지 않는다.

            If Trim(xPO_IN_KNIT.IDATE) = "" Then xPO_IN_KNIT.IDATE = Space(1)
            If Trim(xPO_IN_KNIT.SEQ) = "" Then xPO_IN_KNIT.SEQ = Space(1)
            If Trim(xPO_IN_KNIT.PSEL) = "" Then xPO_IN_KNIT.PSEL = Space(1)
            If Trim(xPO_IN_KNIT.AREA) = "" Then xPO_IN_KNIT.AREA = Space(1)
            If Trim(xPO_IN_KNIT.POTCD) = "" Then xPO_IN_KNIT.POTCD = Space(1)
            If Trim(xPO_IN_KNIT.TEAM) = "" Then xPO_IN_KNIT.TEAM = Space(1)
            If Trim(xPO_IN_KNIT.PERSON) = "" Then xPO_IN_KNIT.PERSON = Space(1)
            If Trim(xPO_IN_KNIT.STNO) = "" Then xPO_IN_KNIT.STNO = Space(1)
            If Trim(xPO_IN_KNIT.GCODE_SALES) = "" Then xPO_IN_KNIT.GCODE_SALES = Space(1)
            If Trim(xPO_IN_KNIT.BUYER) = "" Then xPO_IN_KNIT.BUYER = Space(1)
            If Trim(xPO_IN_KNIT.DEGREE) = "" Then xPO_IN_KNIT.DEGREE = Space(1)
            If Trim(xPO_IN_KNIT.SJCODE) = "" Then xPO_IN_KNIT.SJCODE = Space(1)
            If Trim(xPO_IN_KNIT.IN_SANO) = "" Then xPO_IN_KNIT.IN_SANO = Space(1)
            If Trim(xPO_IN_KNIT.IN_DATE) = "" Then xPO_IN_KNIT.IN_DATE = Space(1)
            If Trim(xPO_IN_KNIT.UP_SANO) = "" Then xPO_IN_KNIT.UP_SANO = Space(1)
            If Trim(xPO_IN_KNIT.UP_DATE) = "" Then xPO_IN_KNIT.UP_DATE = Space(1)

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "NULL_ZERO")
        End Try
    End Sub


    ' <summary>
    ' DataReader내용을 DataArea에 MOVE한다.
    ' </summary>
    ' <param name="drPO_IN_KNIT"></param>
    ' <remarks></remarks>
    Public Sub MOVE_PO_IN_KNIT(ByVal drPO_IN_KNIT As SqlClient.SqlDataReader)
        ' The reader must already be positioned on a row by Read. The buffer is cleared first, so
        ' a DBNull column keeps its cleared value ("" or "0" for DEGREE) instead of data from an
        ' earlier row. Each non-null value is converted to String and trimmed, which drops padding
        ' from fixed-width columns. An exception is shown without a title and leaves the buffer
        ' filled only up to the failing column.
        Try
            CLEAR_PO_IN_KNIT()

            If IsDBNull(drPO_IN_KNIT("IDATE")) = False Then D_PO_IN_KNIT.IDATE = Trim(drPO_IN_KNIT("IDATE"))
            If IsDBNull(drPO_IN_KNIT("SEQ")) = False Then D_PO_IN_KNIT.SEQ = Trim(drPO_IN_KNIT("SEQ"))
            If IsDBNull(drPO_IN_KNIT("PSEL")) = False Then D_PO_IN_KNIT.PSEL = Trim(drPO_IN_KNIT("PSEL"))
            ' The column is looked up as "Area". SqlDataReader name lookup falls back to a
            ' case-insensitive match, so it resolves to AREA.
            If IsDBNull(drPO_IN_KNIT("Area")) = False Then D_PO_IN_KNIT.AREA = Trim(drPO_IN_KNIT("Area"))
            If IsDBNull(drPO_IN_KNIT("POTCD")) = False Then D_PO_IN_KNIT.POTCD = Trim(drPO_IN_KNIT("POTCD"))
            If IsDBNull(drPO_IN_KNIT("TEAM")) = False Then D_PO_IN_KNIT.TEAM = Trim(drPO_IN_KNIT("TEAM"))
            If IsDBNull(drPO_IN_KNIT("PERSON")) = False Then D_PO_IN_KNIT.PERSON = Trim(drPO_IN_KNIT("PERSON"))
            If IsDBNull(drPO_IN_KNIT("STNO")) = False Then D_PO_IN_KNIT.STNO = Trim(drPO_IN_KNIT("STNO"))
            If IsDBNull(drPO_IN_KNIT("GCODE_SALES")) = False Then D_PO_IN_KNIT.GCODE_SALES = Trim(drPO_IN_KNIT("GCODE_SALES"))
            If IsDBNull(drPO_IN_KNIT("BUYER")) = False Then D_PO_IN_KNIT.BUYER = Trim(drPO_IN_KNIT("BUYER"))
            If IsDBNull(drPO_IN_KNIT("DEGREE")) = False Then D_PO_IN_KNIT.DEGREE = Trim(drPO_IN_KNIT("DEGREE"))
            If IsDBNull(drPO_IN_KNIT("SJCODE")) = False Then D_PO_IN_KNIT.SJCODE = Trim(drPO_IN_KNIT("SJCODE"))
            If IsDBNull(drPO_IN_KNIT("IN_SANO")) = False Then D_PO_IN_KNIT.IN_SANO = Trim(drPO_IN_KNIT("IN_SANO"))
            If IsDBNull(drPO_IN_KNIT("IN_DATE")) = False Then D_PO_IN_KNIT.IN_DATE = Trim(drPO_IN_KNIT("IN_DATE"))
            If IsDBNull(drPO_IN_KNIT("UP_SANO")) = False Then D_PO_IN_KNIT.UP_SANO = Trim(drPO_IN_KNIT("UP_SANO"))
            If IsDBNull(drPO_IN_KNIT("UP_DATE")) = False Then D_PO_IN_KNIT.UP_DATE = Trim(drPO_IN_KNIT("UP_DATE"))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' <summary>
    ' Datarow내용을 DataArea에 MOVE한다.
    ' </summary>
    ' <param name="rPO_IN_KNIT"></param>
    ' <remarks></remarks>
    Public Sub MOVE_PO_IN_KNIT(ByVal rPO_IN_KNIT As DataRow)
        ' Same clearing and field mapping as the reader overload, for rows already held in a
        ' DataTable. A row lacking one of these columns raises an exception that is reported, and
        ' the fields after it stay cleared.
        Try
            CLEAR_PO_IN_KNIT()
            If IsDBNull(rPO_IN_KNIT("IDATE")) = False Then D_PO_IN_KNIT.IDATE = Trim(rPO_IN_KNIT("IDATE"))
            If IsDBNull(rPO_IN_KNIT("SEQ")) = False Then D_PO_IN_KNIT.SEQ = Trim(rPO_IN_KNIT("SEQ"))
            If IsDBNull(rPO_IN_KNIT("PSEL")) = False Then D_PO_IN_KNIT.PSEL = Trim(rPO_IN_KNIT("PSEL"))
            ' DataRow lookup by column name is case-insensitive by default, so "Area" also finds
            ' AREA here.
            If IsDBNull(rPO_IN_KNIT("Area")) = False Then D_PO_IN_KNIT.AREA = Trim(rPO_IN_KNIT("Area"))
            If IsDBNull(rPO_IN_KNIT("POTCD")) = False Then D_PO_IN_KNIT.POTCD = Trim(rPO_IN_KNIT("POTCD"))
            If IsDBNull(rPO_IN_KNIT("TEAM")) = False Then D_PO_IN_KNIT.TEAM = Trim(rPO_IN_KNIT("TEAM"))
            If IsDBNull(rPO_IN_KNIT("PERSON")) = False Then D_PO_IN_KNIT.PERSON = Trim(rPO_IN_KNIT("PERSON"))
            If IsDBNull(rPO_IN_KNIT("STNO")) = False Then D_PO_IN_KNIT.STNO = Trim(rPO_IN_KNIT("STNO"))
            If IsDBNull(rPO_IN_KNIT("GCODE_SALES")) = False Then D_PO_IN_KNIT.GCODE_SALES = Trim(rPO_IN_KNIT("GCODE_SALES"))
            If IsDBNull(rPO_IN_KNIT("BUYER")) = False Then D_PO_IN_KNIT.BUYER = Trim(rPO_IN_KNIT("BUYER"))
            If IsDBNull(rPO_IN_KNIT("DEGREE")) = False Then D_PO_IN_KNIT.DEGREE = Trim(rPO_IN_KNIT("DEGREE"))
            If IsDBNull(rPO_IN_KNIT("SJCODE")) = False Then D_PO_IN_KNIT.SJCODE = Trim(rPO_IN_KNIT("SJCODE"))
            If IsDBNull(rPO_IN_KNIT("IN_SANO")) = False Then D_PO_IN_KNIT.IN_SANO = Trim(rPO_IN_KNIT("IN_SANO"))
            If IsDBNull(rPO_IN_KNIT("IN_DATE")) = False Then D_PO_IN_KNIT.IN_DATE = Trim(rPO_IN_KNIT("IN_DATE"))
            If IsDBNull(rPO_IN_KNIT("UP_SANO")) = False Then D_PO_IN_KNIT.UP_SANO = Trim(rPO_IN_KNIT("UP_SANO"))
            If IsDBNull(rPO_IN_KNIT("UP_DATE")) = False Then D_PO_IN_KNIT.UP_DATE = Trim(rPO_IN_KNIT("UP_DATE"))

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "MOVE_PO_IN_KNIT")
        End Try
    End Sub

    ' <summary>
    ' 조건에 맞는 행수를 Return한다.
    ' </summary>
    ' <param name="CondUse"></param>
    ' <param name="Condition"></param>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function COUNT_PO_IN_KNIT(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        ' Condition is appended verbatim, as in the other CondUse methods. The scalar query runs
        ' once to test for DBNull and runs again to produce the returned value, which VB converts
        ' to Integer. A condition matching nothing gives 0; -1 means DBNull or an error.
        Try
            Dim Sql As String = ""
            If CondUse = True Then
                Sql = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN_KNIT " & Condition
            Else
                Sql = " SELECT ISNULL(COUNT(*), 0) FROM T_PO_IN_KNIT "
            End If

            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            Dim nValue As Object = cmd.ExecuteScalar()
            If IsDBNull(nValue) Then
                Return -1
            End If
            Return cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "COUNT_PO_IN_KNIT")
            Return -1
        End Try
    End Function

    ' <summary>
    ' Field의 Max값을 가져온다.
    ' </summary>
    ' <param name="Field"></param>
    ' <param name="Condition"></param>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function MAX_PO_IN_KNIT(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        ' There is no Try here, so a bad Field or Condition throws to the caller; the KEY_COUNT
        ' functions catch it. Field is inserted as raw SQL text. ISNULL yields '0' when nothing
        ' matches, so callers can always add 1. For example, over SEQ values "001" and "002" this
        ' returns "002", and "002" + 1 evaluates to 3 under VB's implicit string-to-number
        ' conversion.
        Dim Sql As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM T_PO_IN_KNIT " & Condition
        Dim cmd As New SqlClient.SqlCommand(Sql, cn)
        Dim Value As Object = cmd.ExecuteScalar
        If IsDBNull(Value) Then
            Return "0"
        End If
        ' The query is executed a second time, and this result, not Value, is what the caller
        ' receives.
        Return cmd.ExecuteScalar
    End Function
    ' <summary>
    ' Field의 Min값을 가져온다.
    ' </summary>
    ' <param name="Field"></param>
    ' <param name="Condition"></param>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function MIN_PO_IN_KNIT(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        ' Same shape as MAX_PO_IN_KNIT, except that errors are caught and reported, and "0" is
        ' returned just as for no match.
        Try
            Dim Sql As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM T_PO_IN_KNIT " & Condition
            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            Dim Value As Object = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                Return "0"
            End If
            Return cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "MIN_PO_IN_KNIT")
            Return "0"
        End Try
    End Function

    ' <summary>
    ' Field의 Sum값을 Return한다.
    ' </summary>
    ' <param name="Field"></param>
    ' <param name="Condition"></param>
    ' <returns></returns>
    ' <remarks></remarks>
    Public Function SUM_PO_IN_KNIT(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        ' Returns Integer, so the summed value is converted implicitly. A fractional sum is
        ' rounded to a whole number. A sum beyond Integer range raises an error inside the Try,
        ' which gives 0 after the message. An empty match sums to '0' through ISNULL.
        Try
            Dim Sql As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM T_PO_IN_KNIT " & Condition
            Dim cmd As New SqlClient.SqlCommand(Sql, cn)
            Dim Value As Object = cmd.ExecuteScalar
            If IsDBNull(Value) Then
                Return 0
            End If
            Return cmd.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "SUM_PO_IN_KNIT")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Produces the next SEQ for one IDATE as a three-digit string: the highest existing SEQ for
    ''' that date plus one, zero-padded. For example, no rows gives '0' → 1 → "001", and a max of
    ''' "041" gives "042". A max of "999" gives 1000, which exceeds three digits, so a message is
    ''' shown and Nothing is returned. A non-numeric max fails conversion and also yields Nothing.
    ''' </summary>
    Public Function KEY_COUNT_PO_IN_KNIT_SEQ(ByVal IDATE As String) As String
        Dim nCount As Integer = 0
        Try

            ' IDATE is embedded in the condition text with its single quotes doubled, because
            ' MAX_PO_IN_KNIT takes no parameters.
            nCount = MAX_PO_IN_KNIT("SEQ", " WHERE IDATE = '" & Replace(IDATE, "'", "''") & "' ") + 1
            If nCount > 999 Then
                MsgBoxEx("해당 [데이터]의 [코드값]이 형식에 맞지 않습니다.", 0, "KEY COUNT", Nothing, Nothing, "", "", "")
                Return Nothing
            End If
            Return Format(nCount, "000")

        Catch ex As Exception

            MsgBox(ex.Message)

            Return Nothing

        End Try
    End Function
    ''' <summary>
    ''' Chooses the DEGREE for a given SJCODE, STNO, GCODE and IDATE. If a row on the same date
    ''' already has this STNO, SJCODE and GCODE_SALES, its DEGREE is reused. Otherwise the result is
    ''' the maximum DEGREE across all dates for that STNO/SJCODE/GCODE_SALES, plus one. For example,
    ''' with DEGREE 1 and 2 recorded on earlier dates and none today, the result is 3. Returns 0
    ''' when the value is above 999 or on error.
    ''' </summary>
    Public Function KEY_COUNT_PO_IN_KNIT_DEGREE(ByVal SJCODE As String, ByVal STNO As String, ByVal GCODE As String, ByVal IDATE As String) As Integer
        Dim nCount As Integer = 0
        Try

            ' The lookup goes through SEARCH_PO_IN_KNIT, so D_PO_IN_KNIT is replaced by the
            ' matched row, or cleared when none matches. Whatever the buffer held before is lost.
            ' If several rows match, the first one returned supplies the DEGREE.
            If SEARCH_PO_IN_KNIT(True, "WHERE 1=1 AND IDATE = '" & Replace(IDATE, "'", "''") & "' AND STNO = '" & Replace(STNO, "'", "''") & "' AND SJCODE = '" & Replace(SJCODE, "'", "''") & "' AND GCODE_SALES = '" & Replace(GCODE, "'", "''") & "'") = True Then
                ' DEGREE is text in the buffer and is converted to Integer on assignment; a NULL
                ' DEGREE was read as "0" and so gives 0.
                nCount = D_PO_IN_KNIT.DEGREE
            Else
                ' The IDATE filter is left out here, so numbering continues across dates instead
                ' of restarting each day.
                nCount = MAX_PO_IN_KNIT("DEGREE", " WHERE STNO = '" & Replace(STNO, "'", "''") & "' AND SJCODE = '" & Replace(SJCODE, "'", "''") & "' AND GCODE_SALES = '" & Replace(GCODE, "'", "''") & "'") + 1
            End If

            ' The three-digit limit matches the SEQ rule; the 0 returned here is the same value
            ' the error path returns.
            If nCount > 999 Then
                MsgBoxEx("해당 [데이터]의 [코드값]이 형식에 맞지 않습니다.", 0, "KEY COUNT", Nothing, Nothing, "", "", "")
                Return 0
            End If
            Return nCount

        Catch ex As Exception

            MsgBox(ex.Message)

            Return 0

        End Try
    End Function

End Module
