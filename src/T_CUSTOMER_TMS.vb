Imports System.Data.SqlClient

Module T_CUSTOMER_TMS
    ''' <summary>
    ''' The one customer record shared by the whole program, since a Module has a single copy.
    ''' CLEAR_CUSTOMER and both MOVE_CUSTOMER_TMS2 overloads write into it. Both SEARCH_CUSTOMER_TMS
    ''' overloads reset it through CLEAR_CUSTOMER when nothing matches. Each load replaces every
    ''' field, so a caller that needs an earlier customer must copy this structure before the next
    ''' search or move.
    ''' </summary>
    Public D_CUSTOMER_TMS As T_CUSTOMER_TMS_AREA

    ''' <summary>
    ''' One field per T_CUSTOMER column that this module reads or writes. Every field is a String
    ''' except ACCOUNT_PER1 and ACCOUNT_PER2, which are Double. A freshly declared instance holds
    ''' Nothing in each String and 0 in the two Doubles; SET_PARAM sends a Nothing as an empty
    ''' string. SJCODE is filled when reading, but the insert, update and delete here use the
    ''' literal '000000' instead of this field.
    ''' </summary>
    Public Structure T_CUSTOMER_TMS_AREA
        Dim SJCODE As String
        Dim GCODE As String
        Dim ECODE As String
        Dim GNAME As String
        Dim CNAME As String
        Dim SNAME As String
        Dim ENAME As String
        Dim PNAME As String
        Dim DISPETCH As String
        Dim JOBNO As String
        Dim UPTAE As String
        Dim JONGM As String
        Dim PAYNO As String
        Dim ZIPNO As String
        Dim ADDR As String
        Dim TEL As String
        Dim FAX As String
        Dim EMAIL As String
        Dim REMK As String
        Dim VSEL As String
        Dim BANK_NAME_KOR As String
        Dim BANK_ACCOUNTNUMBER_KOR As String
        Dim BANK_DEPOSITOR_KOR As String
        Dim BANK_ADDR_KOR As String
        Dim BANK_ORIGIN_KOR As String
        Dim BANK_NAME_ENG As String
        Dim BANK_ACCOUNTNUMBER_ENG As String
        Dim BANK_DEPOSITOR_ENG As String
        Dim BANK_ADDR_ENG As String
        Dim BANK_ORIGIN_ENG As String
        Dim SWIFT As String
        Dim ACCOUNT_SEL As String
        ''' <summary>
        ''' Both Double fields reach the database as text through CStr and come back through Trim,
        ''' which also passes through text. For example, 2.5 is sent as "2.5" and read back from
        ''' "2.5" as 2.5.
        ''' </summary>
        Dim ACCOUNT_PER1 As Double
        Dim ACCOUNT_PER2 As Double
        Dim ACCOUNT_DATE As String
        Dim ORIGIN As String
        Dim CUTCD As String
        Dim GCHK0 As String
        Dim GCHK1 As String
        Dim GCHK2 As String
        Dim GCHK3 As String
        Dim GCHK4 As String
        Dim GCHK5 As String
        Dim GCHK6 As String
        Dim GCHK7 As String
        Dim GCHK8 As String
        Dim GCHK9 As String
        Dim JBOM As String
        Dim XCHK As String
    End Structure

    ''' <summary>
    ''' Shared helper behind every parameterised command in this module. The name must match an @
    ''' placeholder in the command text exactly. SqlClient binds parameters by name, so the order of
    ''' SET_PARAM calls does not matter. A placeholder left without a parameter makes the command
    ''' fail when it runs.
    ''' </summary>
    Private Sub SET_PARAM(cmd As SqlCommand, Name As String, Value As String)
        ' If(Value, "") turns Nothing into an empty string, so an unset structure field is sent as
        ' '' rather than with no value. Empty and blank strings pass through unchanged.
        ' AddWithValue infers a string parameter type from the String argument.
        cmd.Parameters.AddWithValue(Name, If(Value, ""))
    End Sub

    ''' <summary>
    ''' Looks up one customer by GCODE under the fixed SJCODE '000000'. If a row matches, it hands
    ''' the first matching row to MOVE_CUSTOMER and returns True. If none matches, it clears
    ''' D_CUSTOMER_TMS and returns False. It also returns False after showing a message box when
    ''' anything throws, so False covers both "not found" and "failed". GCODE is sent exactly as
    ''' given, without the trimming that insert and update apply.
    ''' </summary>
    Public Function SEARCH_CUSTOMER_TMS(SJCODE As String, GCODE As String) As Boolean
        Try
            Dim strSQL As String


            ' The key pair SJCODE = '000000' plus GCODE is the same one that INSERT writes and
            ' that UPDATE and DELETE_CUSTOMER_TMS target, so a row inserted here can be found
            ' again by its GCODE.
            strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER "
            strSQL = strSQL & " WHERE SJCODE		 = '000000' "
            strSQL = strSQL & "   AND GCODE		 = @GCODE "
            Dim cmd As New SqlCommand(strSQL, cn)
            SET_PARAM(cmd, "@GCODE", GCODE)
            Using dr As SqlDataReader = cmd.ExecuteReader
            ' HasRows is tested before Read so the miss path can clear the shared record. Read
            ' positions the reader on the first matching row, and any further matching rows are
            ' ignored.
            If dr.HasRows Then
                dr.Read()
                MOVE_CUSTOMER(dr)
                ' The explicit Close is followed by the Using block's dispose, which also runs on
                ' Exit Function and when an exception leaves the block, so the reader is released
                ' on every path.
                dr.Close()
                SEARCH_CUSTOMER_TMS = True
            Else
                ' Clearing on a miss means callers reading D_CUSTOMER_TMS after a False result see
                ' empty strings and zeros rather than the previously loaded customer.
                CLEAR_CUSTOMER()
                dr.Close()
                SEARCH_CUSTOMER_TMS = False
                Exit Function
            End If
            End Using
        Catch ex As Exception
            ' The message title names the method so the user can tell which lookup failed. The
            ' shared record is left as it was before the exception.
            MsgBox(ex.Message, , "SEARCH_CUSTOMER_TMS")
            SEARCH_CUSTOMER_TMS = False
        End Try

    End Function

    ''' <summary>
    ''' Free-form lookup: Condition is appended verbatim after the table name, so it must be
    ''' complete SQL text such as a WHERE clause with an optional ORDER BY. No SJCODE filter is
    ''' added here, unlike the GCODE overload. With CondUse False, Condition is ignored and the
    ''' whole table is read. On a hit, only the first row is passed to MOVE_CUSTOMER; on a miss or
    ''' error the results match the other overload.
    ''' </summary>
    Public Function SEARCH_CUSTOMER_TMS(CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim strSQL As String

            ' CondUse True with an empty Condition produces the same unfiltered query as CondUse
            ' False.
            If CondUse = True Then
                strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER " _
                        & Condition
            Else
                strSQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER "
            End If
            Dim cmd As New SqlCommand(strSQL, cn)
            ' Which row comes first is decided by any ORDER BY in Condition. Without one, the
            ' server's row order decides.
            Using dr As SqlDataReader = cmd.ExecuteReader
            If dr.HasRows Then
                ' Only the first row is consumed, even when Condition matches many.
                dr.Read()
                MOVE_CUSTOMER(dr)
                dr.Close()
                SEARCH_CUSTOMER_TMS = True
            Else
                CLEAR_CUSTOMER()
                dr.Close()
                SEARCH_CUSTOMER_TMS = False
                Exit Function
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "SEARCH_CUSTOMER_TMS")
            SEARCH_CUSTOMER_TMS = False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one customer row built from a copy of zCUSTOMER after NULL_ZERO normalises it.
    ''' SJCODE is always the literal '000000', IN_SANO takes Pub.SAN and IN_DATE takes the server
    ''' clock. Every other column comes from the structure. The result is ExecuteNonQuery's row
    ''' count, normally 1. It is -1 after a message box when the insert throws, for example on a
    ''' duplicate key or a type conversion error on the server.
    ''' </summary>
    Public Function INSERT_CUSTOMER_TMS(zCUSTOMER As T_CUSTOMER_TMS_AREA) As Integer
        Try
            ' zCUSTOMER is passed ByVal and is a structure, so NULL_ZERO trims and pads only this
            ' local copy; the caller's variable keeps its original values. For example, "  A01 "
            ' is sent as "A01", and an empty or Nothing field is sent as a single space.
            NULL_ZERO(zCUSTOMER)
            Dim strSQL As String

            strSQL = " INSERT INTO LANDENIX.GALVORIA.DBO.T_CUSTOMER "
            strSQL = strSQL & " ( "
            strSQL = strSQL & " SJCODE,"
            strSQL = strSQL & " GCODE,"
            strSQL = strSQL & " ECODE,"
            strSQL = strSQL & " GNAME,"
            strSQL = strSQL & " CNAME,"
            strSQL = strSQL & " SNAME,"
            strSQL = strSQL & " ENAME,"
            strSQL = strSQL & " PNAME,"
            strSQL = strSQL & " DISPETCH,"
            strSQL = strSQL & " JOBNO,"
            strSQL = strSQL & " UPTAE,"
            strSQL = strSQL & " JONGM,"
            strSQL = strSQL & " PAYNO,"
            strSQL = strSQL & " ZIPNO,"
            strSQL = strSQL & " ADDR,"
            strSQL = strSQL & " TEL,"
            strSQL = strSQL & " FAX,"
            strSQL = strSQL & " EMAIL,"
            strSQL = strSQL & " REMK,"
            strSQL = strSQL & " VSEL,"
            strSQL = strSQL & " BANK_NAME_KOR,"
            strSQL = strSQL & " BANK_ACCOUNTNUMBER_KOR,"
            strSQL = strSQL & " BANK_DEPOSITOR_KOR,"
            strSQL = strSQL & " BANK_ADDR_KOR,"
            strSQL = strSQL & " BANK_ORIGIN_KOR,"
            strSQL = strSQL & " BANK_NAME_ENG,"
            strSQL = strSQL & " BANK_ACCOUNTNUMBER_ENG,"
            strSQL = strSQL & " BANK_DEPOSITOR_ENG,"
            strSQL = strSQL & " BANK_ADDR_ENG,"
            strSQL = strSQL & " BANK_ORIGIN_ENG,"
            strSQL = strSQL & " SWIFT,"
            strSQL = strSQL & " ACCOUNT_SEL,"
            strSQL = strSQL & " ACCOUNT_PER1,"
            strSQL = strSQL & " ACCOUNT_PER2,"
            strSQL = strSQL & " ACCOUNT_DATE,"
            strSQL = strSQL & " ORIGIN,"
            strSQL = strSQL & " CUTCD,"
            strSQL = strSQL & " GCHK0,"
            strSQL = strSQL & " GCHK1,"
            strSQL = strSQL & " GCHK2,"
            strSQL = strSQL & " GCHK3,"
            strSQL = strSQL & " GCHK4,"
            strSQL = strSQL & " GCHK5,"
            strSQL = strSQL & " GCHK6,"
            strSQL = strSQL & " GCHK7,"
            strSQL = strSQL & " GCHK8,"
            strSQL = strSQL & " GCHK9,"
            strSQL = strSQL & " JBOM,"
            strSQL = strSQL & " XCHK, "
            strSQL = strSQL & " IN_SANO, "
            strSQL = strSQL & " IN_DATE "
            strSQL = strSQL & " ) VALUES ( "
            ' The SJCODE value is fixed text in the statement, so the structure's SJCODE field
            ' never reaches the table through this insert.
            strSQL = strSQL & "  '000000', "
            strSQL = strSQL & "  @GCODE, "
            strSQL = strSQL & "  @ECODE, "
            strSQL = strSQL & "  @GNAME, "
            strSQL = strSQL & "  @CNAME, "
            strSQL = strSQL & "  @SNAME, "
            strSQL = strSQL & "  @ENAME, "
            strSQL = strSQL & "  @PNAME, "
            strSQL = strSQL & "  @DISPETCH, "
            strSQL = strSQL & "  @JOBNO, "
            strSQL = strSQL & "  @UPTAE, "
            strSQL = strSQL & "  @JONGM, "
            strSQL = strSQL & "  @PAYNO, "
            strSQL = strSQL & "  @ZIPNO, "
            strSQL = strSQL & "  @ADDR, "
            strSQL = strSQL & "  @TEL, "
            strSQL = strSQL & "  @FAX, "
            strSQL = strSQL & "  @EMAIL, "
            strSQL = strSQL & "  @REMK, "
            strSQL = strSQL & "  @VSEL, "
            strSQL = strSQL & "  @BANK_NAME_KOR, "
            strSQL = strSQL & "  @BANK_ACCOUNTNUMBER_KOR, "
            strSQL = strSQL & "  @BANK_DEPOSITOR_KOR, "
            strSQL = strSQL & "  @BANK_ADDR_KOR, "
            strSQL = strSQL & "  @BANK_ORIGIN_KOR, "
            strSQL = strSQL & "  @BANK_NAME_ENG, "
            strSQL = strSQL & "  @BANK_ACCOUNTNUMBER_ENG, "
            strSQL = strSQL & "  @BANK_DEPOSITOR_ENG, "
            strSQL = strSQL & "  @BANK_ADDR_ENG, "
            strSQL = strSQL & "  @BANK_ORIGIN_ENG, "
            strSQL = strSQL & "  @SWIFT, "
            strSQL = strSQL & "  @ACCOUNT_SEL, "
            strSQL = strSQL & "  @ACCOUNT_PER1, "
            strSQL = strSQL & "  @ACCOUNT_PER2, "
            strSQL = strSQL & "  @ACCOUNT_DATE, "
            strSQL = strSQL & "  @ORIGIN, "
            strSQL = strSQL & "  @CUTCD, "
            strSQL = strSQL & "  @GCHK0, "
            strSQL = strSQL & "  @GCHK1, "
            strSQL = strSQL & "  @GCHK2, "
            strSQL = strSQL & "  @GCHK3, "
            strSQL = strSQL & "  @GCHK4, "
            strSQL = strSQL & "  @GCHK5, "
            strSQL = strSQL & "  @GCHK6, "
            strSQL = strSQL & "  @GCHK7, "
            strSQL = strSQL & "  @GCHK8, "
            strSQL = strSQL & "  @GCHK9, "
            strSQL = strSQL & "  @JBOM, "
            strSQL = strSQL & "  @XCHK,  "
            strSQL = strSQL & "  @IN_SANO,  "
            ' IN_DATE comes from the database server's clock, not the client's, so the timestamps
            ' of rows written from different machines can be compared.
            strSQL = strSQL & "  GETDATE()  "
            strSQL = strSQL & " ) "
            Dim cmd As New SqlCommand(strSQL, cn)
            ' Each name here must match a placeholder in the VALUES list above. SJCODE and IN_DATE
            ' have no parameter because their values are written directly in the statement text.
            SET_PARAM(cmd, "@GCODE", zCUSTOMER.GCODE)
            SET_PARAM(cmd, "@ECODE", zCUSTOMER.ECODE)
            SET_PARAM(cmd, "@GNAME", zCUSTOMER.GNAME)
            SET_PARAM(cmd, "@CNAME", zCUSTOMER.CNAME)
            SET_PARAM(cmd, "@SNAME", zCUSTOMER.SNAME)
            SET_PARAM(cmd, "@ENAME", zCUSTOMER.ENAME)
            SET_PARAM(cmd, "@PNAME", zCUSTOMER.PNAME)
            SET_PARAM(cmd, "@DISPETCH", zCUSTOMER.DISPETCH)
            SET_PARAM(cmd, "@JOBNO", zCUSTOMER.JOBNO)
            SET_PARAM(cmd, "@UPTAE", zCUSTOMER.UPTAE)
            SET_PARAM(cmd, "@JONGM", zCUSTOMER.JONGM)
            SET_PARAM(cmd, "@PAYNO", zCUSTOMER.PAYNO)
            SET_PARAM(cmd, "@ZIPNO", zCUSTOMER.ZIPNO)
            SET_PARAM(cmd, "@ADDR", zCUSTOMER.ADDR)
            SET_PARAM(cmd, "@TEL", zCUSTOMER.TEL)
            SET_PARAM(cmd, "@FAX", zCUSTOMER.FAX)
            SET_PARAM(cmd, "@EMAIL", zCUSTOMER.EMAIL)
            SET_PARAM(cmd, "@REMK", zCUSTOMER.REMK)
            SET_PARAM(cmd, "@VSEL", zCUSTOMER.VSEL)
            SET_PARAM(cmd, "@BANK_NAME_KOR", zCUSTOMER.BANK_NAME_KOR)
            SET_PARAM(cmd, "@BANK_ACCOUNTNUMBER_KOR", zCUSTOMER.BANK_ACCOUNTNUMBER_KOR)
            SET_PARAM(cmd, "@BANK_DEPOSITOR_KOR", zCUSTOMER.BANK_DEPOSITOR_KOR)
            SET_PARAM(cmd, "@BANK_ADDR_KOR", zCUSTOMER.BANK_ADDR_KOR)
            SET_PARAM(cmd, "@BANK_ORIGIN_KOR", zCUSTOMER.BANK_ORIGIN_KOR)
            SET_PARAM(cmd, "@BANK_NAME_ENG", zCUSTOMER.BANK_NAME_ENG)
            SET_PARAM(cmd, "@BANK_ACCOUNTNUMBER_ENG", zCUSTOMER.BANK_ACCOUNTNUMBER_ENG)
            SET_PARAM(cmd, "@BANK_DEPOSITOR_ENG", zCUSTOMER.BANK_DEPOSITOR_ENG)
            SET_PARAM(cmd, "@BANK_ADDR_ENG", zCUSTOMER.BANK_ADDR_ENG)
            SET_PARAM(cmd, "@BANK_ORIGIN_ENG", zCUSTOMER.BANK_ORIGIN_ENG)
            SET_PARAM(cmd, "@SWIFT", zCUSTOMER.SWIFT)
            SET_PARAM(cmd, "@ACCOUNT_SEL", zCUSTOMER.ACCOUNT_SEL)
            ' CStr renders the Double as text, for example 12.5 becomes "12.5", and the server
            ' converts that text to the column's type on insert.
            SET_PARAM(cmd, "@ACCOUNT_PER1", CStr(zCUSTOMER.ACCOUNT_PER1))
            SET_PARAM(cmd, "@ACCOUNT_PER2", CStr(zCUSTOMER.ACCOUNT_PER2))
            SET_PARAM(cmd, "@ACCOUNT_DATE", zCUSTOMER.ACCOUNT_DATE)
            SET_PARAM(cmd, "@ORIGIN", zCUSTOMER.ORIGIN)
            SET_PARAM(cmd, "@CUTCD", zCUSTOMER.CUTCD)
            SET_PARAM(cmd, "@GCHK0", zCUSTOMER.GCHK0)
            SET_PARAM(cmd, "@GCHK1", zCUSTOMER.GCHK1)
            SET_PARAM(cmd, "@GCHK2", zCUSTOMER.GCHK2)
            SET_PARAM(cmd, "@GCHK3", zCUSTOMER.GCHK3)
            SET_PARAM(cmd, "@GCHK4", zCUSTOMER.GCHK4)
            SET_PARAM(cmd, "@GCHK5", zCUSTOMER.GCHK5)
            SET_PARAM(cmd, "@GCHK6", zCUSTOMER.GCHK6)
            SET_PARAM(cmd, "@GCHK7", zCUSTOMER.GCHK7)
            SET_PARAM(cmd, "@GCHK8", zCUSTOMER.GCHK8)
            SET_PARAM(cmd, "@GCHK9", zCUSTOMER.GCHK9)
            SET_PARAM(cmd, "@JBOM", zCUSTOMER.JBOM)
            SET_PARAM(cmd, "@XCHK", zCUSTOMER.XCHK)
            ' The IN_SANO value comes from Pub.SAN. Like every value passed through SET_PARAM, a
            ' Nothing is sent as an empty string.
            SET_PARAM(cmd, "@IN_SANO", Pub.SAN)
            ' ExecuteNonQuery returns the number of rows the INSERT affected, and that count
            ' becomes the function's result.
            INSERT_CUSTOMER_TMS = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "INSERT_CUSTOMER_TMS")
            ' -1 cannot be a row count, so callers can test for it to detect failure after the
            ' user has already seen the message.
            INSERT_CUSTOMER_TMS = -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every stored column except SJCODE and GCODE on the row keyed by '000000' plus
    ''' GCODE. It also stamps UP_SANO from Pub.SAN and UP_DATE from the server clock, leaving
    ''' IN_SANO and IN_DATE as they were. The result is the number of rows changed: 0 when no row
    ''' has that GCODE, in which case nothing is inserted, and -1 after a message box on an
    ''' exception. Blank fields are written as a single space, not left unchanged.
    ''' </summary>
    Public Function UPDATE_CUSTOMER_TMS(zCUSTOMER As T_CUSTOMER_TMS_AREA) As Integer
        Try
            ' Because NULL_ZERO also normalises the key, GCODE " A01 " targets the row whose GCODE
            ' is "A01", and a blank GCODE is sent as a single space.
            NULL_ZERO(zCUSTOMER)
            Dim strSQL As String

            strSQL = " UPDATE LANDENIX.GALVORIA.DBO.T_CUSTOMER SET "
            strSQL = strSQL & "    ECODE      = @ECODE, "
            strSQL = strSQL & "    GNAME      = @GNAME, "
            strSQL = strSQL & "    CNAME      = @CNAME, "
            strSQL = strSQL & "    SNAME      = @SNAME, "
            strSQL = strSQL & "    ENAME      = @ENAME, "
            strSQL = strSQL & "    PNAME      = @PNAME, "
            strSQL = strSQL & "    DISPETCH      = @DISPETCH, "
            strSQL = strSQL & "    JOBNO      = @JOBNO, "
            strSQL = strSQL & "    UPTAE      = @UPTAE, "
            strSQL = strSQL & "    JONGM      = @JONGM, "
            strSQL = strSQL & "    PAYNO      = @PAYNO, "
            strSQL = strSQL & "    ZIPNO      = @ZIPNO, "
            strSQL = strSQL & "    ADDR      = @ADDR, "
            strSQL = strSQL & "    TEL      = @TEL, "
            strSQL = strSQL & "    FAX      = @FAX, "
            strSQL = strSQL & "    EMAIL      = @EMAIL, "
            strSQL = strSQL & "    REMK      = @REMK, "
            strSQL = strSQL & "    VSEL      = @VSEL, "
            strSQL = strSQL & "    BANK_NAME_KOR      = @BANK_NAME_KOR, "
            strSQL = strSQL & "    BANK_ACCOUNTNUMBER_KOR      = @BANK_ACCOUNTNUMBER_KOR, "
            strSQL = strSQL & "    BANK_DEPOSITOR_KOR      = @BANK_DEPOSITOR_KOR, "
            strSQL = strSQL & "    BANK_ADDR_KOR      = @BANK_ADDR_KOR, "
            strSQL = strSQL & "    BANK_ORIGIN_KOR      = @BANK_ORIGIN_KOR, "
            strSQL = strSQL & "    BANK_NAME_ENG      = @BANK_NAME_ENG, "
            strSQL = strSQL & "    BANK_ACCOUNTNUMBER_ENG      = @BANK_ACCOUNTNUMBER_ENG, "
            strSQL = strSQL & "    BANK_DEPOSITOR_ENG      = @BANK_DEPOSITOR_ENG, "
            strSQL = strSQL & "    BANK_ADDR_ENG      = @BANK_ADDR_ENG, "
            strSQL = strSQL & "    BANK_ORIGIN_ENG      = @BANK_ORIGIN_ENG, "
            strSQL = strSQL & "    SWIFT      = @SWIFT, "
            strSQL = strSQL & "    ACCOUNT_SEL      = @ACCOUNT_SEL, "
            strSQL = strSQL & "    ACCOUNT_PER1      = @ACCOUNT_PER1, "
            strSQL = strSQL & "    ACCOUNT_PER2      = @ACCOUNT_PER2, "
            strSQL = strSQL & "    ACCOUNT_DATE      = @ACCOUNT_DATE, "
            strSQL = strSQL & "    ORIGIN      = @ORIGIN, "
            strSQL = strSQL & "    CUTCD      = @CUTCD, "
            strSQL = strSQL & "    GCHK0      = @GCHK0, "
            strSQL = strSQL & "    GCHK1      = @GCHK1, "
            strSQL = strSQL & "    GCHK2      = @GCHK2, "
            strSQL = strSQL & "    GCHK3      = @GCHK3, "
            strSQL = strSQL & "    GCHK4      = @GCHK4, "
            strSQL = strSQL & "    GCHK5      = @GCHK5, "
            strSQL = strSQL & "    GCHK6      = @GCHK6, "
            strSQL = strSQL & "    GCHK7      = @GCHK7, "
            strSQL = strSQL & "    GCHK8      = @GCHK8, "
            strSQL = strSQL & "    GCHK9      = @GCHK9, "
            strSQL = strSQL & "    JBOM      = @JBOM, "
            strSQL = strSQL & "    XCHK      = @XCHK,  "
            strSQL = strSQL & "    UP_SANO      = @UP_SANO,  "
            strSQL = strSQL & "    UP_DATE      =   GETDATE()    "
            ' SJCODE is fixed here as in the insert and search, so only rows created under
            ' '000000' can be updated by this method.
            strSQL = strSQL & " WHERE SJCODE		 = '000000' "
            strSQL = strSQL & "   AND GCODE		 = @GCODE "
            Dim cmd As New SqlCommand(strSQL, cn)
            SET_PARAM(cmd, "@ECODE", zCUSTOMER.ECODE)
            SET_PARAM(cmd, "@GNAME", zCUSTOMER.GNAME)
            SET_PARAM(cmd, "@CNAME", zCUSTOMER.CNAME)
            SET_PARAM(cmd, "@SNAME", zCUSTOMER.SNAME)
            SET_PARAM(cmd, "@ENAME", zCUSTOMER.ENAME)
            SET_PARAM(cmd, "@PNAME", zCUSTOMER.PNAME)
            SET_PARAM(cmd, "@DISPETCH", zCUSTOMER.DISPETCH)
            SET_PARAM(cmd, "@JOBNO", zCUSTOMER.JOBNO)
            SET_PARAM(cmd, "@UPTAE", zCUSTOMER.UPTAE)
            SET_PARAM(cmd, "@JONGM", zCUSTOMER.JONGM)
            SET_PARAM(cmd, "@PAYNO", zCUSTOMER.PAYNO)
            SET_PARAM(cmd, "@ZIPNO", zCUSTOMER.ZIPNO)
            SET_PARAM(cmd, "@ADDR", zCUSTOMER.ADDR)
            SET_PARAM(cmd, "@TEL", zCUSTOMER.TEL)
            SET_PARAM(cmd, "@FAX", zCUSTOMER.FAX)
            SET_PARAM(cmd, "@EMAIL", zCUSTOMER.EMAIL)
            SET_PARAM(cmd, "@REMK", zCUSTOMER.REMK)
            SET_PARAM(cmd, "@VSEL", zCUSTOMER.VSEL)
            SET_PARAM(cmd, "@BANK_NAME_KOR", zCUSTOMER.BANK_NAME_KOR)
            SET_PARAM(cmd, "@BANK_ACCOUNTNUMBER_KOR", zCUSTOMER.BANK_ACCOUNTNUMBER_KOR)
            SET_PARAM(cmd, "@BANK_DEPOSITOR_KOR", zCUSTOMER.BANK_DEPOSITOR_KOR)
            SET_PARAM(cmd, "@BANK_ADDR_KOR", zCUSTOMER.BANK_ADDR_KOR)
            SET_PARAM(cmd, "@BANK_ORIGIN_KOR", zCUSTOMER.BANK_ORIGIN_KOR)
            SET_PARAM(cmd, "@BANK_NAME_ENG", zCUSTOMER.BANK_NAME_ENG)
            SET_PARAM(cmd, "@BANK_ACCOUNTNUMBER_ENG", zCUSTOMER.BANK_ACCOUNTNUMBER_ENG)
            SET_PARAM(cmd, "@BANK_DEPOSITOR_ENG", zCUSTOMER.BANK_DEPOSITOR_ENG)
            SET_PARAM(cmd, "@BANK_ADDR_ENG", zCUSTOMER.BANK_ADDR_ENG)
            SET_PARAM(cmd, "@BANK_ORIGIN_ENG", zCUSTOMER.BANK_ORIGIN_ENG)
            SET_PARAM(cmd, "@SWIFT", zCUSTOMER.SWIFT)
            SET_PARAM(cmd, "@ACCOUNT_SEL", zCUSTOMER.ACCOUNT_SEL)
            SET_PARAM(cmd, "@ACCOUNT_PER1", CStr(zCUSTOMER.ACCOUNT_PER1))
            SET_PARAM(cmd, "@ACCOUNT_PER2", CStr(zCUSTOMER.ACCOUNT_PER2))
            SET_PARAM(cmd, "@ACCOUNT_DATE", zCUSTOMER.ACCOUNT_DATE)
            SET_PARAM(cmd, "@ORIGIN", zCUSTOMER.ORIGIN)
            SET_PARAM(cmd, "@CUTCD", zCUSTOMER.CUTCD)
            SET_PARAM(cmd, "@GCHK0", zCUSTOMER.GCHK0)
            SET_PARAM(cmd, "@GCHK1", zCUSTOMER.GCHK1)
            SET_PARAM(cmd, "@GCHK2", zCUSTOMER.GCHK2)
            SET_PARAM(cmd, "@GCHK3", zCUSTOMER.GCHK3)
            SET_PARAM(cmd, "@GCHK4", zCUSTOMER.GCHK4)
            SET_PARAM(cmd, "@GCHK5", zCUSTOMER.GCHK5)
            SET_PARAM(cmd, "@GCHK6", zCUSTOMER.GCHK6)
            SET_PARAM(cmd, "@GCHK7", zCUSTOMER.GCHK7)
            SET_PARAM(cmd, "@GCHK8", zCUSTOMER.GCHK8)
            SET_PARAM(cmd, "@GCHK9", zCUSTOMER.GCHK9)
            SET_PARAM(cmd, "@JBOM", zCUSTOMER.JBOM)
            SET_PARAM(cmd, "@XCHK", zCUSTOMER.XCHK)
            ' UP_SANO takes the same Pub.SAN value that INSERT stores in IN_SANO.
            SET_PARAM(cmd, "@UP_SANO", Pub.SAN)
            ' @GCODE is added last but used in the WHERE clause; binding by name makes its
            ' position in this list irrelevant.
            SET_PARAM(cmd, "@GCODE", zCUSTOMER.GCODE)
            ' 0 means no row matched, not that the update failed; failures return -1 from the
            ' Catch.
            UPDATE_CUSTOMER_TMS = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "UPDATE_CUSTOMER_TMS")
            UPDATE_CUSTOMER_TMS = -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row keyed by SJCODE '000000' and the structure's GCODE; every other field of
    ''' zCUSTOMER is ignored. NULL_ZERO is not applied, so GCODE is sent untrimmed and a Nothing
    ''' GCODE is sent as an empty string. The result is the count of rows deleted, 0 when none
    ''' matched, or -1 after a message box on an exception.
    ''' </summary>
    Public Function DELETE_CUSTOMER_TMS(zCUSTOMER As T_CUSTOMER_TMS_AREA) As Integer
        Try
            Dim strSQL As String

            strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER "
            strSQL = strSQL & " WHERE SJCODE		 = '000000' "
            strSQL = strSQL & "   AND GCODE		 = @GCODE "
            Dim cmd As New SqlCommand(strSQL, cn)
            SET_PARAM(cmd, "@GCODE", zCUSTOMER.GCODE)
            ' The row count from ExecuteNonQuery lets callers tell a real delete (1) from a GCODE
            ' that was not present (0).
            DELETE_CUSTOMER_TMS = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, , "DELETE_CUSTOMER_TMS")
            DELETE_CUSTOMER_TMS = -1
        End Try
    End Function

    ''' <summary>
    ''' Deletes by free-form condition: Condition is appended verbatim, so it must be complete SQL
    ''' such as a WHERE clause. With CondUse False, or CondUse True and an empty Condition, the
    ''' statement has no filter and removes every row of T_CUSTOMER. No SJCODE restriction is added.
    ''' The result is the number of rows deleted, or -1 after a message box on an exception.
    ''' </summary>
    Public Function DELETE_CUSTOMER(CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQL As String

            If CondUse = True Then
                strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER " _
                        & Condition
            Else
                strSQL = " DELETE FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER "
            End If
            Dim cmd As New SqlCommand(strSQL, cn)
            ' The returned count can be any size, up to the whole table when Condition is empty.
            DELETE_CUSTOMER = cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The message title reads DELETE_CUSTOMER_TMS even though the failure comes from this
            ' method, which matters when matching user reports to code.
            MsgBox(ex.Message, , "DELETE_CUSTOMER_TMS")
            DELETE_CUSTOMER = -1
        End Try
    End Function

    ''' <summary>
    ''' Resets the shared D_CUSTOMER_TMS so every String field is the empty string and both Doubles
    ''' are 0. Both MOVE_CUSTOMER_TMS2 overloads start from this state, so any column not copied, or
    ''' NULL in the row, reads back as these defaults. Blank here means "", while NULL_ZERO writes a
    ''' single space for blank fields, so a value loaded from the database may be " " trimmed to ""
    ''' rather than Nothing.
    ''' </summary>
    Public Sub CLEAR_CUSTOMER()
        Try
            D_CUSTOMER_TMS.SJCODE = ""
            D_CUSTOMER_TMS.GCODE = ""
            D_CUSTOMER_TMS.ECODE = ""
            D_CUSTOMER_TMS.GNAME = ""
            D_CUSTOMER_TMS.CNAME = ""
            D_CUSTOMER_TMS.SNAME = ""
            D_CUSTOMER_TMS.ENAME = ""
            D_CUSTOMER_TMS.PNAME = ""
            D_CUSTOMER_TMS.DISPETCH = ""
            D_CUSTOMER_TMS.JOBNO = ""
            D_CUSTOMER_TMS.UPTAE = ""
            D_CUSTOMER_TMS.JONGM = ""
            D_CUSTOMER_TMS.PAYNO = ""
            D_CUSTOMER_TMS.ZIPNO = ""
            D_CUSTOMER_TMS.ADDR = ""
            D_CUSTOMER_TMS.TEL = ""
            D_CUSTOMER_TMS.FAX = ""
            D_CUSTOMER_TMS.EMAIL = ""
            D_CUSTOMER_TMS.REMK = ""
            D_CUSTOMER_TMS.VSEL = ""
            D_CUSTOMER_TMS.BANK_NAME_KOR = ""
            D_CUSTOMER_TMS.BANK_ACCOUNTNUMBER_KOR = ""
            D_CUSTOMER_TMS.BANK_DEPOSITOR_KOR = ""
            D_CUSTOMER_TMS.BANK_ADDR_KOR = ""
            D_CUSTOMER_TMS.BANK_ORIGIN_KOR = ""
            D_CUSTOMER_TMS.BANK_NAME_ENG = ""
            D_CUSTOMER_TMS.BANK_ACCOUNTNUMBER_ENG = ""
            D_CUSTOMER_TMS.BANK_DEPOSITOR_ENG = ""
            D_CUSTOMER_TMS.BANK_ADDR_ENG = ""
            D_CUSTOMER_TMS.BANK_ORIGIN_ENG = ""
            D_CUSTOMER_TMS.SWIFT = ""
            D_CUSTOMER_TMS.ACCOUNT_SEL = ""
            ' The two Double fields reset to 0, not to an empty string, because a Double cannot
            ' hold text.
            D_CUSTOMER_TMS.ACCOUNT_PER1 = 0
            D_CUSTOMER_TMS.ACCOUNT_PER2 = 0
            D_CUSTOMER_TMS.ACCOUNT_DATE = ""
            D_CUSTOMER_TMS.ORIGIN = ""
            D_CUSTOMER_TMS.CUTCD = ""
            D_CUSTOMER_TMS.GCHK0 = ""
            D_CUSTOMER_TMS.GCHK1 = ""
            D_CUSTOMER_TMS.GCHK2 = ""
            D_CUSTOMER_TMS.GCHK3 = ""
            D_CUSTOMER_TMS.GCHK4 = ""
            D_CUSTOMER_TMS.GCHK5 = ""
            D_CUSTOMER_TMS.GCHK6 = ""
            D_CUSTOMER_TMS.GCHK7 = ""
            D_CUSTOMER_TMS.GCHK8 = ""
            D_CUSTOMER_TMS.GCHK9 = ""
            D_CUSTOMER_TMS.JBOM = ""
            D_CUSTOMER_TMS.XCHK = ""
        Catch ex As Exception
            MsgBox(ex.Message, , "CLEAR_CUSTOMER_TMS")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises a record before it is written. The first pass trims every field. The second pass
    ''' replaces each field that is still empty with a single space, or with 0 for the two Doubles.
    ''' The parameter is ByRef, so the changes land in the variable the caller passes, which in
    ''' INSERT and UPDATE is their own ByVal copy. An exception shows a message box and leaves later
    ''' fields as they were.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xCUSTOMER As T_CUSTOMER_TMS_AREA)
        Try
            ' VB's Trim returns "" for Nothing, so after this pass no String field is Nothing. For
            ' example, Nothing becomes "" here and then " " in the second pass.
            xCUSTOMER.SJCODE = Trim(xCUSTOMER.SJCODE)
            xCUSTOMER.GCODE = Trim(xCUSTOMER.GCODE)
            xCUSTOMER.ECODE = Trim(xCUSTOMER.ECODE)
            xCUSTOMER.GNAME = Trim(xCUSTOMER.GNAME)
            xCUSTOMER.CNAME = Trim(xCUSTOMER.CNAME)
            xCUSTOMER.SNAME = Trim(xCUSTOMER.SNAME)
            xCUSTOMER.ENAME = Trim(xCUSTOMER.ENAME)
            xCUSTOMER.PNAME = Trim(xCUSTOMER.PNAME)
            xCUSTOMER.DISPETCH = Trim(xCUSTOMER.DISPETCH)
            xCUSTOMER.JOBNO = Trim(xCUSTOMER.JOBNO)
            xCUSTOMER.UPTAE = Trim(xCUSTOMER.UPTAE)
            xCUSTOMER.JONGM = Trim(xCUSTOMER.JONGM)
            xCUSTOMER.PAYNO = Trim(xCUSTOMER.PAYNO)
            xCUSTOMER.ZIPNO = Trim(xCUSTOMER.ZIPNO)
            xCUSTOMER.ADDR = Trim(xCUSTOMER.ADDR)
            xCUSTOMER.TEL = Trim(xCUSTOMER.TEL)
            xCUSTOMER.FAX = Trim(xCUSTOMER.FAX)
            xCUSTOMER.EMAIL = Trim(xCUSTOMER.EMAIL)
            xCUSTOMER.REMK = Trim(xCUSTOMER.REMK)
            xCUSTOMER.VSEL = Trim(xCUSTOMER.VSEL)
            xCUSTOMER.BANK_NAME_KOR = Trim(xCUSTOMER.BANK_NAME_KOR)
            xCUSTOMER.BANK_ACCOUNTNUMBER_KOR = Trim(xCUSTOMER.BANK_ACCOUNTNUMBER_KOR)
            xCUSTOMER.BANK_DEPOSITOR_KOR = Trim(xCUSTOMER.BANK_DEPOSITOR_KOR)
            xCUSTOMER.BANK_ADDR_KOR = Trim(xCUSTOMER.BANK_ADDR_KOR)
            xCUSTOMER.BANK_ORIGIN_KOR = Trim(xCUSTOMER.BANK_ORIGIN_KOR)
            xCUSTOMER.BANK_NAME_ENG = Trim(xCUSTOMER.BANK_NAME_ENG)
            xCUSTOMER.BANK_ACCOUNTNUMBER_ENG = Trim(xCUSTOMER.BANK_ACCOUNTNUMBER_ENG)
            xCUSTOMER.BANK_DEPOSITOR_ENG = Trim(xCUSTOMER.BANK_DEPOSITOR_ENG)
            xCUSTOMER.BANK_ADDR_ENG = Trim(xCUSTOMER.BANK_ADDR_ENG)
            xCUSTOMER.BANK_ORIGIN_ENG = Trim(xCUSTOMER.BANK_ORIGIN_ENG)
            xCUSTOMER.SWIFT = Trim(xCUSTOMER.SWIFT)
            xCUSTOMER.ACCOUNT_SEL = Trim(xCUSTOMER.ACCOUNT_SEL)
            ' Trim on a Double converts it to text and the assignment converts it back, so the
            ' number is unchanged. For example, 0.75 becomes "0.75" and then 0.75 again.
            xCUSTOMER.ACCOUNT_PER1 = Trim(xCUSTOMER.ACCOUNT_PER1)
            xCUSTOMER.ACCOUNT_PER2 = Trim(xCUSTOMER.ACCOUNT_PER2)
            xCUSTOMER.ACCOUNT_DATE = Trim(xCUSTOMER.ACCOUNT_DATE)
            xCUSTOMER.ORIGIN = Trim(xCUSTOMER.ORIGIN)
            xCUSTOMER.CUTCD = Trim(xCUSTOMER.CUTCD)
            xCUSTOMER.GCHK0 = Trim(xCUSTOMER.GCHK0)
            xCUSTOMER.GCHK1 = Trim(xCUSTOMER.GCHK1)
            xCUSTOMER.GCHK2 = Trim(xCUSTOMER.GCHK2)
            xCUSTOMER.GCHK3 = Trim(xCUSTOMER.GCHK3)
            xCUSTOMER.GCHK4 = Trim(xCUSTOMER.GCHK4)
            xCUSTOMER.GCHK5 = Trim(xCUSTOMER.GCHK5)
            xCUSTOMER.GCHK6 = Trim(xCUSTOMER.GCHK6)
            xCUSTOMER.GCHK7 = Trim(xCUSTOMER.GCHK7)
            xCUSTOMER.GCHK8 = Trim(xCUSTOMER.GCHK8)
            xCUSTOMER.GCHK9 = Trim(xCUSTOMER.GCHK9)
            xCUSTOMER.JBOM = Trim(xCUSTOMER.JBOM)
            xCUSTOMER.XCHK = Trim(xCUSTOMER.XCHK)

            ' The second pass works on already-trimmed values, so any field that was empty, all
            ' spaces or Nothing ends up as exactly one space. SET_PARAM then sends that space
            ' rather than an empty string.
            If Trim(xCUSTOMER.SJCODE) = "" Then
                xCUSTOMER.SJCODE = Space(1)
            End If
            If Trim(xCUSTOMER.GCODE) = "" Then
                xCUSTOMER.GCODE = Space(1)
            End If
            If Trim(xCUSTOMER.ECODE) = "" Then
                xCUSTOMER.ECODE = Space(1)
            End If
            If Trim(xCUSTOMER.GNAME) = "" Then
                xCUSTOMER.GNAME = Space(1)
            End If
            If Trim(xCUSTOMER.CNAME) = "" Then
                xCUSTOMER.CNAME = Space(1)
            End If
            If Trim(xCUSTOMER.SNAME) = "" Then
                xCUSTOMER.SNAME = Space(1)
            End If
            If Trim(xCUSTOMER.ENAME) = "" Then
                xCUSTOMER.ENAME = Space(1)
            End If
            If Trim(xCUSTOMER.PNAME) = "" Then
                xCUSTOMER.PNAME = Space(1)
            End If
            If Trim(xCUSTOMER.DISPETCH) = "" Then
                xCUSTOMER.DISPETCH = Space(1)
            End If
            If Trim(xCUSTOMER.JOBNO) = "" Then
                xCUSTOMER.JOBNO = Space(1)
            End If
            If Trim(xCUSTOMER.UPTAE) = "" Then
                xCUSTOMER.UPTAE = Space(1)
            End If
            If Trim(xCUSTOMER.JONGM) = "" Then
                xCUSTOMER.JONGM = Space(1)
            End If
            If Trim(xCUSTOMER.PAYNO) = "" Then
                xCUSTOMER.PAYNO = Space(1)
            End If
            If Trim(xCUSTOMER.ZIPNO) = "" Then
                xCUSTOMER.ZIPNO = Space(1)
            End If
            If Trim(xCUSTOMER.ADDR) = "" Then
                xCUSTOMER.ADDR = Space(1)
            End If
            If Trim(xCUSTOMER.TEL) = "" Then
                xCUSTOMER.TEL = Space(1)
            End If
            If Trim(xCUSTOMER.FAX) = "" Then
                xCUSTOMER.FAX = Space(1)
            End If
            If Trim(xCUSTOMER.EMAIL) = "" Then
                xCUSTOMER.EMAIL = Space(1)
            End If
            If Trim(xCUSTOMER.REMK) = "" Then
                xCUSTOMER.REMK = Space(1)
            End If
            If Trim(xCUSTOMER.VSEL) = "" Then
                xCUSTOMER.VSEL = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_NAME_KOR) = "" Then
                xCUSTOMER.BANK_NAME_KOR = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_ACCOUNTNUMBER_KOR) = "" Then
                xCUSTOMER.BANK_ACCOUNTNUMBER_KOR = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_DEPOSITOR_KOR) = "" Then
                xCUSTOMER.BANK_DEPOSITOR_KOR = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_ADDR_KOR) = "" Then
                xCUSTOMER.BANK_ADDR_KOR = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_ORIGIN_KOR) = "" Then
                xCUSTOMER.BANK_ORIGIN_KOR = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_NAME_ENG) = "" Then
                xCUSTOMER.BANK_NAME_ENG = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_ACCOUNTNUMBER_ENG) = "" Then
                xCUSTOMER.BANK_ACCOUNTNUMBER_ENG = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_DEPOSITOR_ENG) = "" Then
                xCUSTOMER.BANK_DEPOSITOR_ENG = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_ADDR_ENG) = "" Then
                xCUSTOMER.BANK_ADDR_ENG = Space(1)
            End If
            If Trim(xCUSTOMER.BANK_ORIGIN_ENG) = "" Then
                xCUSTOMER.BANK_ORIGIN_ENG = Space(1)
            End If
            If Trim(xCUSTOMER.SWIFT) = "" Then
                xCUSTOMER.SWIFT = Space(1)
            End If
            If Trim(xCUSTOMER.ACCOUNT_SEL) = "" Then
                xCUSTOMER.ACCOUNT_SEL = Space(1)
            End If
            ' The Double fields fall back to 0 rather than a space, keeping the field numeric for
            ' CStr in INSERT and UPDATE.
            If Trim(xCUSTOMER.ACCOUNT_PER1) = "" Then
                xCUSTOMER.ACCOUNT_PER1 = 0
            End If
            If Trim(xCUSTOMER.ACCOUNT_PER2) = "" Then
                xCUSTOMER.ACCOUNT_PER2 = 0
            End If
            If Trim(xCUSTOMER.ACCOUNT_DATE) = "" Then
                xCUSTOMER.ACCOUNT_DATE = Space(1)
            End If
            If Trim(xCUSTOMER.ORIGIN) = "" Then
                xCUSTOMER.ORIGIN = Space(1)
            End If
            If Trim(xCUSTOMER.CUTCD) = "" Then
                xCUSTOMER.CUTCD = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK0) = "" Then
                xCUSTOMER.GCHK0 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK1) = "" Then
                xCUSTOMER.GCHK1 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK2) = "" Then
                xCUSTOMER.GCHK2 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK3) = "" Then
                xCUSTOMER.GCHK3 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK4) = "" Then
                xCUSTOMER.GCHK4 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK5) = "" Then
                xCUSTOMER.GCHK5 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK6) = "" Then
                xCUSTOMER.GCHK6 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK7) = "" Then
                xCUSTOMER.GCHK7 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK8) = "" Then
                xCUSTOMER.GCHK8 = Space(1)
            End If
            If Trim(xCUSTOMER.GCHK9) = "" Then
                xCUSTOMER.GCHK9 = Space(1)
            End If
            If Trim(xCUSTOMER.JBOM) = "" Then
                xCUSTOMER.JBOM = Space(1)
            End If
            If Trim(xCUSTOMER.XCHK) = "" Then
                xCUSTOMER.XCHK = Space(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current row of an open SqlDataReader into D_CUSTOMER_TMS. The reader must already
    ''' be on a row, that is, Read must have returned True. CLEAR_CUSTOMER runs first, so a NULL
    ''' column leaves its field at "" or 0. Columns are read by name, and a column missing from the
    ''' result throws into the Catch after earlier fields have been copied, leaving a partly filled
    ''' record. The message box here has no title.
    ''' </summary>
    Public Sub MOVE_CUSTOMER_TMS2(ByVal drCUSTOMER As SqlDataReader)
        Try
            ' Clearing first keeps values from the previously loaded customer out of fields that
            ' are NULL in this row.
            CLEAR_CUSTOMER()
            ' Each column is checked for DBNull before Trim, which converts the value to a string
            ' and removes padding. For example, a padded 'A01   ' is stored as "A01".
            If Not IsDBNull(drCUSTOMER.Item("SJCODE")) Then
                D_CUSTOMER_TMS.SJCODE = Trim(drCUSTOMER.Item("SJCODE"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCODE")) Then
                D_CUSTOMER_TMS.GCODE = Trim(drCUSTOMER.Item("GCODE"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ECODE")) Then
                D_CUSTOMER_TMS.ECODE = Trim(drCUSTOMER.Item("ECODE"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GNAME")) Then
                D_CUSTOMER_TMS.GNAME = Trim(drCUSTOMER.Item("GNAME"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("CNAME")) Then
                D_CUSTOMER_TMS.CNAME = Trim(drCUSTOMER.Item("CNAME"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("SNAME")) Then
                D_CUSTOMER_TMS.SNAME = Trim(drCUSTOMER.Item("SNAME"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ENAME")) Then
                D_CUSTOMER_TMS.ENAME = Trim(drCUSTOMER.Item("ENAME"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("PNAME")) Then
                D_CUSTOMER_TMS.PNAME = Trim(drCUSTOMER.Item("PNAME"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("DISPETCH")) Then
                D_CUSTOMER_TMS.DISPETCH = Trim(drCUSTOMER.Item("DISPETCH"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("JOBNO")) Then
                D_CUSTOMER_TMS.JOBNO = Trim(drCUSTOMER.Item("JOBNO"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("UPTAE")) Then
                D_CUSTOMER_TMS.UPTAE = Trim(drCUSTOMER.Item("UPTAE"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("JONGM")) Then
                D_CUSTOMER_TMS.JONGM = Trim(drCUSTOMER.Item("JONGM"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("PAYNO")) Then
                D_CUSTOMER_TMS.PAYNO = Trim(drCUSTOMER.Item("PAYNO"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ZIPNO")) Then
                D_CUSTOMER_TMS.ZIPNO = Trim(drCUSTOMER.Item("ZIPNO"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ADDR")) Then
                D_CUSTOMER_TMS.ADDR = Trim(drCUSTOMER.Item("ADDR"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("TEL")) Then
                D_CUSTOMER_TMS.TEL = Trim(drCUSTOMER.Item("TEL"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("FAX")) Then
                D_CUSTOMER_TMS.FAX = Trim(drCUSTOMER.Item("FAX"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("EMAIL")) Then
                D_CUSTOMER_TMS.EMAIL = Trim(drCUSTOMER.Item("EMAIL"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("REMK")) Then
                D_CUSTOMER_TMS.REMK = Trim(drCUSTOMER.Item("REMK"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("VSEL")) Then
                D_CUSTOMER_TMS.VSEL = Trim(drCUSTOMER.Item("VSEL"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_NAME_KOR")) Then
                D_CUSTOMER_TMS.BANK_NAME_KOR = Trim(drCUSTOMER.Item("BANK_NAME_KOR"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_ACCOUNTNUMBER_KOR")) Then
                D_CUSTOMER_TMS.BANK_ACCOUNTNUMBER_KOR = Trim(drCUSTOMER.Item("BANK_ACCOUNTNUMBER_KOR"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_DEPOSITOR_KOR")) Then
                D_CUSTOMER_TMS.BANK_DEPOSITOR_KOR = Trim(drCUSTOMER.Item("BANK_DEPOSITOR_KOR"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_ADDR_KOR")) Then
                D_CUSTOMER_TMS.BANK_ADDR_KOR = Trim(drCUSTOMER.Item("BANK_ADDR_KOR"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_ORIGIN_KOR")) Then
                D_CUSTOMER_TMS.BANK_ORIGIN_KOR = Trim(drCUSTOMER.Item("BANK_ORIGIN_KOR"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_NAME_ENG")) Then
                D_CUSTOMER_TMS.BANK_NAME_ENG = Trim(drCUSTOMER.Item("BANK_NAME_ENG"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_ACCOUNTNUMBER_ENG")) Then
                D_CUSTOMER_TMS.BANK_ACCOUNTNUMBER_ENG = Trim(drCUSTOMER.Item("BANK_ACCOUNTNUMBER_ENG"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_DEPOSITOR_ENG")) Then
                D_CUSTOMER_TMS.BANK_DEPOSITOR_ENG = Trim(drCUSTOMER.Item("BANK_DEPOSITOR_ENG"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_ADDR_ENG")) Then
                D_CUSTOMER_TMS.BANK_ADDR_ENG = Trim(drCUSTOMER.Item("BANK_ADDR_ENG"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("BANK_ORIGIN_ENG")) Then
                D_CUSTOMER_TMS.BANK_ORIGIN_ENG = Trim(drCUSTOMER.Item("BANK_ORIGIN_ENG"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("SWIFT")) Then
                D_CUSTOMER_TMS.SWIFT = Trim(drCUSTOMER.Item("SWIFT"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ACCOUNT_SEL")) Then
                D_CUSTOMER_TMS.ACCOUNT_SEL = Trim(drCUSTOMER.Item("ACCOUNT_SEL"))
            End If
            ' The numeric column becomes text through Trim and is converted back into the Double
            ' field. For example, 3.5 becomes "3.5" and then 3.5.
            If Not IsDBNull(drCUSTOMER.Item("ACCOUNT_PER1")) Then
                D_CUSTOMER_TMS.ACCOUNT_PER1 = Trim(drCUSTOMER.Item("ACCOUNT_PER1"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ACCOUNT_PER2")) Then
                D_CUSTOMER_TMS.ACCOUNT_PER2 = Trim(drCUSTOMER.Item("ACCOUNT_PER2"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ACCOUNT_DATE")) Then
                D_CUSTOMER_TMS.ACCOUNT_DATE = Trim(drCUSTOMER.Item("ACCOUNT_DATE"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("ORIGIN")) Then
                D_CUSTOMER_TMS.ORIGIN = Trim(drCUSTOMER.Item("ORIGIN"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("CUTCD")) Then
                D_CUSTOMER_TMS.CUTCD = Trim(drCUSTOMER.Item("CUTCD"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK0")) Then
                D_CUSTOMER_TMS.GCHK0 = Trim(drCUSTOMER.Item("GCHK0"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK1")) Then
                D_CUSTOMER_TMS.GCHK1 = Trim(drCUSTOMER.Item("GCHK1"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK2")) Then
                D_CUSTOMER_TMS.GCHK2 = Trim(drCUSTOMER.Item("GCHK2"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK3")) Then
                D_CUSTOMER_TMS.GCHK3 = Trim(drCUSTOMER.Item("GCHK3"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK4")) Then
                D_CUSTOMER_TMS.GCHK4 = Trim(drCUSTOMER.Item("GCHK4"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK5")) Then
                D_CUSTOMER_TMS.GCHK5 = Trim(drCUSTOMER.Item("GCHK5"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK6")) Then
                D_CUSTOMER_TMS.GCHK6 = Trim(drCUSTOMER.Item("GCHK6"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK7")) Then
                D_CUSTOMER_TMS.GCHK7 = Trim(drCUSTOMER.Item("GCHK7"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("GCHK8")) Then
                D_CUSTOMER_TMS.GCHK8 = Trim(drCUSTOMER.Item("GCHK8"))
            End If
            ' GCHK9 is the only column in this overload with an Else branch.
            If Not IsDBNull(drCUSTOMER.Item("GCHK9")) Then
                D_CUSTOMER_TMS.GCHK9 = Trim(drCUSTOMER.Item("GCHK9"))
            Else
                ' Assigning 0 to the String field stores "0", so a NULL GCHK9 reads as "0" here,
                ' while every other NULL column reads as "".
                D_CUSTOMER_TMS.GCHK9 = 0
            End If
            If Not IsDBNull(drCUSTOMER.Item("JBOM")) Then
                D_CUSTOMER_TMS.JBOM = Trim(drCUSTOMER.Item("JBOM"))
            End If
            If Not IsDBNull(drCUSTOMER.Item("XCHK")) Then
                D_CUSTOMER_TMS.XCHK = Trim(drCUSTOMER.Item("XCHK"))
            End If
        Catch ex As Exception
            ' Any failure, including a column name absent from the reader's result, is reported
            ' with a message box and leaves D_CUSTOMER_TMS partly filled.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' DataRow counterpart of the reader overload, with the same column-to-field mapping,
    ''' CLEAR_CUSTOMER start and Trim conversion. It suits rows already loaded into a DataTable. A
    ''' column missing from the row's table throws into the Catch, leaving the fields copied so far.
    ''' Unlike the reader overload, a NULL GCHK9 stays "" here instead of becoming "0".
    ''' </summary>
    Public Sub MOVE_CUSTOMER_TMS2(ByVal rCUSTOMER As DataRow)
        Try
            ' Starting from a cleared record makes NULL columns read as "" or 0, the same as in
            ' the reader overload.
            CLEAR_CUSTOMER()
            If Not IsDBNull(rCUSTOMER.Item("SJCODE")) Then
                D_CUSTOMER_TMS.SJCODE = Trim(rCUSTOMER.Item("SJCODE"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCODE")) Then
                D_CUSTOMER_TMS.GCODE = Trim(rCUSTOMER.Item("GCODE"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ECODE")) Then
                D_CUSTOMER_TMS.ECODE = Trim(rCUSTOMER.Item("ECODE"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GNAME")) Then
                D_CUSTOMER_TMS.GNAME = Trim(rCUSTOMER.Item("GNAME"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("CNAME")) Then
                D_CUSTOMER_TMS.CNAME = Trim(rCUSTOMER.Item("CNAME"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("SNAME")) Then
                D_CUSTOMER_TMS.SNAME = Trim(rCUSTOMER.Item("SNAME"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ENAME")) Then
                D_CUSTOMER_TMS.ENAME = Trim(rCUSTOMER.Item("ENAME"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("PNAME")) Then
                D_CUSTOMER_TMS.PNAME = Trim(rCUSTOMER.Item("PNAME"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("DISPETCH")) Then
                D_CUSTOMER_TMS.DISPETCH = Trim(rCUSTOMER.Item("DISPETCH"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("JOBNO")) Then
                D_CUSTOMER_TMS.JOBNO = Trim(rCUSTOMER.Item("JOBNO"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("UPTAE")) Then
                D_CUSTOMER_TMS.UPTAE = Trim(rCUSTOMER.Item("UPTAE"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("JONGM")) Then
                D_CUSTOMER_TMS.JONGM = Trim(rCUSTOMER.Item("JONGM"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("PAYNO")) Then
                D_CUSTOMER_TMS.PAYNO = Trim(rCUSTOMER.Item("PAYNO"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ZIPNO")) Then
                D_CUSTOMER_TMS.ZIPNO = Trim(rCUSTOMER.Item("ZIPNO"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ADDR")) Then
                D_CUSTOMER_TMS.ADDR = Trim(rCUSTOMER.Item("ADDR"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("TEL")) Then
                D_CUSTOMER_TMS.TEL = Trim(rCUSTOMER.Item("TEL"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("FAX")) Then
                D_CUSTOMER_TMS.FAX = Trim(rCUSTOMER.Item("FAX"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("EMAIL")) Then
                D_CUSTOMER_TMS.EMAIL = Trim(rCUSTOMER.Item("EMAIL"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("REMK")) Then
                D_CUSTOMER_TMS.REMK = Trim(rCUSTOMER.Item("REMK"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("VSEL")) Then
                D_CUSTOMER_TMS.VSEL = Trim(rCUSTOMER.Item("VSEL"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_NAME_KOR")) Then
                D_CUSTOMER_TMS.BANK_NAME_KOR = Trim(rCUSTOMER.Item("BANK_NAME_KOR"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_ACCOUNTNUMBER_KOR")) Then
                D_CUSTOMER_TMS.BANK_ACCOUNTNUMBER_KOR = Trim(rCUSTOMER.Item("BANK_ACCOUNTNUMBER_KOR"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_DEPOSITOR_KOR")) Then
                D_CUSTOMER_TMS.BANK_DEPOSITOR_KOR = Trim(rCUSTOMER.Item("BANK_DEPOSITOR_KOR"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_ADDR_KOR")) Then
                D_CUSTOMER_TMS.BANK_ADDR_KOR = Trim(rCUSTOMER.Item("BANK_ADDR_KOR"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_ORIGIN_KOR")) Then
                D_CUSTOMER_TMS.BANK_ORIGIN_KOR = Trim(rCUSTOMER.Item("BANK_ORIGIN_KOR"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_NAME_ENG")) Then
                D_CUSTOMER_TMS.BANK_NAME_ENG = Trim(rCUSTOMER.Item("BANK_NAME_ENG"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_ACCOUNTNUMBER_ENG")) Then
                D_CUSTOMER_TMS.BANK_ACCOUNTNUMBER_ENG = Trim(rCUSTOMER.Item("BANK_ACCOUNTNUMBER_ENG"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_DEPOSITOR_ENG")) Then
                D_CUSTOMER_TMS.BANK_DEPOSITOR_ENG = Trim(rCUSTOMER.Item("BANK_DEPOSITOR_ENG"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_ADDR_ENG")) Then
                D_CUSTOMER_TMS.BANK_ADDR_ENG = Trim(rCUSTOMER.Item("BANK_ADDR_ENG"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("BANK_ORIGIN_ENG")) Then
                D_CUSTOMER_TMS.BANK_ORIGIN_ENG = Trim(rCUSTOMER.Item("BANK_ORIGIN_ENG"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("SWIFT")) Then
                D_CUSTOMER_TMS.SWIFT = Trim(rCUSTOMER.Item("SWIFT"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ACCOUNT_SEL")) Then
                D_CUSTOMER_TMS.ACCOUNT_SEL = Trim(rCUSTOMER.Item("ACCOUNT_SEL"))
            End If
            ' The same text round trip as in the reader overload: a stored 1.25 becomes "1.25" and
            ' then 1.25 in the Double field.
            If Not IsDBNull(rCUSTOMER.Item("ACCOUNT_PER1")) Then
                D_CUSTOMER_TMS.ACCOUNT_PER1 = Trim(rCUSTOMER.Item("ACCOUNT_PER1"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ACCOUNT_PER2")) Then
                D_CUSTOMER_TMS.ACCOUNT_PER2 = Trim(rCUSTOMER.Item("ACCOUNT_PER2"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ACCOUNT_DATE")) Then
                D_CUSTOMER_TMS.ACCOUNT_DATE = Trim(rCUSTOMER.Item("ACCOUNT_DATE"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("ORIGIN")) Then
                D_CUSTOMER_TMS.ORIGIN = Trim(rCUSTOMER.Item("ORIGIN"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("CUTCD")) Then
                D_CUSTOMER_TMS.CUTCD = Trim(rCUSTOMER.Item("CUTCD"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK0")) Then
                D_CUSTOMER_TMS.GCHK0 = Trim(rCUSTOMER.Item("GCHK0"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK1")) Then
                D_CUSTOMER_TMS.GCHK1 = Trim(rCUSTOMER.Item("GCHK1"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK2")) Then
                D_CUSTOMER_TMS.GCHK2 = Trim(rCUSTOMER.Item("GCHK2"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK3")) Then
                D_CUSTOMER_TMS.GCHK3 = Trim(rCUSTOMER.Item("GCHK3"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK4")) Then
                D_CUSTOMER_TMS.GCHK4 = Trim(rCUSTOMER.Item("GCHK4"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK5")) Then
                D_CUSTOMER_TMS.GCHK5 = Trim(rCUSTOMER.Item("GCHK5"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK6")) Then
                D_CUSTOMER_TMS.GCHK6 = Trim(rCUSTOMER.Item("GCHK6"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK7")) Then
                D_CUSTOMER_TMS.GCHK7 = Trim(rCUSTOMER.Item("GCHK7"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("GCHK8")) Then
                D_CUSTOMER_TMS.GCHK8 = Trim(rCUSTOMER.Item("GCHK8"))
            End If
            ' No Else branch here, so a NULL GCHK9 keeps the "" set by CLEAR_CUSTOMER.
            If Not IsDBNull(rCUSTOMER.Item("GCHK9")) Then
                D_CUSTOMER_TMS.GCHK9 = Trim(rCUSTOMER.Item("GCHK9"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("JBOM")) Then
                D_CUSTOMER_TMS.JBOM = Trim(rCUSTOMER.Item("JBOM"))
            End If
            If Not IsDBNull(rCUSTOMER.Item("XCHK")) Then
                D_CUSTOMER_TMS.XCHK = Trim(rCUSTOMER.Item("XCHK"))
            End If
        Catch ex As Exception
            ' The message title identifies the DataRow overload, while the reader overload's
            ' message box has no title.
            MsgBox(ex.Message, , "MOVE_CUSTOMER_TMS2")
        End Try
    End Sub

    ''' <summary>
    ''' Counts T_CUSTOMER rows, filtered by Condition appended verbatim when CondUse is True, or
    ''' across the whole table otherwise. A condition matching nothing gives 0. -1 comes back after
    ''' a message box when the query throws, so callers should test for a negative result before
    ''' using the count.
    ''' </summary>
    Public Function COUNT_CUSTOMER(CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQL As String, cmd As SqlCommand
            If CondUse = True Then
                ' Condition must be complete SQL starting with its own keyword, for example a
                ' WHERE clause; no SJCODE filter is added.
                strSQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER " _
                        & Condition
            Else
                strSQL = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER "
            End If

            cmd = New SqlCommand(strSQL, cn)
            ' ExecuteScalar is called here to test for DBNull and again on the next branch, so the
            ' count query runs twice per call.
            If IsDBNull(cmd.ExecuteScalar) Then
                COUNT_CUSTOMER = -1
            Else
                ' The second execution supplies the value, which is converted from the server's
                ' integer result to the Integer return value.
                COUNT_CUSTOMER = cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "COUNT_CUSTOMER_TMS")
            COUNT_CUSTOMER = -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the largest value of Field over the rows selected by Condition. The function has no
    ''' declared return type, so the result is an Object whose type follows the column. Field is
    ''' placed into the SQL text as is, so it must be a column name or expression valid for
    ''' T_CUSTOMER. Unlike MIN and SUM, an exception is shown in a message box and then rethrown, so
    ''' callers must handle it.
    ''' </summary>
    Public Function MAX_CUSTOMER_TMS(Field As String, Optional ByVal Condition As String = "")
        Try
            Dim strSQL As String, cmd As SqlCommand
            ' ISNULL supplies '0' when no row matches. For a numeric column the server converts
            ' '0' to that type and returns 0, while for a text column the result is the string
            ' "0".
            strSQL = " SELECT ISNULL(MAX(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER " _
                        & Condition
            cmd = New SqlCommand(strSQL, cn)
            ' As in COUNT_CUSTOMER, the query runs once for this test and again for the returned
            ' value.
            If IsDBNull(cmd.ExecuteScalar) Then
                MAX_CUSTOMER_TMS = "0"
            Else
                MAX_CUSTOMER_TMS = cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MAX_CUSTOMER")
            ' Throw rethrows the same exception and keeps its stack trace, so the caller sees the
            ' original failure after the message box closes.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Smallest value of Field over the rows chosen by Condition. It has the same untyped Object
    ''' result, the same Field-as-SQL-text rule and the same '0' fallback for no rows as
    ''' MAX_CUSTOMER_TMS. On an exception it shows a message box and returns "0" instead of
    ''' rethrowing, so a "0" result can mean no rows, a real minimum of zero, or a failure.
    ''' </summary>
    Public Function MIN_CUSTOMER_TMS(Field As String, Optional ByVal Condition As String = "")
        Try
            Dim strSQL As String, cmd As SqlCommand
            strSQL = " SELECT ISNULL(MIN(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER " _
                        & Condition
            cmd = New SqlCommand(strSQL, cn)
            If IsDBNull(cmd.ExecuteScalar) Then
                MIN_CUSTOMER_TMS = "0"
            Else
                MIN_CUSTOMER_TMS = cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "MIN_CUSTOMER_TMS")
            ' The string "0" is returned on error to match the type of the no-rows fallback.
            MIN_CUSTOMER_TMS = "0"
        End Try
    End Function

    ''' <summary>
    ''' Totals Field over the rows chosen by Condition as a Double. Field is placed into the SQL
    ''' text as is and must be a numeric column or expression. No matching rows give 0 through
    ''' ISNULL. Errors show a message box and also return 0, so callers cannot tell an empty sum
    ''' from a failed one by the result alone.
    ''' </summary>
    Public Function SUM_CUSTOMER_TMS(Field As String, Optional ByVal Condition As String = "") As Double
        Try
            Dim strSQL As String, cmd As SqlCommand
            ' ISNULL(SUM(...), '0') lets the server turn the NULL sum of an empty set into 0 of
            ' the column's numeric type.
            strSQL = " SELECT ISNULL(SUM(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER " _
                        & Condition
            cmd = New SqlCommand(strSQL, cn)
            If IsDBNull(cmd.ExecuteScalar) Then
                SUM_CUSTOMER_TMS = 0
            Else
                ' The server's numeric result is converted to Double. For example, a sum of 12 and
                ' 3.5 returns 15.5.
                SUM_CUSTOMER_TMS = cmd.ExecuteScalar
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "SUM_CUSTOMER_TMS")
            SUM_CUSTOMER_TMS = 0
        End Try
    End Function

End Module
