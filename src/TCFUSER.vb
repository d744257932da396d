Option Strict Off
Option Explicit On


Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

''' <summary>
''' Module holding one shared record buffer, D_TCFUSER, and the routines that read and write the
''' TCFUSER table over the shared connection cn. Searches and MOVE_TCFUSER fill the buffer, while
''' insert, update and delete take a record passed by value and return a row count, or -1 after
''' showing the error in a message box.
''' </summary>
Module TCFUSER
    ''' <summary>
    ''' One String per TCFUSER column read by MOVE_TCFUSER, dates included, so dates and codes are
    ''' carried as text.
    ''' </summary>
    Structure TCFUSER_AREA
        Dim emp_code As String
        Dim password As String
        Dim emp_kname As String
        Dim team_code As String
        Dim GRPCD As String
        Dim use_ox As String
        Dim TEL_NO As String
        Dim Day_gubun As String
        Dim work_gubn As String
        Dim out_date As String
        Dim Grade As String
        Dim UP_PRIV As String
        Dim Lang_Chk As String
        Dim TEAM As String
        Dim ins_scode As String
        Dim ins_date As String
        Dim up_scode As String
        Dim up_date As String
    End Structure

    ''' <summary>
    ''' Shared buffer that every SEARCH_TCFUSER and MOVE_TCFUSER call overwrites and CLEAR_TCFUSER
    ''' blanks, so callers must read it right after a search returns True, before the next search
    ''' replaces it.
    ''' </summary>
    Public D_TCFUSER As TCFUSER_AREA

    ''' <summary>
    ''' Looks up one user by emp_code as a bound parameter. It returns True with D_TCFUSER filled
    ''' from the first row, or False with D_TCFUSER blanked when nothing matches. On an exception it
    ''' shows the message and returns False, leaving the buffer in whatever state it had reached.
    ''' </summary>
    Function SEARCH_TCFUSER(ByVal emp_code As String) As Boolean
        Try
            Dim strSQL As String

            strSQL = " SELECT * FROM TCFUSER " & vbCrLf
            strSQL = strSQL & " WHERE emp_code		 = @emp_code " & vbCrLf

            Dim cmd As New SqlCommand(strSQL, cn)
            ' Appending "" turns a Nothing argument into an empty string, so AddWithValue gets a
            ' real value. The code is sent as given and is not trimmed here.
            cmd.Parameters.AddWithValue("@emp_code", emp_code & "")
            Using rd As SqlDataReader = cmd.ExecuteReader()

            ' HasRows is tested before Read, so an empty result blanks the buffer instead of
            ' letting MOVE_TCFUSER read a row that does not exist.
            If rd.HasRows = False Then
                Call CLEAR_TCFUSER()

                rd.Close()

                SEARCH_TCFUSER = False
                Exit Function
            End If

            ' Only the first row is read; if several rows share the emp_code, the rest are
            ' ignored.
            rd.Read()

            Call MOVE_TCFUSER(rd)

            rd.Close()

            SEARCH_TCFUSER = True
            End Using

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "SEARCH_TCFUSER")
            SEARCH_TCFUSER = False
        End Try
    End Function

    ''' <summary>
    ''' Condition is appended verbatim after the table name, so it must carry its own keyword, e.g.
    ''' SEARCH_TCFUSER(True, " WHERE team_code = 'A1'"). With CondUse False, Condition is ignored,
    ''' every row is selected and only the first one returned is loaded into D_TCFUSER. A String
    ''' first argument picks the emp_code overload instead.
    ''' </summary>
    Function SEARCH_TCFUSER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim strSQL As String

            ' Condition becomes part of the SQL text, not a parameter, so any literals in it must
            ' be quoted by the caller.
            If CondUse Then strSQL = " SELECT * FROM TCFUSER " & Condition Else strSQL = " SELECT * FROM TCFUSER "

            Dim cmd As New SqlCommand(strSQL, cn)
            Using rd As SqlDataReader = cmd.ExecuteReader()

            If rd.HasRows = False Then
                Call CLEAR_TCFUSER()

                rd.Close()

                SEARCH_TCFUSER = False
                Exit Function
            End If

            rd.Read()

            Call MOVE_TCFUSER(rd)

            rd.Close()

            SEARCH_TCFUSER = True
            End Using

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "SEARCH_TCFUSER")
            SEARCH_TCFUSER = False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row built from a copy of the record and returns the rows affected (1 on success)
    ''' or -1 after showing the error. Day_gubun, up_scode and up_date are not inserted. ins_scode
    ''' comes from Pub.SAN rather than the record, and ins_date comes from the server clock.
    ''' </summary>
    Function INSERTCFUSER(ByVal zTCFUSER As TCFUSER_AREA) As Integer
        Try
            ' zTCFUSER is passed ByVal, so NULL_ZERO changes only this copy; blank fields are
            ' therefore stored as a single space and the caller's record stays untouched.
            Call NULL_ZERO(zTCFUSER)

            Dim strSQL As String

            strSQL = " INSERT INTO TCFUSER " & vbCrLf
            strSQL = strSQL & " ( " & vbCrLf
            strSQL = strSQL & " emp_code," & vbCrLf
            strSQL = strSQL & " password," & vbCrLf
            strSQL = strSQL & " emp_kname," & vbCrLf
            strSQL = strSQL & " team_code," & vbCrLf
            strSQL = strSQL & " GRPCD," & vbCrLf
            strSQL = strSQL & " use_ox, " & vbCrLf
            strSQL = strSQL & " TEL_NO, " & vbCrLf
            strSQL = strSQL & " work_gubn, " & vbCrLf
            strSQL = strSQL & " out_date, " & vbCrLf
            strSQL = strSQL & " Grade, " & vbCrLf
            strSQL = strSQL & " UP_PRIV, " & vbCrLf
            strSQL = strSQL & " Lang_Chk, " & vbCrLf
            strSQL = strSQL & " TEAM, " & vbCrLf
            strSQL = strSQL & " ins_scode, " & vbCrLf
            strSQL = strSQL & " ins_date " & vbCrLf
            strSQL = strSQL & " ) VALUES ( " & vbCrLf
            strSQL = strSQL & "  @emp_code, " & vbCrLf
            strSQL = strSQL & "  @password, " & vbCrLf
            strSQL = strSQL & "  @emp_kname, " & vbCrLf
            strSQL = strSQL & "   @team_code , " & vbCrLf
            strSQL = strSQL & "   @GRPCD , " & vbCrLf
            strSQL = strSQL & "  @use_ox,  " & vbCrLf
            strSQL = strSQL & "  @TEL_NO,  " & vbCrLf
            strSQL = strSQL & "  @work_gubn,  " & vbCrLf
            strSQL = strSQL & "  @out_date,  " & vbCrLf
            strSQL = strSQL & "  @Grade,  " & vbCrLf
            strSQL = strSQL & "  @UP_PRIV,  " & vbCrLf
            strSQL = strSQL & "  @Lang_Chk,  " & vbCrLf
            strSQL = strSQL & "  @TEAM,  " & vbCrLf
            ' @SAN supplies the ins_scode column from Pub.SAN; the ins_scode field of the record
            ' is never used.
            strSQL = strSQL & "  @SAN, "
            ' The ins_date value is an expression around GETDATE(), evaluated by SQL Server at
            ' execution, so it follows the server clock, not the client's.
            strSQL = strSQL & "   " & "'" & "'" & " + GETDATE() + " & "''" & "  "
            strSQL = strSQL & " ) "

            Dim cmd As New SqlCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@emp_code", zTCFUSER.emp_code & "")
            cmd.Parameters.AddWithValue("@password", zTCFUSER.password & "")
            cmd.Parameters.AddWithValue("@emp_kname", zTCFUSER.emp_kname & "")
            cmd.Parameters.AddWithValue("@team_code", zTCFUSER.team_code & "")
            cmd.Parameters.AddWithValue("@GRPCD", zTCFUSER.GRPCD & "")
            cmd.Parameters.AddWithValue("@use_ox", zTCFUSER.use_ox & "")
            cmd.Parameters.AddWithValue("@TEL_NO", zTCFUSER.TEL_NO & "")
            cmd.Parameters.AddWithValue("@work_gubn", zTCFUSER.work_gubn & "")
            cmd.Parameters.AddWithValue("@out_date", zTCFUSER.out_date & "")
            cmd.Parameters.AddWithValue("@Grade", zTCFUSER.Grade & "")
            cmd.Parameters.AddWithValue("@UP_PRIV", zTCFUSER.UP_PRIV & "")
            cmd.Parameters.AddWithValue("@Lang_Chk", zTCFUSER.Lang_Chk & "")
            cmd.Parameters.AddWithValue("@TEAM", zTCFUSER.TEAM & "")
            cmd.Parameters.AddWithValue("@SAN", Pub.SAN & "")
            ' ExecuteNonQuery returns the number of rows inserted, which becomes the function
            ' result.
            INSERTCFUSER = cmd.ExecuteNonQuery()

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "INSERTCFUSER")
            INSERTCFUSER = -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every editable column of the row whose emp_code matches, including Day_gubun, which
    ''' the insert omits. It returns the rows affected: 0 when no emp_code matches, -1 on error.
    ''' Because NULL_ZERO turns blanks into a single space, a field left empty overwrites the stored
    ''' value with ' '. Pass a fully loaded record, such as D_TCFUSER after a search with only the
    ''' wanted fields changed.
    ''' </summary>
    Function UPDATE_TCFUSER(ByVal zTCFUSER As TCFUSER_AREA) As Integer
        Try
            Call NULL_ZERO(zTCFUSER)

            Dim strSQL As String

            strSQL = " UPDATE TCFUSER SET " & vbCrLf
            strSQL = strSQL & "   password			 = @password, " & vbCrLf
            strSQL = strSQL & "   emp_kname		 = @emp_kname, " & vbCrLf
            strSQL = strSQL & "   team_code		 = @team_code, " & vbCrLf
            strSQL = strSQL & "   GRPCD		 = @GRPCD, " & vbCrLf
            strSQL = strSQL & "   use_ox		 = @use_ox, " & vbCrLf
            strSQL = strSQL & "   TEL_NO		 = @TEL_NO, " & vbCrLf
            strSQL = strSQL & "   Day_gubun		 = @Day_gubun, " & vbCrLf
            strSQL = strSQL & "   work_gubn	 = @work_gubn, " & vbCrLf
            strSQL = strSQL & "   out_date	 = @out_date, " & vbCrLf
            strSQL = strSQL & "   Grade	 = @Grade, " & vbCrLf
            strSQL = strSQL & "   UP_PRIV	 = @UP_PRIV, " & vbCrLf
            strSQL = strSQL & "   Lang_Chk	 = @Lang_Chk, " & vbCrLf
            strSQL = strSQL & "   TEAM	 = @TEAM, " & vbCrLf
            ' The editor stamp comes from Pub.SAN and the time from the server's GETDATE(); the
            ' up_scode and up_date fields of the record are not read.
            strSQL = strSQL & "   up_scode	 = @SAN, " & vbCrLf
            ' The leading space of the WHERE fragment keeps it separate from this expression,
            ' since no line break is appended here.
            strSQL = strSQL & "   up_date	 = " & "'" & "'" & " + GETDATE() + " & "''" & "  "
            strSQL = strSQL & " WHERE emp_code		 = @emp_code " & vbCrLf

            Dim cmd As New SqlCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@password", zTCFUSER.password & "")
            cmd.Parameters.AddWithValue("@emp_kname", zTCFUSER.emp_kname & "")
            cmd.Parameters.AddWithValue("@team_code", zTCFUSER.team_code & "")
            cmd.Parameters.AddWithValue("@GRPCD", zTCFUSER.GRPCD & "")
            cmd.Parameters.AddWithValue("@use_ox", zTCFUSER.use_ox & "")
            cmd.Parameters.AddWithValue("@TEL_NO", zTCFUSER.TEL_NO & "")
            cmd.Parameters.AddWithValue("@Day_gubun", zTCFUSER.Day_gubun & "")
            cmd.Parameters.AddWithValue("@work_gubn", zTCFUSER.work_gubn & "")
            cmd.Parameters.AddWithValue("@out_date", zTCFUSER.out_date & "")
            cmd.Parameters.AddWithValue("@Grade", zTCFUSER.Grade & "")
            cmd.Parameters.AddWithValue("@UP_PRIV", zTCFUSER.UP_PRIV & "")
            cmd.Parameters.AddWithValue("@Lang_Chk", zTCFUSER.Lang_Chk & "")
            cmd.Parameters.AddWithValue("@TEAM", zTCFUSER.TEAM & "")
            cmd.Parameters.AddWithValue("@SAN", Pub.SAN & "")
            ' SqlClient binds parameters by name, so adding @emp_code last has no effect on which
            ' value fills which placeholder.
            cmd.Parameters.AddWithValue("@emp_code", zTCFUSER.emp_code & "")
            UPDATE_TCFUSER = cmd.ExecuteNonQuery()

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "UPDATE_TCFUSER")
            UPDATE_TCFUSER = -1
        End Try
    End Function

    ''' <summary>
    ''' Sets GRPCD_MENU on the rows whose SANO matches; neither column is a field of TCFUSER_AREA.
    ''' With Option Strict Off the untyped arguments arrive as Object. The result is the rows
    ''' affected, or -1 after a message box captioned "UPDATE_TCFUSER".
    ''' </summary>
    Function UPDATE_TCFUSER_GRPCD(ByVal SANO, ByVal GRPCD) As Integer
        Try
            Dim strSQL As String

            strSQL = " UPDATE TCFUSER SET " & vbCrLf
            strSQL = strSQL & "   GRPCD_MENU		 = @GRPCD " & vbCrLf
            strSQL = strSQL & " WHERE SANO		 = @SANO " & vbCrLf

            Dim cmd As New SqlCommand(strSQL, cn)
            ' Appending "" and then CStr turns Nothing into "" and a number into its text, so a
            ' SANO of 123 is sent as "123".
            cmd.Parameters.AddWithValue("@GRPCD", CStr(GRPCD & ""))
            cmd.Parameters.AddWithValue("@SANO", CStr(SANO & ""))
            UPDATE_TCFUSER_GRPCD = cmd.ExecuteNonQuery()

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "UPDATE_TCFUSER")
            UPDATE_TCFUSER_GRPCD = -1
        End Try
    End Function

    ''' <summary>
    ''' Only emp_code is read from the record, exactly as held and untrimmed, since NULL_ZERO is not
    ''' called. The result is the rows deleted, 0 when none match, or -1 after showing the error.
    ''' </summary>
    Function DELETE_TCFUSER(ByVal zTCFUSER As TCFUSER_AREA) As Integer
        Try
            Dim strSQL As String

            strSQL = " DELETE FROM TCFUSER " & vbCrLf
            strSQL = strSQL & " WHERE emp_code		 = @emp_code " & vbCrLf

            Dim cmd As New SqlCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@emp_code", zTCFUSER.emp_code & "")
            DELETE_TCFUSER = cmd.ExecuteNonQuery()

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "DELETE_TCFUSER")
            DELETE_TCFUSER = -1
        End Try
    End Function

    ''' <summary>
    ''' With CondUse False, Condition is ignored and every row of TCFUSER is deleted. Otherwise
    ''' Condition is appended verbatim, like the search overload, and the rows removed are returned.
    ''' </summary>
    Function DELETE_TCFUSER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim strSQL As String

            If CondUse Then strSQL = " DELETE FROM TCFUSER " & Condition Else strSQL = " DELETE FROM TCFUSER "

            Dim cmd As New SqlCommand(strSQL, cn)
            DELETE_TCFUSER = cmd.ExecuteNonQuery()

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "DELETE_TCFUSER")
            DELETE_TCFUSER = -1
        End Try
    End Function

    ''' <summary>
    ''' Sets every field of D_TCFUSER to an empty string. The searches call it on no match, and
    ''' MOVE_TCFUSER calls it first, so columns that are NULL end up as "" rather than keeping the
    ''' previous user's values.
    ''' </summary>
    Sub CLEAR_TCFUSER()
        Try
            D_TCFUSER.emp_code = ""
            D_TCFUSER.password = ""
            D_TCFUSER.emp_kname = ""
            D_TCFUSER.team_code = ""
            D_TCFUSER.GRPCD = ""
            D_TCFUSER.use_ox = ""
            D_TCFUSER.TEL_NO = ""
            D_TCFUSER.Day_gubun = ""
            D_TCFUSER.work_gubn = ""
            D_TCFUSER.out_date = ""
            D_TCFUSER.Grade = ""
            D_TCFUSER.UP_PRIV = ""
            D_TCFUSER.Lang_Chk = ""
            D_TCFUSER.TEAM = ""
            D_TCFUSER.ins_scode = ""
            D_TCFUSER.ins_date = ""
            D_TCFUSER.up_scode = ""
            D_TCFUSER.up_date = ""

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "CLEAR_TCFUSER")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises a record before insert or update. Each field is trimmed, then any empty field
    ''' becomes one space, so "  ab " becomes "ab" and "   " becomes " ". VB Trim returns "" for
    ''' Nothing, so a Nothing field also ends as " ".
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xTCFUSER As TCFUSER_AREA)
        Try
            xTCFUSER.emp_code = Trim(xTCFUSER.emp_code)
            xTCFUSER.password = Trim(xTCFUSER.password)
            xTCFUSER.emp_kname = Trim(xTCFUSER.emp_kname)
            xTCFUSER.team_code = Trim(xTCFUSER.team_code)
            xTCFUSER.GRPCD = Trim(xTCFUSER.GRPCD)
            xTCFUSER.use_ox = Trim(xTCFUSER.use_ox)
            xTCFUSER.TEL_NO = Trim(xTCFUSER.TEL_NO)
            xTCFUSER.Day_gubun = Trim(xTCFUSER.Day_gubun)
            xTCFUSER.work_gubn = Trim(xTCFUSER.work_gubn)
            xTCFUSER.out_date = Trim(xTCFUSER.out_date)
            xTCFUSER.Grade = Trim(xTCFUSER.Grade)
            xTCFUSER.UP_PRIV = Trim(xTCFUSER.UP_PRIV)
            xTCFUSER.Lang_Chk = Trim(xTCFUSER.Lang_Chk)
            xTCFUSER.TEAM = Trim(xTCFUSER.TEAM)
            xTCFUSER.ins_scode = Trim(xTCFUSER.ins_scode)
            xTCFUSER.ins_date = Trim(xTCFUSER.ins_date)
            xTCFUSER.up_scode = Trim(xTCFUSER.up_scode)
            xTCFUSER.up_date = Trim(xTCFUSER.up_date)

            If Trim(xTCFUSER.emp_code) = "" Then xTCFUSER.emp_code = Space(1)
            If Trim(xTCFUSER.password) = "" Then xTCFUSER.password = Space(1)
            If Trim(xTCFUSER.emp_kname) = "" Then xTCFUSER.emp_kname = Space(1)
            If Trim(xTCFUSER.team_code) = "" Then xTCFUSER.team_code = Space(1)
            If Trim(xTCFUSER.GRPCD) = "" Then xTCFUSER.GRPCD = Space(1)
            If Trim(xTCFUSER.use_ox) = "" Then xTCFUSER.use_ox = Space(1)
            If Trim(xTCFUSER.TEL_NO) = "" Then xTCFUSER.TEL_NO = Space(1)
            If Trim(xTCFUSER.Day_gubun) = "" Then xTCFUSER.Day_gubun = Space(1)
            If Trim(xTCFUSER.work_gubn) = "" Then xTCFUSER.work_gubn = Space(1)
            If Trim(xTCFUSER.out_date) = "" Then xTCFUSER.out_date = Space(1)
            If Trim(xTCFUSER.Grade) = "" Then xTCFUSER.Grade = Space(1)
            If Trim(xTCFUSER.UP_PRIV) = "" Then xTCFUSER.UP_PRIV = Space(1)
            If Trim(xTCFUSER.Lang_Chk) = "" Then xTCFUSER.Lang_Chk = Space(1)
            If Trim(xTCFUSER.TEAM) = "" Then xTCFUSER.TEAM = Space(1)
            If Trim(xTCFUSER.ins_scode) = "" Then xTCFUSER.ins_scode = Space(1)
            If Trim(xTCFUSER.ins_date) = "" Then xTCFUSER.ins_date = Space(1)
            If Trim(xTCFUSER.up_scode) = "" Then xTCFUSER.up_scode = Space(1)
            If Trim(xTCFUSER.up_date) = "" Then xTCFUSER.up_date = Space(1)

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current reader row into D_TCFUSER, so the caller must already have called Read.
    ''' After the clear, a DBNull column stays "", and any other value is converted to text and
    ''' trimmed. If a column is missing, the exception stops the copy and leaves the earlier fields
    ''' filled and the rest empty.
    ''' </summary>
    Public Sub MOVE_TCFUSER(ByVal drTCFUSER As System.Data.SqlClient.SqlDataReader)
        Try
            Call CLEAR_TCFUSER()

            If IsDBNull(drTCFUSER("emp_code")) = False Then D_TCFUSER.emp_code = Trim(CType(drTCFUSER("emp_code"), String))
            If IsDBNull(drTCFUSER("password")) = False Then D_TCFUSER.password = Trim(CType(drTCFUSER("password"), String))
            If IsDBNull(drTCFUSER("emp_kname")) = False Then D_TCFUSER.emp_kname = Trim(CType(drTCFUSER("emp_kname"), String))
            If IsDBNull(drTCFUSER("team_code")) = False Then D_TCFUSER.team_code = Trim(CType(drTCFUSER("team_code"), String))
            If IsDBNull(drTCFUSER("GRPCD")) = False Then D_TCFUSER.GRPCD = Trim(CType(drTCFUSER("GRPCD"), String))
            If IsDBNull(drTCFUSER("use_ox")) = False Then D_TCFUSER.use_ox = Trim(CType(drTCFUSER("use_ox"), String))
            If IsDBNull(drTCFUSER("TEL_NO")) = False Then D_TCFUSER.TEL_NO = Trim(CType(drTCFUSER("TEL_NO"), String))
            If IsDBNull(drTCFUSER("Day_gubun")) = False Then D_TCFUSER.Day_gubun = Trim(CType(drTCFUSER("Day_gubun"), String))
            If IsDBNull(drTCFUSER("work_gubn")) = False Then D_TCFUSER.work_gubn = Trim(CType(drTCFUSER("work_gubn"), String))
            If IsDBNull(drTCFUSER("out_date")) = False Then D_TCFUSER.out_date = Trim(CType(drTCFUSER("out_date"), String))
            If IsDBNull(drTCFUSER("Grade")) = False Then D_TCFUSER.Grade = Trim(CType(drTCFUSER("Grade"), String))
            If IsDBNull(drTCFUSER("UP_PRIV")) = False Then D_TCFUSER.UP_PRIV = Trim(CType(drTCFUSER("UP_PRIV"), String))
            If IsDBNull(drTCFUSER("Lang_Chk")) = False Then D_TCFUSER.Lang_Chk = Trim(CType(drTCFUSER("Lang_Chk"), String))
            If IsDBNull(drTCFUSER("TEAM")) = False Then D_TCFUSER.TEAM = Trim(CType(drTCFUSER("TEAM"), String))
            If IsDBNull(drTCFUSER("ins_scode")) = False Then D_TCFUSER.ins_scode = Trim(CType(drTCFUSER("ins_scode"), String))
            If IsDBNull(drTCFUSER("ins_date")) = False Then D_TCFUSER.ins_date = Trim(CType(drTCFUSER("ins_date"), String))
            If IsDBNull(drTCFUSER("up_scode")) = False Then D_TCFUSER.up_scode = Trim(CType(drTCFUSER("up_scode"), String))
            If IsDBNull(drTCFUSER("up_date")) = False Then D_TCFUSER.up_date = Trim(CType(drTCFUSER("up_date"), String))

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Same column-to-field mapping as the reader version, for a row taken from a DataTable instead
    ''' of an open reader.
    ''' </summary>
    Public Sub MOVE_TCFUSER(ByVal rCOMPETENCE As DataRow)
        Try
            Call CLEAR_TCFUSER()

            If IsDBNull(rCOMPETENCE("emp_code")) = False Then D_TCFUSER.emp_code = Trim(CType(rCOMPETENCE("emp_code"), String))
            If IsDBNull(rCOMPETENCE("password")) = False Then D_TCFUSER.password = Trim(CType(rCOMPETENCE("password"), String))
            If IsDBNull(rCOMPETENCE("emp_kname")) = False Then D_TCFUSER.emp_kname = Trim(CType(rCOMPETENCE("emp_kname"), String))
            If IsDBNull(rCOMPETENCE("team_code")) = False Then D_TCFUSER.team_code = Trim(CType(rCOMPETENCE("team_code"), String))
            If IsDBNull(rCOMPETENCE("GRPCD")) = False Then D_TCFUSER.GRPCD = Trim(CType(rCOMPETENCE("GRPCD"), String))
            If IsDBNull(rCOMPETENCE("use_ox")) = False Then D_TCFUSER.use_ox = Trim(CType(rCOMPETENCE("use_ox"), String))
            If IsDBNull(rCOMPETENCE("TEL_NO")) = False Then D_TCFUSER.TEL_NO = Trim(CType(rCOMPETENCE("TEL_NO"), String))
            If IsDBNull(rCOMPETENCE("Day_gubun")) = False Then D_TCFUSER.Day_gubun = Trim(CType(rCOMPETENCE("Day_gubun"), String))
            If IsDBNull(rCOMPETENCE("work_gubn")) = False Then D_TCFUSER.work_gubn = Trim(CType(rCOMPETENCE("work_gubn"), String))
            If IsDBNull(rCOMPETENCE("out_date")) = False Then D_TCFUSER.out_date = Trim(CType(rCOMPETENCE("out_date"), String))
            If IsDBNull(rCOMPETENCE("Grade")) = False Then D_TCFUSER.Grade = Trim(CType(rCOMPETENCE("Grade"), String))
            If IsDBNull(rCOMPETENCE("UP_PRIV")) = False Then D_TCFUSER.UP_PRIV = Trim(CType(rCOMPETENCE("UP_PRIV"), String))
            If IsDBNull(rCOMPETENCE("Lang_Chk")) = False Then D_TCFUSER.Lang_Chk = Trim(CType(rCOMPETENCE("Lang_Chk"), String))
            If IsDBNull(rCOMPETENCE("TEAM")) = False Then D_TCFUSER.TEAM = Trim(CType(rCOMPETENCE("TEAM"), String))
            If IsDBNull(rCOMPETENCE("ins_scode")) = False Then D_TCFUSER.ins_scode = Trim(CType(rCOMPETENCE("ins_scode"), String))
            If IsDBNull(rCOMPETENCE("ins_date")) = False Then D_TCFUSER.ins_date = Trim(CType(rCOMPETENCE("ins_date"), String))
            If IsDBNull(rCOMPETENCE("up_scode")) = False Then D_TCFUSER.up_scode = Trim(CType(rCOMPETENCE("up_scode"), String))
            If IsDBNull(rCOMPETENCE("up_date")) = False Then D_TCFUSER.up_date = Trim(CType(rCOMPETENCE("up_date"), String))

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "MOVE_TCFUSER")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows in TCFUSER, filtered by Condition when CondUse is True. ISNULL
    ''' keeps the scalar from being DBNull, so the -1 branch is reached in practice only through the
    ''' error path.
    ''' </summary>
    Public Function COUNTCFUSER(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim cmd As SqlCommand
            Dim strSQL As String

            If CondUse Then strSQL = " SELECT ISNULL(COUNT(*), 0) From TCFUSER " & Condition Else strSQL = " Select ISNULL(COUNT(*), 0) From TCFUSER "

            cmd = New SqlCommand(strSQL, cn)
            If IsDBNull(cmd.ExecuteScalar) Then
                COUNTCFUSER = -1
            Else
                COUNTCFUSER = CInt(cmd.ExecuteScalar)
            End If

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "COUNTCFUSER")
            COUNTCFUSER = -1
        End Try
    End Function

    ''' <summary>
    ''' Has no As clause, so it returns Object, typed by the column. Field is inserted into the SQL
    ''' as a column name or expression. ISNULL gives '0' when no row qualifies. For a text column
    ''' such as emp_code the maximum is compared as text, so "9" beats "10". On error it shows the
    ''' message and rethrows, unlike MIN_TCFUSER and SUM_TCFUSER.
    ''' </summary>
    Public Function MAX_TCFUSER(ByVal Field As String, Optional ByVal Condition As String = "")
        Try
            Dim cmd As SqlCommand
            Dim strSQL As String

            ' Condition follows the table name verbatim, so it must start with WHERE or another
            ' clause keyword.
            strSQL = " Select ISNULL(MAX(" & Field & "), '0') FROM TCFUSER " & Condition
            cmd = New SqlCommand(strSQL, cn)
            If IsDBNull(cmd.ExecuteScalar) Then
                MAX_TCFUSER = "0"
            Else
                MAX_TCFUSER = cmd.ExecuteScalar
            End If

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "MAX_TCFUSER")
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Mirror of MAX_TCFUSER with MIN. Here an error is shown and then swallowed, returning "0", so
    ''' callers cannot tell a failure from a real minimum of 0.
    ''' </summary>
    Public Function MIN_TCFUSER(ByVal Field As String, Optional ByVal Condition As String = "")
        Try
            Dim cmd As SqlCommand
            Dim strSQL As String

            strSQL = " SELECT ISNULL(MIN(" & Field & "), '0') FROM TCFUSER " & Condition
            cmd = New SqlCommand(strSQL, cn)
            If IsDBNull(cmd.ExecuteScalar) Then
                MIN_TCFUSER = "0"
            Else
                MIN_TCFUSER = cmd.ExecuteScalar
            End If

        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "MIN_TCFUSER")
            MIN_TCFUSER = "0"
        End Try
    End Function

    ''' <summary>
    ''' Sums Field over the rows selected by Condition and returns an Integer. CInt rounds a decimal
    ''' sum to even, so 2.5 becomes 2. No qualifying rows gives 0 through ISNULL. A server error,
    ''' such as summing a text column, also yields 0 after the message box.
    ''' </summary>
    Public Function SUM_TCFUSER(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Try
            Dim cmd As SqlCommand
            Dim strSQL As String

            strSQL = " SELECT ISNULL(SUM(" & Field & "), '0') FROM TCFUSER " & Condition
            cmd = New SqlCommand(strSQL, cn)
            If IsDBNull(cmd.ExecuteScalar) Then
                SUM_TCFUSER = 0
            Else
                ' CInt also throws when the sum exceeds the Integer range; the Catch below then
                ' turns that into 0.
                SUM_TCFUSER = CInt(cmd.ExecuteScalar)
            End If
        Catch e As Exception
            Dim msg As String
            msg = e.Message
            MsgBox(msg, MsgBoxStyle.OkOnly, "SUM_TCFUSER")
            SUM_TCFUSER = 0
        End Try
    End Function

End Module
