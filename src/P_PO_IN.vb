' A search screen that loads records from a stored procedure into the grid vS1 and opens the
' I_PO_IN dialog to add, view or change a record. Filters come from a date range, two selection
' flags, cascading department, part and team combos, and several lookup controls. The first grid
' row holds the YD, KG and AMT totals, and each record's date and sequence are stored as cell
' values so the toolbar handler can pass them to the dialog. Loading a sales code fills the
' department combo, a department choice fills the part combo, and a part choice fills the team
' combo. The search and the combo loaders all assign their results to the shared M_L_VAR.DS01.
#Region "Imports 선언"
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
#End Region

Public Class P_PO_IN

#Region "Member 선언"
    ''' <summary>
    ''' Set True by any key press in a lookup text box and cleared by obj_LostFocus, so a lookup
    ''' runs only after the user has typed. After Enter has already run the lookup through
    ''' obj_LostFocus, the real focus loss that follows finds it False and does nothing.
    ''' </summary>
    Dim focuscheck As Boolean
    ''' <summary>
    ''' Record count of the last search; above 10000 a progress bar is set up before the rows are
    ''' filled.
    ''' </summary>
    Dim Dsu01 As Integer    '조회 Row Count
    Dim w_PO_IN As T_PO_IN.T_PO_IN_AREA
#End Region
    ''' <summary>
    ''' Appends the form name to the caption, then sets up the controls before filling default
    ''' values.
    ''' </summary>
    Private Sub P_PO_IN_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = Text & " [" & Me.Name & "]"
        FORM_INIT()
        DATA_INIT()
    End Sub

    Private Sub FORM_INIT()
        ' The three arrays are index-aligned as add, search, change, delete, print; search and
        ' delete start disabled, and the print slot has no text.
        Dim aryTlsBtnVisible As Boolean() = {True, True, True, True, True}         '추가,조회,변경,삭제,인쇄 버튼Visible
        Dim aryTlsBtnEnabled As Boolean() = {True, False, True, False, False}        '추가,조회,변경,삭제,인쇄 버튼Enabled
        Dim aryTlsBtnText As String() = {"입력(F5)", "조회(F6)", "변경(F7)", "삭제(F8)", ""}              '추가,조회,변경,삭제,인쇄 버튼Text
        M_L_CTRL.TLS_SET(tlsMain, aryTlsBtnVisible, aryTlsBtnEnabled, aryTlsBtnText)

        M_SPREAD.SPR_SET(vS1, 3, 0, 1, OperationMode.RowMode, False, True, False, False)

        grpCondHide(New Control() {vS1})
        grpCond.Visible = False
    End Sub

    Private Sub DATA_INIT()
        M_L_APP.JDATE_SET()
        ' The start date is converted from M_L_VAR.Pub.DAT right after JDATE_SET runs; the end
        ' date is left as it is.
        objDATE.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, "")
        ' Both selection flags start checked and are sent to the procedure as two separate
        ' parameters.
        objPSEL(0) = True : objPSEL(1) = True
    End Sub

    '--------------------------------------------------------------------------------------------------------------------------------------[EVENT]
#Region "EVENT"
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        '조회
        DATA_SEARCH01()
    End Sub

    ''' <summary>
    ''' Column 15 is colVS1.PRCCD. DATA_SEARCH01 fills it only for index 2, so index 1 hides it; any
    ''' other index shows it empty. Because this also handles Me.Load, the column state is applied
    ''' when the form opens.
    ''' </summary>
    Private Sub objPRCCDCHK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Me.Load, objPRCCDCHK.SelectIndexChange
        If objPRCCDCHK.SelectIndex = 1 Then
            vS1_Sheet1.Columns.Get(15).Visible = False
        Else
            vS1_Sheet1.Columns.Get(15).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' A right click first makes the clicked cell active, so a menu command reads the date and
    ''' sequence of that row in tlbMain_Click. The three menu texts are built the same way
    ''' cmsMenu_Click matches them.
    ''' </summary>
    Private Sub vS_CellClick(sender As Object, e As CellClickEventArgs) Handles vS1.CellClick
        Dim R As Integer = e.Row
        Dim C As Integer = e.Column

        '오른쪽 버튼 클릭시 CMS생성
        If sender.Equals(vS1) Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                vS1.ActiveSheet.SetActiveCell(R, C, True)
                Call CMS_SET(cmsMain, vS1, {My.rs.Name.rsl_PO_IN & My.rs.Txt.rsT_SEARCH, My.rs.Name.rsl_PO_IN & My.rs.Txt.rsT_INSERT, My.rs.Name.rsl_PO_IN & My.rs.Txt.rsT_UPDATE})
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs only when a row is active and its column 0 holds data; it reapplies the same enabled
    ''' set used in FORM_INIT.
    ''' </summary>
    Private Sub vS_GotFocus(sender As Object, e As EventArgs) Handles vS1.GotFocus
        Dim aR As Integer = vS1.ActiveSheet.ActiveRow.Index
        If aR >= 0 And M_SPREAD.getData(vS1, 0, aR) <> "" Then
            Dim aryTlsBtnEnabled As Boolean() = {True, False, True, False, False}        '추가,조회,변경,삭제,인쇄 버튼Enabled
            M_L_CTRL.TLS_SET(tlsMain, Nothing, aryTlsBtnEnabled, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Restores the same enabled set when the grid loses focus.
    ''' </summary>
    Private Sub vS_LostFocus(sender As Object, e As EventArgs) Handles vS1.LostFocus
        Dim aryTlsBtnEnabled As Boolean() = {True, False, True, False, False}        '추가,조회,변경,삭제,인쇄 버튼Enabled
        M_L_CTRL.TLS_SET(tlsMain, Nothing, aryTlsBtnEnabled, Nothing)
    End Sub

    Private Sub OBJbtn_btnTitleClick(sender As Object, e As EventArgs) Handles objPERSON.btnTitleClick, _
                                                                               objGCODE_SALES.btnTitleClick, _
                                                                               objBUYER.btnTitleClick, _
                                                                               objFCODE.btnTitleClick
        ' When the sales code lookup succeeds, the department, part and team combos are unbound
        ' before KEY_COUNT_DEPT reloads departments, so no stale entries remain for the old code.
        If sender.Equals(objGCODE_SALES.btnTitle) Then
            If M_L_CODE.OBJ_GCODE(objGCODE_SALES, Keys.F1, "A", "") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objPERSON.btnTitle) Then
            M_L_CODE.OBJ_SANO(objPERSON, Keys.Enter, "1", "")
        End If
        If sender.Equals(objBUYER.btnTitle) Then
            M_L_CODE.OBJ_BUYER(objBUYER, "KNITTING")
        End If
        If sender.Equals(objFCODE.btnTitle) Then
            M_L_CODE.OBJ_FCODE(objFCODE, Keys.F1, "A")
        End If
    End Sub

    ''' <summary>
    ''' Any key arms focuscheck; Enter then calls obj_LostFocus directly, so the lookup happens
    ''' without leaving the box.
    ''' </summary>
    Private Sub obj_textTextKeyDown(sender As Object, e As KeyEventArgs) Handles objPERSON.txtTextKeyDown, _
                                                                                 objGCODE_SALES.txtTextKeyDown, _
                                                                                 objBUYER.txtTextKeyDown

        focuscheck = True
        Select Case e.KeyCode
            Case Keys.Enter
                If sender.Equals(objPERSON.txtText) Then
                    obj_LostFocus(objPERSON.txtText, e)
                End If
                If sender.Equals(objGCODE_SALES.txtText) Then
                    obj_LostFocus(objGCODE_SALES.txtText, e)
                End If
                If sender.Equals(objFCODE.txtText) Then
                    obj_LostFocus(objFCODE.txtText, e)
                End If
                If sender.Equals(objBUYER.txtText) Then
                    obj_LostFocus(objBUYER.txtText, e)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Runs the matching code lookup once per typed edit. It is guarded by focuscheck, which is
    ''' cleared first, so a second focus event for the same edit is ignored. The sales code branch
    ''' resets the combo cascade in the same way as the title button handler.
    ''' </summary>
    Private Sub obj_LostFocus(sender As Object, e As EventArgs) Handles objPERSON.txtTextLostFocus, _
                                                                                 objGCODE_SALES.txtTextLostFocus, _
                                                                                 objFCODE.txtTextLostFocus, _
                                                                                 objBUYER.txtTextLostFocus
        If focuscheck = True Then
            focuscheck = False
            If sender.Equals(objGCODE_SALES.txtText) Then
                If M_L_CODE.OBJ_GCODE(objGCODE_SALES, Keys.F1, "A", "") = True Then
                    objDEPT.cboText.DataSource = Nothing
                    objPART.cboText.DataSource = Nothing
                    objTEAM.cboText.DataSource = Nothing
                    KEY_COUNT_DEPT()
                End If
            End If
            If sender.Equals(objFCODE.txtText) Then
                M_L_CODE.OBJ_FCODE(objFCODE, Keys.F1, "A")
            End If
            If sender.Equals(objPERSON.txtText) Then
                M_L_CODE.OBJ_SANO(objPERSON, Keys.Enter, "1", "")
            End If
            If sender.Equals(objBUYER.txtText) Then
                M_L_CODE.OBJ_BUYER(objBUYER, "KNITTING")
            End If
        End If
    End Sub
#End Region


    '--------------------------------------------------------------------------------------------------------------------------------------[DATA]
#Region "DATA"

#End Region

    '--------------------------------------------------------------------------------------------------------------------------------------[SEARCH]
#Region "SEARCH"
    ''' <summary>
    ''' Grid column indexes. Data rows start at row 1 because row 0 holds the totals written at
    ''' columns 16 to 18 (YD, KG, AMT).
    ''' </summary>
    Private Enum colVS1 As Integer
        IDATE = 0
        SEQ = 1
        PSEL = 2
        AREA = 3
        POTCD = 4
        TEAM = 5
        SALESDIVISION = 6
        PERSON = 7
        STNO = 8
        JSEL = 9
        GCODE_PO = 10
        GCODE_VENDOR = 11
        BUYER = 12
        DEGREE = 13
        FCODE = 14
        PRCCD = 15
        YD = 16
        KG = 17
        AMT = 18
        REMK = 19
    End Enum

#Region "DATA1 : 작업등록 리스트업"
    ''' <summary>
    ''' Returns True after the grid is filled. It returns False when an exception is caught, and
    ''' also when no rows match, because the function value is never assigned in that branch.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim dr1 As DataRow
            ' Only slots 0, 1 and 3 are summed: YD, KG and AMT.
            Dim dSum(24) As Double

            ' The grid is cleared and hidden while it is rebuilt; every exit path must show it
            ' again, which the no-data branch and the Catch both do.
            M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            vS1.Visible = False
            ' The previous result set is disposed before being replaced, because the same shared
            ' variable also holds the combo data.
            If M_L_VAR.DS01 IsNot Nothing Then M_L_VAR.DS01.Dispose()
            ' Parameters are positional, so their order must match the procedure. A combo with no
            ' list or no selection sends a single space, and the empty strings fill unused slots.
            M_L_VAR.DS01 = M_G_DB.PrcDS("USP_PO_IN_MANAGEMENT_VER1", M_L_VAR.cn, _
                                        M_G_CONV.DATE2STR(objDATE.SDATE), _
                                        M_G_CONV.DATE2STR(objDATE.EDATE), _
                                        objPSEL(0), _
                                        objPSEL(1), _
                                        "", _
                                        IIf(objDEPT.cboText.SelectedValue Is Nothing, " ", objDEPT.cboText.SelectedValue), _
                                        IIf(objPART.cboText.SelectedValue Is Nothing, " ", objPART.cboText.SelectedValue), _
                                        IIf(objTEAM.cboText.SelectedValue Is Nothing, " ", objTEAM.cboText.SelectedValue), _
                                        "", _
                                        objPERSON.Data, _
                                        objSTYLE.Data, _
                                        objFCODE.Data, _
                                        objGCODE_SALES.Code, _
                                        "", _
                                        objBUYER.Data, _
                                        "", _
                                        M_L_VAR.Pub.SAJ, _
                                       objPRCCDCHK.SelectIndex)

            '원단 CODE 추가 20131218

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                ' With no rows the grid is shown empty except for the cleared rows and a message
                ' is displayed.
                vS1.Visible = True
                Call M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
            Else
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count
                ' The progress bar is only set up for large results, but PRG_VALUE is still called
                ' for every row below.
                If Dsu01 > 10000 Then
                    Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                End If

                M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
                vS1.Visible = False
                Dim i As Integer = 0

                ' The counter is increased before use, so the first record lands in row 1 and
                ' RowCount stays one past the last row. For example, three records fill rows 1 to
                ' 3 and leave RowCount at 4, with row 0 free for totals.
                For Each dr1 In M_L_VAR.DS01.Tables(0).Rows
                    Call M_L_CTRL.PRG_VALUE(prg, i + 1)                          'PRG 1STEP Setting
                    i += 1
                    vS1.ActiveSheet.RowCount = i + 1
                    ' setData writes the shown text and setCell keeps a stored value.
                    ' tlbMain_Click later reads the IDATE and SEQ stored values as the record key.
                    M_SPREAD.setData(vS1, colVS1.IDATE, i, dr1("IDATE"), "", False)                           'PO접수일
                    M_SPREAD.setCell(vS1, colVS1.IDATE, i, M_G_CONV.DATE2STR(dr1("IDATE")), "")

                    M_SPREAD.setData(vS1, colVS1.SEQ, i, dr1("SEQ"), "", False)                           '순번
                    M_SPREAD.setCell(vS1, colVS1.SEQ, i, dr1("SEQ"), "")
                    M_SPREAD.setCell(vS1, colVS1.PSEL, i, dr1("PSEL"), "")
                    M_SPREAD.setData(vS1, colVS1.PSEL, i, dr1("PSEL_NAME"), "", False)     '작업구분
                    M_SPREAD.setCell(vS1, colVS1.AREA, i, dr1("AREA"), "")
                    M_SPREAD.setData(vS1, colVS1.AREA, i, dr1("AREA_NAME"), "", False)     '사업부
                    M_SPREAD.setCell(vS1, colVS1.POTCD, i, dr1("POTCD"), "")
                    ' An empty department or team name is written as one space.
                    M_SPREAD.setData(vS1, colVS1.POTCD, i, IIf(dr1("POTCD_NAME") = "", " ", dr1("POTCD_NAME")), "", False)     '부서
                    M_SPREAD.setCell(vS1, colVS1.TEAM, i, dr1("TEAM"), "")
                    M_SPREAD.setData(vS1, colVS1.TEAM, i, IIf(dr1("TEAM_NAME") = "", " ", dr1("TEAM_NAME")), "", False)     '팀
                    M_SPREAD.setCell(vS1, colVS1.PERSON, i, dr1("PERSON"), "")
                    M_SPREAD.setData(vS1, colVS1.PERSON, i, dr1("PERSON_NAME"), "", False)    '담당자
                    M_SPREAD.setData(vS1, colVS1.STNO, i, dr1("STNO"), "", False)        'Style명
                    M_SPREAD.setCell(vS1, colVS1.GCODE_PO, i, dr1("GCODE_SALES"), "")
                    M_SPREAD.setData(vS1, colVS1.GCODE_PO, i, dr1("GNAME_SALES"), "", False)    '작지업체
                    M_SPREAD.setData(vS1, colVS1.BUYER, i, dr1("BUYER_NAME"), "", False)    'Buyer
                    M_SPREAD.setData(vS1, colVS1.DEGREE, i, dr1("DEGREE_TRAN"), "", False)    '차수
                    M_SPREAD.setCell(vS1, colVS1.DEGREE, i, dr1("DEGREE"), "")


                    M_SPREAD.setData(vS1, colVS1.YD, i, dr1("YD"), "", False)     'YD
                    M_SPREAD.setData(vS1, colVS1.KG, i, dr1("KG"), "", False)     'KG
                    M_SPREAD.setData(vS1, colVS1.AMT, i, dr1("AMT"), "", False) 'AMT
                    M_SPREAD.setData(vS1, colVS1.REMK, i, dr1("REMK"), "", False) '비고

                    ' Fabric and process columns depend on the same selector as the column
                    ' visibility. Index 1 writes only the fabric name, index 2 writes fabric code,
                    ' name and process, and any other index leaves both columns blank.
                    If objPRCCDCHK.SelectIndex = 1 Then
                        M_SPREAD.setData(vS1, colVS1.FCODE, i, dr1("FNAME"), "", False)     '원단명
                    ElseIf objPRCCDCHK.SelectIndex = 2 Then
                        M_SPREAD.setCell(vS1, colVS1.FCODE, i, dr1("FCODE"), "") '원단CODE
                        M_SPREAD.setData(vS1, colVS1.FCODE, i, dr1("FNAME"), "", False)     '원단명
                        M_SPREAD.setCell(vS1, colVS1.PRCCD, i, dr1("PRCCD_CODE"), "")        '공정명
                        M_SPREAD.setData(vS1, colVS1.PRCCD, i, dr1("PRCCD_NAME"), "", False)  '공정명
                    End If

                    ' A DBNull in YD, KG or AMT makes CDbl throw, which skips the remaining rows
                    ' and the totals row and ends in the Catch.
                    dSum(0) += CDbl(dr1("YD"))
                    dSum(1) += CDbl(dr1("KG"))
                    dSum(3) += CDbl(dr1("AMT"))
                Next

                '총계
                vS1.ActiveSheet.Models.Span.Add(0, 0, 1, 3)
                vS1.ActiveSheet.Cells(0, 0, 0, vS1.ActiveSheet.ColumnCount - 1).BackColor = cTTOT
                M_SPREAD.setData(vS1, 0, 0, "합 계 ", "", False)
                M_SPREAD.setData(vS1, 16, 0, dSum(0), "", False)
                M_SPREAD.setData(vS1, 17, 0, dSum(1), "", False)
                M_SPREAD.setData(vS1, 18, 0, dSum(3), "", False)

                M_SPREAD.SPR_END(vS1)
                DATA_SEARCH01 = True
            End If

        Catch ex As Exception
            ' Shows the grid again because it was hidden at the start of the search.
            vS1.Visible = True
            MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try
    End Function
#End Region


#End Region

    '--------------------------------------------------------------------------------------------------------------------------------------[NEW/UPDATE/DELETE]
#Region "NEW/UPDATE/DELETE"
    ''' <summary>
    ''' Turns the context menu text back into the matching toolbar button, so both paths share
    ''' tlbMain_Click.
    ''' </summary>
    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)    '변경(수정), 입력, 조회
        Dim sMenu As String = M_L_CTRL.CMS_CHK(sender)

        Select Case sMenu
            Case My.rs.Name.rsl_PO_IN & My.rs.Txt.rsT_INSERT
                Call tlbMain_Click(tsbMain1)
            Case My.rs.Name.rsl_PO_IN & My.rs.Txt.rsT_SEARCH
                Call tlbMain_Click(tsbMain2)
            Case My.rs.Name.rsl_PO_IN & My.rs.Txt.rsT_UPDATE
                Call tlbMain_Click(tsbMain3)
        End Select
    End Sub
    ''' <summary>
    ''' The active row's stored date and sequence identify the record. Insert ignores them and
    ''' passes empty strings, while view and change pass them on. The dialog is modal, so the return
    ''' value is read only after it closes.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton) '입력, 조회, 변경

        Dim aR As Integer = vS1.ActiveSheet.ActiveRow.Index
        Dim aC As Integer = vS1.ActiveSheet.ActiveColumn.Index

        Dim sIDATE As String = M_SPREAD.getCell(vS1, colVS1.IDATE, aR)
        Dim iSEQ As String = M_SPREAD.getCell(vS1, colVS1.SEQ, aR)

        If btn.Equals(tsbMain1) Then    '입력
            Dim CPipe As New C_Pipe(1)
            Dim fChild As New I_PO_IN(B_ISUD0._JOB.insert, CPipe, "", "", objPRCCDCHK.SelectIndex)
            fChild.ShowDialog(Me)
            fChild.Dispose()
            ' After insert the list is refreshed only when the dialog reports "1"; view and change
            ' refresh for any value other than "0".
            If CPipe.RetValue = "1" Then DATA_SEARCH01()
        End If

        If btn.Equals(tsbMain2) Then    '조회
            Dim CPipe As New C_Pipe(1)
            Dim fChild As New I_PO_IN(B_ISUD0._JOB.search, CPipe, sIDATE, iSEQ, objPRCCDCHK.SelectIndex)
            fChild.ShowDialog(Me)
            fChild.Dispose()
            If CPipe.RetValue <> "0" Then DATA_SEARCH01()
        End If

        If btn.Equals(tsbMain3) Then    '변경
            Dim CPipe As New C_Pipe(1)
            Dim fChild As New I_PO_IN(B_ISUD0._JOB.update, CPipe, sIDATE, iSEQ, objPRCCDCHK.SelectIndex)
            fChild.ShowDialog(Me)
            fChild.Dispose()
            If CPipe.RetValue <> "0" Then DATA_SEARCH01()
        End If
    End Sub
#End Region

#Region "부서콤보관련"
    ''' <summary>
    ''' Loads departments for the current sales code. An extra row with an empty code is added as
    ''' the "all" entry, and the view is sorted by code ascending. Since an empty string sorts
    ''' first, the "all" entry becomes index 0; for example, codes "A10" and "B20" become "", "A10",
    ''' "B20". The change handlers below rely on index 0 meaning "all". When no rows return, the
    ''' combo stays unbound and the search sends a space.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, _
                                         objGCODE_SALES.Code, _
                                         "", "", "", "", "")

            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                dr("DEPT_NAME") = "사업부 전체"
                dr("DEPT_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as KEY_COUNT_DEPT, filtered by sales code and the selected department; the
    ''' empty-code "all" entry again sorts to index 0.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, _
                                         objGCODE_SALES.Code, _
                                         objDEPT.cboText.SelectedValue _
                                         , "", "", "", "", "")

            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                dr("PART_NAME") = "부서 전체"
                dr("PART_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                objPART.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"
                objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern again, filtered by sales code, department and part, with "all" placed at index
    ''' 0.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, _
                                         objGCODE_SALES.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue _
                                         , "", "", "", "", "")


            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = M_L_VAR.DS01.Tables(0).NewRow
                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                objTEAM.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Choosing "all" (index 0) unbinds the part and team combos so the search sends spaces for
    ''' them; any other choice reloads parts for that department.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()
        End If
    End Sub
    ''' <summary>
    ''' Choosing "all" unbinds the team combo; any other part reloads the teams under it.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If
    End Sub

#End Region

End Class
