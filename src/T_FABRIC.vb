''' <summary>
''' Holds one fabric record from table CALDANOR7111 in the shared D_FABRIC structure and provides
''' the SQL helpers that fill it, write it and summarise the table. SEARCH_FABRIC runs a query,
''' reads the first row and passes it to MOVE_FABRIC, which clears D_FABRIC and then copies each
''' K7111_ column into the matching field, leaving a blank or zero wherever a column is DBNull. The
''' private MOVE_FABRIC_OK flag reports back to SEARCH_FABRIC whether that copy succeeded.
''' INSERT_FABRIC and UPDATE_FABRIC first pass their own copy of a record through NULL_ZERO. The
''' COUNT, MAX, MIN and SUM helpers run single-value queries built from caller text, and every
''' method catches its own exceptions, shows the message in a box and returns False, -1, 0 or "0",
''' while MAX_FABRIC rethrows instead.
''' </summary>
Module T_FABRIC

#Region "Global Variable"
  ''' <summary>
  ''' One field per K7111_ column, with text columns held as String and measures as Double; because
  ''' this is a Structure, assigning it or passing it ByVal copies every field, so changes to a copy
  ''' never reach D_FABRIC.
  ''' </summary>
  Structure T_FABRIC_AREA
    Public FSEL As String
    Public FCODE As String
    Public DEV As String
    Public FNAME As String
    Public ENAME As String
    Public FBCD As String
    Public WDCD As String
    Public FKIND As String
    Public FIBER As String
    Public EMCD As String
    Public YSCD As String
    Public GICD As String
    Public POG As String
    Public MASU As Double
    Public GRM As Double
    Public CRATE As Double
    Public LOTNO As String
    Public LOOPJ As String
    Public GAUGE As Double
    Public BUNS As Double
    Public DENIA As Double
    Public NEEDLE As Double
    Public FLEEDER As Double
    Public HSCODE As String
    Public JAEGO As String
    Public DPOG As String
    Public SPEED As String
    Public TEMP As String
    Public OVFD As String
    Public XCHK As String
    Public CHK1 As String
    Public CHK2 As String
    Public CHK3 As String
    Public UNIT As String
    Public REMK As String
    Public EDICODE As String
    Public MOUNQTY As Double
  End Structure

  ''' <summary>
  ''' Current record shared by all callers; its string fields are Nothing until CLEAR_FABRIC or a
  ''' MOVE_FABRIC has run, and afterwards they are "" or trimmed column text.
  ''' </summary>
  Public D_FABRIC As T_FABRIC_AREA
  ''' <summary>
  ''' Set True at the start of the reader overload of MOVE_FABRIC and False in its catch; the
  ''' DataRow overload leaves it as it was.
  ''' </summary>
  Private MOVE_FABRIC_OK As Boolean
#End Region

#Region "Data Base Control"
  ''' <summary>
  ''' Fills D_FABRIC from the row whose K7111_FCODE equals FCODE, and returns True only when a row
  ''' was found and copied without error.
  ''' </summary>
  Public Function SEARCH_FABRIC(ByVal FSEL As String, ByVal FCODE As String) As Boolean
    Try
      Dim USQL As String = " SELECT * FROM CALDANOR7111 "
      USQL = USQL & " WHERE K7111_FCODE = @FCODE "

      Dim R_DATA As New SqlClient.SqlCommand(USQL, cn)
      ' A Nothing code is turned into an empty string, so the parameter always carries a value and
      ' then matches rows whose code is empty.
      R_DATA.Parameters.AddWithValue("@FCODE", If(FCODE, ""))
      Using R_READER As SqlClient.SqlDataReader = R_DATA.ExecuteReader
      ' With no match the record is cleared, so callers never read the previous search's values
      ' after a False result.
      If R_READER.HasRows = False Then
        CLEAR_FABRIC()
        R_READER.Close()
        SEARCH_FABRIC = False
      Else
        ' Only the first row is copied; if several rows share the code, the rest are ignored, and
        ' with no ORDER BY the server decides which one comes first.
        R_READER.Read()
        MOVE_FABRIC(R_READER)
        R_READER.Close()
        ' The result comes from MOVE_FABRIC, so a row that exists but fails to convert still gives
        ' False and a cleared record.
        SEARCH_FABRIC = MOVE_FABRIC_OK
      End If
      End Using
    Catch ex As Exception
      ' A connection or SQL error shows the message and returns False, but D_FABRIC is not cleared
      ' here and may still hold earlier values.
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_FABRIC")
      SEARCH_FABRIC = False
    End Try
  End Function

  ''' <summary>
  ''' Condition is appended verbatim after the table name, so it must begin with its own WHERE
  ''' keyword; an ORDER BY in it decides which row is taken as the first.
  ''' </summary>
  Public Function SEARCH_FABRIC(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Boolean
    Try
      Dim USQL As String
      If CondUse = True Then
        USQL = " SELECT * FROM CALDANOR7111 " & Condition
      Else
        ' With CondUse False, Condition is ignored and the first row of the whole table is loaded.
        USQL = " SELECT * FROM CALDANOR7111 "
      End If
      Dim R_DATA As New SqlClient.SqlCommand(USQL, cn)
      Using R_READER As SqlClient.SqlDataReader = R_DATA.ExecuteReader
      If R_READER.HasRows = False Then
        CLEAR_FABRIC()
        R_READER.Close()
        SEARCH_FABRIC = False
      Else
        R_READER.Read()
        MOVE_FABRIC(R_READER)
        R_READER.Close()
        SEARCH_FABRIC = MOVE_FABRIC_OK
      End If
      End Using
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_FABRIC")
      SEARCH_FABRIC = False
    End Try
  End Function

  ''' <summary>
  ''' Returns the row count that ExecuteNonQuery reports, or -1 after the error message has been
  ''' shown.
  ''' </summary>
  Public Function INSERT_FABRIC(ByVal zFABRIC As T_FABRIC_AREA) As Integer
    Try
      ' zFABRIC is passed ByVal, so NULL_ZERO trims and pads only this local copy; the caller's
      ' structure and D_FABRIC keep their values.
      NULL_ZERO(zFABRIC)

      Dim USQL As String
      USQL = "  "

      Dim X_CMD As New SqlClient.SqlCommand(USQL, cn)
      INSERT_FABRIC = X_CMD.ExecuteNonQuery
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_FABRIC")
      INSERT_FABRIC = -1
    End Try
  End Function

  ''' <summary>
  ''' Same pattern as INSERT_FABRIC: the local copy is normalised, then the affected row count or -1
  ''' is returned.
  ''' </summary>
  Public Function UPDATE_FABRIC(ByVal zFABRIC As T_FABRIC_AREA) As Integer
    Try
      NULL_ZERO(zFABRIC)

      Dim USQL As String
      USQL = "  "

      Dim X_CMD As New SqlClient.SqlCommand(USQL, cn)
      UPDATE_FABRIC = X_CMD.ExecuteNonQuery
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_FABRIC")
      UPDATE_FABRIC = -1
    End Try
  End Function

  ''' <summary>
  ''' Unlike INSERT_FABRIC and UPDATE_FABRIC, the record is not passed through NULL_ZERO here.
  ''' </summary>
  Public Function DELETE_FABRIC(ByVal zFABRIC As T_FABRIC_AREA) As Integer
    Try
      Dim USQL As String
      USQL = "  "

      Dim X_CMD As New SqlClient.SqlCommand(USQL, cn)
      DELETE_FABRIC = X_CMD.ExecuteNonQuery
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_FABRIC")
      DELETE_FABRIC = -1
    End Try
  End Function

  ''' <summary>
  ''' Condition is appended verbatim after the table name; with CondUse False every row of the table
  ''' is deleted. Returns the number of rows removed, or -1 on error.
  ''' </summary>
  Public Function DELETE_FABRIC(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
    Try
      Dim USQL As String
      If CondUse = True Then
        USQL = " DELETE FROM CALDANOR7111 " & Condition
      Else
        USQL = " DELETE FROM CALDANOR7111 "
      End If
      Dim D_DATA As New SqlClient.SqlCommand(USQL, cn)
      DELETE_FABRIC = D_DATA.ExecuteNonQuery
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_FABRIC")
      DELETE_FABRIC = -1
    End Try
  End Function

  ''' <summary>
  ''' Resets D_FABRIC to strings "" and numbers 0; MOVE_FABRIC calls it first so that DBNull columns
  ''' end up blank instead of keeping the previous record's value.
  ''' </summary>
  Public Sub CLEAR_FABRIC()
    Try
      D_FABRIC.FSEL = ""
      D_FABRIC.FCODE = ""
      D_FABRIC.DEV = ""
      D_FABRIC.FNAME = ""
      D_FABRIC.ENAME = ""
      D_FABRIC.FBCD = ""
      D_FABRIC.WDCD = ""
      D_FABRIC.FKIND = ""
      D_FABRIC.FIBER = ""
      D_FABRIC.EMCD = ""
      D_FABRIC.YSCD = ""
      D_FABRIC.GICD = ""
      D_FABRIC.POG = ""
      D_FABRIC.MASU = 0
      D_FABRIC.GRM = 0
      D_FABRIC.CRATE = 0
      D_FABRIC.LOTNO = ""
      D_FABRIC.LOOPJ = ""
      D_FABRIC.GAUGE = 0
      D_FABRIC.BUNS = 0
      D_FABRIC.DENIA = 0
      D_FABRIC.NEEDLE = 0
      D_FABRIC.FLEEDER = 0
      D_FABRIC.HSCODE = ""
      D_FABRIC.JAEGO = ""
      D_FABRIC.DPOG = ""
      D_FABRIC.SPEED = ""
      D_FABRIC.TEMP = ""
      D_FABRIC.OVFD = ""
      D_FABRIC.XCHK = ""
      D_FABRIC.CHK1 = ""
      D_FABRIC.CHK2 = ""
      D_FABRIC.CHK3 = ""
      D_FABRIC.UNIT = ""
      D_FABRIC.REMK = ""
      D_FABRIC.EDICODE = ""
      D_FABRIC.MOUNQTY = 0
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_FABRIC")
    End Try
  End Sub

  ''' <summary>
  ''' Works in two passes over the same ByRef structure: first it trims every field, then it
  ''' replaces any field left empty with a single space, so no string goes on as Nothing or "".
  ''' </summary>
  Private Sub NULL_ZERO(ByRef xFABRIC As T_FABRIC_AREA)
    Try
      xFABRIC.FSEL = Trim(xFABRIC.FSEL)
      xFABRIC.FCODE = Trim(xFABRIC.FCODE)
      xFABRIC.DEV = Trim(xFABRIC.DEV)
      xFABRIC.FNAME = Trim(xFABRIC.FNAME)
      xFABRIC.ENAME = Trim(xFABRIC.ENAME)
      xFABRIC.FBCD = Trim(xFABRIC.FBCD)
      xFABRIC.WDCD = Trim(xFABRIC.WDCD)
      xFABRIC.FKIND = Trim(xFABRIC.FKIND)
      xFABRIC.FIBER = Trim(xFABRIC.FIBER)
      xFABRIC.EMCD = Trim(xFABRIC.EMCD)
      xFABRIC.YSCD = Trim(xFABRIC.YSCD)
      xFABRIC.GICD = Trim(xFABRIC.GICD)
      xFABRIC.POG = Trim(xFABRIC.POG)
      ' For a Double field, Trim turns the number into text and the assignment converts it back,
      ' so 150 becomes "150" and then 150 again, leaving the value unchanged.
      xFABRIC.MASU = Trim(xFABRIC.MASU)
      xFABRIC.GRM = Trim(xFABRIC.GRM)
      xFABRIC.CRATE = Trim(xFABRIC.CRATE)
      xFABRIC.LOTNO = Trim(xFABRIC.LOTNO)
      xFABRIC.LOOPJ = Trim(xFABRIC.LOOPJ)
      xFABRIC.GAUGE = Trim(xFABRIC.GAUGE)
      xFABRIC.BUNS = Trim(xFABRIC.BUNS)
      xFABRIC.DENIA = Trim(xFABRIC.DENIA)
      xFABRIC.NEEDLE = Trim(xFABRIC.NEEDLE)
      xFABRIC.FLEEDER = Trim(xFABRIC.FLEEDER)
      xFABRIC.HSCODE = Trim(xFABRIC.HSCODE)
      xFABRIC.JAEGO = Trim(xFABRIC.JAEGO)
      xFABRIC.DPOG = Trim(xFABRIC.DPOG)
      xFABRIC.SPEED = Trim(xFABRIC.SPEED)
      xFABRIC.TEMP = Trim(xFABRIC.TEMP)
      xFABRIC.OVFD = Trim(xFABRIC.OVFD)
      xFABRIC.XCHK = Trim(xFABRIC.XCHK)
      xFABRIC.CHK1 = Trim(xFABRIC.CHK1)
      xFABRIC.CHK2 = Trim(xFABRIC.CHK2)
      xFABRIC.CHK3 = Trim(xFABRIC.CHK3)
      xFABRIC.UNIT = Trim(xFABRIC.UNIT)
      xFABRIC.REMK = Trim(xFABRIC.REMK)
      xFABRIC.EDICODE = Trim(xFABRIC.EDICODE)
      xFABRIC.MOUNQTY = Trim(xFABRIC.MOUNQTY)

      ' Example: a FNAME of Nothing trims to "" and becomes " ", and a FCODE of "  " also becomes
      ' " ".
      If Trim(xFABRIC.FSEL) = "" Then xFABRIC.FSEL = Space(1)
      If Trim(xFABRIC.FCODE) = "" Then xFABRIC.FCODE = Space(1)
      If Trim(xFABRIC.DEV) = "" Then xFABRIC.DEV = Space(1)
      If Trim(xFABRIC.FNAME) = "" Then xFABRIC.FNAME = Space(1)
      If Trim(xFABRIC.ENAME) = "" Then xFABRIC.ENAME = Space(1)
      If Trim(xFABRIC.FBCD) = "" Then xFABRIC.FBCD = Space(1)
      If Trim(xFABRIC.WDCD) = "" Then xFABRIC.WDCD = Space(1)
      If Trim(xFABRIC.FKIND) = "" Then xFABRIC.FKIND = Space(1)
      If Trim(xFABRIC.FIBER) = "" Then xFABRIC.FIBER = Space(1)
      If Trim(xFABRIC.EMCD) = "" Then xFABRIC.EMCD = Space(1)
      If Trim(xFABRIC.YSCD) = "" Then xFABRIC.YSCD = Space(1)
      If Trim(xFABRIC.GICD) = "" Then xFABRIC.GICD = Space(1)
      If Trim(xFABRIC.POG) = "" Then xFABRIC.POG = Space(1)
      ' For Double fields the test compares the number's text, such as "0", with ""; a Double
      ' always renders as digits, so these lines leave the number as it is.
      If Trim(xFABRIC.MASU) = "" Then xFABRIC.MASU = Space(1)
      If Trim(xFABRIC.GRM) = "" Then xFABRIC.GRM = Space(1)
      If Trim(xFABRIC.CRATE) = "" Then xFABRIC.CRATE = Space(1)
      If Trim(xFABRIC.LOTNO) = "" Then xFABRIC.LOTNO = Space(1)
      If Trim(xFABRIC.LOOPJ) = "" Then xFABRIC.LOOPJ = Space(1)
      If Trim(xFABRIC.GAUGE) = "" Then xFABRIC.GAUGE = Space(1)
      If Trim(xFABRIC.BUNS) = "" Then xFABRIC.BUNS = Space(1)
      If Trim(xFABRIC.DENIA) = "" Then xFABRIC.DENIA = Space(1)
      If Trim(xFABRIC.NEEDLE) = "" Then xFABRIC.NEEDLE = Space(1)
      If Trim(xFABRIC.FLEEDER) = "" Then xFABRIC.FLEEDER = Space(1)
      If Trim(xFABRIC.HSCODE) = "" Then xFABRIC.HSCODE = Space(1)
      If Trim(xFABRIC.JAEGO) = "" Then xFABRIC.JAEGO = Space(1)
      If Trim(xFABRIC.DPOG) = "" Then xFABRIC.DPOG = Space(1)
      If Trim(xFABRIC.SPEED) = "" Then xFABRIC.SPEED = Space(1)
      If Trim(xFABRIC.TEMP) = "" Then xFABRIC.TEMP = Space(1)
      If Trim(xFABRIC.OVFD) = "" Then xFABRIC.OVFD = Space(1)
      If Trim(xFABRIC.XCHK) = "" Then xFABRIC.XCHK = Space(1)
      If Trim(xFABRIC.CHK1) = "" Then xFABRIC.CHK1 = Space(1)
      If Trim(xFABRIC.CHK2) = "" Then xFABRIC.CHK2 = Space(1)
      If Trim(xFABRIC.CHK3) = "" Then xFABRIC.CHK3 = Space(1)
      If Trim(xFABRIC.UNIT) = "" Then xFABRIC.UNIT = Space(1)
      If Trim(xFABRIC.REMK) = "" Then xFABRIC.REMK = Space(1)
      If Trim(xFABRIC.EDICODE) = "" Then xFABRIC.EDICODE = Space(1)
      If Trim(xFABRIC.MOUNQTY) = "" Then xFABRIC.MOUNQTY = Space(1)

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
    End Try
  End Sub

  ''' <summary>
  ''' The caller must already have called Read so the reader sits on a row; each column is looked up
  ''' by its K7111_ name.
  ''' </summary>
  Public Sub MOVE_FABRIC(ByVal drFABRIC As SqlClient.SqlDataReader)
    Try
      ' Clearing first means any column that is DBNull leaves its field at "" or 0.
      CLEAR_FABRIC()
      ' Raised before copying, and lowered only by the catch, so it ends True exactly when every
      ' column was copied.
      MOVE_FABRIC_OK = True
      ' Trim strips padding from fixed-width text, so a char(10) value "AB        " is stored as
      ' "AB".
      If IsDBNull(drFABRIC.Item("K7111_FSEL")) = False Then D_FABRIC.FSEL = Trim(drFABRIC.Item("K7111_FSEL"))
      If IsDBNull(drFABRIC.Item("K7111_FCODE")) = False Then D_FABRIC.FCODE = Trim(drFABRIC.Item("K7111_FCODE"))
      If IsDBNull(drFABRIC.Item("K7111_DEV")) = False Then D_FABRIC.DEV = Trim(drFABRIC.Item("K7111_DEV"))
      If IsDBNull(drFABRIC.Item("K7111_FNAME")) = False Then D_FABRIC.FNAME = Trim(drFABRIC.Item("K7111_FNAME"))
      If IsDBNull(drFABRIC.Item("K7111_ENAME")) = False Then D_FABRIC.ENAME = Trim(drFABRIC.Item("K7111_ENAME"))
      If IsDBNull(drFABRIC.Item("K7111_FBCD")) = False Then D_FABRIC.FBCD = Trim(drFABRIC.Item("K7111_FBCD"))
      If IsDBNull(drFABRIC.Item("K7111_WDCD")) = False Then D_FABRIC.WDCD = Trim(drFABRIC.Item("K7111_WDCD"))
      If IsDBNull(drFABRIC.Item("K7111_FKIND")) = False Then D_FABRIC.FKIND = Trim(drFABRIC.Item("K7111_FKIND"))
      If IsDBNull(drFABRIC.Item("K7111_FIBER")) = False Then D_FABRIC.FIBER = Trim(drFABRIC.Item("K7111_FIBER"))
      If IsDBNull(drFABRIC.Item("K7111_EMCD")) = False Then D_FABRIC.EMCD = Trim(drFABRIC.Item("K7111_EMCD"))
      If IsDBNull(drFABRIC.Item("K7111_YSCD")) = False Then D_FABRIC.YSCD = Trim(drFABRIC.Item("K7111_YSCD"))
      If IsDBNull(drFABRIC.Item("K7111_GICD")) = False Then D_FABRIC.GICD = Trim(drFABRIC.Item("K7111_GICD"))
      If IsDBNull(drFABRIC.Item("K7111_POG")) = False Then D_FABRIC.POG = Trim(drFABRIC.Item("K7111_POG"))
      ' Numeric columns go through text: a decimal 12.50 trims to "12.50" and then converts to the
      ' Double 12.5.
      If IsDBNull(drFABRIC.Item("K7111_MASU")) = False Then D_FABRIC.MASU = Trim(drFABRIC.Item("K7111_MASU"))
      If IsDBNull(drFABRIC.Item("K7111_GRM")) = False Then D_FABRIC.GRM = Trim(drFABRIC.Item("K7111_GRM"))
      If IsDBNull(drFABRIC.Item("K7111_CRATE")) = False Then D_FABRIC.CRATE = Trim(drFABRIC.Item("K7111_CRATE"))
      If IsDBNull(drFABRIC.Item("K7111_LOTNO")) = False Then D_FABRIC.LOTNO = Trim(drFABRIC.Item("K7111_LOTNO"))
      If IsDBNull(drFABRIC.Item("K7111_LOOPJ")) = False Then D_FABRIC.LOOPJ = Trim(drFABRIC.Item("K7111_LOOPJ"))
      If IsDBNull(drFABRIC.Item("K7111_GAUGE")) = False Then D_FABRIC.GAUGE = Trim(drFABRIC.Item("K7111_GAUGE"))
      If IsDBNull(drFABRIC.Item("K7111_BUNS")) = False Then D_FABRIC.BUNS = Trim(drFABRIC.Item("K7111_BUNS"))
      If IsDBNull(drFABRIC.Item("K7111_DENIA")) = False Then D_FABRIC.DENIA = Trim(drFABRIC.Item("K7111_DENIA"))
      If IsDBNull(drFABRIC.Item("K7111_NEEDLE")) = False Then D_FABRIC.NEEDLE = Trim(drFABRIC.Item("K7111_NEEDLE"))
      If IsDBNull(drFABRIC.Item("K7111_FLEEDER")) = False Then D_FABRIC.FLEEDER = Trim(drFABRIC.Item("K7111_FLEEDER"))
      If IsDBNull(drFABRIC.Item("K7111_HSCODE")) = False Then D_FABRIC.HSCODE = Trim(drFABRIC.Item("K7111_HSCODE"))
      If IsDBNull(drFABRIC.Item("K7111_JAEGO")) = False Then D_FABRIC.JAEGO = Trim(drFABRIC.Item("K7111_JAEGO"))
      If IsDBNull(drFABRIC.Item("K7111_DPOG")) = False Then D_FABRIC.DPOG = Trim(drFABRIC.Item("K7111_DPOG"))
      If IsDBNull(drFABRIC.Item("K7111_SPEED")) = False Then D_FABRIC.SPEED = Trim(drFABRIC.Item("K7111_SPEED"))
      If IsDBNull(drFABRIC.Item("K7111_TEMP")) = False Then D_FABRIC.TEMP = Trim(drFABRIC.Item("K7111_TEMP"))
      If IsDBNull(drFABRIC.Item("K7111_OVFD")) = False Then D_FABRIC.OVFD = Trim(drFABRIC.Item("K7111_OVFD"))
      If IsDBNull(drFABRIC.Item("K7111_XCHK")) = False Then D_FABRIC.XCHK = Trim(drFABRIC.Item("K7111_XCHK"))
      If IsDBNull(drFABRIC.Item("K7111_CHK1")) = False Then D_FABRIC.CHK1 = Trim(drFABRIC.Item("K7111_CHK1"))
      If IsDBNull(drFABRIC.Item("K7111_CHK2")) = False Then D_FABRIC.CHK2 = Trim(drFABRIC.Item("K7111_CHK2"))
      If IsDBNull(drFABRIC.Item("K7111_CHK3")) = False Then D_FABRIC.CHK3 = Trim(drFABRIC.Item("K7111_CHK3"))
      If IsDBNull(drFABRIC.Item("K7111_UNIT")) = False Then D_FABRIC.UNIT = Trim(drFABRIC.Item("K7111_UNIT"))
      If IsDBNull(drFABRIC.Item("K7111_REMK")) = False Then D_FABRIC.REMK = Trim(drFABRIC.Item("K7111_REMK"))
      If IsDBNull(drFABRIC.Item("K7111_EDICODE")) = False Then D_FABRIC.EDICODE = Trim(drFABRIC.Item("K7111_EDICODE"))
      If IsDBNull(drFABRIC.Item("K7111_MOUNQTY")) = False Then D_FABRIC.MOUNQTY = Trim(drFABRIC.Item("K7111_MOUNQTY"))
    Catch ex As Exception
      ' A missing column name or a value that will not convert lands here; the record is cleared
      ' and the flag lowered, so SEARCH_FABRIC returns False with a blank record.
      MsgBox(ex.Message)
      CLEAR_FABRIC()
      MOVE_FABRIC_OK = False
    End Try
  End Sub

  ''' <summary>
  ''' Same column mapping for a DataRow, such as one from a filled DataTable; it does not touch
  ''' MOVE_FABRIC_OK, and on an error the catch does not clear, so fields copied before the failing
  ''' column remain.
  ''' </summary>
  Public Sub MOVE_FABRIC(ByVal rFABRIC As DataRow)
    Try
      CLEAR_FABRIC()
      If IsDBNull(rFABRIC.Item("K7111_FSEL")) = False Then D_FABRIC.FSEL = Trim(rFABRIC.Item("K7111_FSEL"))
      If IsDBNull(rFABRIC.Item("K7111_FCODE")) = False Then D_FABRIC.FCODE = Trim(rFABRIC.Item("K7111_FCODE"))
      If IsDBNull(rFABRIC.Item("K7111_DEV")) = False Then D_FABRIC.DEV = Trim(rFABRIC.Item("K7111_DEV"))
      If IsDBNull(rFABRIC.Item("K7111_FNAME")) = False Then D_FABRIC.FNAME = Trim(rFABRIC.Item("K7111_FNAME"))
      If IsDBNull(rFABRIC.Item("K7111_ENAME")) = False Then D_FABRIC.ENAME = Trim(rFABRIC.Item("K7111_ENAME"))
      If IsDBNull(rFABRIC.Item("K7111_FBCD")) = False Then D_FABRIC.FBCD = Trim(rFABRIC.Item("K7111_FBCD"))
      If IsDBNull(rFABRIC.Item("K7111_WDCD")) = False Then D_FABRIC.WDCD = Trim(rFABRIC.Item("K7111_WDCD"))
      If IsDBNull(rFABRIC.Item("K7111_FKIND")) = False Then D_FABRIC.FKIND = Trim(rFABRIC.Item("K7111_FKIND"))
      If IsDBNull(rFABRIC.Item("K7111_FIBER")) = False Then D_FABRIC.FIBER = Trim(rFABRIC.Item("K7111_FIBER"))
      If IsDBNull(rFABRIC.Item("K7111_EMCD")) = False Then D_FABRIC.EMCD = Trim(rFABRIC.Item("K7111_EMCD"))
      If IsDBNull(rFABRIC.Item("K7111_YSCD")) = False Then D_FABRIC.YSCD = Trim(rFABRIC.Item("K7111_YSCD"))
      If IsDBNull(rFABRIC.Item("K7111_GICD")) = False Then D_FABRIC.GICD = Trim(rFABRIC.Item("K7111_GICD"))
      If IsDBNull(rFABRIC.Item("K7111_POG")) = False Then D_FABRIC.POG = Trim(rFABRIC.Item("K7111_POG"))
      If IsDBNull(rFABRIC.Item("K7111_MASU")) = False Then D_FABRIC.MASU = Trim(rFABRIC.Item("K7111_MASU"))
      If IsDBNull(rFABRIC.Item("K7111_GRM")) = False Then D_FABRIC.GRM = Trim(rFABRIC.Item("K7111_GRM"))
      If IsDBNull(rFABRIC.Item("K7111_CRATE")) = False Then D_FABRIC.CRATE = Trim(rFABRIC.Item("K7111_CRATE"))
      If IsDBNull(rFABRIC.Item("K7111_LOTNO")) = False Then D_FABRIC.LOTNO = Trim(rFABRIC.Item("K7111_LOTNO"))
      If IsDBNull(rFABRIC.Item("K7111_LOOPJ")) = False Then D_FABRIC.LOOPJ = Trim(rFABRIC.Item("K7111_LOOPJ"))
      If IsDBNull(rFABRIC.Item("K7111_GAUGE")) = False Then D_FABRIC.GAUGE = Trim(rFABRIC.Item("K7111_GAUGE"))
      If IsDBNull(rFABRIC.Item("K7111_BUNS")) = False Then D_FABRIC.BUNS = Trim(rFABRIC.Item("K7111_BUNS"))
      If IsDBNull(rFABRIC.Item("K7111_DENIA")) = False Then D_FABRIC.DENIA = Trim(rFABRIC.Item("K7111_DENIA"))
      If IsDBNull(rFABRIC.Item("K7111_NEEDLE")) = False Then D_FABRIC.NEEDLE = Trim(rFABRIC.Item("K7111_NEEDLE"))
      If IsDBNull(rFABRIC.Item("K7111_FLEEDER")) = False Then D_FABRIC.FLEEDER = Trim(rFABRIC.Item("K7111_FLEEDER"))
      If IsDBNull(rFABRIC.Item("K7111_HSCODE")) = False Then D_FABRIC.HSCODE = Trim(rFABRIC.Item("K7111_HSCODE"))
      If IsDBNull(rFABRIC.Item("K7111_JAEGO")) = False Then D_FABRIC.JAEGO = Trim(rFABRIC.Item("K7111_JAEGO"))
      If IsDBNull(rFABRIC.Item("K7111_DPOG")) = False Then D_FABRIC.DPOG = Trim(rFABRIC.Item("K7111_DPOG"))
      If IsDBNull(rFABRIC.Item("K7111_SPEED")) = False Then D_FABRIC.SPEED = Trim(rFABRIC.Item("K7111_SPEED"))
      If IsDBNull(rFABRIC.Item("K7111_TEMP")) = False Then D_FABRIC.TEMP = Trim(rFABRIC.Item("K7111_TEMP"))
      If IsDBNull(rFABRIC.Item("K7111_OVFD")) = False Then D_FABRIC.OVFD = Trim(rFABRIC.Item("K7111_OVFD"))
      If IsDBNull(rFABRIC.Item("K7111_XCHK")) = False Then D_FABRIC.XCHK = Trim(rFABRIC.Item("K7111_XCHK"))
      If IsDBNull(rFABRIC.Item("K7111_CHK1")) = False Then D_FABRIC.CHK1 = Trim(rFABRIC.Item("K7111_CHK1"))
      If IsDBNull(rFABRIC.Item("K7111_CHK2")) = False Then D_FABRIC.CHK2 = Trim(rFABRIC.Item("K7111_CHK2"))
      If IsDBNull(rFABRIC.Item("K7111_CHK3")) = False Then D_FABRIC.CHK3 = Trim(rFABRIC.Item("K7111_CHK3"))
      If IsDBNull(rFABRIC.Item("K7111_UNIT")) = False Then D_FABRIC.UNIT = Trim(rFABRIC.Item("K7111_UNIT"))
      If IsDBNull(rFABRIC.Item("K7111_REMK")) = False Then D_FABRIC.REMK = Trim(rFABRIC.Item("K7111_REMK"))
      If IsDBNull(rFABRIC.Item("K7111_EDICODE")) = False Then D_FABRIC.EDICODE = Trim(rFABRIC.Item("K7111_EDICODE"))
      If IsDBNull(rFABRIC.Item("K7111_MOUNQTY")) = False Then D_FABRIC.MOUNQTY = Trim(rFABRIC.Item("K7111_MOUNQTY"))
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_FABRIC")
    End Try
  End Sub

  ''' <summary>
  ''' Returns the number of rows matching Condition (the whole table when CondUse is False), or -1
  ''' after an error.
  ''' </summary>
  Public Function COUNT_FABRIC(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer
    Try
      Dim USQL As String
      If CondUse = True Then
        ' COUNT(*) gives 0 rather than NULL when nothing matches, so an empty result counts as 0,
        ' not -1.
        USQL = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR7111 " & Condition
      Else
        USQL = " SELECT ISNULL(COUNT(*), 0) FROM CALDANOR7111 "
      End If
      Dim R_DATA As New SqlClient.SqlCommand(USQL, cn)
      If IsDBNull(R_DATA.ExecuteScalar) = True Then
        COUNT_FABRIC = -1
      Else
        COUNT_FABRIC = R_DATA.ExecuteScalar()
      End If
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "COUNT_FABRIC")
      COUNT_FABRIC = -1
    End Try
  End Function

  ''' <summary>
  ''' Field is pasted into the SQL as text, so it may be any column or expression of the table; with
  ''' no declared return type the result is an Object of the column's type.
  ''' </summary>
  Public Function MAX_FABRIC(ByVal Field As String, Optional ByVal Condition As String = "")
    Try
      ' MAX yields NULL when no rows match, and ISNULL then substitutes '0', which the server
      ' converts to the column's type: 0 for a numeric column, "0" for a text one.
      Dim USQL As String = " SELECT ISNULL(MAX(" & Field & "), '0') FROM CALDANOR7111 " & Condition
      Dim M_DATA As New SqlClient.SqlCommand(USQL, cn)
      If IsDBNull(M_DATA.ExecuteScalar) = True Then
        MAX_FABRIC = "0"
      Else
        MAX_FABRIC = M_DATA.ExecuteScalar()
      End If
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MAX_FABRIC")
      ' After the message the exception is rethrown, unlike MIN_FABRIC and SUM_FABRIC, so callers
      ' must handle it themselves.
      Throw
    End Try
  End Function

  ''' <summary>
  ''' Same query shape as MAX_FABRIC using MIN; on error it returns "0" instead of throwing.
  ''' </summary>
  Public Function MIN_FABRIC(ByVal Field As String, Optional ByVal Condition As String = "")
    Try
      Dim USQL As String = " SELECT ISNULL(MIN(" & Field & "), '0') FROM CALDANOR7111 " & Condition
      Dim M_DATA As New SqlClient.SqlCommand(USQL, cn)
      If IsDBNull(M_DATA.ExecuteScalar) = True Then
        MIN_FABRIC = "0"
      Else
        MIN_FABRIC = M_DATA.ExecuteScalar()
      End If
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MIN_FABRIC")
      MIN_FABRIC = "0"
    End Try
  End Function

  ''' <summary>
  ''' The sum is converted to Double, and a query with no matching rows gives 0 through ISNULL.
  ''' </summary>
  Public Function SUM_FABRIC(ByVal Field As String, Optional ByVal Condition As String = "") As Double
    Try
      Dim USQL As String = " SELECT ISNULL(SUM(" & Field & "), '0') FROM CALDANOR7111 " & Condition
      Dim M_DATA As New SqlClient.SqlCommand(USQL, cn)
      If IsDBNull(M_DATA.ExecuteScalar) = True Then
        SUM_FABRIC = 0
      Else
        SUM_FABRIC = M_DATA.ExecuteScalar()
      End If
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SUM_FABRIC")
      ' Errors also return 0, so a caller cannot tell a failed query from a true total of zero.
      SUM_FABRIC = 0
    End Try
  End Function
#End Region

End Module
