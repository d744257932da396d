' Reads and writes rows of the CALDANOR1273 table through the T1273_AREA structure, one field per
' column. Reads go through the shared buffer D1273: SEARCH_CALDANOR1273 runs a keyed SELECT and
' hands the reader to MOVE_CALDANOR1273 to copy the columns across, and CLEAR_CALDANOR1273 blanks
' the buffer when no row matches. Insert and update first pass their own copy of the row through
' NULL_ZERO, which trims every field and turns blank text into a single space. Delete uses only
' the two key fields. KEY_COUNT_CALDANOR1273 puts the next free JSEQ for a date into D1273. Every
' public routine catches its own exceptions, shows a message box, and returns False or leaves the
' buffer partly filled instead of rethrowing.
Option Strict Off
Option Explicit On

Module T_1273
	'=========================================================================================================
	' Data Definition Module File
	' Table Name : CALDANOR1273
	' File Name  : T-1273.VB
	' Date       : 2010-09-09
	'=========================================================================================================

	'-- Attribute Section
	Structure T1273_AREA
		''' <summary>
		''' JDATE and JSEQ together form the key that the search, update and delete statements match
		''' on. They are held as text and passed to SQL as string parameters.
		''' </summary>
		Dim JDATE As String '     DATE
		Dim JSEQ As String '   NUMBER,     
        Dim JCODE As String '   CHAR (13),    
        Dim IGCODE As String '   CHAR (6),     
        Dim OGCODE As String '   CHAR (6),     
        Dim JCHCD As String '   CHAR (1),     
        Dim EXCHANGE As String '   CHAR (4),     
        ''' <summary>
        ''' The seven amounts are Doubles. CLEAR sets them to 0, and MOVE fills them from the column
        ''' text through an implicit String-to-Double conversion that Option Strict Off allows.
        ''' </summary>
        Dim QTY As Double '  DECIMAL(18,0),
        Dim PRI As Double '  DECIMAL(18,0),
        Dim AMT As Double '  DECIMAL(18,0),
        Dim VAT As Double '  DECIMAL(18,0),
        Dim VNDPRI As Double '  DECIMAL(18,0),
        Dim VNDAMT As Double '  DECIMAL(18,0),
        Dim VNDVAT As Double '  DECIMAL(18,0),
        Dim SECD As String '   CHAR (20),    
        Dim GCHK As String '   CHAR (1),     
        Dim REMK As String '   CHAR (200),   
        Dim LSORT As String '   CHAR (10),    
        Dim MSORT As String '   CHAR (10),    
        Dim SSORT As String '   CHAR (10),    
        Dim UNIT As String '   CHAR (5),     
        Dim FACT As String '   CHAR (8,2)    
        Dim IDATE As String '   DATE     
        Dim JPNO As String '   CHAR (13)  
        Dim SANO As String '   CHAR (13)  
        ''' <summary>
        ''' Unlike the other fields, this one maps to a column named RECIPE_CODE with no K1273_
        ''' prefix, in the insert, the update and MOVE alike.
        ''' </summary>
        Dim RECIPE_CODE As String '   RECIPE_CODE 
    End Structure

    ''' <summary>
    ''' D1273 is the one shared row buffer for this table. SEARCH_CALDANOR1273 and MOVE_CALDANOR1273 fill it,
    ''' CLEAR_CALDANOR1273 resets it, and KEY_COUNT_CALDANOR1273 writes only JSEQ into it. Insert, update and
    ''' delete take their row as an argument instead, so callers may pass D1273 or any other copy.
    ''' </summary>
    Public D1273 As T1273_AREA

    '=========================================================================================================
    ' [CALDANOR1273] Table Search Procedure
    '=========================================================================================================
    Function SEARCH_CALDANOR1273(ByVal JDATE As String, ByVal JSEQ As String) As Boolean

        ' Looks up one row by JDATE and JSEQ and loads it into D1273. It returns True on a hit and
        ' False when there is no match or an error.
        Try
            Dim READ_SQL As String

            ' The SET statement runs in the same batch as the SELECT, so the read can see rows
            ' from transactions that have not committed. In SQL Server the setting also stays in
            ' force for later statements on the same connection session.
            READ_SQL = " SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED       "
            READ_SQL = READ_SQL & " SELECT * FROM CALDANOR1273 "
            READ_SQL = READ_SQL & " WHERE K1273_JDATE = @JDATE  "
            READ_SQL = READ_SQL & "   AND K1273_JSEQ  = @JSEQ  "

            Dim READ_CMD As New SqlClient.SqlCommand(READ_SQL, cn)
            ' A Nothing argument is sent as an empty string, so the lookup still runs and matches
            ' only a stored empty key.
            READ_CMD.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            READ_CMD.Parameters.AddWithValue("@JSEQ", If(JSEQ, ""))
            ' Using disposes the reader on every path out of the block, including an exception
            ' thrown by MOVE or Read.
            Using READ_DR As SqlClient.SqlDataReader = READ_CMD.ExecuteReader
            ' When no row matches, every non-key field is reset. JDATE and JSEQ in D1273 are left
            ' as they were, because CLEAR_CALDANOR1273 does not touch them.
            If READ_DR.HasRows = False Then
                Call CLEAR_CALDANOR1273()
                READ_DR.Close()
                Return (False)
            End If
            ' Only the first row the reader returns is moved. If the key pair matched more than
            ' one row, the rest are ignored.
            READ_DR.Read()
            Call MOVE_CALDANOR1273(READ_DR)
            READ_DR.Close()
            Return (True)
            End Using
        Catch ex As Exception
            ' On an error the buffer is neither cleared nor filled, and the False result looks the
            ' same to the caller as a plain miss.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_CALDANOR1273")
            Return (False)
        End Try

    End Function

    '=========================================================================================================
    ' [CALDANOR1273] Table Insert Procedure
    '=========================================================================================================
    Public Function INSERT_CALDANOR1273(ByVal z1273 As T1273_AREA) As Boolean

        ' Writes all 26 fields of the given row as a new record and returns True when the
        ' statement reports at least one affected row.
        Try
            Dim INSERT_CMD As SqlClient.SqlCommand
            Dim INSERT_SQL As String

            ' z1273 is a ByVal copy, so the trimming and blank-to-space changes made through
            ' NULL_ZERO's ByRef parameter reach only this copy. The caller's structure, including
            ' D1273 when it is passed, is left as it was.
            Call NULL_ZERO(z1273)
            INSERT_SQL = " INSERT INTO CALDANOR1273 "
            INSERT_SQL = INSERT_SQL & " ( "
            INSERT_SQL = INSERT_SQL & " K1273_JDATE,"
            INSERT_SQL = INSERT_SQL & " K1273_JSEQ,"
            INSERT_SQL = INSERT_SQL & " K1273_JCODE,"
            INSERT_SQL = INSERT_SQL & " K1273_IGCODE,"
            INSERT_SQL = INSERT_SQL & " K1273_OGCODE,"
            INSERT_SQL = INSERT_SQL & " K1273_JCHCD,"
            INSERT_SQL = INSERT_SQL & " K1273_EXCHANGE,"
            INSERT_SQL = INSERT_SQL & " K1273_QTY,"
            INSERT_SQL = INSERT_SQL & " K1273_PRI,"
            INSERT_SQL = INSERT_SQL & " K1273_AMT,"
            INSERT_SQL = INSERT_SQL & " K1273_VAT,"
            INSERT_SQL = INSERT_SQL & " K1273_VNDPRI,"
            INSERT_SQL = INSERT_SQL & " K1273_VNDAMT,"
            INSERT_SQL = INSERT_SQL & " K1273_VNDVAT,"
            INSERT_SQL = INSERT_SQL & " K1273_SECD,"
            INSERT_SQL = INSERT_SQL & " K1273_GCHK,"
            INSERT_SQL = INSERT_SQL & " K1273_REMK,"
            INSERT_SQL = INSERT_SQL & " K1273_LSORT,"
            INSERT_SQL = INSERT_SQL & " K1273_MSORT,"
            INSERT_SQL = INSERT_SQL & " K1273_SSORT,"
            INSERT_SQL = INSERT_SQL & " K1273_UNIT, "
            INSERT_SQL = INSERT_SQL & " K1273_FACT, "
            INSERT_SQL = INSERT_SQL & " K1273_IDATE, "
            INSERT_SQL = INSERT_SQL & " K1273_JPNO, "
            INSERT_SQL = INSERT_SQL & " K1273_SANO, "
            INSERT_SQL = INSERT_SQL & " RECIPE_CODE "
            INSERT_SQL = INSERT_SQL & " ) VALUES ( "
            INSERT_SQL = INSERT_SQL & "  @JDATE, "
            INSERT_SQL = INSERT_SQL & "  @JSEQ, "
            INSERT_SQL = INSERT_SQL & "  @JCODE, "
            INSERT_SQL = INSERT_SQL & "  @IGCODE, "
            INSERT_SQL = INSERT_SQL & "  @OGCODE, "
            INSERT_SQL = INSERT_SQL & "  @JCHCD, "
            INSERT_SQL = INSERT_SQL & "  @EXCHANGE, "
            INSERT_SQL = INSERT_SQL & "   @QTY , "
            INSERT_SQL = INSERT_SQL & "   @PRI , "
            INSERT_SQL = INSERT_SQL & "   @AMT , "
            INSERT_SQL = INSERT_SQL & "   @VAT , "
            INSERT_SQL = INSERT_SQL & "   @VNDPRI , "
            INSERT_SQL = INSERT_SQL & "   @VNDAMT , "
            INSERT_SQL = INSERT_SQL & "   @VNDVAT , "
            INSERT_SQL = INSERT_SQL & "  @SECD, "
            INSERT_SQL = INSERT_SQL & "  @GCHK, "
            INSERT_SQL = INSERT_SQL & "  @REMK, "
            INSERT_SQL = INSERT_SQL & "  @LSORT, "
            INSERT_SQL = INSERT_SQL & "  @MSORT, "
            INSERT_SQL = INSERT_SQL & "  @SSORT, "
            INSERT_SQL = INSERT_SQL & "  @UNIT,  "
            INSERT_SQL = INSERT_SQL & "  @FACT,  "
            INSERT_SQL = INSERT_SQL & "  @IDATE,  "
            INSERT_SQL = INSERT_SQL & "  @JPNO,  "
            INSERT_SQL = INSERT_SQL & "  @SANO , "
            INSERT_SQL = INSERT_SQL & "  @RECIPE_CODE  "
            INSERT_SQL = INSERT_SQL & "          ) "
            INSERT_CMD = New SqlClient.SqlCommand(INSERT_SQL, cn)
            ' After NULL_ZERO, Trim has turned any Nothing string into text, so the If(..., "")
            ' fallback here only matters when NULL_ZERO stopped early on an error.
            INSERT_CMD.Parameters.AddWithValue("@JDATE", If(z1273.JDATE, ""))
            INSERT_CMD.Parameters.AddWithValue("@JSEQ", If(z1273.JSEQ, ""))
            INSERT_CMD.Parameters.AddWithValue("@JCODE", If(z1273.JCODE, ""))
            INSERT_CMD.Parameters.AddWithValue("@IGCODE", If(z1273.IGCODE, ""))
            INSERT_CMD.Parameters.AddWithValue("@OGCODE", If(z1273.OGCODE, ""))
            INSERT_CMD.Parameters.AddWithValue("@JCHCD", If(z1273.JCHCD, ""))
            INSERT_CMD.Parameters.AddWithValue("@EXCHANGE", If(z1273.EXCHANGE, ""))
            ' The amounts go in as Double values, so AddWithValue infers a float parameter and SQL
            ' Server converts it to the column type on insert.
            INSERT_CMD.Parameters.AddWithValue("@QTY", z1273.QTY)
            INSERT_CMD.Parameters.AddWithValue("@PRI", z1273.PRI)
            INSERT_CMD.Parameters.AddWithValue("@AMT", z1273.AMT)
            INSERT_CMD.Parameters.AddWithValue("@VAT", z1273.VAT)
            INSERT_CMD.Parameters.AddWithValue("@VNDPRI", z1273.VNDPRI)
            INSERT_CMD.Parameters.AddWithValue("@VNDAMT", z1273.VNDAMT)
            INSERT_CMD.Parameters.AddWithValue("@VNDVAT", z1273.VNDVAT)
            INSERT_CMD.Parameters.AddWithValue("@SECD", If(z1273.SECD, ""))
            INSERT_CMD.Parameters.AddWithValue("@GCHK", If(z1273.GCHK, ""))
            INSERT_CMD.Parameters.AddWithValue("@REMK", If(z1273.REMK, ""))
            INSERT_CMD.Parameters.AddWithValue("@LSORT", If(z1273.LSORT, ""))
            INSERT_CMD.Parameters.AddWithValue("@MSORT", If(z1273.MSORT, ""))
            INSERT_CMD.Parameters.AddWithValue("@SSORT", If(z1273.SSORT, ""))
            INSERT_CMD.Parameters.AddWithValue("@UNIT", If(z1273.UNIT, ""))
            INSERT_CMD.Parameters.AddWithValue("@FACT", If(z1273.FACT, ""))
            INSERT_CMD.Parameters.AddWithValue("@IDATE", If(z1273.IDATE, ""))
            INSERT_CMD.Parameters.AddWithValue("@JPNO", If(z1273.JPNO, ""))
            INSERT_CMD.Parameters.AddWithValue("@SANO", If(z1273.SANO, ""))
            INSERT_CMD.Parameters.AddWithValue("@RECIPE_CODE", If(z1273.RECIPE_CODE, ""))
            ' ExecuteNonQuery returns the affected row count. A zero count gives False, while a
            ' database error such as a constraint violation throws and ends up in the Catch below.
            If INSERT_CMD.ExecuteNonQuery() = 0 Then
                Return (False)
            End If
            Return (True)
        Catch ex As Exception
            ' Errors are shown to the user here and reported as False. The caller cannot tell a
            ' failed insert from one that affected no rows.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_CALDANOR1273")
            Return (False)
        End Try

    End Function

    '=========================================================================================================
    ' [CALDANOR1273] Table Update Procedure
    '=========================================================================================================
    Public Function UPDATE_CALDANOR1273(ByVal z1273 As T1273_AREA) As Boolean

        ' Rewrites every non-key column of the row whose JDATE and JSEQ match the given structure.
        ' It returns False when no row matches or when an error occurs.
        Try
            Dim REWRITE_CMD As SqlClient.SqlCommand
            Dim REWRITE_SQL As String

            ' As in the insert, this normalises only the local copy. The key values used in WHERE
            ' are therefore the trimmed ones, with a blank key becoming a single space.
            Call NULL_ZERO(z1273)
            ' The key columns are absent from SET, so this routine can never move a row to a new
            ' key. Changing JDATE or JSEQ needs a delete followed by an insert.
            REWRITE_SQL = " UPDATE CALDANOR1273 SET "
            REWRITE_SQL = REWRITE_SQL & " K1273_JCODE      = @JCODE, "
            REWRITE_SQL = REWRITE_SQL & " K1273_IGCODE      = @IGCODE, "
            REWRITE_SQL = REWRITE_SQL & " K1273_OGCODE      = @OGCODE, "
            REWRITE_SQL = REWRITE_SQL & " K1273_JCHCD      = @JCHCD, "
            REWRITE_SQL = REWRITE_SQL & " K1273_EXCHANGE      = @EXCHANGE, "
            REWRITE_SQL = REWRITE_SQL & " K1273_QTY      =  @QTY , "
            REWRITE_SQL = REWRITE_SQL & " K1273_PRI      =  @PRI , "
            REWRITE_SQL = REWRITE_SQL & " K1273_AMT      =  @AMT , "
            REWRITE_SQL = REWRITE_SQL & " K1273_VAT      =  @VAT , "
            REWRITE_SQL = REWRITE_SQL & " K1273_VNDPRI      =  @VNDPRI , "
            REWRITE_SQL = REWRITE_SQL & " K1273_VNDAMT      =  @VNDAMT , "
            REWRITE_SQL = REWRITE_SQL & " K1273_VNDVAT      =  @VNDVAT , "
            REWRITE_SQL = REWRITE_SQL & " K1273_SECD     = @SECD, "
            REWRITE_SQL = REWRITE_SQL & " K1273_GCHK      = @GCHK, "
            REWRITE_SQL = REWRITE_SQL & " K1273_REMK      = @REMK, "
            REWRITE_SQL = REWRITE_SQL & " K1273_LSORT      = @LSORT, "
            REWRITE_SQL = REWRITE_SQL & " K1273_MSORT      = @MSORT, "
            REWRITE_SQL = REWRITE_SQL & " K1273_SSORT      = @SSORT, "
            REWRITE_SQL = REWRITE_SQL & " K1273_UNIT       = @UNIT,  "
            REWRITE_SQL = REWRITE_SQL & " K1273_FACT       = @FACT,  "
            REWRITE_SQL = REWRITE_SQL & " K1273_IDATE       = @IDATE,  "
            REWRITE_SQL = REWRITE_SQL & " K1273_JPNO       = @JPNO,  "
            REWRITE_SQL = REWRITE_SQL & " K1273_SANO       = @SANO,  "
            REWRITE_SQL = REWRITE_SQL & " RECIPE_CODE       = @RECIPE_CODE  "
            REWRITE_SQL = REWRITE_SQL & " WHERE K1273_JDATE              = @JDATE  "
            REWRITE_SQL = REWRITE_SQL & "   AND K1273_JSEQ       = @JSEQ  "
            REWRITE_CMD = New SqlClient.SqlCommand(REWRITE_SQL, cn)
            REWRITE_CMD.Parameters.AddWithValue("@JCODE", If(z1273.JCODE, ""))
            REWRITE_CMD.Parameters.AddWithValue("@IGCODE", If(z1273.IGCODE, ""))
            REWRITE_CMD.Parameters.AddWithValue("@OGCODE", If(z1273.OGCODE, ""))
            REWRITE_CMD.Parameters.AddWithValue("@JCHCD", If(z1273.JCHCD, ""))
            REWRITE_CMD.Parameters.AddWithValue("@EXCHANGE", If(z1273.EXCHANGE, ""))
            REWRITE_CMD.Parameters.AddWithValue("@QTY", z1273.QTY)
            REWRITE_CMD.Parameters.AddWithValue("@PRI", z1273.PRI)
            REWRITE_CMD.Parameters.AddWithValue("@AMT", z1273.AMT)
            REWRITE_CMD.Parameters.AddWithValue("@VAT", z1273.VAT)
            REWRITE_CMD.Parameters.AddWithValue("@VNDPRI", z1273.VNDPRI)
            REWRITE_CMD.Parameters.AddWithValue("@VNDAMT", z1273.VNDAMT)
            REWRITE_CMD.Parameters.AddWithValue("@VNDVAT", z1273.VNDVAT)
            REWRITE_CMD.Parameters.AddWithValue("@SECD", If(z1273.SECD, ""))
            REWRITE_CMD.Parameters.AddWithValue("@GCHK", If(z1273.GCHK, ""))
            REWRITE_CMD.Parameters.AddWithValue("@REMK", If(z1273.REMK, ""))
            REWRITE_CMD.Parameters.AddWithValue("@LSORT", If(z1273.LSORT, ""))
            REWRITE_CMD.Parameters.AddWithValue("@MSORT", If(z1273.MSORT, ""))
            REWRITE_CMD.Parameters.AddWithValue("@SSORT", If(z1273.SSORT, ""))
            REWRITE_CMD.Parameters.AddWithValue("@UNIT", If(z1273.UNIT, ""))
            REWRITE_CMD.Parameters.AddWithValue("@FACT", If(z1273.FACT, ""))
            REWRITE_CMD.Parameters.AddWithValue("@IDATE", If(z1273.IDATE, ""))
            REWRITE_CMD.Parameters.AddWithValue("@JPNO", If(z1273.JPNO, ""))
            REWRITE_CMD.Parameters.AddWithValue("@SANO", If(z1273.SANO, ""))
            REWRITE_CMD.Parameters.AddWithValue("@RECIPE_CODE", If(z1273.RECIPE_CODE, ""))
            ' SqlClient binds parameters by name, so adding the key parameters last does not
            ' matter even though they appear at the end of the SQL text.
            REWRITE_CMD.Parameters.AddWithValue("@JDATE", If(z1273.JDATE, ""))
            REWRITE_CMD.Parameters.AddWithValue("@JSEQ", If(z1273.JSEQ, ""))
            ' For example, a JSEQ that no stored row has for that JDATE updates nothing, and the
            ' function returns False without a message. If several rows shared the key, all of
            ' them would be rewritten and the result would be True.
            If REWRITE_CMD.ExecuteNonQuery() = 0 Then
                Return (False)
            End If
            Return (True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_CALDANOR1273")
            Return (False)
        End Try

    End Function

    '=========================================================================================================
    ' [CALDANOR1273] Table Delete Procedure
    '=========================================================================================================
    Public Function DELETE_CALDANOR1273(ByVal z1273 As T1273_AREA) As Boolean

        ' Removes the rows matching the structure's JDATE and JSEQ, ignoring every other field. It
        ' returns True if at least one row went.
        Try
            Dim DELETE_CMD As SqlClient.SqlCommand
            Dim DELETE_SQL As String

            ' NULL_ZERO is not called here, so the keys are sent exactly as held, without trimming
            ' and without the blank-to-space change. A key with trailing spaces is matched as
            ' given, which under SQL Server's padded comparison of trailing spaces still equals
            ' the stored value.
            DELETE_SQL = " DELETE FROM CALDANOR1273 "
            DELETE_SQL = DELETE_SQL & " WHERE K1273_JDATE              = @JDATE  "
            DELETE_SQL = DELETE_SQL & "   AND K1273_JSEQ       = @JSEQ  "
            DELETE_CMD = New SqlClient.SqlCommand(DELETE_SQL, cn)
            DELETE_CMD.Parameters.AddWithValue("@JDATE", If(z1273.JDATE, ""))
            DELETE_CMD.Parameters.AddWithValue("@JSEQ", If(z1273.JSEQ, ""))
            ' Zero deleted rows, for instance when the key is already gone, yields False.
            If DELETE_CMD.ExecuteNonQuery() = 0 Then
                Return (False)
            End If
            Return (True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_CALDANOR1273")
            Return (False)
        End Try

    End Function

    '=========================================================================================================
    ' [CALDANOR1273] Table Clear Procedure
    '=========================================================================================================
    Public Sub CLEAR_CALDANOR1273()

        ' Resets every non-key field of D1273. JDATE and JSEQ are kept, so a caller can set a key,
        ' clear the rest, and then fill in the other fields.
        Try
            ' Text fields become empty strings here, whereas NULL_ZERO stores a single space for
            ' blank text. A cleared buffer that is inserted is therefore written with spaces, not
            ' empty strings.
            D1273.JCODE = ""    '   CHAR (13),    -- 
            D1273.IGCODE = ""    '   CHAR (6),     -- 
            D1273.OGCODE = ""    '   CHAR (6),     -- 
            D1273.JCHCD = ""    '   CHAR (1),     -- 
            D1273.EXCHANGE = ""    '   CHAR (4),     -- 
            ' Numeric fields reset to 0, which is also the value the insert and update will write
            ' for them.
            D1273.QTY = 0    '  DECIMAL(18,0),-- 
            D1273.PRI = 0    '  DECIMAL(18,0),-- 
            D1273.AMT = 0    '  DECIMAL(18,0),-- 
            D1273.VAT = 0    '  DECIMAL(18,0),-- 
            D1273.VNDPRI = 0    '  DECIMAL(18,0),-- 
            D1273.VNDAMT = 0    '  DECIMAL(18,0),-- 
            D1273.VNDVAT = 0    '  DECIMAL(18,0),-- 
            D1273.SECD = ""    '   CHAR (20),    -- 
            D1273.GCHK = ""    '   CHAR (1),     -- 
            D1273.REMK = ""    '   CHAR (200),   -- 
            D1273.LSORT = ""    '   CHAR (10),    -- 
            D1273.MSORT = ""    '   CHAR (10),    -- 
            D1273.SSORT = ""    '   CHAR (10),    -- 
            D1273.UNIT = ""    '   CHAR (5),     -- 
            D1273.FACT = ""    '   CHAR (8,2)    -- 
            D1273.IDATE = ""    '   DATE     
            D1273.JPNO = ""    '   CHAR (13)  
            D1273.SANO = ""    '   CHAR (13)  
            D1273.RECIPE_CODE = ""    '   RECIPE_CODE 
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_CALDANOR1273")
        End Try

    End Sub

    '=========================================================================================================
    ' [CALDANOR1273] Table Fields Null / Zero Change
    '=========================================================================================================
    Private Sub NULL_ZERO(ByRef x1273 As T1273_AREA)

        ' Normalises a row before it is written, in two passes: first every field is trimmed, then
        ' every text field left empty becomes one space. ByRef lets the changes land in the
        ' caller's variable, which for insert and update is their private copy.
        Try
            ' VB's Trim returns an empty string for Nothing, so after this pass no text field is
            ' Nothing. For example, "  AB " becomes "AB" and Nothing becomes "".
            x1273.JDATE = Trim(x1273.JDATE)
            x1273.JSEQ = Trim(x1273.JSEQ)
            x1273.JCODE = Trim(x1273.JCODE)
            x1273.IGCODE = Trim(x1273.IGCODE)
            x1273.OGCODE = Trim(x1273.OGCODE)
            x1273.JCHCD = Trim(x1273.JCHCD)
            x1273.EXCHANGE = Trim(x1273.EXCHANGE)
            ' For the amounts, the value is turned into its string form and converted back to
            ' Double through Option Strict Off conversions. For example, 1500 becomes "1500" and
            ' then 1500 again.
            x1273.QTY = Trim(CStr(x1273.QTY))
            x1273.PRI = Trim(CStr(x1273.PRI))
            x1273.AMT = Trim(CStr(x1273.AMT))
            x1273.VAT = Trim(CStr(x1273.VAT))
            x1273.VNDPRI = Trim(CStr(x1273.VNDPRI))
            x1273.VNDAMT = Trim(CStr(x1273.VNDAMT))
            x1273.VNDVAT = Trim(CStr(x1273.VNDVAT))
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
            ' A field that was empty or all spaces is stored as a single space. For example, "   "
            ' trims to "" in the first pass and becomes " " here.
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
        Catch ex As Exception
            ' If a conversion throws, the fields after it keep their untrimmed values. The calling
            ' insert or update still goes on to run its SQL with them, because the exception is
            ' swallowed here.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
        End Try

    End Sub

    '=========================================================================================================
    ' [CALDANOR1273] Table Fields Move Procedure
    '=========================================================================================================
    Public Sub MOVE_CALDANOR1273(ByVal drCALDANOR1273 As SqlClient.SqlDataReader)

        ' Each column is tested for DBNull before CStr, because CStr of DBNull raises
        ' InvalidCastException. A NULL column leaves the earlier value in D1273. SEARCH_CALDANOR1273
        ' does not clear the buffer before a hit, so a value from the earlier row can remain.
        Try
            ' D1273 receives the key fields too, so after a hit the buffer holds the exact stored
            ' key with its padding trimmed away.
            If Not IsDBNull(drCALDANOR1273("K1273_JDATE")) Then
                D1273.JDATE = Trim(CStr(drCALDANOR1273("K1273_JDATE")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_JSEQ")) Then
                D1273.JSEQ = Trim(CStr(drCALDANOR1273("K1273_JSEQ")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_JCODE")) Then
                ' Trim removes the trailing blanks that a fixed-width CHAR column pads onto
                ' shorter values. For example, a CHAR(13) holding "AB" arrives as "AB".
                D1273.JCODE = Trim(CStr(drCALDANOR1273("K1273_JCODE")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_IGCODE")) Then
                D1273.IGCODE = Trim(CStr(drCALDANOR1273("K1273_IGCODE")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_OGCODE")) Then
                D1273.OGCODE = Trim(CStr(drCALDANOR1273("K1273_OGCODE")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_JCHCD")) Then
                D1273.JCHCD = Trim(CStr(drCALDANOR1273("K1273_JCHCD")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_EXCHANGE")) Then
                D1273.EXCHANGE = Trim(CStr(drCALDANOR1273("K1273_EXCHANGE")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_QTY")) Then
                ' The column is first turned into text and trimmed. Assigning that text to the
                ' Double field then converts it back, for example "1500" becoming 1500.
                D1273.QTY = Trim(CStr(drCALDANOR1273("K1273_QTY")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_PRI")) Then
                D1273.PRI = Trim(CStr(drCALDANOR1273("K1273_PRI")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_AMT")) Then
                D1273.AMT = Trim(CStr(drCALDANOR1273("K1273_AMT")))
            End If

            If Not IsDBNull(drCALDANOR1273("K1273_VAT")) Then
                D1273.VAT = Trim(CStr(drCALDANOR1273("K1273_VAT")))
            End If

            If Not IsDBNull(drCALDANOR1273("K1273_VNDPRI")) Then
                D1273.VNDPRI = Trim(CStr(drCALDANOR1273("K1273_VNDPRI")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_VNDAMT")) Then
                D1273.VNDAMT = Trim(CStr(drCALDANOR1273("K1273_VNDAMT")))
            End If

            If Not IsDBNull(drCALDANOR1273("K1273_VNDVAT")) Then
                D1273.VNDVAT = Trim(CStr(drCALDANOR1273("K1273_VNDVAT")))
            End If

            If Not IsDBNull(drCALDANOR1273("K1273_SECD")) Then
                D1273.SECD = Trim(CStr(drCALDANOR1273("K1273_SECD")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_GCHK")) Then
                D1273.GCHK = Trim(CStr(drCALDANOR1273("K1273_GCHK")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_REMK")) Then
                D1273.REMK = Trim(CStr(drCALDANOR1273("K1273_REMK")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_LSORT")) Then
                D1273.LSORT = Trim(CStr(drCALDANOR1273("K1273_LSORT")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_MSORT")) Then
                D1273.MSORT = Trim(CStr(drCALDANOR1273("K1273_MSORT")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_SSORT")) Then
                D1273.SSORT = Trim(CStr(drCALDANOR1273("K1273_SSORT")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_UNIT")) Then
                D1273.UNIT = Trim(CStr(drCALDANOR1273("K1273_UNIT")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_FACT")) Then
                D1273.FACT = Trim(CStr(drCALDANOR1273("K1273_FACT")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_IDATE")) Then
                D1273.IDATE = Trim(CStr(drCALDANOR1273("K1273_IDATE")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_JPNO")) Then
                D1273.JPNO = Trim(CStr(drCALDANOR1273("K1273_JPNO")))
            End If
            If Not IsDBNull(drCALDANOR1273("K1273_SANO")) Then
                D1273.SANO = Trim(CStr(drCALDANOR1273("K1273_SANO")))
            End If
            If Not IsDBNull(drCALDANOR1273("RECIPE_CODE")) Then
                ' The recipe column is read by its unprefixed name, matching the name used by the
                ' insert and the update.
                D1273.RECIPE_CODE = Trim(CStr(drCALDANOR1273("RECIPE_CODE")))
            End If
        Catch ex As Exception
            ' A failure on any column, such as a name missing from the SELECT * result, stops the
            ' copy at that point. D1273 then mixes new values from the columns already read with
            ' old values in the rest. Unlike the other handlers, the message box here has no
            ' title.
            MsgBox(ex.Message)
        End Try

    End Sub

    '=========================================================================================================
    ' [CALDANOR1273] Table Key Field Change Count Procedure(KEY COUNT)
    '=========================================================================================================
    Public Sub KEY_COUNT_CALDANOR1273(ByVal JDATE As String)

        ' Computes the next JSEQ for the given date as one more than the largest numeric JSEQ
        ' already stored for it. The result goes into D1273.JSEQ as text of at least three digits.
        ' Nothing is reserved, so the value only becomes taken once a row with it is inserted.
        Dim DR As SqlClient.SqlDataReader = Nothing
        Try
            ' The SQL text is built in M_L_VAR.SQL instead of a local, so whatever that field held
            ' before is overwritten on every call. READ UNCOMMITTED means rows from open
            ' transactions also count toward the maximum.
            M_L_VAR.SQL = " SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED       "
            ' JSEQ is cast to DECIMAL so that the maximum is taken numerically: "010" ranks above
            ' "009", not by string order. ISNULL turns the empty result for a date with no rows
            ' into 0. A JSEQ that cannot be cast raises an error, which leads to the "000" in the
            ' Catch.
            M_L_VAR.SQL = M_L_VAR.SQL & " SELECT ISNULL(MAX(CAST(K1273_JSEQ AS DECIMAL)),0) AS MAX_CODE FROM CALDANOR1273 "
            M_L_VAR.SQL = M_L_VAR.SQL & " WHERE K1273_JDATE = @JDATE "

            Dim CMD As New SqlClient.SqlCommand(M_L_VAR.SQL, cn)
            CMD.Parameters.AddWithValue("@JDATE", If(JDATE, ""))
            DR = CMD.ExecuteReader
            ' An aggregate without GROUP BY returns exactly one row. A date with no rows therefore
            ' still reaches the Read below, with a value of 0.
            If DR.HasRows Then
                DR.Read()
                ' The maximum plus one is truncated by Int and padded by the "0##" format to at
                ' least three digits. A maximum of 0 gives "001", 41 gives "042", and 999 gives
                ' "1000".
                D1273.JSEQ = Format(Int(DR("MAX_CODE") + 1), "0##").ToString()
            Else
                D1273.JSEQ = "001"
            End If
            DR.Close()
        Catch ex As Exception
            ' The reader is not in a Using block, so it is closed here when the failure came after
            ' ExecuteReader. This matters because the command cannot run another reader while this
            ' one is still open.
            If DR IsNot Nothing AndAlso Not DR.IsClosed Then DR.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "KEY_COUNT_CALDANOR1273")
            ' "000" marks a failed lookup; the success path never produces it for a date whose
            ' stored sequences are all zero or higher. Callers can test for it before inserting.
            D1273.JSEQ = "000"
        End Try

    End Sub
End Module
