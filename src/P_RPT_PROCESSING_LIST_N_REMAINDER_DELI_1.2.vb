' Sets up a spreadsheet-based report form whose layout, filter controls and header text depend on
' which words appear in the window title. The Load handler picks a report XML name, a sub-type
' code (xSUB_GUBUN) and a header row (pROW) from the title, then toggles controls to match. It
' then calls FORM_INIT and DATA_INIT, which read those shared fields. FORM_INIT loads the layout
' from the REPORT_XML folder under the startup path, trims the sheet to one template row, fills
' the lookup combos from the database and writes or translates the header cells. The Shown handler
' runs later and ticks one of the two week check boxes.
Imports System.IO

Partial Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_2
    Inherits B_PFP1


    ''' <summary>
    ''' Branch order matters: the more specific phrases are tested first, so a title with "영업 담당"
    ''' never reaches the plain "영업" branches. If no phrase matches, xREPORT_NAME, xSUB_GUBUN and
    ''' pROW keep whatever values they already had.
    ''' </summary>
    Private Sub P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '잔량납기 는 F_RPT_REMAINDER_COVER_DELI.xml 사용
        If InStr(Me.Text, "잔량 납기") >= 1 Then
            xREPORT_NAME = "F_RPT_REMAINDER_COVER_DELI"
            xSUB_GUBUN = "REM"

            '영업 담당, 생산 담당 의 경우 F_RPT_STNO_PROD_PERSON.xml 사용
        ElseIf InStr(Me.Text, "영업 담당") >= 1 Then
            xREPORT_NAME = "F_RPT_STNO_PROD_PERSON"
            xSUB_GUBUN = "SALE_PERSON"
            ' pROW is the 0-based template data row; headers are read and written at pROW - 2 and
            ' pROW - 1 in FORM_INIT.
            pROW = 14
        ElseIf InStr(Me.Text, "생산 담당") Then
            ' InStr returns a position, and any non-zero position converts to True here, so this
            ' has the same effect as the ">= 1" tests above.
            xREPORT_NAME = "F_RPT_STNO_PROD_PERSON"
            xSUB_GUBUN = "PROD_PERSON"
            pROW = 14

            '영업 공정정보는 F_RPT_PROCESSING_LIST.xml 사용
        ElseIf InStr(Me.Text, "영업") = 1 And InStr(Me.Text, "납기정보") = 0 Then
            ' InStr = 1 requires the title to start with "영업"; "납기정보" anywhere in the title sends
            ' it to the PRC_COVER branch instead.
            xREPORT_NAME = "F_RPT_PROCESSING_LIST"
            xSUB_GUBUN = "PRC"

            '영업 납기정보는 F_RPT_PROCESSING_LIST.xml 사용
        ElseIf InStr(Me.Text, "영업") = 1 Then
            xREPORT_NAME = "F_RPT_PROCESSING_LIST"
            xSUB_GUBUN = "PRC_COVER"

            '생산 부서정보는 F_RPT_PROCESSING_LIST_DEPT.xml 사용
        ElseIf InStr(Me.Text, "생산 부서정보") Then
            xREPORT_NAME = "F_RPT_PROCESSING_LIST_DEPT"
            xSUB_GUBUN = "PRC_DEPT"
            pROW = 9

            '생산 납기정보는 F_RPT_PROCESSING_LIST_DEPT.xml 사용
        ElseIf InStr(Me.Text, "생산 납기정보") Then
            xREPORT_NAME = "F_RPT_PROCESSING_LIST_DEPT"
            xSUB_GUBUN = "PRC_COVER_DEPT"
            pROW = 9
        End If


        'objPROD_PERSON: 생산 생산 담당자
        'objPERSON: 영업 생산 담당자
        If xSUB_GUBUN = "PROD_PERSON" Or xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "PRC_COVER" Or xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
            ' Person-by-production and all four PRC codes show the production-person filter and
            ' the shipping week selector instead of the sales-person filter.
            OBJPROD_PERSON.Visible = True
            objPERSON.Visible = False
            OBJSHIP_WCHK.Visible = True
            OBJWCHK.Visible = False

            If xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "PRC_COVER" Or xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
                objPERSON_CHK.Visible = True
            End If
        Else
            OBJPROD_PERSON.Visible = False
            objPERSON.Visible = True

            ' REM, SALE_PERSON and an unmatched title land here; only SALE_PERSON gets the
            ' shipping week selector.
            If xSUB_GUBUN = "SALE_PERSON" Then
                OBJSHIP_WCHK.Visible = True
                OBJWCHK.Visible = False
            Else
                OBJSHIP_WCHK.Visible = False
                OBJWCHK.Visible = True
            End If
        End If

        ' Runs after the title tests above, so those tests saw the title without the form name;
        ' the Shown handler does see the appended name.
        Me.Text = Me.Text & " [" & Me.Name & "]"

        ' The check box is forced on and locked, so the user cannot clear it.
        OBJNDATE_CHK.Checked = True
        OBJNDATE_CHK.Enabled = False

        ' PRC reports hide the delivery-basis selector and use the week check boxes instead.
        If xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "PRC_COVER" Or xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then

            OBJDELI_STAN.Visible = False
            OBJWEEK_CHK.Visible = True
            OBJWEEK_CHK_ALL.Visible = True

            '납기구분콤보를 주선택 체크박스 옆으로 이동시키기 위해 위치정보에 WEEK_CHK_SUB 의 LEFT 값을 가져와서 옮김(-3은 임의)
            OBJDELI_COMBO.Left = OBJWEEK_CHK_SUB.Left - 3
        End If

        ' FORM_INIT must run after the branches above, because it builds the XML path from
        ' xREPORT_NAME and lays out rows from pROW.
        FORM_INIT()
        DATA_INIT()

    End Sub

    ''' <summary>
    ''' This runs once, when the form is first shown. It forces one week box on and calls its
    ''' handler directly, depending on "주체크" in the title.
    ''' </summary>
    Private Sub P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        If InStr(Me.Text, "주체크") >= 1 Then
            OBJWEEK_CHK.Checked = True
            OBJWEEK_CHK_CheckedChanged_1(sender, e)
        Else
            OBJWEEK_CHK_ALL.Checked = True
            OBJWEEK_CHK_ALL_CheckedChanged_1(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Index 3 is refused and reset to 1; if the reset raises this event again, the test no longer
    ''' matches, so the handler does not loop.
    ''' </summary>
    Private Sub objDELI_STAN_SelectedValueChange(sender As Object, e As EventArgs) Handles OBJDELI_STAN.SelectIndexChange
        '월 선택 안됨
        If OBJDELI_STAN.SelectIndex = "3" Then
            MsgBox("월별은 선택 할 수 없습니다.")
            OBJDELI_STAN.SelectIndex = "1"
        End If
    End Sub
    ''' <summary>
    ''' Everything after the toolbar and condition-panel setup depends on the REPORT_XML folder; if
    ''' it is missing, no layout is loaded and no combo is filled.
    ''' </summary>
    Private Sub FORM_INIT()

        ' FORM LOAD
        TLS_SET(tlsMain, {True, True, True, True, True},
                               {False, False, False, False, True}, Nothing)

        grpCondHide(New Control() {vS1})
        grpCond.Visible = False
        OBJPSEL_CHK.Item(0) = True

        ' REPORT LAYOUT XML OPEN
        Dim xpath As String = ""
        Dim II As Integer = 0

        If Directory.Exists(System.Windows.Forms.Application.StartupPath & "\REPORT_XML\") = True Then
            xpath = System.Windows.Forms.Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If xpath = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If

            ' For example, PRC and PRC_COVER open REPORT_XML\F_RPT_PROCESSING_LIST.xml.
            xpath = xpath & ".xml"
            OpenSpreadFile(xpath)

            '기존 데이터 초기화
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            ' The row above clears only the data in template row pROW; this clears the rows below
            ' it, including formatting, but leaves the last two columns, which receive the count
            ' formulas.
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount - 2, False)

            ' Leaves the template row as the last row of the sheet.
            vS1.ActiveSheet.RowCount = pROW + 1
            OBJWCHK.SelectIndex = 3

            ' POS 1 or 2 reads T_BASIC through the four-part JWVINA linked-server name; other
            ' sites read the local JWTD database. The same split is used in SEARCH_CO.
            If Pub.POS = "1" Or Pub.POS = "2" Then
                ' The blank-code row for all entries is unioned in; UNION also drops duplicate
                ' code/name pairs, and the blank code sorts ahead of the others under ORDER BY
                ' kcode.
                SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
                SQL += "SELECT kcode AS kcode, kname FROM JWVINA.JWTD.DBO.T_BASIC "
                SQL += " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "
            Else
                SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
                SQL += "SELECT kcode AS kcode, kname FROM JWTD.DBO.T_BASIC "
                SQL += " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "
            End If


            DS01 = SqlDS(SQL, cn)
            objJSEL.DataSource = DS01.Tables(0)
            objJSEL.DisplayMember = WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString)
            objJSEL.ValueMember = DS01.Tables(0).Columns(0).ToString

            ' Five fixed code/name pairs, codes 1 to 5, built in SQL so they bind like the other
            ' combos.
            SQL = "SELECT '1' AS CODE,'KR 사업부'  AS NAME UNION ALL "
            SQL += "SELECT '2' AS CODE,'GT 사업부'  AS NAME UNION ALL "
            SQL += "SELECT '3' AS CODE,'KR.GT 사업부'  AS NAME UNION ALL "
            SQL += "SELECT '4' AS CODE,'VN 사업부'  AS NAME UNION ALL "
            SQL += "SELECT '5' AS CODE,'KR.VN 사업부'  AS NAME  "

            DS01 = SqlDS(SQL, cn)
            OBJ_OH.DataSource = DS01.Tables(0)
            OBJ_OH.DisplayMember = WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString)
            OBJ_OH.ValueMember = DS01.Tables(0).Columns(0).ToString

            '종포 ITEM
            SEARCH_CO()

            ' Only non-person reports get 10 extra rows inserted at the top, with row 0 at height
            ' 12 and rows 1 to 14 at height 6.
            If xSUB_GUBUN <> "PROD_PERSON" And xSUB_GUBUN <> "SALE_PERSON" Then

                vS1.ActiveSheet.AddRows(0, 10)
                vS1.ActiveSheet.CopyRange(10, 0, 0, 0, 10, 1, True)
                vS1.ActiveSheet.ClearRange(0, 0, 10, 1, True)

                vS1.ActiveSheet.SetRowHeight(0, 12)
                vS1.ActiveSheet.SetRowHeight(1, 6)
                vS1.ActiveSheet.SetRowHeight(2, 6)
                vS1.ActiveSheet.SetRowHeight(3, 6)
                vS1.ActiveSheet.SetRowHeight(4, 6)
                vS1.ActiveSheet.SetRowHeight(5, 6)
                vS1.ActiveSheet.SetRowHeight(6, 6)
                vS1.ActiveSheet.SetRowHeight(7, 6)
                vS1.ActiveSheet.SetRowHeight(8, 6)
                vS1.ActiveSheet.SetRowHeight(9, 6)
                vS1.ActiveSheet.SetRowHeight(10, 6)
                vS1.ActiveSheet.SetRowHeight(11, 6)
                vS1.ActiveSheet.SetRowHeight(12, 6)
                vS1.ActiveSheet.SetRowHeight(13, 6)
                vS1.ActiveSheet.SetRowHeight(14, 6)

                ' Moves pROW past the 10 inserted rows; for example, PRC_DEPT goes from 9 to 19.
                pROW = pROW + 6 + 1 + 2 + 1

                ' 여백 하단 도장칸 처리 및 탑 마진주기

                vS1.TabStripInsertTab = False


                ' The rectangle1 shape is optional in the layout, so it is touched only when
                ' present.
                If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then

                    If Pub.NAT = "3" Then
                        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN_VIET.PNG")
                        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                    Else
                        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin

                    End If
                End If


            End If

            ' InStr on "PRC" matches all four PRC codes; REM and an unmatched code fall to the
            ' last branch.
            If InStr(xSUB_GUBUN, "PROD_PERSON") > 0 Or InStr(xSUB_GUBUN, "SALE_PERSON") > 0 Then
                objprccd.Visible = False
                objprccd.SelectIndex = 7
                objprccd1.Visible = True
            ElseIf InStr(xSUB_GUBUN, "PRC") > 0 Then
                objprccd.Visible = False
                objprccd1.Visible = True

                If xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "PRC_COVER" Then
                    vS1.ActiveSheet.Cells(pROW, vS1.ActiveSheet.ColumnCount - 2).Formula = "COUNTA(F" & (pROW + 1).ToString & ":BP" & (pROW + 1).ToString & ")"
                    vS1.ActiveSheet.Cells(pROW, vS1.ActiveSheet.ColumnCount - 1).Formula = "COUNTA(I" & (pROW + 1).ToString & ":BP" & (pROW + 1).ToString & ") +COUNTA(F" & (pROW + 1).ToString & ")"
                End If

                If xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then
                    vS1.ActiveSheet.Cells(pROW, vS1.ActiveSheet.ColumnCount - 2).Formula = "COUNTA(F" & (pROW + 1).ToString & ":BP" & (pROW + 1).ToString & ")"
                    vS1.ActiveSheet.Cells(pROW, vS1.ActiveSheet.ColumnCount - 1).Formula = "COUNTA(I" & (pROW + 1).ToString & ":BP" & (pROW + 1).ToString & ") +COUNTA(F" & (pROW + 1).ToString & ")"
                End If

            Else
                objprccd.Visible = True
                objprccd1.Visible = False
            End If


            If xSUB_GUBUN = "REM" Then
                '잔량납기 경우 납기기준 기본설정 납기
                objCO.cboText.SelectedIndex = 2

                objCO.Enabled = True

                ' The four extension headers depend on whether objprccd is at index 1.
                If objprccd.SelectIndex = "1" Then
                    mCOL_TEXT = {"필요량", "입고량", "작지 입고량", "잔량"}
                Else
                    mCOL_TEXT = {"작지량", "생산량", "작지 생산량", "잔량"}
                End If

                Dim SCNT As Integer = 0

                ' Finds the first column whose header in row pROW - 2 contains "량". The loop exits
                ' at the first hit, so NUMCOL is that column; if no header matches, NUMCOL is left
                ' unchanged.
                For II = 0 To vS1.ActiveSheet.ColumnCount - 1
                    If InStr(getData(vS1, II, pROW - 2), "량") > 0 Then
                        SCNT = SCNT + 1

                        NUMCOL = II

                        If SCNT > 0 Then
                            Exit For
                        End If
                    End If
                Next II

                '확장항목 설정
                For II = 0 To mCOL_TEXT.Length - 1
                    ' Headers go in every other column; for example, NUMCOL 12 gives columns 12,
                    ' 14, 16 and 18.
                    setData(vS1, NUMCOL + (II * 2), pROW - 2, mCOL_TEXT(II), "", False)
                Next

            ElseIf xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PROD_PERSON" Then

                '목차명
                setData(vS1, 2, pROW - 2, "영업" & vbCrLf & "담당", "", False)

            ElseIf xSUB_GUBUN = "PRC_DEPT" Or xSUB_GUBUN = "PRC_COVER_DEPT" Then

                ' Columns 30 to 38 get three-line headers in the department layouts.
                setData(vS1, 30, pROW - 2, "쇼핑" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '쇼핑
                setData(vS1, 31, pROW - 2, "포염" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '포염
                setData(vS1, 32, pROW - 2, "안료" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '안료
                setData(vS1, 33, pROW - 2, "발염" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '발염
                setData(vS1, 34, pROW - 2, "본염" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '본염
                setData(vS1, 35, pROW - 2, "안개" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '안개
                setData(vS1, 36, pROW - 2, "모티브" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '모티브
                setData(vS1, 37, pROW - 2, "바인더" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '바인더
                setData(vS1, 38, pROW - 2, "동판" & vbCrLf & "기모" & vbCrLf & "텐타", "", False) '동판

            End If

            If OBJDELI_STAN.SelectIndex <> 4 Then
                OBJDELI_STAN.SelectIndex = 4
            End If

            ' SEARCH_DELI passes OBJDELI_COMBO to CALC_DELI; here it runs after OBJDELI_STAN is
            ' set to 4.
            SEARCH_DELI("ALL")

            If Pub.NAT = "3" Then
                OBJPSEL_CHK.Width = OBJPSEL_CHK.Width + 1000
                ' When NAT is 3, the list column width is the character count of that label times
                ' 14.
                OBJPSEL_CHK.ColumnWidth = "Đơn hàng thường đã duyệt".Length * 14
            End If


            ' Runs after all the header writes above, so the REM, person and department headers
            ' also pass through WORDCONV_LAN. Row pROW - 1 is converted only when it holds a
            ' value.
            For II = 0 To vS1.ActiveSheet.ColumnCount - 1
                If IsNothing(getData(vS1, II, pROW - 1)) = False Then
                    setData(vS1, II, pROW - 1, WORDCONV_LAN(getData(vS1, II, pROW - 1)), "", False)
                End If
                setData(vS1, II, pROW - 2, WORDCONV_LAN(getData(vS1, II, pROW - 2)), "", False)
            Next

            '공역관련 radio check(default: 전체)
            objORIGIN.Item(0) = False
            objORIGIN.Item(1) = True

            ' Runs for every report type and after the earlier rectangle1 block, so the picture
            ' and top set here are the ones left on the shape.
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If

            '기본 납기기준 납기로 설정
            objCO.cboText.SelectedIndex = 2
        End If

    End Sub

    Private Sub SEARCH_DELI(SEL As String)
        CALC_DELI(SEL, OBJDELI_COMBO)
    End Sub


    ''' <summary>
    ''' Fills objCO from T_BASIC rows with KSEL 010 and XCHK 1, and adds a "---" row for all
    ''' entries.
    ''' </summary>
    Private Sub SEARCH_CO()

        Try
            If Pub.POS = "1" Or Pub.POS = "2" Then
                SQL = " SELECT * FROM JWVINA.JWTD.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1'"
            Else
                SQL = " SELECT * FROM JWTD.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1'"
            End If

            DS01 = SqlDS(SQL, cn)

            ' With no rows, the combo is left unbound and no extra row is added.
            If DS01.Tables(0).Rows.Count > 0 Then
                ' The new row relies on SELECT * returning KNAME and KCODE columns.
                Dim dr1 = DS01.Tables(0).NewRow()
                dr1("KNAME") = "전체"
                dr1("KCODE") = "---"
                DS01.Tables(0).Rows.Add(dr1)

                ' Sorting is applied to the DefaultView, which is what the bound combo displays.
                DS01.Tables(0).DefaultView.Sort = "KCODE ASC"

                objCO.cboText.DataSource = DS01.Tables(0)
                objCO.cboText.DisplayMember = "KNAME"
                objCO.cboText.ValueMember = "KCODE"
                objCO.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' A failure is logged and the form keeps loading with the combo in whatever state it
            ' had.
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the date control from Pub.DAT through STR2DATE after JDATE_SET, then calls
    ''' HEADER_SETTING with an empty argument.
    ''' </summary>
    Private Sub DATA_INIT()
        JDATE_SET()
        objDATE.SDATE = STR2DATE(Pub.DAT, "")

        HEADER_SETTING("")
    End Sub

End Class
