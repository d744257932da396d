Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

''' <summary>
''' Reads and writes rows of the T_PERSON table through SQL commands built on cn, carrying each row
''' as a structure of thirteen strings. The key search and the condition search load the first
''' matching row into the shared D_PERSON_GARRORIX buffer through MOVE_PERSON_GARRORIX. When nothing
''' matches they blank the buffer with CLEAR_PERSON_GARRORIX instead, so callers read the buffer
''' only after a True result. Insert and update normalize their own copy of the structure with
''' NULL_ZERO and bind every field as a parameter, and update and delete match rows on SJCODE and
''' SANO. The condition variants and the aggregate helpers append caller text directly to the SQL,
''' and every method catches its own exceptions and shows a message box; MAX_PERSON_GARRORIX alone
''' rethrows afterwards.
''' </summary>
Module T_PERSON_GARRORIX
	''' <summary>
	''' Holds one T_PERSON row as plain strings, with PRODDATE also carried as text; the field names
	''' match the column names used by the SQL and by MOVE_PERSON_GARRORIX.
	''' </summary>
	Public Structure T_PERSON_GARRORIX_AREA
		''' <summary>
		''' SJCODE and SANO together form the match key in the key search, the update and the
		''' delete, and the update never changes them.
		''' </summary>
		Dim SJCODE As String
		Dim SANO As String
		Dim SNAME As String
		Dim POTCD As String
		Dim CLSCD As String
		Dim XCHK As String
		Dim DCHK As String
		Dim TEAM As String
		Dim AREA As String
		Dim SIGN As String
		Dim HP As String
		Dim PRODDATE As String
		Dim REMK As String
	End Structure
	
	''' <summary>
	''' Single module-wide buffer: each successful search overwrites it with the latest row and each
	''' failed search blanks it, so callers must copy out any values they need before the next
	''' search.
	''' </summary>
	Public D_PERSON_GARRORIX As T_PERSON_GARRORIX_AREA

    ''' <summary>
    ''' Loads the first row whose SJCODE and SANO match, optionally also filtered by POTCD, into
    ''' D_PERSON_GARRORIX and returns True. It returns False after blanking the buffer when no row
    ''' matches, and False with the buffer untouched when the query throws.
    ''' </summary>
    Public Function SEARCH_PERSON_GARRORIX(ByVal SJCODE As String,
                   ByVal SANO As String, Optional ByVal POTCD As String = "") As Boolean
        Try
            Dim SQLc = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_PERSON "
            SQLc = SQLc & " WHERE SJCODE		 = @SJCODE "
            SQLc = SQLc & "   AND SANO		 = @SANO "
            ' An empty or Nothing POTCD (VB compares Nothing as equal to "") skips the filter, so
            ' the search matches on the two key fields alone; the same test gates the parameter
            ' below, keeping the SQL text and the parameter list in step.
            If POTCD <> "" Then
                SQLc = SQLc & "   AND POTCD		 = @POTCD "
            End If

            Dim cmdT = New SqlCommand(SQLc, cn)
            ' Nothing keys are bound as empty strings.
            cmdT.Parameters.AddWithValue("@SJCODE", If(SJCODE, ""))
            cmdT.Parameters.AddWithValue("@SANO", If(SANO, ""))
            If POTCD <> "" Then
                cmdT.Parameters.AddWithValue("@POTCD", POTCD)
            End If
            Using drPERSON_GARRORIX = cmdT.ExecuteReader()
            ' HasRows is checked before Read so that the no-match case can reset the buffer;
            ' otherwise a row left from an earlier search would still be visible.
            If Not drPERSON_GARRORIX.HasRows Then
                CLEAR_PERSON_GARRORIX()
                drPERSON_GARRORIX.Close()
                Return False
            End If
            ' Only the first row is read, so if several rows share the key (and POTCD), the rest
            ' are ignored.
            drPERSON_GARRORIX.Read()
            MOVE_PERSON_GARRORIX(drPERSON_GARRORIX)
            drPERSON_GARRORIX.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_PERSON_GARRORIX")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same load-first-row contract as the key search, but the WHERE clause and anything after it
    ''' come verbatim from Condition. Condition must therefore begin with its own keyword, for
    ''' example " WHERE SANO = '001' ORDER BY SNAME". With CondUse False, Condition is ignored and
    ''' the first row of the whole table is loaded; without an ORDER BY, the query does not fix
    ''' which row comes first.
    ''' </summary>
    Public Function SEARCH_PERSON_GARRORIX(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
        Try
            Dim SQLc As String
            If CondUse Then
                SQLc = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_PERSON " & Condition
            Else
                SQLc = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_PERSON "
            End If
            Dim cmdT = New SqlCommand(SQLc, cn)
            Using drPERSON_GARRORIX = cmdT.ExecuteReader()
            If Not drPERSON_GARRORIX.HasRows Then
                CLEAR_PERSON_GARRORIX()
                drPERSON_GARRORIX.Close()
                Return False
            End If
            drPERSON_GARRORIX.Read()
            MOVE_PERSON_GARRORIX(drPERSON_GARRORIX)
            drPERSON_GARRORIX.Close()
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_PERSON_GARRORIX")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row built from the given structure. It returns the row count from
    ''' ExecuteNonQuery, normally 1, or -1 when the command throws.
    ''' </summary>
    Public Function INSERT_PERSON(ByVal zPERSON_GARRORIX As T_PERSON_GARRORIX_AREA) As Integer
        Try
            ' The structure arrives ByVal, so NULL_ZERO works on this method's own copy and the
            ' caller's values stay untouched. Afterwards each field is trimmed and any empty one
            ' is a single space: "  AB " becomes "AB", while "   " or Nothing becomes " ".
            NULL_ZERO(zPERSON_GARRORIX)
            Dim SQLq As String
            SQLq = " INSERT INTO LANDENIX.GALVORIA.DBO.T_PERSON "
            SQLq = SQLq & " ( "
            SQLq = SQLq & " SJCODE,"
            SQLq = SQLq & " SANO,"
            SQLq = SQLq & " SNAME,"
            SQLq = SQLq & " POTCD,"
            SQLq = SQLq & " CLSCD,"
            SQLq = SQLq & " XCHK,"
            SQLq = SQLq & " DCHK,"
            SQLq = SQLq & " TEAM,"
            SQLq = SQLq & " AREA,"
            SQLq = SQLq & " SIGN,"
            SQLq = SQLq & " HP,"
            SQLq = SQLq & " PRODDATE,"
            SQLq = SQLq & " REMK "
            SQLq = SQLq & " ) VALUES ( "
            SQLq = SQLq & "  @SJCODE, "
            SQLq = SQLq & "  @SANO, "
            SQLq = SQLq & "  @SNAME, "
            SQLq = SQLq & "  @POTCD, "
            SQLq = SQLq & "  @CLSCD, "
            SQLq = SQLq & "  @XCHK, "
            SQLq = SQLq & "  @DCHK, "
            SQLq = SQLq & "  @TEAM, "
            SQLq = SQLq & "  @AREA, "
            SQLq = SQLq & "  @SIGN, "
            SQLq = SQLq & "  @HP, "
            SQLq = SQLq & "  @PRODDATE, "
            SQLq = SQLq & "  @REMK  "
            SQLq = SQLq & " ) "

            Dim cmdDB = New SqlCommand(SQLq, cn)
            cmdDB.Parameters.AddWithValue("@SJCODE", If(zPERSON_GARRORIX.SJCODE, ""))
            cmdDB.Parameters.AddWithValue("@SANO", If(zPERSON_GARRORIX.SANO, ""))
            cmdDB.Parameters.AddWithValue("@SNAME", If(zPERSON_GARRORIX.SNAME, ""))
            cmdDB.Parameters.AddWithValue("@POTCD", If(zPERSON_GARRORIX.POTCD, ""))
            cmdDB.Parameters.AddWithValue("@CLSCD", If(zPERSON_GARRORIX.CLSCD, ""))
            cmdDB.Parameters.AddWithValue("@XCHK", If(zPERSON_GARRORIX.XCHK, ""))
            cmdDB.Parameters.AddWithValue("@DCHK", If(zPERSON_GARRORIX.DCHK, ""))
            cmdDB.Parameters.AddWithValue("@TEAM", If(zPERSON_GARRORIX.TEAM, ""))
            cmdDB.Parameters.AddWithValue("@AREA", If(zPERSON_GARRORIX.AREA, ""))
            cmdDB.Parameters.AddWithValue("@SIGN", If(zPERSON_GARRORIX.SIGN, ""))
            cmdDB.Parameters.AddWithValue("@HP", If(zPERSON_GARRORIX.HP, ""))
            cmdDB.Parameters.AddWithValue("@PRODDATE", If(zPERSON_GARRORIX.PRODDATE, ""))
            cmdDB.Parameters.AddWithValue("@REMK", If(zPERSON_GARRORIX.REMK, ""))
            Return cmdDB.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_PERSON")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Overwrites every non-key column of the rows matching SJCODE and SANO and returns the
    ''' affected row count; 0 means no row had that key and -1 means the command threw. Blank inputs
    ''' are stored as a single space rather than left unchanged, because NULL_ZERO runs first.
    ''' </summary>
    Public Function UPDATE_PERSON_GARRORIX(ByVal zPERSON_GARRORIX As T_PERSON_GARRORIX_AREA) As Integer
        Try
            NULL_ZERO(zPERSON_GARRORIX)
            Dim SQLq As String
            SQLq = " UPDATE LANDENIX.GALVORIA.DBO.T_PERSON SET "
            SQLq = SQLq & "    SNAME      = @SNAME, "
            SQLq = SQLq & "    POTCD      = @POTCD, "
            SQLq = SQLq & "    CLSCD      = @CLSCD, "
            SQLq = SQLq & "    XCHK      = @XCHK, "
            SQLq = SQLq & "    DCHK      = @DCHK, "
            SQLq = SQLq & "    TEAM      = @TEAM, "
            SQLq = SQLq & "    AREA      = @AREA, "
            SQLq = SQLq & "    SIGN      = @SIGN, "
            SQLq = SQLq & "    HP      = @HP, "
            SQLq = SQLq & "    PRODDATE      = @PRODDATE, "
            SQLq = SQLq & "    REMK      = @REMK  "
            ' The keys are matched after NULL_ZERO trims them, so a key passed as " A1 " updates
            ' the row stored as "A1", and an empty key is matched as a single space.
            SQLq = SQLq & " WHERE SJCODE		 = @SJCODE "
            SQLq = SQLq & "   AND SANO		 = @SANO "
            Dim cmdDB = New SqlCommand(SQLq, cn)
            cmdDB.Parameters.AddWithValue("@SNAME", If(zPERSON_GARRORIX.SNAME, ""))
            cmdDB.Parameters.AddWithValue("@POTCD", If(zPERSON_GARRORIX.POTCD, ""))
            cmdDB.Parameters.AddWithValue("@CLSCD", If(zPERSON_GARRORIX.CLSCD, ""))
            cmdDB.Parameters.AddWithValue("@XCHK", If(zPERSON_GARRORIX.XCHK, ""))
            cmdDB.Parameters.AddWithValue("@DCHK", If(zPERSON_GARRORIX.DCHK, ""))
            cmdDB.Parameters.AddWithValue("@TEAM", If(zPERSON_GARRORIX.TEAM, ""))
            cmdDB.Parameters.AddWithValue("@AREA", If(zPERSON_GARRORIX.AREA, ""))
            cmdDB.Parameters.AddWithValue("@SIGN", If(zPERSON_GARRORIX.SIGN, ""))
            cmdDB.Parameters.AddWithValue("@HP", If(zPERSON_GARRORIX.HP, ""))
            cmdDB.Parameters.AddWithValue("@PRODDATE", If(zPERSON_GARRORIX.PRODDATE, ""))
            cmdDB.Parameters.AddWithValue("@REMK", If(zPERSON_GARRORIX.REMK, ""))
            ' The key parameters are added after the SET values; SqlClient binds parameters by
            ' name, so this order need not follow the SQL text.
            cmdDB.Parameters.AddWithValue("@SJCODE", If(zPERSON_GARRORIX.SJCODE, ""))
            cmdDB.Parameters.AddWithValue("@SANO", If(zPERSON_GARRORIX.SANO, ""))
            Return cmdDB.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_PERSON_GARRORIX")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Deletes the rows matching the structure's SJCODE and SANO and returns the number removed, or
    ''' -1 on an exception. Unlike insert and update, it does not call NULL_ZERO, so the keys are
    ''' bound exactly as given, with Nothing sent as an empty string rather than a single space.
    ''' </summary>
    Public Function DELETE_PERSON_GARRORIX(ByVal zPERSON_GARRORIX As T_PERSON_GARRORIX_AREA) As Integer
        Try
            Dim SQLq As String

            SQLq = " DELETE FROM LANDENIX.GALVORIA.DBO.T_PERSON "
            SQLq = SQLq & " WHERE SJCODE		 = @SJCODE "
            SQLq = SQLq & "   AND SANO		 = @SANO "
            Dim cmdDB = New SqlCommand(SQLq, cn)
            cmdDB.Parameters.AddWithValue("@SJCODE", If(zPERSON_GARRORIX.SJCODE, ""))
            cmdDB.Parameters.AddWithValue("@SANO", If(zPERSON_GARRORIX.SANO, ""))
            Return cmdDB.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_PERSON_GARRORIX")
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Runs a DELETE with Condition appended verbatim and returns the number of rows removed, or -1
    ''' on an exception. With CondUse False the statement has no WHERE clause and removes every row
    ''' in T_PERSON.
    ''' </summary>
    Public Function DELETE_PERSON_GARRORIX(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim SQLq As String
            If CondUse Then
                SQLq = " DELETE FROM LANDENIX.GALVORIA.DBO.T_PERSON " & Condition
            Else
                SQLq = " DELETE FROM LANDENIX.GALVORIA.DBO.T_PERSON "
            End If
            Dim cmdDB = New SqlCommand(SQLq, cn)
            Return cmdDB.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_PERSON_GARRORIX")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Resets every field of the shared buffer to an empty string, not a space;
    ''' MOVE_PERSON_GARRORIX relies on this so that any DBNull column it skips reads as empty.
    ''' </summary>
    Public Sub CLEAR_PERSON_GARRORIX()
        Try
            D_PERSON_GARRORIX.SJCODE = ""
            D_PERSON_GARRORIX.SANO = ""
            D_PERSON_GARRORIX.SNAME = ""
            D_PERSON_GARRORIX.POTCD = ""
            D_PERSON_GARRORIX.CLSCD = ""
            D_PERSON_GARRORIX.XCHK = ""
            D_PERSON_GARRORIX.DCHK = ""
            D_PERSON_GARRORIX.TEAM = ""
            D_PERSON_GARRORIX.AREA = ""
            D_PERSON_GARRORIX.SIGN = ""
            D_PERSON_GARRORIX.HP = ""
            D_PERSON_GARRORIX.PRODDATE = ""
            D_PERSON_GARRORIX.REMK = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_PERSON_GARRORIX")
        End Try
    End Sub

    ''' <summary>
    ''' Normalizes a structure before it is written: it trims each field, then replaces any field
    ''' left empty with one space, so no column is written as an empty string. Trim returns an empty
    ''' string for Nothing, which is why a field that was never set also ends up as a space.
    ''' </summary>
    Private Sub NULL_ZERO(ByRef xPERSON_GARRORIX As T_PERSON_GARRORIX_AREA)
        Try
            xPERSON_GARRORIX.SJCODE = Trim(xPERSON_GARRORIX.SJCODE)
            xPERSON_GARRORIX.SANO = Trim(xPERSON_GARRORIX.SANO)
            xPERSON_GARRORIX.SNAME = Trim(xPERSON_GARRORIX.SNAME)
            xPERSON_GARRORIX.POTCD = Trim(xPERSON_GARRORIX.POTCD)
            xPERSON_GARRORIX.CLSCD = Trim(xPERSON_GARRORIX.CLSCD)
            xPERSON_GARRORIX.XCHK = Trim(xPERSON_GARRORIX.XCHK)
            xPERSON_GARRORIX.DCHK = Trim(xPERSON_GARRORIX.DCHK)
            xPERSON_GARRORIX.TEAM = Trim(xPERSON_GARRORIX.TEAM)
            xPERSON_GARRORIX.AREA = Trim(xPERSON_GARRORIX.AREA)
            xPERSON_GARRORIX.SIGN = Trim(xPERSON_GARRORIX.SIGN)
            xPERSON_GARRORIX.HP = Trim(xPERSON_GARRORIX.HP)
            xPERSON_GARRORIX.PRODDATE = Trim(xPERSON_GARRORIX.PRODDATE)
            xPERSON_GARRORIX.REMK = Trim(xPERSON_GARRORIX.REMK)

            ' The fields were already trimmed above, so this Trim only tests for emptiness; the
            ' same pattern repeats for each field below.
            If Trim(xPERSON_GARRORIX.SJCODE) = "" Then
                xPERSON_GARRORIX.SJCODE = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.SANO) = "" Then
                xPERSON_GARRORIX.SANO = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.SNAME) = "" Then
                xPERSON_GARRORIX.SNAME = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.POTCD) = "" Then
                xPERSON_GARRORIX.POTCD = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.CLSCD) = "" Then
                xPERSON_GARRORIX.CLSCD = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.XCHK) = "" Then
                xPERSON_GARRORIX.XCHK = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.DCHK) = "" Then
                xPERSON_GARRORIX.DCHK = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.TEAM) = "" Then
                xPERSON_GARRORIX.TEAM = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.AREA) = "" Then
                xPERSON_GARRORIX.AREA = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.SIGN) = "" Then
                xPERSON_GARRORIX.SIGN = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.HP) = "" Then
                xPERSON_GARRORIX.HP = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.PRODDATE) = "" Then
                xPERSON_GARRORIX.PRODDATE = Space(1)
            End If

            If Trim(xPERSON_GARRORIX.REMK) = "" Then
                xPERSON_GARRORIX.REMK = Space(1)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_PERSON_GARRORIX, so Read must already have returned
    ''' True. Each value is trimmed, which means a single space written by NULL_ZERO reads back as
    ''' an empty string. A missing column name raises inside the Try and leaves the buffer holding
    ''' the columns copied before it; the message box here has no title, unlike the DataRow
    ''' overload.
    ''' </summary>
    Public Sub MOVE_PERSON_GARRORIX(ByVal drPERSON_GARRORIX As SqlDataReader)
        Try
            ' Clearing first means a DBNull column, whose If branch is skipped, stays an empty
            ' string instead of keeping the previous row's value.
            CLEAR_PERSON_GARRORIX()

            If Not IsDBNull(drPERSON_GARRORIX.Item("SJCODE")) Then
                ' With Option Strict Off the column object is converted to a string by late
                ' binding before Trim, so numeric or date columns arrive in their default string
                ' form.
                D_PERSON_GARRORIX.SJCODE = Trim(drPERSON_GARRORIX.Item("SJCODE"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("SANO")) Then
                D_PERSON_GARRORIX.SANO = Trim(drPERSON_GARRORIX.Item("SANO"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("SNAME")) Then
                D_PERSON_GARRORIX.SNAME = Trim(drPERSON_GARRORIX.Item("SNAME"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("POTCD")) Then
                D_PERSON_GARRORIX.POTCD = Trim(drPERSON_GARRORIX.Item("POTCD"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("CLSCD")) Then
                D_PERSON_GARRORIX.CLSCD = Trim(drPERSON_GARRORIX.Item("CLSCD"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("XCHK")) Then
                D_PERSON_GARRORIX.XCHK = Trim(drPERSON_GARRORIX.Item("XCHK"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("DCHK")) Then
                D_PERSON_GARRORIX.DCHK = Trim(drPERSON_GARRORIX.Item("DCHK"))
            End If

            ' On DBNull, TEAM, AREA and PRODDATE are set to an empty string explicitly, which
            ' gives the same result as the cleared value the other fields keep.
            If Not IsDBNull(drPERSON_GARRORIX.Item("TEAM")) Then
                D_PERSON_GARRORIX.TEAM = Trim(drPERSON_GARRORIX.Item("TEAM"))
            Else
                D_PERSON_GARRORIX.TEAM = ""
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("AREA")) Then
                D_PERSON_GARRORIX.AREA = Trim(drPERSON_GARRORIX.Item("AREA"))
            Else
                D_PERSON_GARRORIX.AREA = ""
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("SIGN")) Then
                D_PERSON_GARRORIX.SIGN = Trim(drPERSON_GARRORIX.Item("SIGN"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("HP")) Then
                D_PERSON_GARRORIX.HP = Trim(drPERSON_GARRORIX.Item("HP"))
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("PRODDATE")) Then
                D_PERSON_GARRORIX.PRODDATE = Trim(drPERSON_GARRORIX.Item("PRODDATE"))
            Else
                D_PERSON_GARRORIX.PRODDATE = ""
            End If

            If Not IsDBNull(drPERSON_GARRORIX.Item("REMK")) Then
                D_PERSON_GARRORIX.REMK = Trim(drPERSON_GARRORIX.Item("REMK"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same mapping as the reader overload, for a DataRow. It lets a caller holding a DataTable
    ''' load each row into the shared buffer in turn, with each call overwriting the previous row.
    ''' </summary>
    Public Sub MOVE_PERSON_GARRORIX(ByVal rPERSON_GARRORIX As DataRow)
        Try
            CLEAR_PERSON_GARRORIX()

            If Not IsDBNull(rPERSON_GARRORIX.Item("SJCODE")) Then
                D_PERSON_GARRORIX.SJCODE = Trim(rPERSON_GARRORIX.Item("SJCODE"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("SANO")) Then
                D_PERSON_GARRORIX.SANO = Trim(rPERSON_GARRORIX.Item("SANO"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("SNAME")) Then
                D_PERSON_GARRORIX.SNAME = Trim(rPERSON_GARRORIX.Item("SNAME"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("POTCD")) Then
                D_PERSON_GARRORIX.POTCD = Trim(rPERSON_GARRORIX.Item("POTCD"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("CLSCD")) Then
                D_PERSON_GARRORIX.CLSCD = Trim(rPERSON_GARRORIX.Item("CLSCD"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("XCHK")) Then
                D_PERSON_GARRORIX.XCHK = Trim(rPERSON_GARRORIX.Item("XCHK"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("DCHK")) Then
                D_PERSON_GARRORIX.DCHK = Trim(rPERSON_GARRORIX.Item("DCHK"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("TEAM")) Then
                D_PERSON_GARRORIX.TEAM = Trim(rPERSON_GARRORIX.Item("TEAM"))
            Else
                D_PERSON_GARRORIX.TEAM = ""
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("AREA")) Then
                D_PERSON_GARRORIX.AREA = Trim(rPERSON_GARRORIX.Item("AREA"))
            Else
                D_PERSON_GARRORIX.AREA = ""
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("SIGN")) Then
                D_PERSON_GARRORIX.SIGN = Trim(rPERSON_GARRORIX.Item("SIGN"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("HP")) Then
                D_PERSON_GARRORIX.HP = Trim(rPERSON_GARRORIX.Item("HP"))
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("PRODDATE")) Then
                D_PERSON_GARRORIX.PRODDATE = Trim(rPERSON_GARRORIX.Item("PRODDATE"))
            Else
                D_PERSON_GARRORIX.PRODDATE = ""
            End If

            If Not IsDBNull(rPERSON_GARRORIX.Item("REMK")) Then
                D_PERSON_GARRORIX.REMK = Trim(rPERSON_GARRORIX.Item("REMK"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_PERSON_GARRORIX")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of rows matching Condition, or of all rows when CondUse is False,
    ''' converted to Integer. -1 signals a failure, so a real empty result of 0 stays
    ''' distinguishable from it.
    ''' </summary>
    Public Function COUNT_PERSON(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
        Try
            Dim SQLc As String
            If CondUse Then
                SQLc = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_PERSON " & Condition
            Else
                SQLc = " SELECT ISNULL(COUNT(*), 0) FROM LANDENIX.GALVORIA.DBO.T_PERSON "
            End If
            Dim cmdT = New SqlCommand(SQLc, cn)
            ' The scalar query runs here for the DBNull test and again on the return line, so each
            ' call counts the table twice.
            If IsDBNull(cmdT.ExecuteScalar) Then
                Return -1
            End If
            Return cmdT.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "COUNT_PERSON")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the largest value of Field over the rows filtered by Condition; Field is spliced
    ''' into MAX(...) as SQL text, so it may be any column or expression. When no row matches,
    ''' ISNULL supplies '0', converted to the type of the first argument, so a numeric column yields
    ''' 0 and a character column yields "0".
    ''' </summary>
    Public Function MAX_PERSON_GARRORIX(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim SQLc As String
            SQLc = " SELECT ISNULL(MAX(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_PERSON " & Condition
            Dim cmdT = New SqlCommand(SQLc, cn)
            If IsDBNull(cmdT.ExecuteScalar) Then
                Return "0"
            End If
            Return cmdT.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MAX_PERSON_GARRORIX")
            ' Unlike MIN and SUM, a failure is shown and then rethrown, so callers must be ready
            ' to handle the exception.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works like MAX_PERSON_GARRORIX but for the smallest value, except that any exception returns
    ''' "0" after the message box. Callers see that the same way as a real minimum of 0 or an empty
    ''' match.
    ''' </summary>
    Public Function MIN_PERSON_GARRORIX(ByVal Field As String, Optional ByVal Condition As String = "") As Object
        Try
            Dim SQLc As String
            SQLc = " SELECT ISNULL(MIN(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_PERSON " & Condition
            Dim cmdT = New SqlCommand(SQLc, cn)
            If IsDBNull(cmdT.ExecuteScalar) Then
                Return "0"
            End If
            Return cmdT.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MIN_PERSON_GARRORIX")
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Sums Field over the rows filtered by Condition and returns the total as an Integer; an empty
    ''' match gives 0 through ISNULL. With Option Strict Off the scalar is converted implicitly, so
    ''' a decimal sum such as 12.5 becomes 12 by banker's rounding. A sum beyond Integer range
    ''' throws inside the Try, which shows the message and returns 0.
    ''' </summary>
    Public Function SUM_PERSON_GARRORIX(ByVal Field As String, Optional ByVal Condition As String = "") As Integer
        Try
            Dim SQLc = " SELECT ISNULL(SUM(" & Field & "), '0') FROM LANDENIX.GALVORIA.DBO.T_PERSON " & Condition
            Dim cmdT = New SqlCommand(SQLc, cn)
            If IsDBNull(cmdT.ExecuteScalar) Then
                Return 0
            End If
            Return cmdT.ExecuteScalar
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SUM_PERSON_GARRORIX")
            Return 0
        End Try
    End Function

End Module
