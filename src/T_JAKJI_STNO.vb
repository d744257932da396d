' Looks up one order (or a whole file when the number carries a "[FILENO]" prefix), checks that it
' may still be registered, and loads the matching row into the shared D_JAKJI_STNO record.
' SEARCH_JAKJI_STNO first runs rejection queries for 13- and 11-character numbers, then a return
' check, and then builds one SQL batch that fills a temp table from one or both table families
' chosen by DGUBN, filters it and reads the first row. MOVE_JAKJI_STNO copies that row field by
' field, and CLEAR_JAKJI_STNO resets the record. Every rejection that shows a message clears it
' first, so a False result normally leaves empty fields. All queries share the M_L_VAR.cn
' connection and the DS01 dataset, so readers must be closed before the next command runs.
Option Strict Off
Option Explicit On

''' <summary>
''' Because this is a Module, D_JAKJI_STNO and these routines are shared program-wide, and each
''' successful search replaces the previous search's result.
''' </summary>
Module T_JAKJI_STNO

    '필드 변수 영역 : START
    Structure T_JAKJI_STNO_AREA
        ''' <summary>
        ''' One loaded row. The string fields are filled trimmed by MOVE_JAKJI_STNO from the
        ''' same-named #TMP columns, and the numeric fields come from the JUL, KG, YD and GPYD
        ''' columns.
        ''' </summary>
        Dim JAKJINO As String
        Dim STNO As String
        Dim FILENO As String
        ''' <summary>
        ''' Holds '001' for a row built from the CALDANOR13xx tables and '002' for a row built from
        ''' the CALDANOR51xx tables. The value comes from the literal at the start of each INSERT's
        ''' SELECT.
        ''' </summary>
        Dim DGUBN As String
        Dim GCODE As String
        Dim GNAME As String
        Dim FCODE As String
        Dim FNAME As String
        ''' <summary>
        ''' Always empty on '002' rows, because that INSERT selects '' for FBNO.
        ''' </summary>
        Dim FBNO As String
        Dim CNAME As String
        Dim CBNO As String
        ''' <summary>
        ''' On '001' rows this is the CALDANOR1521 lot or the CALDANOR1334 lot. On '002' rows it is
        ''' K5111_SCRNO.
        ''' </summary>
        Dim YLOT As String
        Dim FLOT As String
        ''' <summary>
        ''' Count of the CALDANOR1338 or CALDANOR5338 rows for the order with a non-null JUL value.
        ''' It is 0 when the order has none.
        ''' </summary>
        Dim JUL As Integer
        ''' <summary>
        ''' Sum of the SWGT column, or of the GWGT column when DGUBN is "005". It arrives as
        ''' DECIMAL(18,2) and is converted to Double.
        ''' </summary>
        Dim KG As Double
        ''' <summary>
        ''' Sum of the SYD column, or of the GYD column when DGUBN is "005".
        ''' </summary>
        Dim YD As Double
        ''' <summary>
        ''' ISNULL(K1332_MASU, 0) on '001' rows and a fixed 0 on '002' rows.
        ''' </summary>
        Dim GPYD As Double
    End Structure

    ''' <summary>
    ''' The single shared result record. A search that returns True leaves the found row here, and
    ''' callers read it right after the call.
    ''' </summary>
    Public D_JAKJI_STNO As T_JAKJI_STNO_AREA
    '필드 변수 영역 : END

    Public Function SEARCH_JAKJI_STNO(ByVal BSEL As String, ByVal DGUBN As String, ByVal JAKJINO As String, ByVal STNO As String, Optional ByVal TYPE As String = "", Optional ByVal SDAT As String = "") As Boolean
        ' Returns True only when a row was found and copied into D_JAKJI_STNO. Rejections show a
        ' message, clear the record and return False. A "No" answer to the confirmation prompt
        ' returns False without clearing it. The checks run in a fixed order: registration and
        ' stock status, style-change or out-date rules, the confirmation prompt, the return check,
        ' and then the load.
        Dim SQL As String
        Dim dr As SqlClient.SqlDataReader
        Dim CMD As SqlClient.SqlCommand
        ' Quotes are doubled only in the copies that get pasted inside single-quoted SQL literals.
        ' The raw parameters are still used for the length and "[FILENO]" prefix tests.
        Dim qJAKJINO As String = Replace(JAKJINO, "'", "''")
        Dim qSTNO As String = Replace(STNO, "'", "''")
        Dim qBSEL As String = Replace(BSEL, "'", "''")
        Dim qDGUBN As String = Replace(DGUBN, "'", "''")
        ' Hyphens are removed so that a date typed as YYYY-MM-DD is compared as YYYYMMDD in every
        ' query. An empty SDAT compares against ''.
        Dim qSDAT As String = Replace(Replace(SDAT, "-", ""), "'", "''")

        Try

            ' A 13-character number uses the CALDANOR13xx tables and an 11-character number uses the
            ' CALDANOR51xx tables. Any other length, including a "[FILENO]" value, skips all validation
            ' and goes straight to the load query.
            If Len(JAKJINO) = 13 Or Len(JAKJINO) = 11 Then
                If Len(JAKJINO) = 13 Then
                    ' Groups by order, SSSEL and WSCHK, and only Rows(0) is examined below. JAEGO
                    ' counts the CALDANOR9000 stock rows for this order on SDAT.
                    SQL = " SELECT ISNULL(K1334_JAKJI, '') AS JAKJI, K1334_SSSEL AS SSSEL, COUNT(K9000_WSNO) AS JAEGO, ISNULL(K1332_WSCHK, '') AS WSCHK "
                    SQL = SQL & "  FROM CALDANOR1334 INNER JOIN CALDANOR1332 ON K1334_FILENO = K1332_FILENO AND K1334_FBNO = K1332_FBNO "
                    ' The LEFT JOIN keeps the order row even when CALDANOR9000 has nothing for SDAT.
                    ' COUNT then counts only the matching stock rows, so JAEGO is 0 for an order
                    ' that is not yet registered.
                    SQL = SQL & "  LEFT OUTER JOIN CALDANOR9000 ON K1334_JAKJI = K9000_WSNO AND STD_DATE = '" & qSDAT & "' "
                    SQL = SQL & "  WHERE K1334_JAKJI = '" & qJAKJINO & "'"
                    SQL = SQL & "  GROUP BY K1334_JAKJI, K1334_SSSEL, ISNULL(K1332_WSCHK, '')  "
                ElseIf Len(JAKJINO) = 11 Then
                    ' The 11-character side joins CALDANOR5113 to CALDANOR5111 on the file number
                    ' alone, with no fabric-number key.
                    SQL = " SELECT ISNULL(K5113_JAKJI, '') AS JAKJI, K5113_SSSEL AS SSSEL, COUNT(K9000_WSNO) AS JAEGO, ISNULL(K5111_WSCHK, '') AS WSCHK  "
                    SQL = SQL & "  FROM CALDANOR5113 INNER JOIN CALDANOR5111 ON K5113_FILENO = K5111_FILENO "
                    SQL = SQL & "  LEFT OUTER JOIN CALDANOR9000 ON K5113_JAKJI = K9000_WSNO AND STD_DATE = '" & qSDAT & "' "
                    SQL = SQL & "  WHERE K5113_JAKJI = '" & qJAKJINO & "'"
                    SQL = SQL & "  GROUP BY K5113_JAKJI, K5113_SSSEL, ISNULL(K5111_WSCHK, '')  "
                End If
                ' DS01 is reused, and each later query overwrites it. Read the values you need
                ' from Rows(0) before running the next query.
                DS01 = SqlDS(SQL, M_L_VAR.cn)
                ' When no order row matches, none of the rejection checks below run. The search
                ' continues, and only the later load query decides whether anything is found.
                If DS01.Tables(0).Rows.Count > 0 Then
                    ' Any stock already counted for this order on SDAT makes it an
                    ' already-registered order, so the search is rejected.
                    If DS01.Tables(0).Rows(0)("JAEGO") > "0" Then
                        Call CLEAR_JAKJI_STNO()
                        MsgBox("이미 등록된 작지 입니다")
                        SEARCH_JAKJI_STNO = False
                        Exit Function
                    End If

                    ' A WSCHK of "2" on the file/fabric record rejects the order as already
                    ' stock-completed.
                    If DS01.Tables(0).Rows(0)("WSCHK") = "2" Then
                        Call CLEAR_JAKJI_STNO()
                        MsgBox("재고 완료된 작지 입니다")
                        SEARCH_JAKJI_STNO = False
                        Exit Function
                    End If
                    ' For 13-character orders, SSSEL "1" passes with no further check. "10" goes
                    ' to the style-change checks, and every other value goes to the out-date
                    ' check.
                    If Len(JAKJINO) = 13 Then
                        If DS01.Tables(0).Rows(0)("SSSEL") <> "1" Then
                            If DS01.Tables(0).Rows(0)("SSSEL") = "10" Then
                                ' An SSSEL "10" order must itself appear as a changed JAKJI in
                                ' T_Change_Style with a CDATE later than SDAT. If it does not, it
                                ' is rejected.
                                SQL = " SELECT JAKJI AS JAKJI "
                                SQL = SQL & "  FROM T_Change_Style  "
                                SQL = SQL & "  WHERE JAKJI = '" & qJAKJINO & "' AND CDATE > '" & qSDAT & "' "
                                DS01 = SqlDS(SQL, M_L_VAR.cn)
                                If DS01.Tables(0).Rows.Count = 0 Then
                                    Call CLEAR_JAKJI_STNO()
                                    MsgBox("정상 작지가 아닙니다")
                                    SEARCH_JAKJI_STNO = False
                                    Exit Function
                                End If

                                ' An order listed as ADD_JAKJI1 or ADD_JAKJI2 of any change dated
                                ' after SDAT is rejected, even though it passed the check above.
                                SQL = " SELECT JAKJI AS JAKJI "
                                SQL = SQL & "  FROM T_Change_Style  "
                                SQL = SQL & "  WHERE (ADD_JAKJI1 = '" & qJAKJINO & "' OR ADD_JAKJI2 = '" & qJAKJINO & "')  AND CDATE > '" & qSDAT & "' "
                                DS01 = SqlDS(SQL, M_L_VAR.cn)
                                If DS01.Tables(0).Rows.Count > 0 Then
                                    Call CLEAR_JAKJI_STNO()
                                    MsgBox("변경 스타일은 등록 할 수 없습니다.")
                                    SEARCH_JAKJI_STNO = False
                                    Exit Function
                                End If
                            Else
                                ' MAX and MIN without GROUP BY always return one row, with ''
                                ' substituted when the order has no out dates. This makes an order
                                ' with no out-date rows pass through the MIN = "" test.
                                SQL = " SELECT ISNULL(MAX(K1146_B_OUT_DATE),'') MAX_1146_B_OUT_DATE,ISNULL(MIN(K1146_B_OUT_DATE),'') MIN_1146_B_OUT_DATE "
                                SQL = SQL & "  FROM CALDANOR1146_B  "
                                SQL = SQL & "  WHERE K1146_B_JAKJI = '" & qJAKJINO & "' "
                                CMD = New SqlClient.SqlCommand(SQL, M_L_VAR.cn)
                                dr = CMD.ExecuteReader
                                If dr.HasRows Then
                                    dr.Read()
                                    ' The order passes when SDAT sorts before its latest out date,
                                    ' or when it has no out dates. These are string comparisons,
                                    ' so with equal-length YYYYMMDD values the order passes only
                                    ' if at least one out date is later than SDAT.
                                    If Replace(SDAT, "-", "") < dr("MAX_1146_B_OUT_DATE") Or dr("MIN_1146_B_OUT_DATE") = "" Then
                                        dr.Close()
                                    Else
                                        Call CLEAR_JAKJI_STNO()
                                        MsgBox("정상 작지가 아닙니다")
                                        dr.Close()
                                        SEARCH_JAKJI_STNO = False
                                        Exit Function
                                    End If
                                End If
                                ' The connection cannot run the next command while this reader is
                                ' open, so the reader is closed on every path that continues.
                                dr.Close()
                            End If
                        End If
                    ElseIf Len(JAKJINO) = 11 Then
                        ' Same rules as the 13-character branch, checked against the
                        ' T_print_Change_Style and CALDANOR5146_B tables.
                        If DS01.Tables(0).Rows(0)("SSSEL") <> "1" And DS01.Tables(0).Rows(0)("SSSEL") <> "2" Then
                            ' For 11-character orders, SSSEL "1" and "2" both skip these checks.
                            If DS01.Tables(0).Rows(0)("SSSEL") = "10" Then
                                SQL = " SELECT JAKJI AS JAKJI "
                                SQL = SQL & "  FROM T_print_Change_Style  "
                                SQL = SQL & "  WHERE JAKJI = '" & qJAKJINO & "' AND CDATE > '" & qSDAT & "' "
                                DS01 = SqlDS(SQL, M_L_VAR.cn)
                                If DS01.Tables(0).Rows.Count = 0 Then
                                    Call CLEAR_JAKJI_STNO()
                                    MsgBox("정상 작지가 아닙니다")
                                    SEARCH_JAKJI_STNO = False
                                    Exit Function
                                End If

                                SQL = " SELECT JAKJI AS JAKJI "
                                SQL = SQL & "  FROM T_print_Change_Style  "
                                SQL = SQL & "  WHERE (ADD_JAKJI1 = '" & qJAKJINO & "' OR ADD_JAKJI2 = '" & qJAKJINO & "')  AND CDATE > '" & qSDAT & "' "
                                DS01 = SqlDS(SQL, M_L_VAR.cn)
                                If DS01.Tables(0).Rows.Count > 0 Then
                                    Call CLEAR_JAKJI_STNO()
                                    MsgBox("변경 스타일은 등록 할 수 없습니다.")
                                    SEARCH_JAKJI_STNO = False
                                    Exit Function
                                End If

                            Else
                                ' Same acceptance rule as the CALDANOR1146_B check above.
                                SQL = " SELECT ISNULL(MAX(K5146_B_OUT_DATE),'') MAX_5146_B_OUT_DATE,ISNULL(MIN(K5146_B_OUT_DATE),'') MIN_5146_B_OUT_DATE "
                                SQL = SQL & "  FROM CALDANOR5146_B  "
                                SQL = SQL & "  WHERE K5146_B_JAKJI = '" & qJAKJINO & "' "
                                CMD = New SqlClient.SqlCommand(SQL, M_L_VAR.cn)
                                dr = CMD.ExecuteReader
                                If dr.HasRows Then
                                    dr.Read()
                                    If Replace(SDAT, "-", "") < dr("MAX_5146_B_OUT_DATE") Or dr("MIN_5146_B_OUT_DATE") = "" Then
                                        dr.Close()
                                    Else
                                        Call CLEAR_JAKJI_STNO()
                                        MsgBox("정상 작지가 아닙니다")
                                        dr.Close()
                                        SEARCH_JAKJI_STNO = False
                                        Exit Function
                                    End If
                                End If
                                dr.Close()
                            End If
                        End If
                    End If
                End If
            End If

            ' For either length, the order's file may carry an external key (EDIPK). Only the
            ' first distinct non-empty key is looked up, in the linked T_ORDER table.
            If Len(JAKJINO) = 13 Or Len(JAKJINO) = 11 Then
                If Len(JAKJINO) = 13 Then
                    SQL = " SELECT DISTINCT B.K1333_EDIPK EDIPK  FROM CALDANOR1334 A INNER JOIN CALDANOR1333 B "
                    SQL = SQL & " ON A.K1334_FILENO = B.K1333_FILENO WHERE K1334_JAKJI = '" & qJAKJINO & "' AND ISNULL(B.K1333_EDIPK,'') <>'' "
                ElseIf Len(JAKJINO) = 11 Then
                    SQL = " SELECT DISTINCT B.K5112_EDIPK EDIPK FROM CALDANOR5113 A INNER JOIN CALDANOR5112 B "
                    SQL = SQL & " ON A.K5113_FILENO = B.K5112_FILENO WHERE K5113_JAKJI = '" & qJAKJINO & "' AND ISNULL(B.K5112_EDIPK,'')<>'' "
                End If
                DS01 = SqlDS(SQL, M_L_VAR.cn)
                If DS01.Tables(0).Rows.Count >= 1 Then
                    ' Finds the key's order marked STYLECHK '2' with a STYLEDATE before SDAT. When
                    ' one exists, the user is asked whether to continue.
                    SQL = "SELECT * FROM LANDENIX.GALVORIA.DBO.T_ORDER WHERE STYLECHK  = '2' AND STYLEDATE < '" & qSDAT & "' AND FILENO = '" & DS01.Tables(0).Rows(0)("EDIPK") & "'"
                    DS01 = SqlDS(SQL, M_L_VAR.cn)
                    If DS01.Tables(0).Rows.Count >= 1 Then
                        ' Answering No returns False without clearing D_JAKJI_STNO and without the
                        ' usual rejection message. Answering Yes carries on to the return check.
                        If MsgBoxEx("성동TMS에서 이미 재고완료된 스타일입니다." & vbCrLf & "계속 진행하시겠습니까?", M_CTR._MSG_STYLE.YesNo) = M_CTR._MSG_RESULT.No Then
                            SEARCH_JAKJI_STNO = False
                            Exit Function
                        End If
                    End If
                End If
            End If

            ' DGUBN "005" skips the return check. For other values, an order is rejected when a
            ' BSEL '1' return row has a start date on or before SDAT and a non-empty in/out date
            ' on or before SDAT.
            If DGUBN <> "005" Then
                If Len(JAKJINO) = 13 Or Len(JAKJINO) = 11 Then
                    If Len(JAKJINO) = 13 Then
                        SQL = " SELECT* FROM CALDANOR1421 WHERE K1421_JAKJI = '" & qJAKJINO & "'"
                        SQL = SQL & " AND K1421_SDATE <= '" & qSDAT & "' "
                        SQL = SQL & " AND (K1421_INOUT_DATE <> '' AND K1421_INOUT_DATE <= '" & qSDAT & "') "
                        SQL = SQL & " AND K1421_BSEL  ='1' "
                    ElseIf Len(JAKJINO) = 11 Then
                        SQL = " SELECT* FROM CALDANOR5911 WHERE K5911_JAKJI = '" & qJAKJINO & "'"
                        SQL = SQL & " AND K5911_SDATE <= '" & qSDAT & "' "
                        SQL = SQL & " AND (K5911_INOUT_DATE <> '' AND K5911_INOUT_DATE <= '" & qSDAT & "') "
                        SQL = SQL & " AND K5911_BSEL  ='1' "
                    End If
                    DS01 = SqlDS(SQL, M_L_VAR.cn)
                    If DS01.Tables(0).Rows.Count > 0 Then
                        Call CLEAR_JAKJI_STNO()
                        MsgBox("반품등록 된 작지입니다.")
                        SEARCH_JAKJI_STNO = False
                        Exit Function
                    End If
                End If
            End If

            ' Everything from here to the DROP is sent as one batch. The DROP matters because #TMP
            ' is a session temp table on a reused connection, and a second CREATE on that session
            ' would fail while it still exists.
            SQL = " CREATE TABLE #TMP ("
            SQL = SQL & " DGUBN NVARCHAR(30) "
            SQL = SQL & " , GCODE NVARCHAR(30) "
            SQL = SQL & " , GNAME NVARCHAR(300) "
            SQL = SQL & " , FCODE NVARCHAR(30) "
            SQL = SQL & " , FNAME NVARCHAR(300) "
            SQL = SQL & " , CNAME NVARCHAR(300) "
            SQL = SQL & " , YLOT NVARCHAR(50) "
            SQL = SQL & " , FLOT NVARCHAR(50) "
            SQL = SQL & " , BSEL NVARCHAR(30) "
            SQL = SQL & " , JAKJINO NVARCHAR(30) "
            SQL = SQL & " , STNO NVARCHAR(300) "
            SQL = SQL & " , FILENO NVARCHAR(30) "
            SQL = SQL & " , FBNO NVARCHAR(30) "
            SQL = SQL & " , CBNO NVARCHAR(30) "
            SQL = SQL & " , GPYD  DECIMAL(18, 2) "
            SQL = SQL & " , JUL INT "
            SQL = SQL & " , KG  DECIMAL(18, 2) "
            SQL = SQL & " , YD  DECIMAL(18, 2) "
            SQL = SQL & " ) "

            ' DGUBN "001" loads only the CALDANOR13xx side and "002" only the CALDANOR51xx side. "", "003",
            ' "004" and "005" load both sides. For any other value no INSERT runs, #TMP stays
            ' empty and the search returns False.
            If DGUBN = "" Or DGUBN = "001" Or DGUBN = "003" Or DGUBN = "004" Or DGUBN = "005" Then
                ' The INSERT has no column list, so the SELECT must produce its 18 columns in
                ' exactly #TMP's declared order (DGUBN through YD). Adding or moving a column
                ' means changing both places.
                SQL = SQL & "  INSERT INTO #TMP  "
                SQL = SQL & " select '001' DGUBN, K1331_GCODE GCODE, E.K7101_KNAME GNAME, K1332_FCODE FCODE, F.K7111_FNAME FNAME, a.K1333_CNAME CNAME "
                ' YLOT takes the CALDANOR1521 lot number when one exists and falls back to the CALDANOR1334
                ' lot otherwise.
                SQL = SQL & "  , isnull(K1521_LOTNO, d.K1334_YLOT) as  YLOT, isnull(K1334_EMLOT,'') FLOT, K1331_BSEL BSEL, K1334_JAKJI JAKJINO, K1331_STNO STNO, A.K1333_FILENO FILENO "
                SQL = SQL & "  , A.K1333_FBNO FBNO, A.K1333_CBNO CBNO ,ISNULL(K1332_MASU,0) GPYD "
                ' DGUBN "005" loads the GWGT/GYD sums (KG1, YD1) as KG and YD. All other values
                ' load the SWGT/SYD sums, and JUL is the same count either way.
                If DGUBN = "005" Then
                    SQL = SQL & "  , ISNULL(JUL, 0) AS JUL, ISNULL(KG1, 0) AS KG, ISNULL(YD1, 0) AS YD "
                Else
                    SQL = SQL & "  , ISNULL(JUL, 0) AS JUL, ISNULL(KG, 0) AS KG, ISNULL(YD, 0) AS YD "
                End If
                SQL = SQL & "  from caldanor1333 a "
                SQL = SQL & "  INNER join caldanor1331 b on a.K1333_FILENO = b.K1331_FILENO    "
                SQL = SQL & "  INNER join caldanor1332 c on B.K1331_FILENO = c.K1332_FILENO and a.K1333_FBNO = c.K1332_FBNO   "
                ' Outer joins keep goods/colour rows that have no order number yet. The JAKJINO
                ' filter below still needs a matching CALDANOR1334 row.
                SQL = SQL & "  left outer join caldanor1334 d on d.K1334_FILENO = B.K1331_FILENO and d.K1334_FBNO = a.K1333_FBNO and d.K1334_CBNO = a.K1333_CBNO  "
                SQL = SQL & "  left outer join caldanor1521 g on g.k1521_FILENO = B.K1331_FILENO and g.k1521_FBNO = a.K1333_FBNO and g.k1521_CBNO = a.K1333_CBNO "
                '2022-01-10 명칭키추가 
                SQL = SQL & "  left outer join CALDANOR7101 E ON B.K1331_GCODE = E.K7101_GCODE  "
                SQL = SQL & "  LEFT OUTER JOIN CALDANOR7111 F ON C.K1332_FCODE = F.K7111_FCODE "
                '2021-11-19 공중량 추가 
                SQL = SQL & "  LEFT OUTER JOIN ( SELECT K1338_JAKJI, COUNT(K1338_JUL) AS JUL, SUM(K1338_SWGT) AS KG, SUM(K1338_SYD) AS YD, SUM(K1338_GWGT) AS KG1, SUM(K1338_GYD) AS YD1"
                SQL = SQL & "   FROM CALDANOR1338 GROUP BY K1338_JAKJI ) H ON D.K1334_JAKJI = H.K1338_JAKJI "
                ' WHERE 1=1 lets each optional filter below be appended with a plain AND.
                SQL = SQL & " WHERE 1=1 "
                ' When TYPE equals the tested value, BSEL is matched exactly whatever it is.
                ' Otherwise "2" matches exactly, "1" matches '1' or '3', and any other BSEL adds
                ' no filter.
                If BSEL <> "" Then
                    If TYPE = "실물재고" Then
                        SQL = SQL & " AND  K1331_BSEL = '" & qBSEL & "'"
                    ElseIf BSEL = "2" Then
                        SQL = SQL & " AND  K1331_BSEL = '" & qBSEL & "'"
                    ElseIf BSEL = "1" Then
                        SQL = SQL & " AND  K1331_BSEL IN ( '1', '3') "
                    End If
                End If
                If JAKJINO <> "" Then
                    ' A value starting with the 8 characters "[FILENO]" filters by file number
                    ' instead of order number. For example, "[FILENO]F123" becomes K1333_FILENO =
                    ' 'F123'.
                    If Mid(JAKJINO, 1, 8) = "[FILENO]" Then
                        SQL = SQL & " AND A.K1333_FILENO =  '" & Replace(qJAKJINO, "[FILENO]", "") & "'"
                    Else
                        SQL = SQL & " AND K1334_JAKJI =  '" & qJAKJINO & "'"
                    End If
                End If
                ' STNO is matched exactly against the header style number. The order or file
                ' filter is appended again when JAKJINO is also given.
                If STNO <> "" Then
                    SQL = SQL & " AND K1331_STNO =  '" & qSTNO & "'"
                    If JAKJINO <> "" Then
                        If Mid(JAKJINO, 1, 8) = "[FILENO]" Then
                            SQL = SQL & " AND K1333_FILENO =  '" & Replace(qJAKJINO, "[FILENO]", "") & "'"
                        Else
                            SQL = SQL & " AND K1334_JAKJI =  '" & qJAKJINO & "'"
                        End If
                    End If
                End If
            End If
            ' This INSERT follows the same column order and filter rules as the '001' INSERT
            ' above, using the CALDANOR51xx tables and k5111_obsel as BSEL.
            If DGUBN = "" Or DGUBN = "002" Or DGUBN = "003" Or DGUBN = "004" Or DGUBN = "005" Then
                SQL = SQL & "  INSERT INTO #TMP  "
                SQL = SQL & "  select '002' DGUBN, K5111_GCODE GCODE, E.K7101_KNAME GNAME, K5111_FCODE FCODE, F.K7111_FNAME FNAME, a.K5112_CNAME CNAME "
                SQL = SQL & "   , B.K5111_SCRNO YLOT, isnull(K5113_NSLOT,'') FLOT  ,k5111_obsel BSEL, K5113_JAKJI JAKJINO, K5111_STNO  STNO, A.K5112_FILENO FILENO      "
                ' The CALDANOR51xx side has no fabric number or GPYD, so these are fixed to '' and 0.
                SQL = SQL & "  , '' FBNO, A.K5112_CBNO  CBNO  ,0 GPYD"
                If DGUBN = "005" Then
                    ' Same KG/YD choice as the '001' side: DGUBN "005" loads the GWGT/GYD sums.
                    SQL = SQL & "  , ISNULL(JUL, 0) AS JUL, ISNULL(KG1, 0) AS KG, ISNULL(YD1, 0) AS YD "
                Else
                    SQL = SQL & "  , ISNULL(JUL, 0) AS JUL, ISNULL(KG, 0) AS KG, ISNULL(YD, 0) AS YD "
                End If
                SQL = SQL & " from CALDANOR5112 a  "
                SQL = SQL & " INNER join CALDANOR5111 b on a.K5112_FILENO = b.K5111_FILENO   "
                ' The lot columns come from CALDANOR5111 and CALDANOR5113 here, not from CALDANOR1521.
                SQL = SQL & " left outer join caldanor5113 c on c.K5113_FILENO = B.K5111_FILENO and c.K5113_CBNO = a.K5112_CBNO   "
                '2022-01-10 명칭키추가 
                SQL = SQL & " left outer join CALDANOR7101 E ON B.K5111_GCODE = E.K7101_GCODE  "
                SQL = SQL & " LEFT OUTER JOIN CALDANOR7111 F ON B.K5111_FCODE = F.K7111_FCODE   "
                '2021-11-19 공중량 추가 
                SQL = SQL & "  LEFT OUTER JOIN ( SELECT K5338_JAKJI, COUNT(K5338_JUL) AS JUL, SUM(K5338_SWGT) AS KG, SUM(K5338_SYD) AS YD, SUM(K5338_GWGT) AS KG1, SUM(K5338_GYD) AS YD1"
                SQL = SQL & "   FROM CALDANOR5338 GROUP BY K5338_JAKJI ) H ON C.K5113_JAKJI = H.K5338_JAKJI "
                SQL = SQL & " WHERE 1=1 "
                ' Same BSEL rule as the '001' side, applied to k5111_obsel.
                If BSEL <> "" Then
                    If TYPE = "실물재고" Then
                        SQL = SQL & " AND  k5111_obsel = '" & qBSEL & "'"
                    ElseIf BSEL = "2" Then
                        SQL = SQL & " AND  k5111_obsel = '" & qBSEL & "'"
                    ElseIf BSEL = "1" Then
                        SQL = SQL & " AND  k5111_obsel IN ( '1', '3') "
                    End If
                End If
                ' Same "[FILENO]" handling as the '001' side, matched against K5112_FILENO.
                If JAKJINO <> "" Then
                    If Mid(JAKJINO, 1, 8) = "[FILENO]" Then
                        SQL = SQL & " AND A.K5112_FILENO =  '" & Replace(qJAKJINO, "[FILENO]", "") & "'"
                    Else
                        SQL = SQL & " AND K5113_JAKJI =  '" & qJAKJINO & "'"
                    End If
                End If
                If STNO <> "" Then
                    SQL = SQL & " AND K5111_STNO =  '" & qSTNO & "'"
                    If JAKJINO <> "" Then
                        If Mid(JAKJINO, 1, 8) = "[FILENO]" Then
                            SQL = SQL & " AND K5112_FILENO =  '" & Replace(qJAKJINO, "[FILENO]", "") & "'"
                        Else
                            SQL = SQL & " AND K5113_JAKJI =  '" & qJAKJINO & "'"
                        End If
                    End If
                End If
            End If

            ' #TMP is filtered again. This BSEL rule ignores TYPE, so with TYPE set and a BSEL
            ' other than "1" or "2", only the INSERT filter applies. The query has no ORDER BY, so
            ' when several rows match, which one is read first is not fixed.
            SQL = SQL & " SELECT * FROM #TMP  "
            SQL = SQL & " WHERE 1=1  "
            If BSEL <> "" Then
                If BSEL = "2" Then
                    SQL = SQL & " AND  BSEL = '" & qBSEL & "'"
                ElseIf BSEL = "1" Then
                    SQL = SQL & " AND  BSEL IN ( '1', '3') "
                End If
            End If
            ' For "001" and "002" this keeps only the inserted side. For the combined values "",
            ' "003", "004" and "005", both sides are kept.
            If DGUBN <> "" And DGUBN <> "003" And DGUBN <> "004" And DGUBN <> "005" Then
                SQL = SQL & " AND DGUBN =  '" & qDGUBN & "'"
            End If
            ' The order or file filter is repeated here against #TMP's own JAKJINO and FILENO
            ' columns.
            If JAKJINO <> "" Then
                If Mid(JAKJINO, 1, 8) = "[FILENO]" Then
                    SQL = SQL & " AND FILENO =  '" & Replace(qJAKJINO, "[FILENO]", "") & "'"
                Else
                    SQL = SQL & " AND JAKJINO =  '" & qJAKJINO & "'"
                End If
            End If
            If STNO <> "" Then
                SQL = SQL & " AND STNO =  '" & qSTNO & "'"
                If JAKJINO <> "" Then
                    If Mid(JAKJINO, 1, 8) = "[FILENO]" Then
                        SQL = SQL & " AND FILENO =  '" & Replace(qJAKJINO, "[FILENO]", "") & "'"
                    Else
                        SQL = SQL & " AND JAKJINO =  '" & qJAKJINO & "'"
                    End If
                End If
            End If
            SQL = SQL & " DROP TABLE #TMP  "

            ' The INSERT statements return no result set, so the reader's first result set is the
            ' SELECT from #TMP.
            CMD = New SqlClient.SqlCommand(SQL, M_L_VAR.cn)
            dr = CMD.ExecuteReader
            ' An empty result clears the record and returns False without showing a message,
            ' unlike the rejections above.
            If dr.HasRows = False Then
                Call CLEAR_JAKJI_STNO()

                dr.Close()
                SEARCH_JAKJI_STNO = False
                Exit Function
            End If
            dr.Read()

            ' Only the first row is loaded. MOVE_JAKJI_STNO clears the record itself before
            ' copying that row.
            Call MOVE_JAKJI_STNO(dr)

            dr.Close()

            SEARCH_JAKJI_STNO = True
            Exit Function
        Catch ex As Exception
            ' The reader is closed so that the shared connection stays usable. The error text is
            ' shown and False is returned, and D_JAKJI_STNO is not cleared in this handler.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "SEARCH_JAKJI_STNO")
            SEARCH_JAKJI_STNO = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Normalizes a copy of the record through NULL_ZERO and returns -1. The record is passed
    ''' ByVal, so the caller's structure is never changed. Any exception is shown in a message box
    ''' titled with the function name.
    ''' </summary>
    Public Function INSERT_JAKJI_STNO(ByVal zJAKJI_STNO As T_JAKJI_STNO_AREA) As Integer

        Try

            Call NULL_ZERO(zJAKJI_STNO)

            INSERT_JAKJI_STNO = -1
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "INSERT_JAKJI_STNO")
            INSERT_JAKJI_STNO = -1
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Same shape as INSERT_JAKJI_STNO: it normalizes a copy through NULL_ZERO and returns -1.
    ''' </summary>
    Public Function UPDATE_JAKJI_STNO(ByVal zJAKJI_STNO As T_JAKJI_STNO_AREA) As Integer

        Try

            Call NULL_ZERO(zJAKJI_STNO)

            UPDATE_JAKJI_STNO = -1
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "UPDATE_JAKJI_STNO")
            UPDATE_JAKJI_STNO = -1
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Returns -1 on every path. An exception is shown in a message box titled with the function
    ''' name.
    ''' </summary>
    Public Function DELETE_JAKJI_STNO(ByVal zJAKJI_STNO As T_JAKJI_STNO_AREA) As Integer


        Try


            DELETE_JAKJI_STNO = -1
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_JAKJI_STNO")
            DELETE_JAKJI_STNO = -1
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Overload taking a condition flag and text. It returns -1 on every path, and its error box
    ''' carries the same title as the record overload.
    ''' </summary>
    Public Function DELETE_JAKJI_STNO(ByVal CondUse As Boolean, Optional ByVal Condition As String = "") As Integer

        Try


            DELETE_JAKJI_STNO = -1
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "DELETE_JAKJI_STNO")
            DELETE_JAKJI_STNO = -1
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Resets all 17 fields, strings to "" and numbers to 0. Every rejection in SEARCH_JAKJI_STNO
    ''' and both MOVE_JAKJI_STNO overloads call it first, so stale values never survive a failed or
    ''' partial load.
    ''' </summary>
    Public Sub CLEAR_JAKJI_STNO()

        Try
            D_JAKJI_STNO.JAKJINO = ""
            D_JAKJI_STNO.STNO = ""
            D_JAKJI_STNO.FILENO = ""
            D_JAKJI_STNO.DGUBN = ""
            D_JAKJI_STNO.GCODE = ""
            D_JAKJI_STNO.GNAME = ""
            D_JAKJI_STNO.FCODE = ""
            D_JAKJI_STNO.FNAME = ""
            D_JAKJI_STNO.CNAME = ""
            D_JAKJI_STNO.YLOT = ""
            D_JAKJI_STNO.FLOT = ""
            D_JAKJI_STNO.FBNO = ""
            D_JAKJI_STNO.CBNO = ""
            D_JAKJI_STNO.JUL = 0
            D_JAKJI_STNO.KG = 0
            D_JAKJI_STNO.YD = 0
            D_JAKJI_STNO.GPYD = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "CLEAR_JAKJI_STNO")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Trims each string field and then puts a single space into any field left empty. For example,
    ''' "  A1 " becomes "A1" and "   " becomes " ".
    ''' </summary>
    Private Sub NULL_ZERO(ByVal xJAKJI_STNO As T_JAKJI_STNO_AREA)

        Try

            xJAKJI_STNO.JAKJINO = Trim(xJAKJI_STNO.JAKJINO)
            xJAKJI_STNO.STNO = Trim(xJAKJI_STNO.STNO)
            xJAKJI_STNO.FILENO = Trim(xJAKJI_STNO.FILENO)
            xJAKJI_STNO.DGUBN = Trim(xJAKJI_STNO.DGUBN)
            xJAKJI_STNO.GCODE = Trim(xJAKJI_STNO.GCODE)
            xJAKJI_STNO.GNAME = Trim(xJAKJI_STNO.GNAME)
            xJAKJI_STNO.FCODE = Trim(xJAKJI_STNO.FCODE)
            xJAKJI_STNO.FNAME = Trim(xJAKJI_STNO.FNAME)
            xJAKJI_STNO.CNAME = Trim(xJAKJI_STNO.CNAME)
            xJAKJI_STNO.YLOT = Trim(xJAKJI_STNO.YLOT)
            xJAKJI_STNO.FLOT = Trim(xJAKJI_STNO.FLOT)
            xJAKJI_STNO.FBNO = Trim(xJAKJI_STNO.FBNO)
            xJAKJI_STNO.CBNO = Trim(xJAKJI_STNO.CBNO)
            ' Numeric fields go through Trim by implicit conversion, allowed by Option Strict Off:
            ' the number becomes its string form and is converted back. For example, KG 1.5
            ' becomes "1.5" and then 1.5 again.
            xJAKJI_STNO.JUL = Trim(xJAKJI_STNO.JUL)
            xJAKJI_STNO.KG = Trim(xJAKJI_STNO.KG)
            xJAKJI_STNO.YD = Trim(xJAKJI_STNO.YD)
            xJAKJI_STNO.GPYD = Trim(xJAKJI_STNO.GPYD)

            ' The blank-to-space step runs after trimming, so a field that was only spaces ends as
            ' exactly one space.
            If Trim(xJAKJI_STNO.JAKJINO) = "" Then xJAKJI_STNO.JAKJINO = Space(1)
            If Trim(xJAKJI_STNO.STNO) = "" Then xJAKJI_STNO.STNO = Space(1)
            If Trim(xJAKJI_STNO.FILENO) = "" Then xJAKJI_STNO.FILENO = Space(1)
            If Trim(xJAKJI_STNO.DGUBN) = "" Then xJAKJI_STNO.DGUBN = Space(1)
            If Trim(xJAKJI_STNO.GCODE) = "" Then xJAKJI_STNO.GCODE = Space(1)
            If Trim(xJAKJI_STNO.GNAME) = "" Then xJAKJI_STNO.GNAME = Space(1)
            If Trim(xJAKJI_STNO.FCODE) = "" Then xJAKJI_STNO.FCODE = Space(1)
            If Trim(xJAKJI_STNO.FCODE) = "" Then xJAKJI_STNO.FCODE = Space(1)
            If Trim(xJAKJI_STNO.FNAME) = "" Then xJAKJI_STNO.FNAME = Space(1)
            If Trim(xJAKJI_STNO.CNAME) = "" Then xJAKJI_STNO.CNAME = Space(1)
            If Trim(xJAKJI_STNO.YLOT) = "" Then xJAKJI_STNO.YLOT = Space(1)
            If Trim(xJAKJI_STNO.FLOT) = "" Then xJAKJI_STNO.FLOT = Space(1)
            If Trim(xJAKJI_STNO.FBNO) = "" Then xJAKJI_STNO.FBNO = Space(1)
            If Trim(xJAKJI_STNO.CBNO) = "" Then xJAKJI_STNO.CBNO = Space(1)
            If Trim(xJAKJI_STNO.JUL) = "" Then xJAKJI_STNO.JUL = 0
            If Trim(xJAKJI_STNO.KG) = "" Then xJAKJI_STNO.KG = 0
            If Trim(xJAKJI_STNO.YD) = "" Then xJAKJI_STNO.YD = 0
            If Trim(xJAKJI_STNO.GPYD) = "" Then xJAKJI_STNO.GPYD = 0

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "NULL_ZERO")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Copies the reader's current row into D_JAKJI_STNO, so the reader must already be positioned
    ''' with Read. Column names must match #TMP's names, because a missing column throws and the
    ''' fields copied so far stay set.
    ''' </summary>
    Public Sub MOVE_JAKJI_STNO(ByVal drJAKJI_STNO As SqlClient.SqlDataReader)

        Try

            ' Clearing first means a DBNull column leaves "" or 0 rather than the previous
            ' search's value.
            Call CLEAR_JAKJI_STNO()

            If IsDBNull(drJAKJI_STNO("JAKJINO")) Then
            Else
                ' String columns are trimmed as they are copied. The numeric columns further down
                ' are assigned untrimmed, converting INT to Integer and DECIMAL to Double.
                D_JAKJI_STNO.JAKJINO = Trim(drJAKJI_STNO("JAKJINO"))
            End If
            If IsDBNull(drJAKJI_STNO("STNO")) Then
            Else
                D_JAKJI_STNO.STNO = Trim(drJAKJI_STNO("STNO"))
            End If
            If IsDBNull(drJAKJI_STNO("FILENO")) Then
            Else
                D_JAKJI_STNO.FILENO = Trim(drJAKJI_STNO("FILENO"))
            End If
            If IsDBNull(drJAKJI_STNO("DGUBN")) Then
            Else
                D_JAKJI_STNO.DGUBN = Trim(drJAKJI_STNO("DGUBN"))
            End If
            If IsDBNull(drJAKJI_STNO("GCODE")) Then
            Else
                D_JAKJI_STNO.GCODE = Trim(drJAKJI_STNO("GCODE"))
            End If
            If IsDBNull(drJAKJI_STNO("GNAME")) Then
            Else
                D_JAKJI_STNO.GNAME = Trim(drJAKJI_STNO("GNAME"))
            End If
            If IsDBNull(drJAKJI_STNO("FCODE")) Then
            Else
                D_JAKJI_STNO.FCODE = Trim(drJAKJI_STNO("FCODE"))
            End If
            If IsDBNull(drJAKJI_STNO("FNAME")) Then
            Else
                D_JAKJI_STNO.FNAME = Trim(drJAKJI_STNO("FNAME"))
            End If
            If IsDBNull(drJAKJI_STNO("CNAME")) Then
            Else
                D_JAKJI_STNO.CNAME = Trim(drJAKJI_STNO("CNAME"))
            End If
            If IsDBNull(drJAKJI_STNO("YLOT")) Then
            Else
                D_JAKJI_STNO.YLOT = Trim(drJAKJI_STNO("YLOT"))
            End If
            If IsDBNull(drJAKJI_STNO("FLOT")) Then
            Else
                D_JAKJI_STNO.FLOT = Trim(drJAKJI_STNO("FLOT"))
            End If
            If IsDBNull(drJAKJI_STNO("FBNO")) Then
            Else
                D_JAKJI_STNO.FBNO = Trim(drJAKJI_STNO("FBNO"))
            End If
            If IsDBNull(drJAKJI_STNO("CBNO")) Then
            Else
                D_JAKJI_STNO.CBNO = Trim(drJAKJI_STNO("CBNO"))
            End If
            If IsDBNull(drJAKJI_STNO("JUL")) Then
            Else
                D_JAKJI_STNO.JUL = drJAKJI_STNO("JUL")
            End If
            If IsDBNull(drJAKJI_STNO("KG")) Then
            Else
                D_JAKJI_STNO.KG = drJAKJI_STNO("KG")
            End If
            If IsDBNull(drJAKJI_STNO("YD")) Then
            Else
                D_JAKJI_STNO.YD = drJAKJI_STNO("YD")
            End If
            If IsDBNull(drJAKJI_STNO("GPYD")) Then
            Else
                D_JAKJI_STNO.GPYD = drJAKJI_STNO("GPYD")
            End If


        Catch ex As Exception
            ' The message box here has no title, unlike the other handlers in this module.
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' DataRow overload with the same column mapping, for rows already loaded into a DataTable such
    ''' as DS01. It also clears the record first, and its error box is titled with the routine name.
    ''' </summary>
    Public Sub MOVE_JAKJI_STNO(ByVal rJAKJI_STNO As DataRow)

        Try

            Call CLEAR_JAKJI_STNO()

            If IsDBNull(rJAKJI_STNO("JAKJINO")) Then
            Else
                D_JAKJI_STNO.JAKJINO = Trim(rJAKJI_STNO("JAKJINO"))
            End If
            If IsDBNull(rJAKJI_STNO("STNO")) Then
            Else
                D_JAKJI_STNO.STNO = Trim(rJAKJI_STNO("STNO"))
            End If
            If IsDBNull(rJAKJI_STNO("FILENO")) Then
            Else
                D_JAKJI_STNO.FILENO = Trim(rJAKJI_STNO("FILENO"))
            End If
            If IsDBNull(rJAKJI_STNO("DGUBN")) Then
            Else
                D_JAKJI_STNO.DGUBN = Trim(rJAKJI_STNO("DGUBN"))
            End If
            If IsDBNull(rJAKJI_STNO("GCODE")) Then
            Else
                D_JAKJI_STNO.GCODE = Trim(rJAKJI_STNO("GCODE"))
            End If
            If IsDBNull(rJAKJI_STNO("GNAME")) Then
            Else
                D_JAKJI_STNO.GNAME = Trim(rJAKJI_STNO("GNAME"))
            End If
            If IsDBNull(rJAKJI_STNO("FCODE")) Then
            Else
                D_JAKJI_STNO.FCODE = Trim(rJAKJI_STNO("FCODE"))
            End If
            If IsDBNull(rJAKJI_STNO("FNAME")) Then
            Else
                D_JAKJI_STNO.FNAME = Trim(rJAKJI_STNO("FNAME"))
            End If
            If IsDBNull(rJAKJI_STNO("CNAME")) Then
            Else
                D_JAKJI_STNO.CNAME = Trim(rJAKJI_STNO("CNAME"))
            End If
            If IsDBNull(rJAKJI_STNO("YLOT")) Then
            Else
                D_JAKJI_STNO.YLOT = Trim(rJAKJI_STNO("YLOT"))
            End If
            If IsDBNull(rJAKJI_STNO("FLOT")) Then
            Else
                D_JAKJI_STNO.FLOT = Trim(rJAKJI_STNO("FLOT"))
            End If
            If IsDBNull(rJAKJI_STNO("FBNO")) Then
            Else
                D_JAKJI_STNO.FBNO = Trim(rJAKJI_STNO("FBNO"))
            End If
            If IsDBNull(rJAKJI_STNO("CBNO")) Then
            Else
                D_JAKJI_STNO.CBNO = Trim(rJAKJI_STNO("CBNO"))
            End If
            If IsDBNull(rJAKJI_STNO("JUL")) Then
            Else
                ' JUL, KG, YD and GPYD are copied without trimming, by implicit conversion of the
                ' row's values to the field types.
                D_JAKJI_STNO.JUL = rJAKJI_STNO("JUL")
            End If
            If IsDBNull(rJAKJI_STNO("KG")) Then
            Else
                D_JAKJI_STNO.KG = rJAKJI_STNO("KG")
            End If
            If IsDBNull(rJAKJI_STNO("YD")) Then
            Else
                D_JAKJI_STNO.YD = rJAKJI_STNO("YD")
            End If
            If IsDBNull(rJAKJI_STNO("GPYD")) Then
            Else
                D_JAKJI_STNO.GPYD = rJAKJI_STNO("GPYD")
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "MOVE_JAKJI_STNO")
            Exit Sub
        End Try

    End Sub


End Module
