' Turns what a user types or picks into a code and display name for the screen's input controls.
' Most functions open a modal lookup dialog with a new C_Pipe and afterwards copy p.RetValue and
' p.RetKey into the target; an empty RetValue counts as no pick and gives False. The key-driven
' variants first try a direct match on Enter or Down, either by a number padded to a fixed width
' or by an exact name through a parameterized query, and open the dialog only when that finds
' nothing; Page Down and F1 go straight to the dialog. Multi-select variants split a ";"-joined
' result into MultiSelect's combo items and Data array, and a few helpers build SQL text, format
' file numbers and compute the next approval sequence. Queries run on cn through the shared SQL,
' cmd and DS01 variables, so every query call overwrites what the previous one left there, and the
' functions with a Try block report exceptions through MsgLogBox.
Option Strict Off
Option Explicit On

''' <summary>
''' Option Strict Off above lets this module index ARR as an Object, assign DataRow items straight
''' into string properties and pass IIf results as format masks and offsets without casts; turning
''' it on would require explicit conversions throughout.
''' </summary>
Module M_L_CODE

    ''' <summary>
    ''' Builds an OR filter over ARR into the shared SQL88, which is cleared first and is the only
    ''' place the result is delivered. Indexing starts at 1, so ARR(0) is never read, and each
    ''' element is appended verbatim after tNAME with no quoting, so every element must carry its
    ''' own operator and operand. An array whose upper bound is 0 leaves SQL88 empty.
    ''' </summary>
    Function FILENO_CHKEY_MAKE(ByVal tNAME As String, ByRef ARR As Object)
        Dim i As Double

        SQL88 = ""

        Dim VBP_ST As Integer

        VBP_ST = UBound(ARR)

        If VBP_ST > 0 Then
            For i = 1 To UBound(ARR)
                ' Example with a single element, tNAME "A.FILENO" and ARR(1) "= 'X'": SQL88
                ' becomes " AND A.FILENO = 'X' " and the loop exits at once, with no parentheses
                ' added.
                If i = 1 Then
                    If UBound(ARR) = 1 Then
                        SQL88 = SQL88 & " AND " & tNAME & " " & ARR(1) & " "
                        Exit For
                    Else
                        SQL88 = SQL88 & " AND ("
                    End If
                End If
                ' With two elements "= 'X'" and "= 'Y'", i = 1 opens " AND (" and adds "A.FILENO =
                ' 'X' OR ", then i = 2 adds "A.FILENO = 'Y' )", giving " AND (A.FILENO = 'X' OR
                ' A.FILENO = 'Y' )"; every element but the last ends in OR and only the last
                ' closes the parenthesis.
                If i <> UBound(ARR) Then
                    SQL88 = SQL88 & tNAME & " " & ARR(i) & " OR "
                End If
                If i = UBound(ARR) Then
                    SQL88 = SQL88 & tNAME & " " & ARR(i) & " )"
                End If
            Next i

        End If
    End Function
    ''' <summary>
    ''' Returns the next ISEQ for the given IDATE in T_APPROVAL as a string: the largest existing
    ''' value plus one, or "1" when the date has no rows. A value above 99999 shows a message box
    ''' and returns Nothing, and so does any exception after MsgLogBox, so callers must check for
    ''' Nothing before using the result as a key.
    ''' </summary>
    Function KEY_COUNT_APPROVAL_ISEQ(ByVal xIDATE As String) As String
        Try
            Dim TText_ISEQ As String = ""

            ' MAX over no rows yields NULL, which reaches .NET as DBNull; the inner ISNULL only
            ' replaces individual NULL ISEQ values. The CAST makes the maximum numeric, so "10"
            ' ranks above "9" where a text comparison would not.
            SQL = " SELECT MAX(ISNULL(CAST(ISEQ AS INT), '0')) AS ISEQ_MAX FROM T_APPROVAL "
            SQL = SQL & " WHERE IDATE = @IDATE "

            cmd = New SqlClient.SqlCommand(SQL, cn)
            cmd.Parameters.AddWithValue("@IDATE", xIDATE)

            ' Each ExecuteScalar call here runs the query again; with no rows for the date the
            ' DBNull test gives "1", otherwise a stored maximum of 41, for example, gives "42".
            If IsDBNull(cmd.ExecuteScalar()) Or IsNothing(cmd.ExecuteScalar()) Then
                TText_ISEQ = "1"
            Else
                TText_ISEQ = CStr(CInt(cmd.ExecuteScalar()) + 1)
            End If

            ' The limit keeps the sequence to five digits: a next value of 99999 is returned,
            ' while 100000 is refused.
            If CInt(TText_ISEQ) > 99999 Then
                Call MsgBoxEx("해당 [데이타]의 [코드값]이 형식에 맞지 않습니다. ", _MSG_STYLE.aOKOnly, "KEY_COUNT")
                Return Nothing
            Else
                Return TText_ISEQ
            End If
        Catch exp As Exception
            MsgLogBox(exp)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Inserts hyphens at fixed character positions, so "ABCDEFGHIJKL" becomes "ABCD-E-FGHI-JKL".
    ''' Mid returns an empty string past the end, so a short input still gets every hyphen ("ABCDE"
    ''' gives "ABCD-E--"), and characters after the twelfth are dropped. OBJ_FILENO strips these
    ''' hyphens again before it searches.
    ''' </summary>
    Function MAKE_FILENO(ByVal FILENO As String, Optional ByVal POTCDKSNAME As String = "") As String
        Return Mid(FILENO, 1, 2) & Mid(FILENO, 3, 2) & "-" & Mid(FILENO, 5, 1) & "-" & Mid(FILENO, 6, 4) & "-" & Mid(FILENO, 10, 3)
    End Function

    ''' <summary>
    ''' Same layout without the last three-character group: "ABCDEFGHIJKL" becomes "ABCD-E-FGHI",
    ''' and anything after the ninth character is ignored.
    ''' </summary>
    Function MAKE_FILENO2(ByVal FILENO As String) As String
        Return Mid(FILENO, 1, 2) & Mid(FILENO, 3, 2) & "-" & Mid(FILENO, 5, 1) & "-" & Mid(FILENO, 6, 4)
    End Function

    ''' <summary>
    ''' Fills up to five TextSelect controls from the T_ORDER row whose FILENO matches, joined on
    ''' the same linked server to T_CUSTOMER, T_BUYER and T_BASIC for display names. A target passed
    ''' as Nothing is skipped while rows are copied. FILENO is embedded in the SQL text with single
    ''' quotes doubled rather than passed as a parameter.
    ''' </summary>
    Sub INFO_FILENO(ByVal FILENO As String, ByRef objFILENO As TextSelect, ByRef objGCODE As TextSelect, ByRef objBUYER As TextSelect, ByRef objPONO As TextSelect, ByRef objSTYLE As TextSelect)
        Dim ROW As DataRow
        '목적 : 발주번호 조회
        Try

            SQL = " SELECT A.*, "
            ' The LEFT joins keep the order row even when a name lookup has no match, and ISNULL
            ' then supplies a single space instead of NULL, so the assignments below do not
            ' receive DBNull for these three names.
            SQL = SQL & " ISNULL(B.GNAME, ' ') AS GNAME, ISNULL(C.BNAME, ' ') AS BNAME, "
            SQL = SQL & " ISNULL(D.KSNAME, ' ') AS POTCDKSNAME "
            SQL = SQL & " FROM LANDENIX.GALVORIA.DBO.T_ORDER A "
            SQL = SQL & " LEFT OUTER JOIN LANDENIX.GALVORIA.DBO.T_CUSTOMER B"
            SQL = SQL & "   ON A.GCODE          = B.GCODE "
            SQL = SQL & " LEFT OUTER JOIN LANDENIX.GALVORIA.DBO.T_BUYER C"
            SQL = SQL & "   ON A.BUYER          = C.BUYER "
            SQL = SQL & " LEFT OUTER JOIN LANDENIX.GALVORIA.DBO.T_BASIC D "
            ' KSEL '101' restricts the T_BASIC join to one code group, so POTCD is matched only
            ' against KCODE values of that group.
            SQL = SQL & "   ON A.POTCD          = D.KCODE AND D.KSEL = '101' "
            SQL = SQL & "   WHERE A.FILENO  = '" & Replace(FILENO, "'", "''") & "' "

            DS01 = SqlDS(SQL, cn)

            ' With no matching order the customer, buyer, style and PO controls are blanked, while
            ' objFILENO is left as it was.
            If DS01.Tables(0).Rows.Count = 0 Then
                objGCODE.Data = ""
                objGCODE.Code = ""
                objBUYER.Data = ""
                objBUYER.Code = ""
                objSTYLE.Data = ""
                objPONO.Data = ""
            Else
                ' Every returned row overwrites the same controls, so if several rows share the
                ' FILENO the last one read decides what is shown.
                For Each ROW In DS01.Tables(0).Rows
                    If Not IsNothing(objFILENO) Then
                        ' Data gets the hyphenated form from MAKE_FILENO for display while Code
                        ' keeps the raw FILENO, the same split OBJ_FILENO uses for its control.
                        objFILENO.Data = MAKE_FILENO(ROW("FILENO"), ROW("POTCDKSNAME"))
                        objFILENO.Code = ROW("FILENO")
                    End If

                    If Not IsNothing(objGCODE) Then
                        objGCODE.Data = ROW("GNAME")
                        objGCODE.Code = ROW("GCODE")
                    End If

                    If Not IsNothing(objBUYER) Then
                        objBUYER.Data = ROW("BNAME")
                        objBUYER.Code = ROW("BUYER")
                    End If

                    If Not IsNothing(objSTYLE) Then
                        objSTYLE.Data = ROW("STNO")
                    End If


                    If Not IsNothing(objPONO) Then
                        objPONO.Data = ROW("PONO")
                    End If
                Next
            End If

        Catch exp As Exception
            MsgLogBox(exp)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the dialog pattern most wrappers below share: a new C_Pipe(1) goes to the form,
    ''' ShowDialog blocks until it closes, the form is disposed, and only then is the pipe read. A
    ''' non-empty RetValue is copied to AC.Data with RetKey to AC.Code and yields True; an empty
    ''' RetValue leaves AC untouched and yields False. Later comments note only where a wrapper
    ''' departs from this.
    ''' </summary>
    Function OBJ_CALDANOR4471(ByRef AC As TextSelect, ByVal SEL As String) As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_CALDANOR4471(p, SEL)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_CALDANOR4471 = r
    End Function

    '업  무 : 스타일 선택 OBJECT
    Function OBJ_STYLE(ByRef AC As TextSelect, Optional ByRef FLAG01 As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_STYLE(p, FLAG01)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            r = True
        Else
            r = False
        End If
        OBJ_STYLE = r
    End Function

    '업  무 : 스타일 선택 OBJECT
    Function OBJ_STYLE2(ByRef AC As TextSelect, Optional ByRef FLAG01 As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)

        If AC.Data <> "" Then
            Dim objFORM As New H_STYLE(p, AC.Data & "^" & FLAG01)
            objFORM.ShowDialog()
            objFORM.Dispose()
        Else
            Dim objFORM As New H_STYLE(p, FLAG01)
            objFORM.ShowDialog()
            objFORM.Dispose()
        End If

        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            r = True
        Else
            r = False
        End If
        OBJ_STYLE2 = r
    End Function

    ''' <summary>
    ''' MULTI chooses H_PROCESSING_M instead of H_PROCESSING; either way only RetValue is read and
    ''' only AC.Data is written.
    ''' </summary>
    Function OBJ_PROCESSING(ByRef AC As TextSelect, Optional ByVal MULTI As Boolean = False) As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        If MULTI = True Then
            Dim objFORM As New H_PROCESSING_M(p)
            objFORM.ShowDialog()
            objFORM.Dispose()
        Else
            Dim objFORM As New H_PROCESSING(p)
            objFORM.ShowDialog()
            objFORM.Dispose()
        End If
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            r = True
        Else
            r = False
        End If
        OBJ_PROCESSING = r
    End Function

    ''' <summary>
    ''' Dialog pattern over H_BUYER with GCHK, default "ELSE", passed through unchanged. OBJ_TEAM
    ''' opens the same form with the same arguments, so the two give identical results.
    ''' </summary>
    Function OBJ_BUYER(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_BUYER(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_BUYER = r
    End Function

    '업  무 : 스타일 선택 OBJECT

    Function OBJ_STNO_RECIPE_CODE(ByRef AC As TextSelect2, ByVal LSORT As String, Optional ByVal GCHK As String = "", Optional ByVal XDATE As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_RECIPE(p, LSORT, XDATE)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_STNO_RECIPE_CODE = r
    End Function


    Function OBJDYESMACHINE(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_DYESMACHINE(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJDYESMACHINE = r
    End Function

    ''' <summary>
    ''' Dialog pattern; GCHK and Bu are handed to H_BUSEO in that order.
    ''' </summary>
    Function OBJ_BUSEO(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE", Optional ByVal Bu As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_BUSEO(p, GCHK, Bu)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_BUSEO = r
    End Function

    ''' <summary>
    ''' Dialog pattern over H_SANO, which receives GCHK and CCODE.
    ''' </summary>
    Function OBJ_SANO(ByRef AC As TextSelect, Optional ByVal KeyCode As System.Windows.Forms.Keys = System.Windows.Forms.Keys.F1, Optional ByVal GCHK As String = "", Optional ByVal CCODE As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_SANO(p, GCHK, CCODE)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_SANO = r
    End Function

    ''' <summary>
    ''' Dialog pattern; SEL, TYPE and DGUBN go to H_CALDANOR7171 in that order, all empty by
    ''' default.
    ''' </summary>
    Function OBJ_CALDANOR7171(ByRef AC As TextSelect, Optional ByVal SEL As String = "", Optional ByVal TYPE As String = "", Optional ByVal DGUBN As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_CALDANOR7171(p, SEL, TYPE, DGUBN)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_CALDANOR7171 = r
    End Function

    ''' <summary>
    ''' Overload that writes the pick into a sheet cell instead of a TextSelect: setData stores the
    ''' display value and setCell the key at (setCol, setRow), with TYPE and DGUBN passed as empty
    ''' strings. With no pick the Try block ends without a Return, so the function yields its
    ''' default False; an exception is logged and also gives False.
    ''' </summary>
    Function OBJ_CALDANOR7171(ByRef spr As SpreadP1, ByVal setCol As Integer, ByVal setRow As Integer, ByVal SEL As String) As Boolean
        Try
            Dim p As New C_Pipe(1)
            Dim objFORM As New H_CALDANOR7171(p, SEL, "", "")
            objFORM.ShowDialog()
            objFORM.Dispose()
            If p.RetValue <> "" Then
                M_SPREAD.setData(spr, setCol, setRow, p.RetValue)
                M_SPREAD.setCell(spr, setCol, setRow, p.RetKey)
                Return True
            End If
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' FLAG "APP" leaves H_NO's fourth argument at its default and passes FLAG as the fifth; any
    ''' other FLAG passes an empty fourth argument and no fifth. The pipe is then read as in the
    ''' common pattern.
    ''' </summary>
    Function OBJ_NO(ByRef AC As TextSelect, Optional ByVal SEL As String = "", Optional ByVal TYPE As String = "", Optional ByVal FLAG As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        If FLAG = "APP" Then
            Dim objFORM As New H_NO(p, SEL, TYPE, , FLAG)
            objFORM.ShowDialog()
            objFORM.Dispose()
        Else
            Dim objFORM As New H_NO(p, SEL, TYPE, "")
            objFORM.ShowDialog()
            objFORM.Dispose()
        End If
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_NO = r
    End Function


    ''' <summary>
    ''' Same as OBJ_NO without FLAG, except NO_SEL is passed as H_NO's fourth argument.
    ''' </summary>
    Function OBJ_NO_SEL(ByRef AC As TextSelect, Optional ByVal SEL As String = "", Optional ByVal TYPE As String = "", Optional ByVal NO_SEL As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_NO(p, SEL, TYPE, NO_SEL)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_NO_SEL = r
    End Function

    ''' <summary>
    ''' All five filters go to H_JAKJINO in the declared order; OBJ_JAKJINO2 below makes the same
    ''' call for a TextSelect2 target.
    ''' </summary>
    Function OBJ_JAKJINO(ByRef AC As TextSelect, Optional ByVal BSEL As String = "", Optional ByVal DGUBN As String = "", Optional ByVal JAKJINO As String = "", Optional ByVal STNO As String = "", Optional ByVal Type As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_JAKJINO(p, BSEL, DGUBN, JAKJINO, STNO, Type)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_JAKJINO = r
    End Function

    ''' <summary>
    ''' TextSelect2 counterpart of OBJ_JAKJINO, with identical arguments and result handling.
    ''' </summary>
    Function OBJ_JAKJINO2(ByRef AC As TextSelect2, Optional ByVal BSEL As String = "", Optional ByVal DGUBN As String = "", Optional ByVal JAKJINO As String = "", Optional ByVal STNO As String = "", Optional ByVal Type As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_JAKJINO(p, BSEL, DGUBN, JAKJINO, STNO, Type)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_JAKJINO2 = r
    End Function

    ''' <summary>
    ''' Opens H_FABRIC at once and takes the code from RetKey; the KeyCode overload further down
    ''' first tries a direct lookup and cuts the code out of RetValue with STR2CODE instead.
    ''' </summary>
    Function OBJ_FCODE(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_FABRIC(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_FCODE = r
    End Function

    ''' <summary>
    ''' Dialog pattern over H_YARN with GCHK and FLAG passed through.
    ''' </summary>
    Function OBJ_YCODE(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE", Optional ByVal FLAG As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_YARN(p, GCHK, FLAG)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_YCODE = r
    End Function

    ''' <summary>
    ''' Like OBJ_STYLE2, the current text is prefixed to GCHK with "^" when present, so AC.Data
    ''' "D01" with the default GCHK sends "D01^ELSE"; unlike it, AC.Code is also set from RetKey.
    ''' </summary>
    Function OBJ_DESIGN(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)

        If AC.Data <> "" Then
            Dim objFORM As New H_DESIGN(p, AC.Data & "^" & GCHK)
            objFORM.ShowDialog()
            objFORM.Dispose()
        Else
            Dim objFORM As New H_DESIGN(p, GCHK)
            objFORM.ShowDialog()
            objFORM.Dispose()
        End If
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_DESIGN = r
    End Function
    Function OBJ_TEAM(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_BUYER(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_TEAM = r
    End Function

    Function OBJ_GJ(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_GJ(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_GJ = r
    End Function

    ''' <summary>
    ''' Dialog pattern over H_TG; OBJ_GJ above differs only in the form it opens.
    ''' </summary>
    Function OBJ_TG(ByRef AC As TextSelect, Optional ByVal GCHK As String = "ELSE") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_TG(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        If p.RetValue <> "" Then
            AC.Data = p.RetValue
            AC.Code = p.RetKey
            r = True
        Else
            r = False
        End If
        OBJ_TG = r
    End Function

    ''' <summary>
    ''' Shows Calvenex.Cal modally for SDATE and does not read the pipe afterwards; an exception is
    ''' logged through MsgLogBox and returns False.
    ''' </summary>
    Function OBJ_CAL(ByVal SDATE As String) As Boolean
        Try
            Dim p As New C_Pipe(1)
            Dim objFORM As New Calvenex.Cal(p, SDATE)
            objFORM.ShowDialog()
            objFORM.Dispose()
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same as OBJ_CAL for a date range, opening Calvenex.Cal_DB with SDATE and EDATE.
    ''' </summary>
    Function OBJ_CAL_DB(ByVal SDATE As String, ByVal EDATE As String) As Boolean
        Try
            Dim p As New C_Pipe(1)
            Dim objFORM As New Calvenex.Cal_DB(p, SDATE, EDATE)
            objFORM.ShowDialog()
            objFORM.Dispose()
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    '업  무 : 거래처 선택 OBJECT

    Function OBJ_GCODE_M(ByRef AC As MultiSelect, Optional ByVal SqlCodeName As String = "", Optional ByVal SqlPreName As String = "", Optional ByVal GCHK As String = "A") As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_CUSTOMER_M(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        Dim xRow As String()
        Dim xCNT As Integer
        '------------------------------------
        ' These run before the result is checked. SelectedCount is reset only after a pick, so a
        ' cancel keeps the earlier items, Data and count together.
        AC.SqlCodeName = SqlCodeName
        AC.SqlPreName = SqlPreName
        '------------------------------------
        If p.RetValue <> "" Then
            AC.SelectedCount = 0
            xRow = Split(p.RetValue, ";")
            AC.cboText.Items.Clear()
            ' Example: RetValue "A;B;" splits into three pieces with upper bound 2, so the header
            ' reads " 2건", A and B are added as items and stored in AC.Data(0) and AC.Data(1), and
            ' SelectedCount becomes 2; the piece after the last ";" is never read.
            Select Case UBound(xRow)
                Case -1
                    AC.cboText.Items.Add(" ALL SELECT")
                    AC.SelectedCount = -1
                Case 0
                    AC.cboText.Items.Add(" X")
                Case Else
                    AC.cboText.Items.Add(" " & UBound(xRow) & "건")
                    ReDim AC.Data(UBound(xRow))
                    For xCNT = 0 To UBound(xRow) - 1
                        AC.cboText.Items.Add(xRow(xCNT))
                        AC.Data(xCNT).CODE = STR2CODE(xRow(xCNT), 6, "[", "]")
                        AC.Data(xCNT).NAME = STR2CODE(xRow(xCNT), 0, "]", "]")
                    Next
                    AC.SelectedCount = UBound(xRow)
            End Select
            ' Index 0 is always the header line (" ALL SELECT", " X" or the count), so the combo
            ' shows that rather than an individual pick.
            AC.cboText.SelectedIndex = 0
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Resolves a customer from typed text. On Enter or Down a numeric entry is padded to six
    ''' digits and looked up with SEARCH_CUSTOMER for Pub.SAJ ("42" becomes "000042"), and any other
    ''' text is matched exactly against K7101_GNAME among rows with K7101_XCHK = '1'. H_CUSTOMER
    ''' opens only when that lookup finds nothing, while Page Down and F1 open it at once. Other
    ''' keys match no Case and return False.
    ''' </summary>
    Function OBJ_OUTGCODE(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "A") As Boolean
        Try
            ' Single quotes are removed from the control's text before any lookup, so even a
            ' failed search leaves the control without them.
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        ' A numeric entry that SEARCH_CUSTOMER does not find skips the name query
                        ' and falls straight through to the dialog.
                        If SEARCH_CUSTOMER(Pub.SAJ, Format(CDbl(AC.Data), "000000")) Then
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM CALDANOR7101 "
                        SQL = SQL & " WHERE K7101_XCHK = '1'"
                        SQL = SQL & " AND K7101_GNAME  = @GNAME "
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@GNAME", Trim(AC.Data))
                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        ' Only the first row is used; with several customers of the same name and
                        ' no ORDER BY, which one comes first is up to the server. The reader is
                        ' closed before AC is filled, and the Using block disposes it on every way
                        ' out.
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_CUSTOMER(DR)
                            DR.Close()
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If


                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        ' The dialog result is one string: the name is cut with STR2CODE at offset
                        ' 0 between "]" marks and the code at offset 6 between "[" and "]", rather
                        ' than taken from RetKey as in the plain wrappers.
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same body as OBJ_GCODE_M: H_CUSTOMER_M with GCHK, the same split on ";" and the same
    ''' SelectedCount rules, so callers get the same result from either name.
    ''' </summary>
    Function OBJ_GCODE(ByRef AC As MultiSelect, Optional ByVal SqlCodeName As String = "", Optional ByVal SqlPreName As String = "", Optional ByVal GCHK As String = "A") As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_CUSTOMER_M(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        Dim xRow As String()
        Dim xCNT As Integer
        '------------------------------------
        AC.SqlCodeName = SqlCodeName
        AC.SqlPreName = SqlPreName
        '------------------------------------
        If p.RetValue <> "" Then
            AC.SelectedCount = 0
            xRow = Split(p.RetValue, ";")
            AC.cboText.Items.Clear()
            Select Case UBound(xRow)
                Case -1
                    AC.cboText.Items.Add(" ALL SELECT")
                    AC.SelectedCount = -1
                Case 0
                    AC.cboText.Items.Add(" X")
                Case Else
                    AC.cboText.Items.Add(" " & UBound(xRow) & "건")
                    ReDim AC.Data(UBound(xRow))
                    For xCNT = 0 To UBound(xRow) - 1
                        AC.cboText.Items.Add(xRow(xCNT))
                        AC.Data(xCNT).CODE = STR2CODE(xRow(xCNT), 6, "[", "]")
                        AC.Data(xCNT).NAME = STR2CODE(xRow(xCNT), 0, "]", "]")
                    Next
                    AC.SelectedCount = UBound(xRow)
            End Select
            AC.cboText.SelectedIndex = 0
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same Enter/Down path as OBJ_OUTGCODE. On Page Down/F1, H_CUSTOMER also receives SCHK and the
    ''' trimmed current text, and the code is cut at offset 4 rather than 6, so a result from that
    ''' branch is parsed differently from the Enter/Down fallback just above it.
    ''' </summary>
    Function OBJ_GCODE(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "A", Optional ByVal SCHK As String = "") As Boolean 'MKT8 - ADD SCHK 
        Try
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        If SEARCH_CUSTOMER(Pub.SAJ, Format(CDbl(AC.Data), "000000")) Then
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM CALDANOR7101 "
                        SQL = SQL & " WHERE K7101_XCHK = '1'"
                        SQL = SQL & " AND K7101_GNAME  = @GNAME "
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@GNAME", Trim(AC.Data))
                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_CUSTOMER(DR)
                            DR.Close()
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1

                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK, SCHK, Trim(AC.Data)) 'MKT8 - TO-BE, 입력칸 제거

                    objFORM.ShowDialog()
                    objFORM.Dispose()

                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 4, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Enter/Down match the typed text exactly against KNAME in TSL15, with no numeric-code branch,
    ''' then hand the reader to MOVE_CUSTOMER and fill AC from D_CUSTOMER. With no match, or on Page
    ''' Down/F1, H_CUSTOMER opens with GCHK "KNITTING" by default and the code is cut at offset 4.
    ''' </summary>
    Function OBJ_GCODE_KNITTING(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "KNITTING") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")
            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    SQL = " SELECT * FROM TSL15 "
                    SQL = SQL & " WHERE KNAME  = @KNAME "
                    cmd = New SqlClient.SqlCommand(SQL, cn)
                    cmd.Parameters.AddWithValue("@KNAME", Trim(AC.Data))
                    Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    If DR.HasRows Then
                        DR.Read()
                        MOVE_CUSTOMER(DR)
                        DR.Close()
                        AC.Data = Trim(D_CUSTOMER.GNAME)
                        AC.Code = Trim(D_CUSTOMER.GCODE)
                        Return True
                    Else
                        DR.Close()
                    End If
                    End Using
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 4, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 4, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Looks up GCODE, not the control's text, in MELNEVAN_VIET.DBO.TSL15 and writes SNAME to Data
    ''' and CODE to Code from the first row. No dialog is ever opened: a missing code returns False,
    ''' and so does every key other than Enter and Down.
    ''' </summary>
    Function OBJ_GCODE_KNIT(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, ByVal GCODE As String) As Boolean
        Try
            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down

                    SQL = " SELECT CODE, SNAME FROM MELNEVAN_VIET.DBO.TSL15 "
                    ' The tabs are only whitespace in the SQL text; the code value is embedded
                    ' with its single quotes doubled.
                    SQL = SQL & " WHERE CODE" & vbTab & vbTab & " = '" & Replace(GCODE, "'", "''") & "' "

                    DS01 = SqlDS(SQL, cn)
                    If DS01.Tables(0).Rows.Count = 0 Then Return False

                    Dim ACODE As Object
                    Dim ANAME As Object
                    ACODE = DS01.Tables(0).Rows(0).Item("CODE")
                    ANAME = DS01.Tables(0).Rows(0).Item("SNAME")
                    AC.Data = ANAME
                    AC.Code = ACODE
                    Return True
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Checks whether BUYER appears among buyer names gathered from CALDANOR1331, CALDANOR5111 and
    ''' MK_BUYER, and on a match writes that name to AC.Data; AC.Code is not touched. Only Enter and
    ''' Down run the check, and any other key returns False.
    ''' </summary>
    Function OBJ_BUYER_KNIT(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, ByVal BUYER As String) As Boolean
        Try
            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down

                    ' One batch: the UNION result goes into the temporary table #IMSI_01, which is
                    ' then filtered and dropped. UNION also removes names repeated across the
                    ' three sources, and ISNULL turns NULL names into empty strings, which the
                    ' later BNAME <> '' excludes.
                    SQL = " SELECT DISTINCT ISNULL(K1331_BUYER,'') AS BNAME " & vbNewLine
                    SQL = SQL & " INTO  #IMSI_01" & vbNewLine


                    SQL = SQL & " FROM CALDANOR1331" & vbNewLine
                    SQL = SQL & " UNION " & vbNewLine
                    SQL = SQL & " SELECT DISTINCT ISNULL(K5111_BUYER,'') AS BNAME " & vbNewLine
                    SQL = SQL & " FROM CALDANOR5111 " & vbNewLine
                    SQL = SQL & " UNION " & vbNewLine
                    SQL = SQL & " SELECT DISTINCT ISNULL(BUY_NAME,'') AS BNAME " & vbNewLine
                    SQL = SQL & " FROM MELNEVAN_VIET.DBO.MK_BUYER " & vbNewLine

                    SQL = SQL & " SELECT BNAME FROM  #IMSI_01 WHERE BNAME = '" & Replace(BUYER, "'", "''") & "' AND BNAME <> ''" & vbNewLine
                    SQL = SQL & " DROP TABLE  #IMSI_01" & vbNewLine


                    ' SELECT ... INTO sends no result set to the client, so the first table in
                    ' DS01 comes from the filtering SELECT; an empty table means BUYER was not
                    ' found.
                    DS01 = SqlDS(SQL, cn)
                    If DS01.Tables(0).Rows.Count = 0 Then Return False

                    Dim ABNAME As Object

                    ABNAME = DS01.Tables(0).Rows(0).Item("BNAME")

                    AC.Data = ABNAME

                    Return True
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sheet-cell customer picker: always opens H_CUSTOMER, then writes the name with setData and
    ''' the offset-6 code with setCell. With no pick the function ends without a Return and yields
    ''' False.
    ''' </summary>
    Function OBJ_GCODE(ByRef spr As SpreadP1, ByVal setCol As Integer, ByVal setRow As Integer, Optional ByVal GCHK As String = "A") As Boolean
        Try
            Dim p As New C_Pipe(1)
            Dim objFORM As New H_CUSTOMER(p, GCHK)
            objFORM.ShowDialog()
            objFORM.Dispose()

            If p.RetValue <> "" Then
                M_SPREAD.setData(spr, setCol, setRow, STR2CODE(p.RetValue, 0, "]", "]"))
                M_SPREAD.setCell(spr, setCol, setRow, STR2CODE(p.RetValue, 6, "[", "]"))
                Return True
            End If
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Body matches OBJ_OUTGCODE: the same six-digit customer lookup, the same name query on
    ''' CALDANOR7101 and the same H_CUSTOMER fallback with the code at offset 6.
    ''' </summary>
    Function OBJ_DEPT(ByRef AC As TextSelect, ByRef AC1 As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "A") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")
            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        If SEARCH_CUSTOMER(Pub.SAJ, Format(CDbl(AC.Data), "000000")) Then
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM CALDANOR7101 "
                        SQL = SQL & " WHERE K7101_XCHK = '1'"
                        SQL = SQL & " AND K7101_GNAME  = @GNAME "
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@GNAME", Trim(AC.Data))
                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_CUSTOMER(DR)
                            DR.Close()
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as the sheet-cell OBJ_GCODE overload, including the default GCHK "A".
    ''' </summary>
    Function OBJ_DEPT(ByRef spr As SpreadP1, ByVal setCol As Integer, ByVal setRow As Integer, Optional ByVal GCHK As String = "A") As Boolean
        Try
            Dim p As New C_Pipe(1)
            Dim objFORM As New H_CUSTOMER(p, GCHK)
            objFORM.ShowDialog()
            objFORM.Dispose()

            If p.RetValue <> "" Then
                M_SPREAD.setData(spr, setCol, setRow, STR2CODE(p.RetValue, 0, "]", "]"))
                M_SPREAD.setCell(spr, setCol, setRow, STR2CODE(p.RetValue, 6, "[", "]"))
                Return True
            End If
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Fabric counterpart of the customer lookup: a numeric entry is padded to six digits for
    ''' SEARCH_FABRIC, other text is matched against K7111_FNAME, and D_FABRIC supplies name and
    ''' code; unlike the customer query, this one has no extra flag condition. A miss, Page Down or
    ''' F1 opens H_FABRIC, with the code cut at offset 6.
    ''' </summary>
    Function OBJ_FCODE(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "A") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        If SEARCH_FABRIC(Pub.SAJ, Format(CDbl(AC.Data), "000000")) Then
                            AC.Data = Trim(D_FABRIC.FNAME)
                            AC.Code = Trim(D_FABRIC.FCODE)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM CALDANOR7111 "
                        SQL = SQL & " WHERE K7111_FNAME  = @FNAME "
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@FNAME", Trim(AC.Data))
                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_FABRIC(DR)
                            DR.Close()
                            AC.Data = Trim(D_FABRIC.FNAME)
                            AC.Code = Trim(D_FABRIC.FCODE)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_FABRIC(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_FABRIC(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sheet-cell version: always opens H_FABRIC, here with an empty GCHK by default, and writes
    ''' the name and the offset-6 code to the cell.
    ''' </summary>
    Function OBJ_FCODE(ByRef spr As SpreadP1, ByVal setCol As Integer, ByVal setRow As Integer, Optional ByVal GCHK As String = "") As Boolean
        Try
            Dim p As New C_Pipe(1)
            Dim objFORM As New H_FABRIC(p, GCHK)
            objFORM.ShowDialog()
            objFORM.Dispose()

            If p.RetValue <> "" Then
                M_SPREAD.setData(spr, setCol, setRow, STR2CODE(p.RetValue, 0, "]", "]"))
                M_SPREAD.setCell(spr, setCol, setRow, STR2CODE(p.RetValue, 6, "[", "]"))
                Return True
            End If
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Enter, Page Down and F1 all open H_FABRIC_KNIT directly with no lookup first, while Down
    ''' matches no Case and returns False. The three MK_ filters are passed through and the form's
    ''' second argument is left at its default.
    ''' </summary>
    Function OBJ_FCODE_KNIT(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "", Optional ByVal MK_TEXTILE_GROUP As String = "", Optional ByVal MK_FORMATION As String = "", Optional ByVal MK_TEXTILE_FORMATION As String = "") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 34, 112 ' // ENTER(RETURN), PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_FABRIC_KNIT(p, GCHK, , MK_TEXTILE_GROUP, MK_FORMATION, MK_TEXTILE_FORMATION)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        ' The code's offset in RetValue depends on which list GCHK asked for: 5
                        ' for "MK_TEXTILE_GROUP", 2 for "MK_FORMATION", and 3 for anything else,
                        ' including the empty default.
                        If GCHK = "MK_TEXTILE_GROUP" Then
                            AC.Code = STR2CODE(p.RetValue, 5, "[", "]")
                        Else
                            If GCHK = "MK_FORMATION" Then
                                AC.Code = STR2CODE(p.RetValue, 2, "[", "]")
                            Else

                                AC.Code = STR2CODE(p.RetValue, 3, "[", "]")
                            End If

                        End If
                        Return True
                    Else
                        Return False
                    End If

            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With a CODE, resolves it directly and returns False if nothing matches, without opening a
    ''' dialog; with an empty CODE it opens H_PRCCD and cuts the code at offset 4. The control's
    ''' current text plays no part in the lookup.
    ''' </summary>
    Function OBJ_PRCCD(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "A", Optional ByVal CODE As String = "") As Boolean
        Try

            If CODE <> "" Then
                ' STRING_AGG joins the process names of one code with "-", so a code with
                ' processes A and B yields PRCCD_NAME "A-B", and GROUP BY K7181_GJCD makes that
                ' one row per code. The query does not fix the order of the joined names.
                SQL = "SELECT K7181_GJCD PRCCD_CODE, STRING_AGG(B.K7171_PROCESS,'-') PRCCD_NAME" & vbNewLine
                SQL = SQL & "FROM CALDANOR7181 A" & vbNewLine
                ' KSEL '009' limits the name join to one code group of CALDANOR7171.
                SQL = SQL & "LEFT OUTER JOIN CALDANOR7171 B ON A.K7181_DGCD = B.K7171_KCODE AND B.K7171_KSEL = '009'" & vbNewLine
                SQL = SQL & "LEFT OUTER JOIN CALDANOR7180 C ON A.K7181_GJCD = C.K7180_GJCD" & vbNewLine
                ' Because this condition is on the outer-joined CALDANOR7180, a code without a
                ' matching row there whose K7180_XCHK is '1' returns no row at all, and the
                ' function returns False.
                SQL = SQL & "WHERE K7180_XCHK = '1' " & vbNewLine
                SQL = SQL & "AND K7181_GJCD = '" & Replace(CODE, "'", "''") & "'" & vbNewLine
                SQL = SQL & "GROUP BY K7181_GJCD" & vbNewLine


                DS01 = SqlDS(SQL, cn)

                If DS01.Tables(0).Rows.Count = 0 Then Return False

                Dim ACODE As Object
                Dim ANAME As Object

                ACODE = DS01.Tables(0).Rows(0).Item("PRCCD_CODE")
                ANAME = DS01.Tables(0).Rows(0).Item("PRCCD_NAME")

                AC.Data = ANAME
                AC.Code = ACODE

                Return True
            Else
                Dim p As New C_Pipe(1)
                Dim objFORM As New H_PRCCD(p, GCHK)
                objFORM.ShowDialog()
                objFORM.Dispose()

                If p.RetValue <> "" Then

                    AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                    AC.Code = STR2CODE(p.RetValue, 4, "[", "]")
                    Return True
                Else
                    Return False
                End If

            End If

        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Person picker: a numeric entry goes to SEARCH_PERSON as typed, without the six-digit padding
    ''' the customer lookups use, and other text is matched exactly against SNAME in T_PERSON for
    ''' Pub.SAJ. Name and number come from D_PERSON after MOVE_PERSON; a miss, Page Down or F1 opens
    ''' H_PERSON with DCHK.
    ''' </summary>
    Function OBJ_SANO_GARRORIX(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal DCHK As String = "0", Optional ByVal POTCD As String = "") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        If SEARCH_PERSON(Pub.SAJ, AC.Data) Then
                            AC.Data = Trim(D_PERSON.SNAME)
                            AC.Code = Trim(D_PERSON.SANO)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_PERSON "
                        ' Pub.SAJ is written into the SQL text directly, while the typed name goes
                        ' through @SNAME.
                        SQL = SQL & " WHERE SJCODE = '" & Pub.SAJ & "' "
                        SQL = SQL & "   AND SNAME  = @SNAME "
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@SNAME", Trim(AC.Data))
                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_PERSON(DR)
                            DR.Close()
                            AC.Data = Trim(D_PERSON.SNAME)
                            AC.Code = Trim(D_PERSON.SANO)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_PERSON(p, DCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    ' H_PERSON receives POTCD as well only on Page Down/F1 and only when DCHK
                    ' equals the literal shown; the Enter/Down fallback never passes it.
                    If DCHK = "부서" Then
                        Dim objFORM As New H_PERSON(p, DCHK, POTCD)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    Else
                        Dim objFORM As New H_PERSON(p, DCHK)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    End If

                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Common-code picker for code group KSEL. Enter/Down try SEARCH_BASIC with the number padded
    ''' by a mask chosen from the control's name, then an exact KNAME match in T_BASIC narrowed by
    ''' KCHK1 when it is given, and open H_BASIC on a miss. Page Down/F1 open H_BASIC at once, with
    ''' extra arguments chosen by FlagRpt.
    ''' </summary>
    Function OBJ_KCODE_GARRORIX(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, ByVal KSEL As String, Optional ByVal KCHK1 As String = "", Optional ByVal FlagRpt As String = "", Optional ByVal XAREA As String = "", Optional ByVal XOH As String = "") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        ' The mask is "000#" for the control named objPCOCD and "00#" otherwise,
                        ' so an entry of 7 becomes "0007" or "007"; the same name test picks
                        ' offset 4 or 3 when the code is cut from a dialog result.
                        If SEARCH_BASIC(Pub.SAJ, KSEL, Format(CDbl(AC.Data), IIf(AC.Name = "objPCOCD", "000#", "00#"))) Then
                            AC.Data = Trim(D_BASIC.KNAME)
                            AC.Code = Trim(D_BASIC.KCODE)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC "
                        SQL = SQL & " WHERE SJCODE = '" & Pub.SAJ & "' "
                        SQL = SQL & "   AND KSEL   = @KSEL "
                        SQL = SQL & "   AND KNAME  = @KNAME "
                        ' The KCHK1 condition and its parameter are added under the same test,
                        ' keeping the SQL text and the parameter list in step; adding one without
                        ' the other would make the command fail.
                        If KCHK1 <> "" Then
                            SQL = SQL & " AND KCHK1 = @KCHK1 "
                        End If
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@KSEL", Trim(KSEL))
                        cmd.Parameters.AddWithValue("@KNAME", Trim(AC.Data))
                        If KCHK1 <> "" Then
                            cmd.Parameters.AddWithValue("@KCHK1", KCHK1)
                        End If

                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_BASIC(DR)
                            DR.Close()
                            AC.Data = Trim(D_BASIC.KNAME)
                            AC.Code = Trim(D_BASIC.KCODE)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If

                    Dim p As New C_Pipe(1)
                    If FlagRpt = "RPT" Then
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1, "", "", "", "", "2")
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    Else
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    End If
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, IIf(AC.Name = "objPCOCD", 4, 3), "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)

                    Dim XSABUN1 As String = ""
                    ' XSABUN1 is passed on only under RPT2. It stays empty when KSEL equals cPOTCD
                    ' with no XAREA, or when XAREA is none of the listed values; otherwise "001",
                    ' "003" or an empty XAREA give the first literal and "002" the second.
                    If KSEL = cPOTCD And XAREA = "" Then
                    ElseIf XAREA = "001" Or XAREA = "003" Or XAREA = "" Then
                        XSABUN1 = "000000"
                    ElseIf XAREA = "002" Then
                        XSABUN1 = "000010"
                    End If

                    ' FlagRpt picks the H_BASIC call, counting p as the first argument: "RPT"
                    ' passes "2" eighth, "RPT2" passes XAREA sixth, "1" eighth and XSABUN1 ninth,
                    ' "RPT3" passes Nothing ninth and XOH tenth, and any other value passes only
                    ' KSEL and KCHK1.
                    If FlagRpt = "RPT" Then
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1, "", "", "", "", "2")
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    ElseIf FlagRpt = "RPT2" Then
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1, "", "", XAREA, "", "1", XSABUN1)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    ElseIf FlagRpt = "RPT3" Then
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1, "", "", "", "", "", Nothing, XOH)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    Else
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    End If

                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, IIf(AC.Name = "objPCOCD", 4, 3), "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    '업  무 : 거래처 선택 OBJECT
    Function OBJ_BUYER_GARRORIX(ByRef AC As MultiSelect, Optional ByVal SqlCodeName As String = "", Optional ByVal SqlPreName As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_BUYER_M(p)
        objFORM.ShowDialog()
        objFORM.Dispose()
        Dim xRow As String()
        Dim xCNT As Integer
        '------------------------------------
        AC.SqlCodeName = SqlCodeName
        AC.SqlPreName = SqlPreName
        '------------------------------------
        If p.RetValue <> "" Then
            AC.SelectedCount = 0
            xRow = Split(p.RetValue, ";")
            AC.cboText.Items.Clear()
            Select Case UBound(xRow)
                Case -1
                    AC.cboText.Items.Add(" ALL SELECT")
                    AC.SelectedCount = -1
                Case 0
                    AC.cboText.Items.Add(" X")
                Case Else
                    AC.cboText.Items.Add(" " & UBound(xRow) & "건")
                    ReDim AC.Data(UBound(xRow))
                    For xCNT = 0 To UBound(xRow) - 1
                        AC.cboText.Items.Add(xRow(xCNT))
                        AC.Data(xCNT).CODE = STR2CODE(xRow(xCNT), 6, "[", "]")
                        AC.Data(xCNT).NAME = STR2CODE(xRow(xCNT), 0, "]", "]")
                    Next
                    AC.SelectedCount = UBound(xRow)
            End Select
            AC.cboText.SelectedIndex = 0
            r = True
        Else
            r = False
        End If
        OBJ_BUYER_GARRORIX = r
    End Function
    '업  무 : 원단그룹 선택 OBJECT
    Function OBJ_FCODE_GARRORIX(ByRef AC As MultiSelect, Optional ByVal SqlCodeName As String = "", Optional ByVal SqlPreName As String = "") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_FABRIC_M(p)
        objFORM.ShowDialog()
        objFORM.Dispose()
        Dim xRow As String()
        Dim xCNT As Integer
        '------------------------------------
        AC.SqlCodeName = SqlCodeName
        AC.SqlPreName = SqlPreName
        '------------------------------------
        If p.RetValue <> "" Then
            AC.SelectedCount = 0
            xRow = Split(p.RetValue, ";")
            AC.cboText.Items.Clear()
            Select Case UBound(xRow)
                Case -1
                    AC.cboText.Items.Add(" ALL SELECT")
                    AC.SelectedCount = -1
                Case 0
                    AC.cboText.Items.Add(" X")
                Case Else
                    AC.cboText.Items.Add(" " & UBound(xRow) & "건")
                    ReDim AC.Data(UBound(xRow))
                    For xCNT = 0 To UBound(xRow) - 1
                        AC.cboText.Items.Add(xRow(xCNT))
                        AC.Data(xCNT).CODE = STR2CODE(xRow(xCNT), 6, "[", "]")
                        AC.Data(xCNT).NAME = STR2CODE(xRow(xCNT), 0, "]", "]")
                    Next
                    AC.SelectedCount = UBound(xRow)
            End Select
            AC.cboText.SelectedIndex = 0
            r = True
        Else
            r = False
        End If
        OBJ_FCODE_GARRORIX = r
    End Function
    '업  무 : 거래처 선택 OBJECT
    Function OBJ_GCODE_GARRORIX(ByRef AC As MultiSelect, Optional ByVal SqlCodeName As String = "", Optional ByVal SqlPreName As String = "", Optional ByVal GCHK As String = "A") As Boolean
        Dim r As Boolean
        Dim p As New C_Pipe(1)
        Dim objFORM As New H_CUSTOMER_M(p, GCHK)
        objFORM.ShowDialog()
        objFORM.Dispose()
        Dim xRow As String()
        Dim xCNT As Integer
        '------------------------------------
        AC.SqlCodeName = SqlCodeName
        AC.SqlPreName = SqlPreName
        '------------------------------------
        If p.RetValue <> "" Then
            AC.SelectedCount = 0
            xRow = Split(p.RetValue, ";")
            AC.cboText.Items.Clear()
            Select Case UBound(xRow)
                Case -1
                    AC.cboText.Items.Add(" ALL SELECT")
                    AC.SelectedCount = -1
                Case 0
                    AC.cboText.Items.Add(" X")
                Case Else
                    AC.cboText.Items.Add(" " & UBound(xRow) & "건")
                    ReDim AC.Data(UBound(xRow))
                    For xCNT = 0 To UBound(xRow) - 1
                        AC.cboText.Items.Add(xRow(xCNT))
                        AC.Data(xCNT).CODE = STR2CODE(xRow(xCNT), 6, "[", "]")
                        AC.Data(xCNT).NAME = STR2CODE(xRow(xCNT), 0, "]", "]")
                    Next
                    AC.SelectedCount = UBound(xRow)
            End Select
            AC.cboText.SelectedIndex = 0
            r = True
        Else
            r = False
        End If
        OBJ_GCODE_GARRORIX = r
    End Function
    '업  무 : 공통코드 선택 OBJECT
    Function OBJ_KCODE(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, ByVal KSEL As String, Optional ByVal KCHK1 As String = "", Optional ByVal FlagRpt As String = "") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        If SEARCH_BASIC(Pub.SAJ, KSEL, Format(CDbl(AC.Data), IIf(AC.Name = "objPCOCD", "000#", "00#"))) Then
                            AC.Data = Trim(D_BASIC.KNAME)
                            AC.Code = Trim(D_BASIC.KCODE)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_BASIC "
                        SQL = SQL & " WHERE SJCODE = '" & Pub.SAJ & "' "
                        SQL = SQL & "   AND KSEL   = @KSEL "
                        SQL = SQL & "   AND KNAME  = @KNAME "
                        If KCHK1 <> "" Then
                            SQL = SQL & " AND KCHK1 = @KCHK1 "
                        End If
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@KSEL", Trim(KSEL))
                        cmd.Parameters.AddWithValue("@KNAME", Trim(AC.Data))
                        If KCHK1 <> "" Then
                            cmd.Parameters.AddWithValue("@KCHK1", KCHK1)
                        End If

                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_BASIC(DR)
                            DR.Close()
                            AC.Data = Trim(D_BASIC.KNAME)
                            AC.Code = Trim(D_BASIC.KCODE)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If

                    Dim p As New C_Pipe(1)
                    If FlagRpt = "RPT" Then
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1, "", "", "", "", "2")
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    Else
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    End If
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, IIf(AC.Name = "objPCOCD", 4, 3), "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    If FlagRpt = "RPT" Then
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1, "", "", "", "", "2")
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    Else
                        Dim objFORM As New H_BASIC(p, KSEL, KCHK1)
                        objFORM.ShowDialog()
                        objFORM.Dispose()
                    End If
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, IIf(AC.Name = "objPCOCD", 4, 3), "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Customer lookup that uses the SJCODE literal written in this function instead of Pub.SAJ,
    ''' both for SEARCH_CUSTOMER and for the name query on T_CUSTOMER, with H_CUSTOMER_TMS as the
    ''' fallback dialog and GCHK defaulting to "APP".
    ''' </summary>
    Function OBJ_GCODE2(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal GCHK As String = "APP") As Boolean
        Try
            AC.Data = Replace(AC.Data, "'", "")

            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    If IsNumeric(AC.Data) Then
                        If SEARCH_CUSTOMER("000000", Format(CDbl(AC.Data), "000000")) Then
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        End If
                    Else
                        SQL = " SELECT * FROM LANDENIX.GALVORIA.DBO.T_CUSTOMER "
                        SQL = SQL & " WHERE SJCODE = '000000' "
                        SQL = SQL & "   AND GNAME  = @GNAME "
                        cmd = New SqlClient.SqlCommand(SQL, cn)
                        cmd.Parameters.AddWithValue("@GNAME", Trim(AC.Data))
                        Using DR As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        If DR.HasRows Then
                            DR.Read()
                            MOVE_CUSTOMER(DR)
                            DR.Close()
                            AC.Data = Trim(D_CUSTOMER.GNAME)
                            AC.Code = Trim(D_CUSTOMER.GCODE)
                            Return True
                        Else
                            DR.Close()
                        End If
                        End Using
                    End If

                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER_TMS(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_CUSTOMER_TMS(p, GCHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = STR2CODE(p.RetValue, 0, "]", "]")
                        AC.Code = STR2CODE(p.RetValue, 6, "[", "]")
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' File-number picker. The typed text is reduced to its raw form by removing quotes, hyphens,
    ''' slashes and spaces, so "ABCD-E-FGHI-JKL" becomes "ABCDEFGHIJKL", and SEARCH_ORDER is tried
    ''' for it before the key is examined. Enter/Down accept a found number unless DCHK is True and
    ''' otherwise open H_ORDER with CHK and AREA; Page Down/F1 always open H_ORDER with CHK only.
    ''' </summary>
    Function OBJ_FILENO(ByRef AC As TextSelect, ByVal KeyCode As System.Windows.Forms.Keys, Optional ByVal CHK As String = "1", Optional ByVal DCHK As Boolean = False, Optional ByVal AREA As String = "") As Boolean
        Try
            Dim TEMP_FILENO As String
            TEMP_FILENO = AC.Data
            TEMP_FILENO = Replace(TEMP_FILENO, "'", "")
            TEMP_FILENO = Replace(TEMP_FILENO, "'", "")
            TEMP_FILENO = Replace(TEMP_FILENO, "-", "")
            TEMP_FILENO = Replace(TEMP_FILENO, "/", "")
            TEMP_FILENO = Replace(TEMP_FILENO, " ", "")

            ' A Nothing value skips SEARCH_ORDER and, like a failed search, leaves TEMP_FILENO
            ' empty, which sends Enter/Down to the dialog.
            If Not IsNothing(TEMP_FILENO) Then
                If SEARCH_ORDER(TEMP_FILENO) Then
                    ' D_ORDER.FILENO replaces the cleaned input, so Code later holds the number as
                    ' found rather than as typed.
                    TEMP_FILENO = D_ORDER.FILENO
                Else
                    TEMP_FILENO = ""
                End If
            Else
                TEMP_FILENO = ""
            End If


            Select Case KeyCode
                Case 13, 40 '//ENTER(리턴), down
                    ' DCHK True forces the dialog even when the typed number exists.
                    If TEMP_FILENO <> "" And Not DCHK Then
                        AC.Data = MAKE_FILENO(TEMP_FILENO)
                        AC.Code = TEMP_FILENO
                        Return True
                    Else
                        Dim p As New C_Pipe(1)
                        Dim objFORM As New H_ORDER(p, CHK, , , AREA)


                        objFORM.ShowDialog()
                        objFORM.Dispose()
                        If p.RetValue <> "" Then
                            ' Dialog results are treated as raw file numbers: MAKE_FILENO formats
                            ' them for Data and Code keeps them unchanged.
                            AC.Data = MAKE_FILENO(p.RetValue)
                            AC.Code = p.RetValue
                            Return True
                        Else
                            Return False
                        End If
                    End If
                Case 34, 112 '//PAGE DOWN, F1
                    Dim p As New C_Pipe(1)
                    Dim objFORM As New H_ORDER(p, CHK)
                    objFORM.ShowDialog()
                    objFORM.Dispose()
                    If p.RetValue <> "" Then
                        AC.Data = MAKE_FILENO(p.RetValue)
                        AC.Code = p.RetValue
                        Return True
                    Else
                        Return False
                    End If
            End Select
        Catch exp As Exception
            MsgLogBox(exp)
            Return False
        End Try
    End Function

End Module
