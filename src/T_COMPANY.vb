Option Strict Off
Option Explicit On
''' <summary>
''' Keeps one company record in memory and moves it between that buffer and the T_COMPANY table.
''' Reads go through SEARCH_COMPANY, which passes the current reader row to MOVE_COMPANY.
''' MOVE_COMPANY first calls CLEAR_COMPANY, then copies each non-null column, trimmed, into the
''' shared D_COMPANY. Writes take a T_COMPANY_AREA value, normalise a copy with NULL_ZERO, and
''' return the affected row count, or -1 after showing a message box. COUNT, MAX, MIN and SUM return
''' single aggregate values over rows picked by an optional SQL tail written by the caller; a search
''' or move replaces D_COMPANY, and a search that finds nothing blanks it.
''' </summary>
Module T_COMPANY
    ''' <summary>
    ''' Holds one row of T_COMPANY as seventeen String fields, each named after its column, so
    ''' numeric-looking values such as the registration number travel as text.
    ''' </summary>
    Structure T_COMPANY_AREA
        Dim SJCODE As String 			'시전코드
        Dim GNAME As String 			'거래처명칭
        Dim ENAME As String 			'거래처영문명칭
        Dim PNAME As String 			'대표자명칭
        Dim JOBNO As String 			'사업자등록번호
        Dim UPTAE As String 			'업태
        Dim JONGM As String 			'종목
        Dim PAYNO As String 			'발전소사업자번호
        Dim ZIPNO As String 			'우편번호
        Dim ADDR As String 			'주소
        Dim TEL As String 			'전화번호
        Dim FAX As String 			'팩스번호
        Dim EMAIL As String 			'e-mail
        Dim LOGID As String 			'로그인ID
        Dim PASWD As String 			'로그인암호
        Dim REMK As String 			'기타설명
        ''' <summary>
        ''' Has no description of its own, but it is read, cleared, trimmed and written exactly like
        ''' the other sixteen fields.
        ''' </summary>
        Dim SET_TEMP As String
    End Structure
    ''' <summary>
    ''' Shared buffer for the current company row: SEARCH_COMPANY and MOVE_COMPANY fill it and
    ''' CLEAR_COMPANY blanks it. The write functions never read it; they take their record as a
    ''' parameter instead.
    ''' </summary>
    Public D_COMPANY As T_COMPANY_AREA

    '***********************************************************************
    '*		Read		LOCK :  3 T_COMPANY_AREA WITH LOCK					*
    '***********************************************************************
    Public Function SEARCH_COMPANY(ByVal SJCODE As String) As Boolean
        ' Looks up one company by its key. It returns True and loads D_COMPANY when a row matches,
        ' and returns False and blanks D_COMPANY when none does. Unlike the write functions, it
        ' shows any error in a message box and then rethrows it to the caller.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Try
            SQLStr = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_COMPANY "
            SQLStr = SQLStr & " WHERE SJCODE		 = @SJCODE "
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            ' Appending an empty string turns a Nothing key into an empty string, so the parameter
            ' always holds a String; the key is sent as given, without trimming.
            MyCommand.Parameters.AddWithValue("@SJCODE", SJCODE & "")
            dr = MyCommand.ExecuteReader
            ' HasRows is tested before Read so that an empty result leaves a blank buffer rather
            ' than the previous company's values.
            If Not dr.HasRows Then
                Call CLEAR_COMPANY()
                dr.Close()
                SEARCH_COMPANY = False
                Exit Function
            End If
            ' Only the first returned row is copied; if several rows share the key, whichever the
            ' server returns first wins.
            dr.Read()
            Call MOVE_COMPANY(dr)
            ' The reader is closed explicitly on both normal paths; the Finally block below only
            ' closes it when an exception left it open.
            dr.Close()
            SEARCH_COMPANY = True   ' 해당화일에 해당키 번호 있음 
        Catch Excpt As Exception
            ' The message box title names the function, and Throw then passes the same exception
            ' on with its stack trace intact.
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "SEARCH_COMPANY")
            Throw
        Finally
            ' Covers a reader that was never created, because the command failed before
            ' ExecuteReader returned, and a reader already closed above.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
    End Function
    '***********************************************************************
    '*		Read		LOCK :  3 T_COMPANY_AREA WITH WHERE LOCK	   			*
    '***********************************************************************
    Public Function SEARCH_COMPANY(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        ' Works like the key lookup, but the filter is supplied as text. With CondUse True,
        ' Condition is appended after the table name, so it must carry its own keyword, e.g.
        ' "WHERE GNAME = 'X' ORDER BY SJCODE". With CondUse False, Condition is ignored and the
        ' first row of the whole table is loaded.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        Try
            If CondUse Then
                SQLStr = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_COMPANY " & Condition
            Else
                SQLStr = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_COMPANY "
            End If
            ' No parameters are added, so any value inside Condition must already be written as an
            ' SQL literal, e.g. a quoted string.
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            dr = MyCommand.ExecuteReader
            If Not dr.HasRows Then
                Call CLEAR_COMPANY()
                dr.Close()
                SEARCH_COMPANY = False
                Exit Function
            End If
            ' Only the first row of the result is copied, so an ORDER BY inside Condition decides
            ' which company ends up in D_COMPANY.
            dr.Read()
            Call MOVE_COMPANY(dr)
            dr.Close()
            SEARCH_COMPANY = True   ' 해당화일에 해당키 번호 있음
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "SEARCH_COMPANY")
            Throw
        Finally
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try
    End Function
    '***********************************************************************
    '*		Read		LOCK :  3 Insert COMPANY                   			*
    '***********************************************************************
    Public Function INSERT_COMPANY(ByVal zCOMPANY As T_COMPANY_AREA) As Integer
        ' Inserts the given record as a new row and returns ExecuteNonQuery's count, normally 1.
        ' Errors are not rethrown: a message box is shown and -1 is returned, so callers must test
        ' for -1 rather than catch.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Dim Insertintercount As Integer

        Try
            ' zCOMPANY is a ByVal copy of the structure, so trimming and the blank-to-space change
            ' affect only what is written, not the caller's variable.
            Call NULL_ZERO(zCOMPANY)
            SQLStr = " INSERT INTO LANDENIX.GALVORIA.DBO.T_COMPANY "
            SQLStr = SQLStr & " ( "
            SQLStr = SQLStr & " SJCODE,"
            SQLStr = SQLStr & " GNAME,"
            SQLStr = SQLStr & " ENAME,"
            SQLStr = SQLStr & " PNAME,"
            SQLStr = SQLStr & " JOBNO,"
            SQLStr = SQLStr & " UPTAE,"
            SQLStr = SQLStr & " JONGM,"
            SQLStr = SQLStr & " PAYNO,"
            SQLStr = SQLStr & " ZIPNO,"
            SQLStr = SQLStr & " ADDR,"
            SQLStr = SQLStr & " TEL,"
            SQLStr = SQLStr & " FAX,"
            SQLStr = SQLStr & " EMAIL,"
            SQLStr = SQLStr & " LOGID,"
            SQLStr = SQLStr & " PASWD,"
            SQLStr = SQLStr & " REMK,"
            SQLStr = SQLStr & " SET_TEMP "
            ' Values pair with columns by position, so this list must stay in the same order as
            ' the column list above; the @ names only tie each slot to a parameter added below.
            SQLStr = SQLStr & " ) VALUES ( "
            SQLStr = SQLStr & "  @SJCODE, "
            SQLStr = SQLStr & "  @GNAME, "
            SQLStr = SQLStr & "  @ENAME, "
            SQLStr = SQLStr & "  @PNAME, "
            SQLStr = SQLStr & "  @JOBNO, "
            SQLStr = SQLStr & "  @UPTAE, "
            SQLStr = SQLStr & "  @JONGM, "
            SQLStr = SQLStr & "  @PAYNO, "
            SQLStr = SQLStr & "  @ZIPNO, "
            SQLStr = SQLStr & "  @ADDR, "
            SQLStr = SQLStr & "  @TEL, "
            SQLStr = SQLStr & "  @FAX, "
            SQLStr = SQLStr & "  @EMAIL, "
            SQLStr = SQLStr & "  @LOGID, "
            SQLStr = SQLStr & "  @PASWD, "
            SQLStr = SQLStr & "  @REMK, "
            SQLStr = SQLStr & "  @SET_TEMP  "
            SQLStr = SQLStr & " ) "

            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            ' Parameters bind by name, so the order of these calls does not matter, but every
            ' placeholder needs one; AddWithValue infers an NVarChar type from each String.
            MyCommand.Parameters.AddWithValue("@SJCODE", zCOMPANY.SJCODE)
            MyCommand.Parameters.AddWithValue("@GNAME", zCOMPANY.GNAME)
            MyCommand.Parameters.AddWithValue("@ENAME", zCOMPANY.ENAME)
            MyCommand.Parameters.AddWithValue("@PNAME", zCOMPANY.PNAME)
            MyCommand.Parameters.AddWithValue("@JOBNO", zCOMPANY.JOBNO)
            MyCommand.Parameters.AddWithValue("@UPTAE", zCOMPANY.UPTAE)
            MyCommand.Parameters.AddWithValue("@JONGM", zCOMPANY.JONGM)
            MyCommand.Parameters.AddWithValue("@PAYNO", zCOMPANY.PAYNO)
            MyCommand.Parameters.AddWithValue("@ZIPNO", zCOMPANY.ZIPNO)
            MyCommand.Parameters.AddWithValue("@ADDR", zCOMPANY.ADDR)
            MyCommand.Parameters.AddWithValue("@TEL", zCOMPANY.TEL)
            MyCommand.Parameters.AddWithValue("@FAX", zCOMPANY.FAX)
            MyCommand.Parameters.AddWithValue("@EMAIL", zCOMPANY.EMAIL)
            MyCommand.Parameters.AddWithValue("@LOGID", zCOMPANY.LOGID)
            MyCommand.Parameters.AddWithValue("@PASWD", zCOMPANY.PASWD)
            MyCommand.Parameters.AddWithValue("@REMK", zCOMPANY.REMK)
            MyCommand.Parameters.AddWithValue("@SET_TEMP", zCOMPANY.SET_TEMP)
            ' If the table rejects the row, for example on a duplicate key, the exception ends in
            ' the catch below and the function returns -1.
            Insertintercount = MyCommand.ExecuteNonQuery()
            INSERT_COMPANY = Insertintercount
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "INSERT_COMPANY")
            INSERT_COMPANY = -1
        End Try
    End Function
    '***********************************************************************
    '*		Read		LOCK :  3 Update COMPANY                   			*
    '***********************************************************************
    Public Function UPDATE_COMPANY(ByVal zCOMPANY As T_COMPANY_AREA) As Integer
        ' Rewrites every non-key column of the row whose SJCODE equals the record's key. It
        ' returns the number of rows changed, 0 when no row has that key, and -1 after a message
        ' box on error.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Dim Updateintercount As Integer

        Try
            ' After this call an empty field is stored as a single space, so blanking a field
            ' through this function writes " " rather than an empty string or NULL. The key is
            ' trimmed too, so SJCODE " A01" looks up A01.
            Call NULL_ZERO(zCOMPANY)
            SQLStr = " UPDATE LANDENIX.GALVORIA.DBO.T_COMPANY SET "
            SQLStr = SQLStr & "    GNAME      = @GNAME, "
            SQLStr = SQLStr & "    ENAME      = @ENAME, "
            SQLStr = SQLStr & "    PNAME      = @PNAME, "
            SQLStr = SQLStr & "    JOBNO      = @JOBNO, "
            SQLStr = SQLStr & "    UPTAE      = @UPTAE, "
            SQLStr = SQLStr & "    JONGM      = @JONGM, "
            SQLStr = SQLStr & "    PAYNO      = @PAYNO, "
            SQLStr = SQLStr & "    ZIPNO      = @ZIPNO, "
            SQLStr = SQLStr & "    ADDR      = @ADDR, "
            SQLStr = SQLStr & "    TEL      = @TEL, "
            SQLStr = SQLStr & "    FAX      = @FAX, "
            SQLStr = SQLStr & "    EMAIL      = @EMAIL, "
            SQLStr = SQLStr & "    LOGID      = @LOGID, "
            SQLStr = SQLStr & "    PASWD      = @PASWD, "
            SQLStr = SQLStr & "    REMK      = @REMK, "
            ' SJCODE is not in the SET list, so this function cannot change a key; changing one
            ' with these functions takes a delete followed by an insert.
            SQLStr = SQLStr & "    SET_TEMP      = @SET_TEMP  "
            SQLStr = SQLStr & " WHERE SJCODE		 = @SJCODE "

            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            MyCommand.Parameters.AddWithValue("@GNAME", zCOMPANY.GNAME)
            MyCommand.Parameters.AddWithValue("@ENAME", zCOMPANY.ENAME)
            MyCommand.Parameters.AddWithValue("@PNAME", zCOMPANY.PNAME)
            MyCommand.Parameters.AddWithValue("@JOBNO", zCOMPANY.JOBNO)
            MyCommand.Parameters.AddWithValue("@UPTAE", zCOMPANY.UPTAE)
            MyCommand.Parameters.AddWithValue("@JONGM", zCOMPANY.JONGM)
            MyCommand.Parameters.AddWithValue("@PAYNO", zCOMPANY.PAYNO)
            MyCommand.Parameters.AddWithValue("@ZIPNO", zCOMPANY.ZIPNO)
            MyCommand.Parameters.AddWithValue("@ADDR", zCOMPANY.ADDR)
            MyCommand.Parameters.AddWithValue("@TEL", zCOMPANY.TEL)
            MyCommand.Parameters.AddWithValue("@FAX", zCOMPANY.FAX)
            MyCommand.Parameters.AddWithValue("@EMAIL", zCOMPANY.EMAIL)
            MyCommand.Parameters.AddWithValue("@LOGID", zCOMPANY.LOGID)
            MyCommand.Parameters.AddWithValue("@PASWD", zCOMPANY.PASWD)
            MyCommand.Parameters.AddWithValue("@REMK", zCOMPANY.REMK)
            MyCommand.Parameters.AddWithValue("@SET_TEMP", zCOMPANY.SET_TEMP)
            MyCommand.Parameters.AddWithValue("@SJCODE", zCOMPANY.SJCODE)
            Updateintercount = MyCommand.ExecuteNonQuery()
            UPDATE_COMPANY = Updateintercount
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "UPDATE_COMPANY")
            UPDATE_COMPANY = -1
        End Try
    End Function
    '***********************************************************************
    '*		Read		LOCK :  3 Delete COMPANY                   			*
    '***********************************************************************
    Public Function DELETE_COMPANY(ByVal zCOMPANY As T_COMPANY_AREA) As Integer
        ' Deletes the rows whose SJCODE equals the record's key; no other field of the record is
        ' used. It returns the deleted row count, 0 when nothing matched, or -1 after a message
        ' box on error.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Dim Deleteintercount As Integer

        Try
            SQLStr = " DELETE FROM LANDENIX.GALVORIA.DBO.T_COMPANY "
            SQLStr = SQLStr & " WHERE SJCODE		 = @SJCODE "
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            ' The record does not pass through NULL_ZERO here, so the key is used untrimmed, and a
            ' Nothing key becomes an empty string through the concatenation.
            MyCommand.Parameters.AddWithValue("@SJCODE", zCOMPANY.SJCODE & "")
            Deleteintercount = MyCommand.ExecuteNonQuery()
            DELETE_COMPANY = Deleteintercount
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "DELETE_COMPANY")
            DELETE_COMPANY = -1
        End Try
    End Function
    '***********************************************************************
    '*		Read		LOCK :  3 DELETE COMPANY WITH WHERE LOCK	   		*
    '***********************************************************************
    Public Function DELETE_COMPANY(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        ' Deletes rows picked by an SQL tail written by the caller. With CondUse True, Condition
        ' is appended after the table name and must carry its own WHERE keyword. With CondUse
        ' False, the statement has no WHERE clause and removes every row in the table.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Dim Deleteintercount As Integer

        Try
            If CondUse Then
                SQLStr = " DELETE FROM LANDENIX.GALVORIA.DBO.T_COMPANY " & Condition
            Else
                SQLStr = " DELETE FROM LANDENIX.GALVORIA.DBO.T_COMPANY "
            End If
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            ' Returns the number of rows removed, e.g. 3 for a condition that matches three
            ' companies; errors end in the -1 path below.
            Deleteintercount = MyCommand.ExecuteNonQuery()
            DELETE_COMPANY = Deleteintercount
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "DELETE_COMPANY")
            DELETE_COMPANY = -1
        End Try
    End Function
    '***********************************************************************
    '*		LOCK :  3 Init COMPANY   												*
    '***********************************************************************
    Public Sub CLEAR_COMPANY()
        ' Sets all seventeen fields to empty strings rather than Nothing, so callers can compare
        ' with "" or call string methods without a null check. This is the state a failed search
        ' leaves and the base that MOVE_COMPANY fills over.
        Try
            D_COMPANY.SJCODE = ""
            D_COMPANY.GNAME = ""
            D_COMPANY.ENAME = ""
            D_COMPANY.PNAME = ""
            D_COMPANY.JOBNO = ""
            D_COMPANY.UPTAE = ""
            D_COMPANY.JONGM = ""
            D_COMPANY.PAYNO = ""
            D_COMPANY.ZIPNO = ""
            D_COMPANY.ADDR = ""
            D_COMPANY.TEL = ""
            D_COMPANY.FAX = ""
            D_COMPANY.EMAIL = ""
            D_COMPANY.LOGID = ""
            D_COMPANY.PASWD = ""
            D_COMPANY.REMK = ""
            D_COMPANY.SET_TEMP = ""
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "CLEAR_COMPANY")
        End Try
    End Sub
    '***********************************************************************
    '*		LOCK :  3 Null을 Zero로 바꾼다 		             	    		*
    '***********************************************************************
    Private Sub NULL_ZERO(ByRef xCOMPANY As T_COMPANY_AREA)
        ' Trims every field of the record passed ByRef, then replaces each field left empty with a
        ' single space. Example: "  ABC " becomes "ABC", while "   " trims to "" and then becomes
        ' " ". A Nothing field also ends as " ", because Trim returns an empty string for Nothing.
        ' Blank values therefore reach the table as " ", not "0" as the name might suggest.
        Try
            xCOMPANY.SJCODE = Trim(xCOMPANY.SJCODE)
            xCOMPANY.GNAME = Trim(xCOMPANY.GNAME)
            xCOMPANY.ENAME = Trim(xCOMPANY.ENAME)
            xCOMPANY.PNAME = Trim(xCOMPANY.PNAME)
            xCOMPANY.JOBNO = Trim(xCOMPANY.JOBNO)
            xCOMPANY.UPTAE = Trim(xCOMPANY.UPTAE)
            xCOMPANY.JONGM = Trim(xCOMPANY.JONGM)
            xCOMPANY.PAYNO = Trim(xCOMPANY.PAYNO)
            xCOMPANY.ZIPNO = Trim(xCOMPANY.ZIPNO)
            xCOMPANY.ADDR = Trim(xCOMPANY.ADDR)
            xCOMPANY.TEL = Trim(xCOMPANY.TEL)
            xCOMPANY.FAX = Trim(xCOMPANY.FAX)
            xCOMPANY.EMAIL = Trim(xCOMPANY.EMAIL)
            xCOMPANY.LOGID = Trim(xCOMPANY.LOGID)
            xCOMPANY.PASWD = Trim(xCOMPANY.PASWD)
            xCOMPANY.REMK = Trim(xCOMPANY.REMK)
            xCOMPANY.SET_TEMP = Trim(xCOMPANY.SET_TEMP)

            ' Each test runs after all fields were trimmed, so a value made only of spaces is
            ' caught here along with a true empty string.
            If Trim(xCOMPANY.SJCODE) = "" Then
                xCOMPANY.SJCODE = Space(1)
            End If
            If Trim(xCOMPANY.GNAME) = "" Then
                xCOMPANY.GNAME = Space(1)
            End If
            If Trim(xCOMPANY.ENAME) = "" Then
                xCOMPANY.ENAME = Space(1)
            End If
            If Trim(xCOMPANY.PNAME) = "" Then
                xCOMPANY.PNAME = Space(1)
            End If
            If Trim(xCOMPANY.JOBNO) = "" Then
                xCOMPANY.JOBNO = Space(1)
            End If
            If Trim(xCOMPANY.UPTAE) = "" Then
                xCOMPANY.UPTAE = Space(1)
            End If
            If Trim(xCOMPANY.JONGM) = "" Then
                xCOMPANY.JONGM = Space(1)
            End If
            If Trim(xCOMPANY.PAYNO) = "" Then
                xCOMPANY.PAYNO = Space(1)
            End If
            If Trim(xCOMPANY.ZIPNO) = "" Then
                xCOMPANY.ZIPNO = Space(1)
            End If
            If Trim(xCOMPANY.ADDR) = "" Then
                xCOMPANY.ADDR = Space(1)
            End If
            If Trim(xCOMPANY.TEL) = "" Then
                xCOMPANY.TEL = Space(1)
            End If
            If Trim(xCOMPANY.FAX) = "" Then
                xCOMPANY.FAX = Space(1)
            End If
            If Trim(xCOMPANY.EMAIL) = "" Then
                xCOMPANY.EMAIL = Space(1)
            End If
            If Trim(xCOMPANY.LOGID) = "" Then
                xCOMPANY.LOGID = Space(1)
            End If
            If Trim(xCOMPANY.PASWD) = "" Then
                xCOMPANY.PASWD = Space(1)
            End If
            If Trim(xCOMPANY.REMK) = "" Then
                xCOMPANY.REMK = Space(1)
            End If
            If Trim(xCOMPANY.SET_TEMP) = "" Then
                xCOMPANY.SET_TEMP = Space(1)
            End If
        Catch Excpt As Exception
            ' Errors are shown but not rethrown, so the calling write function goes on to send the
            ' record as it stands.
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub
    '***********************************************************************
    '*	 데이블에서 변수로 복사                   			            *
    '***********************************************************************
    Public Sub MOVE_COMPANY(ByVal drCOMPANY As SqlClient.SqlDataReader)
        ' Copies the row the reader is positioned on into D_COMPANY; the caller must already have
        ' called Read and closes the reader itself. Clearing first means a NULL column leaves an
        ' empty string, not a value from the previous company.
        Try
            Call CLEAR_COMPANY()
            ' Each column is fetched by name, so a result without one of these seventeen names
            ' raises an exception at that column. Trim also converts the value to a String under
            ' Option Strict Off, e.g. an int column holding 42 becomes "42".
            If Not IsDBNull(drCOMPANY.Item("SJCODE")) Then
                D_COMPANY.SJCODE = Trim(drCOMPANY.Item("SJCODE"))
            End If
            If Not IsDBNull(drCOMPANY.Item("GNAME")) Then
                D_COMPANY.GNAME = Trim(drCOMPANY.Item("GNAME"))
            End If
            If Not IsDBNull(drCOMPANY.Item("ENAME")) Then
                D_COMPANY.ENAME = Trim(drCOMPANY.Item("ENAME"))
            End If
            If Not IsDBNull(drCOMPANY.Item("PNAME")) Then
                D_COMPANY.PNAME = Trim(drCOMPANY.Item("PNAME"))
            End If
            If Not IsDBNull(drCOMPANY.Item("JOBNO")) Then
                D_COMPANY.JOBNO = Trim(drCOMPANY.Item("JOBNO"))
            End If
            If Not IsDBNull(drCOMPANY.Item("UPTAE")) Then
                D_COMPANY.UPTAE = Trim(drCOMPANY.Item("UPTAE"))
            End If
            If Not IsDBNull(drCOMPANY.Item("JONGM")) Then
                D_COMPANY.JONGM = Trim(drCOMPANY.Item("JONGM"))
            End If
            If Not IsDBNull(drCOMPANY.Item("PAYNO")) Then
                D_COMPANY.PAYNO = Trim(drCOMPANY.Item("PAYNO"))
            End If
            If Not IsDBNull(drCOMPANY.Item("ZIPNO")) Then
                D_COMPANY.ZIPNO = Trim(drCOMPANY.Item("ZIPNO"))
            End If
            If Not IsDBNull(drCOMPANY.Item("ADDR")) Then
                D_COMPANY.ADDR = Trim(drCOMPANY.Item("ADDR"))
            End If
            If Not IsDBNull(drCOMPANY.Item("TEL")) Then
                D_COMPANY.TEL = Trim(drCOMPANY.Item("TEL"))
            End If
            If Not IsDBNull(drCOMPANY.Item("FAX")) Then
                D_COMPANY.FAX = Trim(drCOMPANY.Item("FAX"))
            End If
            If Not IsDBNull(drCOMPANY.Item("EMAIL")) Then
                D_COMPANY.EMAIL = Trim(drCOMPANY.Item("EMAIL"))
            End If
            If Not IsDBNull(drCOMPANY.Item("LOGID")) Then
                D_COMPANY.LOGID = Trim(drCOMPANY.Item("LOGID"))
            End If
            If Not IsDBNull(drCOMPANY.Item("PASWD")) Then
                D_COMPANY.PASWD = Trim(drCOMPANY.Item("PASWD"))
            End If
            If Not IsDBNull(drCOMPANY.Item("REMK")) Then
                D_COMPANY.REMK = Trim(drCOMPANY.Item("REMK"))
            End If
            If Not IsDBNull(drCOMPANY.Item("SET_TEMP")) Then
                D_COMPANY.SET_TEMP = Trim(drCOMPANY.Item("SET_TEMP"))
            End If
        Catch Excpt As Exception
            ' The error is shown without a title and is not rethrown. Columns copied before the
            ' failing one keep their values, the rest stay empty, and SEARCH_COMPANY still returns
            ' True.
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, )
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same mapping as the reader version to a DataRow the caller already holds: it
    ''' clears D_COMPANY first, leaves DBNull columns as empty strings and trims each value.
    ''' </summary>
    Public Sub MOVE_COMPANY(ByVal rCOMPANY As DataRow)
        Try
            Call CLEAR_COMPANY()
            If Not IsDBNull(rCOMPANY.Item("SJCODE")) Then
                D_COMPANY.SJCODE = Trim(rCOMPANY.Item("SJCODE"))
            End If
            If Not IsDBNull(rCOMPANY.Item("GNAME")) Then
                D_COMPANY.GNAME = Trim(rCOMPANY.Item("GNAME"))
            End If
            If Not IsDBNull(rCOMPANY.Item("ENAME")) Then
                D_COMPANY.ENAME = Trim(rCOMPANY.Item("ENAME"))
            End If
            If Not IsDBNull(rCOMPANY.Item("PNAME")) Then
                D_COMPANY.PNAME = Trim(rCOMPANY.Item("PNAME"))
            End If
            If Not IsDBNull(rCOMPANY.Item("JOBNO")) Then
                D_COMPANY.JOBNO = Trim(rCOMPANY.Item("JOBNO"))
            End If
            If Not IsDBNull(rCOMPANY.Item("UPTAE")) Then
                D_COMPANY.UPTAE = Trim(rCOMPANY.Item("UPTAE"))
            End If
            If Not IsDBNull(rCOMPANY.Item("JONGM")) Then
                D_COMPANY.JONGM = Trim(rCOMPANY.Item("JONGM"))
            End If
            If Not IsDBNull(rCOMPANY.Item("PAYNO")) Then
                D_COMPANY.PAYNO = Trim(rCOMPANY.Item("PAYNO"))
            End If
            If Not IsDBNull(rCOMPANY.Item("ZIPNO")) Then
                D_COMPANY.ZIPNO = Trim(rCOMPANY.Item("ZIPNO"))
            End If
            If Not IsDBNull(rCOMPANY.Item("ADDR")) Then
                D_COMPANY.ADDR = Trim(rCOMPANY.Item("ADDR"))
            End If
            If Not IsDBNull(rCOMPANY.Item("TEL")) Then
                D_COMPANY.TEL = Trim(rCOMPANY.Item("TEL"))
            End If
            If Not IsDBNull(rCOMPANY.Item("FAX")) Then
                D_COMPANY.FAX = Trim(rCOMPANY.Item("FAX"))
            End If
            If Not IsDBNull(rCOMPANY.Item("EMAIL")) Then
                D_COMPANY.EMAIL = Trim(rCOMPANY.Item("EMAIL"))
            End If
            If Not IsDBNull(rCOMPANY.Item("LOGID")) Then
                D_COMPANY.LOGID = Trim(rCOMPANY.Item("LOGID"))
            End If
            If Not IsDBNull(rCOMPANY.Item("PASWD")) Then
                D_COMPANY.PASWD = Trim(rCOMPANY.Item("PASWD"))
            End If
            If Not IsDBNull(rCOMPANY.Item("REMK")) Then
                D_COMPANY.REMK = Trim(rCOMPANY.Item("REMK"))
            End If
            If Not IsDBNull(rCOMPANY.Item("SET_TEMP")) Then
                D_COMPANY.SET_TEMP = Trim(rCOMPANY.Item("SET_TEMP"))
            End If
        Catch Excpt As Exception
            ' A column name missing from the row's table raises an exception inside Item, which
            ' ends here; fields copied before that point keep their values.
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "MOVE_COMPANY")
        End Try
    End Sub
    '***********************************************************************
    '*		LOCK :  3 해당화일의  레코드수를 구한다                  		*
    '***********************************************************************
    Public Function COUNT_COMPANY(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        ' Counts rows in T_COMPANY: all of them when CondUse is False, otherwise those matching
        ' Condition. Condition is appended after the table name and must start with WHERE. Returns
        ' -1 after a message box on error.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Try
            If CondUse Then
                ' COUNT(*) gives 0 rather than NULL when nothing matches, so a condition that
                ' matches no company returns 0 here.
                SQLStr = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_COMPANY " & Condition
            Else
                SQLStr = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_COMPANY "
            End If
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            ' ExecuteScalar runs once for this test and again for the returned value, so the
            ' statement reaches the server twice per call.
            If IsDBNull(MyCommand.ExecuteScalar) Then
                Return -1
            Else
                Return MyCommand.ExecuteScalar
            End If
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "COUNT_COMPANY")
            Return -1
        End Try
    End Function
    '***********************************************************************
    '*		LOCK :  3 해당화일의  필드값 MAX값를 구한다 	                *
    '***********************************************************************
    Public Function MAX_COMPANY(ByVal Field As String, Optional ByVal Condition As String = "")
        ' Returns the largest value of the named column as an Object, since no return type is
        ' declared. Field is placed into the SQL text as written, so it must be a valid column
        ' name or expression, and a given Condition must start with WHERE. When no row matches,
        ' MAX gives NULL and ISNULL substitutes '0', converted to the column's type, e.g. 0 for an
        ' int column. Errors are rethrown after the message box.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Try
            SQLStr = " SELECT ISNULL(MAX(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_COMPANY " & Condition
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            If IsDBNull(MyCommand.ExecuteScalar) Then
                Return "0"
            Else
                Return MyCommand.ExecuteScalar
            End If
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "MAX_COMPANY")
            Throw
        End Try
    End Function
    '***********************************************************************
    '*		LOCK :  3 해당화일의  필드값 MIN값를 구한다 	                *
    '***********************************************************************
    Public Function MIN_COMPANY(ByVal Field As String, Optional ByVal Condition As String = "")
        ' Mirrors MAX_COMPANY using MIN, except that on error it returns "0" after the message box
        ' instead of rethrowing, so "0" can mean either a real minimum or a failure.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Try
            SQLStr = " SELECT ISNULL(MIN(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_COMPANY " & Condition
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            If IsDBNull(MyCommand.ExecuteScalar) Then
                Return "0"
            Else
                Return MyCommand.ExecuteScalar
            End If
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "MIN_COMPANY")
            Return "0"
        End Try
    End Function
    '***********************************************************************
    '*		LOCK :  3 해당화일의  필드값 SUM값를 구한다 	                *
    '***********************************************************************
    Public Function SUM_COMPANY(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        ' Sums the named column over the rows chosen by Condition and returns the result as an
        ' Integer; no matching rows give NULL, which ISNULL turns into 0.
        Dim SQLStr As String
        Dim MyCommand As SqlClient.SqlCommand
        Try
            SQLStr = " SELECT ISNULL(SUM(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_COMPANY " & Condition
            MyCommand = New SqlClient.SqlCommand(SQLStr, cn)
            If IsDBNull(MyCommand.ExecuteScalar) Then
                Return 0
            Else
                ' The Object result is converted to Integer here under Option Strict Off. A
                ' fractional sum is rounded to the nearest even integer at .5, so 2.5 becomes 2
                ' and 3.5 becomes 4. A sum outside the Integer range throws, and the catch below
                ' returns 0.
                Return MyCommand.ExecuteScalar
            End If
        Catch Excpt As Exception
            MsgBox(Excpt.Message, MsgBoxStyle.OkOnly, "SUM_COMPANY")
            Return 0
        End Try
    End Function
End Module
