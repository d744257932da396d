' Sets up a sales and purchase report screen whose search choices come from keywords in the window
' title, then lays out the grid and runs searches. Load appends the form name to the title and
' scans the title with InStr to set the 구분 selectors. Only then does it call XML_SET, COL_SET,
' FORM_INIT and DATA_INIT, so each of them sees the final choices. A search clears the grid below
' row pROW, runs DATA_CHECK and DATA_SEARCH01, and then calls HEADER_SETTING. The lookup controls
' share two handlers, which tell the source apart by comparing sender with each control's inner
' button or text box.
Partial Class P_RPT_SALES_BUYING
    Inherits Calvenex.B_PFP1

    '매출 생산 입고 오더
    '매입 작지 필요 입고
    Private Sub P_RPT_NEW_ORDER2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The form name is appended first, so the keyword tests below scan it too; a keyword
        ' inside the name would also count.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG

        tCallProcedure = "USP_PRT_ORDER_REPORT_2024_VER2_TEST"
        xREPORT_NAME = "F_RPT_SALES_DEPT_KNIT_ORDER_STATUS_QTY"

        ' Each block tests its keywords in order and stops at the first hit. A title with none of
        ' them leaves that selector's SelectIndex as it was.
        If InStr(Me.Text, "매출_") <> 0 Then
            objGUBUN1.SelectIndex = 1
        ElseIf InStr(Me.Text, "매입_") <> 0 Then
            objGUBUN1.SelectIndex = 2
        ElseIf InStr(Me.Text, "차이_") <> 0 Then
            objGUBUN1.SelectIndex = 3
        End If

        If InStr(Me.Text, "부서별") <> 0 Then
            objGUBUN2.SelectIndex = 1
        ElseIf InStr(Me.Text, "바이어별") <> 0 Then
            objGUBUN2.SelectIndex = 2
        ElseIf InStr(Me.Text, "벤더별") <> 0 Then
            objGUBUN2.SelectIndex = 3
        ElseIf InStr(Me.Text, "매입업체") <> 0 Then
            objGUBUN2.SelectIndex = 4
        ElseIf InStr(Me.Text, "매출업체") <> 0 Then
            objGUBUN2.SelectIndex = 5

        End If

        If InStr(Me.Text, "현황") <> 0 Then
            objGUBUN3.SelectIndex = 1
        ElseIf InStr(Me.Text, "내역") <> 0 Then
            objGUBUN3.SelectIndex = 2
        End If

        If InStr(Me.Text, "편직부") <> 0 Then
            objGUBUN4.SelectIndex = 1
        ElseIf InStr(Me.Text, "염색부") <> 0 Then
            objGUBUN4.SelectIndex = 2
        ElseIf InStr(Me.Text, "날염부") <> 0 Then
            objGUBUN4.SelectIndex = 3
        ElseIf InStr(Me.Text, "가공부") <> 0 Then
            objGUBUN4.SelectIndex = 4
        ElseIf InStr(Me.Text, "검사부") <> 0 Then
            objGUBUN4.SelectIndex = 5
        ElseIf InStr(Me.Text, "완성부") <> 0 Then
            objGUBUN4.SelectIndex = 6
        ElseIf InStr(Me.Text, "생산부") <> 0 Then
            objGUBUN4.SelectIndex = 7
        End If

        ' The fifth selector depends on the first: 매출_ titles set objGUBUN5, 매입_ titles set
        ' objGUBUN5_1, and 차이_ titles set objGUBUN5 from paired keywords. Index numbers do not
        ' follow test order; for example, 재고 gives 7 and is tested before 미출고, which gives 6.
        If InStr(Me.Text, "매출_") <> 0 Then
            If InStr(Me.Text, "오더") <> 0 Then
                objGUBUN5.SelectIndex = 1
            ElseIf InStr(Me.Text, "필요") <> 0 Then
                objGUBUN5.SelectIndex = 2
            ElseIf InStr(Me.Text, "입고") <> 0 Then
                objGUBUN5.SelectIndex = 3
            ElseIf InStr(Me.Text, "재고") <> 0 Then
                objGUBUN5.SelectIndex = 7
            ElseIf InStr(Me.Text, "미출고") <> 0 Then
                objGUBUN5.SelectIndex = 6
            ElseIf InStr(Me.Text, "미청구") <> 0 Then
                ' 미청구 is tested before 청구 because 청구 is contained in 미청구. With the order reversed,
                ' a 미청구 title would get 8 instead of 9. The 미입금/입금 and 미처리/처리 pairs follow the
                ' same rule.
                objGUBUN5.SelectIndex = 9
            ElseIf InStr(Me.Text, "청구") <> 0 Then
                objGUBUN5.SelectIndex = 8
            ElseIf InStr(Me.Text, "미입금") <> 0 Then
                objGUBUN5.SelectIndex = 11
            ElseIf InStr(Me.Text, "입금") <> 0 Then
                objGUBUN5.SelectIndex = 10
            ElseIf InStr(Me.Text, "미처리") <> 0 Then
                objGUBUN5.SelectIndex = 13
            ElseIf InStr(Me.Text, "처리") <> 0 Then
                objGUBUN5.SelectIndex = 12
            ElseIf InStr(Me.Text.Replace("생산부", "").Replace("생산팀", ""), "생산") <> 0 Then
                objGUBUN5.SelectIndex = 4
            ElseIf InStr(Me.Text, "출고") <> 0 Then
                objGUBUN5.SelectIndex = 5

            End If

        ElseIf InStr(Me.Text, "매입_") <> 0 Then
            ' Here 출고 is tested right after 미출고, ahead of the 청구 and 지급 keywords. Unlike the 매출_
            ' branch, 생산 is matched on the raw title, so 생산부 or 생산팀 in the title gives 4 when
            ' nothing earlier matches.
            If InStr(Me.Text, "작지") <> 0 Then
                objGUBUN5_1.SelectIndex = 1
            ElseIf InStr(Me.Text, "필요") <> 0 Then
                objGUBUN5_1.SelectIndex = 2
            ElseIf InStr(Me.Text, "입고") <> 0 Then
                objGUBUN5_1.SelectIndex = 3
            ElseIf InStr(Me.Text, "재고") <> 0 Then
                objGUBUN5_1.SelectIndex = 7
            ElseIf InStr(Me.Text, "미출고") <> 0 Then
                objGUBUN5_1.SelectIndex = 6
            ElseIf InStr(Me.Text, "출고") <> 0 Then
                objGUBUN5_1.SelectIndex = 5
            ElseIf InStr(Me.Text, "미청구") <> 0 Then
                objGUBUN5_1.SelectIndex = 9
            ElseIf InStr(Me.Text, "청구") <> 0 Then
                objGUBUN5_1.SelectIndex = 8
            ElseIf InStr(Me.Text, "미지급") <> 0 Then
                objGUBUN5_1.SelectIndex = 11
            ElseIf InStr(Me.Text, "지급") <> 0 Then
                objGUBUN5_1.SelectIndex = 10
            ElseIf InStr(Me.Text, "미처리") <> 0 Then
                objGUBUN5_1.SelectIndex = 13
            ElseIf InStr(Me.Text, "처리") <> 0 Then
                objGUBUN5_1.SelectIndex = 12
            ElseIf InStr(Me.Text, "생산") <> 0 Then
                objGUBUN5_1.SelectIndex = 4
            End If
        ElseIf InStr(Me.Text, "차이_") <> 0 Then
            ' These titles name two terms joined by a dot, and the result goes to objGUBUN5 with
            ' the same numbers as the 매출_ branch. Only 1, 2, 3, 4, 5, 7, 8 and 10 can be reached
            ' this way.
            If InStr(Me.Text, "오더수주.작업지시서") <> 0 Then
                objGUBUN5.SelectIndex = 1
            ElseIf InStr(Me.Text, "필요.필요") <> 0 Then
                objGUBUN5.SelectIndex = 2
            ElseIf InStr(Me.Text, "입고.입고") <> 0 Then
                objGUBUN5.SelectIndex = 3
            ElseIf InStr(Me.Text, "생산.생산") <> 0 Then
                objGUBUN5.SelectIndex = 4
            ElseIf InStr(Me.Text, "출고.출고") <> 0 Then
                objGUBUN5.SelectIndex = 5
            ElseIf InStr(Me.Text, "매출재고.매입재고") <> 0 Then
                objGUBUN5.SelectIndex = 7
            ElseIf InStr(Me.Text, "입금청구.지급청구") <> 0 Then
                objGUBUN5.SelectIndex = 8
            ElseIf InStr(Me.Text, "입금결제.지급결제") <> 0 Then
                objGUBUN5.SelectIndex = 10
            End If
        End If


        ' 생산팀 is matched here, and the 매출_ 생산 test above removes it before testing.
        If InStr(Me.Text, "원사팀") <> 0 Then
            objGUBUN6.SelectIndex = 1
        ElseIf InStr(Me.Text, "제직팀") <> 0 Then
            objGUBUN6.SelectIndex = 2
        ElseIf InStr(Me.Text, "검단출고팀") <> 0 Then
            objGUBUN6.SelectIndex = 3
        ElseIf InStr(Me.Text, "생산팀") <> 0 Then
            objGUBUN6.SelectIndex = 4
        ElseIf InStr(Me.Text, "준비팀") <> 0 Then
            objGUBUN6.SelectIndex = 5
        ElseIf InStr(Me.Text, "검사팀") <> 0 Then
            objGUBUN6.SelectIndex = 6
        ElseIf InStr(Me.Text, "완성팀") <> 0 Then
            objGUBUN6.SelectIndex = 7
        End If


        ' These calls run after every selector is set, so each one sees the title's final choices.
        ' HEADER_SETTING follows inside DATA_INIT.
        Call XML_SET("")
        Call COL_SET()
        Call FORM_INIT()
        Call DATA_INIT()
    End Sub

    Private Sub FORM_INIT()
        ' Both Boolean arrays hold five flags. In the second array only the fifth is on;
        ' vS1_GotFocus and vS1_LostFocus later toggle the third.
        Call TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)

        Call grpCondHide(vS1)

        ' objPSEL gets two options joined by ';', each passed through WORDCONV_LAN, and the first
        ' is ticked by default.
        objPSEL.Data = WORDCONV_LAN(cPSEL_DTAIL1) & ";" & WORDCONV_LAN(cPSEL_DTAIL2)
        objPSEL(0) = True

    End Sub

    Private Sub DATA_INIT()
        Call JDATE_SET()
        TextCellType1.ShrinkToFit = True
        ' The default range runs from one month before Pub.DAT up to it. DateAdd clamps to month
        ' end, so a Pub.DAT of 31 March gives a start on the last day of February.
        objDATE.SDATE = DateAdd(DateInterval.Month, -1, STR2DATE(Pub.DAT, ""))   '검색시작일자
        objDATE.EDATE = STR2DATE(Pub.DAT, "")   '검색마지막일자

        Call HEADER_SETTING("", 0, Nothing)

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' Row pROW is cleared with dataOnly True, which keeps its formatting, while the rows below
        ' are cleared with formatting too. RowCount then cuts the sheet to rows 0 through pROW, so
        ' a shorter result leaves no stale rows under it.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1

        ' When DATA_CHECK fails nothing is searched, though the grid has already been cleared
        ' above. HEADER_SETTING runs after DATA_SEARCH01.
        If DATA_CHECK() = True Then
            Call DATA_SEARCH01()

            Call HEADER_SETTING("", 0, Nothing)
        End If
    End Sub

    Private Sub OBJbtn_btnTitleClick(sender As Object, e As System.EventArgs) Handles objGCODE.btnTitleClick, objSTYLE.btnTitleClick, objOGcode.btnTitleClick, objBUYER.btnTitleClick, objPROCESSING.btnTitleClick, objPERSON.btnTitleClick, objOUTGCODE.btnTitleClick
        ' The sender is the inner btnTitle, so each test compares against it rather than the
        ' wrapper control. A successful SELL lookup on objGCODE empties the department, part and
        ' team combos before KEY_COUNT_DEPT, so lists from the previous code are not kept.
        If sender.Equals(objGCODE.btnTitle) Then
            If OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objPERSON.btnTitle) Then Call OBJ_SANO(objPERSON, Windows.Forms.Keys.F1, "1", "")
        If sender.Equals(objOGcode.btnTitle) Then Call OBJ_GCODE(objOGcode, Windows.Forms.Keys.F1, "A", "")
        If sender.Equals(objSTYLE.btnTitle) Then Call OBJ_STYLE(objSTYLE, "")
        If sender.Equals(objBUYER.btnTitle) Then Call OBJ_BUYER(objBUYER, "")
        If sender.Equals(objOUTGCODE.btnTitle) Then Call OBJ_GCODE(objOUTGCODE, Windows.Forms.Keys.F1, "A", "SUB")
        If sender.Equals(objPROCESSING.btnTitle) Then Call OBJ_PROCESSING(objPROCESSING, True)
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objSTYLE.txtTextKeyDown, objOGcode.txtTextKeyDown, objBUYER.txtTextKeyDown, objPROCESSING.txtTextKeyDown, objPERSON.txtTextKeyDown, objOUTGCODE.txtTextKeyDown
        If sender.Equals(objGCODE.txtText) Then
            If OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If
        ' This check runs on a key down from any of the seven controls, not only objGCODE. An
        ' empty code clears the dependent combos and objPERSON as well, and the title-click
        ' handler has no such step.
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If

        If sender.Equals(objPERSON.txtText) Then Call OBJ_SANO(objPERSON, Windows.Forms.Keys.F1, "1", "")
        If sender.Equals(objOGcode.txtText) Then Call OBJ_GCODE(objOGcode, Windows.Forms.Keys.F1, "A", "")
        If sender.Equals(objSTYLE.txtText) Then Call OBJ_STYLE(objSTYLE, "")
        If sender.Equals(objBUYER.txtText) Then Call OBJ_BUYER(objBUYER, "")
        If sender.Equals(objOUTGCODE.txtText) Then Call OBJ_GCODE(objOUTGCODE, Windows.Forms.Keys.F1, "A", "SUB")
        If sender.Equals(objPROCESSING.txtText) Then Call OBJ_PROCESSING(objPROCESSING, True)
    End Sub

    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Grid keys go to the shared vS_KeyDown, with the grid passed explicitly.
        Call vS_KeyDown(vS1, sender, e)
    End Sub

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        Dim intRow As Integer
        Dim intCol As Integer

        intRow = e.Row
        intCol = e.Column

        If sender.Equals(vS1) Then
            If e.Button = System.Windows.Forms.MouseButtons.Left Then

            ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then

            End If
        End If
    End Sub

    Private Sub grpCond_Click(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grpCond.MouseDown
        ' The condition-group menu appears only on a right click when Pub.SAN equals cPEACESAN;
        ' for any other value a right click does nothing.
        If Pub.SAN = cPEACESAN Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Call CMS_SET(cmsMain, grpCond, "CALVENEX 검색조건")
            End If
        End If
    End Sub

    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        ' Grid focus turns on the third flag of the second array, and LostFocus turns it back off,
        ' leaving only the fifth.
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, True, False, True}, Nothing)
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)
    End Sub

    Private Sub vS1_ActiveSheetChanged(sender As Object, e As EventArgs) Handles vS1.ActiveSheetChanged
        ' A sheet change re-runs layout with XML_SET("1"), instead of the empty argument used at
        ' Load and on selector changes.
        Call XML_SET("1")
        Call COL_SET()
    End Sub

    ''' <summary>
    ''' A 구분 or 수량.금액 choice made by hand lays the grid out again for it, as Load does. Setting
    ''' SelectIndex in code raises no SelectIndexChange, so the title choices at Load do not come here.
    ''' </summary>
    Private Sub OBJGUBUN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OBJQTYAMT_CHK.SelectIndexChange, objGUBUN1.SelectIndexChange, objGUBUN2.SelectIndexChange, objGUBUN3.SelectIndexChange, objGUBUN4.SelectIndexChange, objGUBUN5.SelectIndexChange, objGUBUN5_1.SelectIndexChange
        Call XML_SET("")
        Call COL_SET()
        Call HEADER_SETTING("", 0, Nothing)
    End Sub
End Class
