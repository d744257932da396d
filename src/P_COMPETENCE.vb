''' <summary>
''' Shows active employees with their team, grade, login ID and password in grid vS1, and lets the
''' user set one permission value per work area and change or remove each employee's group. On load,
''' FORM_INIT sets up the toolbar, the grids and the team combo, then DATA_SEARCH01 fills vS1; the
''' search button reruns DATA_SEARCH01 with the name and team filters. Editing COMPET_DATE re-reads
''' all seven stored area values for the row's SANO through T_COMPETENCE.CHK_COMPET, replaces only
''' the chosen area's value and writes all seven back with UPDATE_COMPETENCE. Button cells in
''' GRPCD_SEL and GRPCD_DEL update or delete the row's record. Every edit path first calls
''' CLEAR_COMPETENCE and then reloads the shared working record w_COMPETENCE from
''' T_COMPETENCE.D_COMPETENCE before filling it.
''' </summary>
Public Class P_COMPETENCE
    ''' <summary>
    ''' Members take their position as value, and the code uses them directly as vS1 column indexes:
    ''' COMPET 0, COMPET_DATE 1, SANO 2, ID 8, PW 9, GRPCD_SEL 13, GRPCD 14, GRPCD_DEL 15.
    ''' Reordering members moves every cell the form reads or writes.
    ''' </summary>
    Private Enum colvS1 As Integer
        COMPET
        COMPET_DATE
        SANO
        SNAME
        POTCD
        TEAM
        SALESDIVISION
        CLSCD
        ID
        PW
        SIGN_SEL
        SIGN
        SIGN_DEL
        GRPCD_SEL
        GRPCD
        GRPCD_DEL
    End Enum

    Private w_PERSON As T_PERSON.T_PERSON_AREA
    ''' <summary>
    ''' Working record filled by the edit handlers and handed to UPDATE_COMPETENCE. It is reassigned
    ''' from T_COMPETENCE.D_COMPETENCE right after CLEAR_COMPETENCE at the start of each edit path.
    ''' </summary>
    Private w_COMPETENCE As T_COMPETENCE.T_COMPETENCE_AREA
    ''' <summary>
    ''' Row count of the last search. It sizes the grid and decides whether the progress bar is set
    ''' up.
    ''' </summary>
    Private Dsu01 As Integer = 0

    ''' <summary>
    ''' Menu Form 이 Loading 될 때
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub P_COMPETENCE_Load(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles Me.Load
        '해당Form Title에 [Form Name] 을 표시한다.
        Me.Text += " " & "[" & Me.Name & "]"
        '--------------------------------+---------------------+---------------------+
        ' 각 Form 마다 틀릴 수 있는 사항 | Proc 명              | 관련 DataBase Table |
        '--------------------------------+---------------------+---------------------+
        Call FORM_INIT() '   Visible 설정|[Proc] FORM_INIT      |                     |
        ' DATA_SEARCH01 reads objBUSEO.SelectedValue, which only gets a value once FORM_INIT has
        ' bound the team combo and selected index 0, so FORM_INIT must run before the search.
        Call DATA_INIT() '   Data  설정 |[Proc] DATA_INIT      |                     |
        Call DATA_SEARCH01() 'Data  검색 |[Proc] DATA_SEARCH01  |[Table Name] T_COMPETENCE      |
        '-------------------------------+----------------------+----------------------+
    End Sub
    ''' <summary>
    ''' Form Visible 설정
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FORM_INIT()
        '----------------------------------------+-------------+--------------+----------+----------+------------+
        ' TLS Button Visible 사항은 Base Form 기준|ckVISIBLE_ADD|ckVISIBLE_CON |ckVISIBLE_DEL|ckVISIBLE_S|ckVISIBLE_P |
        '    틀릴 경우 상속후 처리               |신규 가능 여부|조건 출력 사용|삭제 가능 여부|검색 가능?|출력가능여부|
        '----------------------------------------+-------------+--------------+----------+----------+------------+
        Call M_L_CTRL.TLS_SET(tlsMain, _
                              New Boolean() {True, True, True, True, True}, _
                              New Boolean() {False, False, False, False, False}, _
                              New String() {"", "", "", "", ""})
        '----------------------------------------+---------------+--------------+
        ' Spread Column Visible 사항은 Base Form | UseColCnt      | UseColFrom   |
        ' 기준 틀릴 경우 상속후 처리             | 사용Column 수 | 사용시작 index|
        '----------------------------------------+---------------+--------------+
        Call M_SPREAD.SPR_SET(vS1, 4, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, False, False, False, False)
        ' Both grids run in row mode; vS1 is given 4 and vs2 is given 2 as the second argument,
        ' and they also differ in the seventh flag.
        Call M_SPREAD.SPR_SET(vs2, 2, 0, 1, FarPoint.Win.Spread.OperationMode.RowMode, False, True, False, False)

        '부서 Combobox
        M_L_VAR.SQL = "SELECT '01', '모두' "
        ' UNION ALL puts the literal row ('01', '모두') first, so index 0 is the "all teams" entry;
        ' DATA_SEARCH01 drops the team filter when the selected value is "01".
        M_L_VAR.SQL += "UNION ALL   "
        M_L_VAR.SQL += "SELECT TEAM_CODE, TEAM_NAME   "
        M_L_VAR.SQL += "FROM THU02   "
        ' WHERE 1 = 1 lets AND clauses be appended without checking for a first condition; none
        ' are appended here.
        M_L_VAR.SQL += "WHERE 1 = 1   "

        ' Column 1 (TEAM_NAME, or '모두') is shown and column 0 (the code) is the value, so
        ' SelectedValue gives a team code such as "01".
        M_L_VAR.DS02 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
        objBUSEO.DataSource = M_L_VAR.DS02.Tables(0)
        objBUSEO.DisplayMember = M_L_VAR.DS02.Tables(0).Columns(1).ToString
        objBUSEO.ValueMember = M_L_VAR.DS02.Tables(0).Columns(0).ToString
        objBUSEO.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Form 데이타 setting
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DATA_INIT()
        '------------------------+---------------+---------------+---------------+---------------+
        ' control 에 쓰인 Field 색 | InToControl   | Incolors      | OutControl    | OutColors     |
        '------------------------+---------------+---------------+---------------+---------------+
        Call M_L_APP.JDATE_SET()

    End Sub
    ''' <summary>
    ''' 해당 Form에 대한 조회 조건 처리문
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnSearch_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnSearch.Click
        '해당 코드처리가 선행, 조회 조회시 선행 처리 할 부분이 있을 때
        '------------------------------------------------------------------------------
        Call ttpMain.SetToolTip(btnSearch, "선택되어진 검색조건으로 데이터를 검색합니다 [Ctrl + S]")
        ' Reruns the full search with the current name and team filters; the tooltip is reassigned
        ' on every click.
        Call DATA_SEARCH01()
    End Sub

    ''' <summary>
    ''' Reacts only when the title button of objPERSON raises the event. Its Data text is later used
    ''' as the name filter in DATA_SEARCH01.
    ''' </summary>
    Private Sub objGCODE_btnSelectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPERSON.btnTitleClick
        If (sender Is objPERSON.btnTitle) Then
            ' Passes Keys.F1 and "2" to M_L_CODE.OBJ_SANO for the objPERSON control.
            Call M_L_CODE.OBJ_SANO(objPERSON, Keys.F1, "2", "")
        End If
    End Sub


    ''' <summary>
    ''' 파라메타 대입(권한설정)
    ''' </summary>
    ''' <remarks></remarks>

    Private Sub vS1_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles vS1.Change
        ' Row and column come from the event arguments, not from the active cell as in
        ' vS_ButtonClicked.
        Dim nCol As Integer
        Dim nRow As Integer

        nCol = e.Column
        nRow = e.Row

        ' S1 holds the area name from COMPET. S2 to S8 hold the stored values for the seven areas
        ' in fixed order: G_DYES, G_MATERIALS, G_PRODUCT, G_PRODUCT_MOVE_DATE_ENABLE, G_ACCOUNT,
        ' G_PAYMENT, G_PROFIT_LOSS.
        Dim S1 As String = ""
        Dim S2 As String = ""
        Dim S3 As String = ""
        Dim S4 As String = ""
        Dim S5 As String = ""
        Dim S6 As String = ""
        Dim S7 As String = ""
        Dim S8 As String = ""

        If (sender Is vS1) Then
            Select Case nCol
                ' Choosing an area only shows that area's stored value in COMPET_DATE and saves
                ' nothing. For example, "생산" writes S4, the G_PRODUCT lookup, into COMPET_DATE. A
                ' name outside the seven leaves both cells unchanged.
                Case colvS1.COMPET
                    Call T_COMPETENCE.CLEAR_COMPETENCE()
                    w_COMPETENCE = T_COMPETENCE.D_COMPETENCE

                    w_COMPETENCE.SANO = M_SPREAD.getData(vS1, colvS1.SANO, nRow)

                    S1 = M_SPREAD.getData(vS1, colvS1.COMPET, nRow).ToString
                    ' Each lookup passes a column name and a WHERE clause that puts the row's SANO
                    ' text between single quotes. All seven lookups run, even though only one
                    ' result is shown.
                    S2 = T_COMPETENCE.CHK_COMPET("G_DYES", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S3 = T_COMPETENCE.CHK_COMPET("G_MATERIALS", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S4 = T_COMPETENCE.CHK_COMPET("G_PRODUCT", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S5 = T_COMPETENCE.CHK_COMPET("G_PRODUCT_MOVE_DATE_ENABLE", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S6 = T_COMPETENCE.CHK_COMPET("G_ACCOUNT", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S7 = T_COMPETENCE.CHK_COMPET("G_PAYMENT", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S8 = T_COMPETENCE.CHK_COMPET("G_PROFIT_LOSS", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")

                    If S1 = "염료.조제" Then
                        M_SPREAD.setData(vS1, colvS1.COMPET, nRow, "염료.조제", "", False)
                        M_SPREAD.setData(vS1, colvS1.COMPET_DATE, nRow, S2, "", False)
                    ElseIf S1 = "부품.소모품" Then
                        M_SPREAD.setData(vS1, colvS1.COMPET, nRow, "부품.소모품", "", False)
                        M_SPREAD.setData(vS1, colvS1.COMPET_DATE, nRow, S3, "", False)
                    ElseIf S1 = "생산" Then
                        M_SPREAD.setData(vS1, colvS1.COMPET, nRow, "생산", "", False)
                        M_SPREAD.setData(vS1, colvS1.COMPET_DATE, nRow, S4, "", False)
                    ElseIf S1 = "생산이동날짜변경" Then
                        M_SPREAD.setData(vS1, colvS1.COMPET, nRow, "생산이동날짜변경", "", False)
                        M_SPREAD.setData(vS1, colvS1.COMPET_DATE, nRow, S5, "", False)
                    ElseIf S1 = "정산" Then
                        M_SPREAD.setData(vS1, colvS1.COMPET, nRow, "정산", "", False)
                        M_SPREAD.setData(vS1, colvS1.COMPET_DATE, nRow, S6, "", False)
                    ElseIf S1 = "결제" Then
                        M_SPREAD.setData(vS1, colvS1.COMPET, nRow, "결제", "", False)
                        M_SPREAD.setData(vS1, colvS1.COMPET_DATE, nRow, S7, "", False)
                    ElseIf S1 = "손익" Then
                        M_SPREAD.setData(vS1, colvS1.COMPET, nRow, "손익", "", False)
                        M_SPREAD.setData(vS1, colvS1.COMPET_DATE, nRow, S8, "", False)
                    End If


                ' Editing COMPET_DATE saves the value for the area chosen in COMPET. All seven
                ' fields are rebuilt because UPDATE_COMPETENCE receives the whole record.
                Case colvS1.COMPET_DATE
                    Call T_COMPETENCE.CLEAR_COMPETENCE()
                    w_COMPETENCE = T_COMPETENCE.D_COMPETENCE

                    w_COMPETENCE.SANO = M_SPREAD.getData(vS1, colvS1.SANO, nRow)

                    S2 = T_COMPETENCE.CHK_COMPET("G_DYES", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S3 = T_COMPETENCE.CHK_COMPET("G_MATERIALS", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S4 = T_COMPETENCE.CHK_COMPET("G_PRODUCT", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S5 = T_COMPETENCE.CHK_COMPET("G_PRODUCT_MOVE_DATE_ENABLE", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S6 = T_COMPETENCE.CHK_COMPET("G_ACCOUNT", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S7 = T_COMPETENCE.CHK_COMPET("G_PAYMENT", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                    S8 = T_COMPETENCE.CHK_COMPET("G_PROFIT_LOSS", "WHERE  SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")

                    ' With no area chosen, there is no field to put the value in. The user is told
                    ' to pick one, and nothing is written.
                    If M_SPREAD.getData(vS1, colvS1.COMPET, nRow) = "" Then
                        MsgBoxEx("권한을 선택해주세요", M_CTR._MSG_STYLE.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                        Exit Sub
                    Else
                        S1 = M_SPREAD.getData(vS1, colvS1.COMPET, nRow).ToString
                    End If

                    ' Changes are saved only when M_L_VAR.Pub.NAM equals "USER0001". Anyone else
                    ' gets "권한이 없습니다" and the edit is not written, though the cell keeps the typed
                    ' text until the next search.
                    If M_L_VAR.Pub.NAM = "USER0001" Then
                        ' In each branch, the chosen area takes the cell value when it differs
                        ' from the stored value and the stored value otherwise, so the result
                        ' always equals the cell. The other six fields are copied from their fresh
                        ' lookups so that they are written back as they were. For example, with S1
                        ' = "정산", S6 = "A" and the cell holding "B", G_ACCOUNT becomes "B" and the
                        ' rest keep S2 to S5, S7 and S8.
                        If S1 = "염료.조제" Then
                            If Not S2 = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow) Then
                                w_COMPETENCE.G_DYES = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow)
                            Else
                                w_COMPETENCE.G_DYES = S2
                            End If
                            w_COMPETENCE.G_MATERIALS = S3
                            w_COMPETENCE.G_PRODUCT = S4
                            w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = S5
                            w_COMPETENCE.G_ACCOUNT = S6
                            w_COMPETENCE.G_PAYMENT = S7
                            w_COMPETENCE.G_PROFIT_LOSS = S8
                        ElseIf S1 = "부품.소모품" Then
                            If Not S3 = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow) Then
                                w_COMPETENCE.G_MATERIALS = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow)
                            Else
                                w_COMPETENCE.G_MATERIALS = S3
                            End If

                            w_COMPETENCE.G_DYES = S2
                            w_COMPETENCE.G_PRODUCT = S4
                            w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = S5
                            w_COMPETENCE.G_ACCOUNT = S6
                            w_COMPETENCE.G_PAYMENT = S7
                            w_COMPETENCE.G_PROFIT_LOSS = S8
                        ElseIf S1 = "생산" Then
                            If Not S4 = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow) Then
                                w_COMPETENCE.G_PRODUCT = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow)
                            Else
                                w_COMPETENCE.G_PRODUCT = S4
                            End If

                            w_COMPETENCE.G_DYES = S2
                            w_COMPETENCE.G_MATERIALS = S3
                            w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = S5
                            w_COMPETENCE.G_ACCOUNT = S6
                            w_COMPETENCE.G_PAYMENT = S7
                            w_COMPETENCE.G_PROFIT_LOSS = S8
                        ElseIf S1 = "생산이동날짜변경" Then
                            If Not S5 = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow) Then
                                w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow)
                            Else
                                w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = S5
                            End If
                            w_COMPETENCE.G_DYES = S2
                            w_COMPETENCE.G_MATERIALS = S3
                            w_COMPETENCE.G_PRODUCT = S4
                            w_COMPETENCE.G_ACCOUNT = S6
                            w_COMPETENCE.G_PAYMENT = S7
                            w_COMPETENCE.G_PROFIT_LOSS = S8
                        ElseIf S1 = "정산" Then
                            If Not S6 = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow) Then
                                w_COMPETENCE.G_ACCOUNT = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow)
                            Else
                                w_COMPETENCE.G_ACCOUNT = S6
                            End If

                            w_COMPETENCE.G_DYES = S2
                            w_COMPETENCE.G_MATERIALS = S3
                            w_COMPETENCE.G_PRODUCT = S4
                            w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = S5
                            w_COMPETENCE.G_PAYMENT = S7
                            w_COMPETENCE.G_PROFIT_LOSS = S8
                        ElseIf S1 = "결제" Then
                            If Not S7 = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow) Then
                                w_COMPETENCE.G_PAYMENT = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow)
                            Else
                                w_COMPETENCE.G_PAYMENT = S7
                            End If
                            w_COMPETENCE.G_DYES = S2
                            w_COMPETENCE.G_MATERIALS = S3
                            w_COMPETENCE.G_PRODUCT = S4
                            w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = S5
                            w_COMPETENCE.G_ACCOUNT = S6
                            w_COMPETENCE.G_PROFIT_LOSS = S8
                        ElseIf S1 = "손익" Then
                            If Not S8 = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow) Then
                                w_COMPETENCE.G_PROFIT_LOSS = M_SPREAD.getData(vS1, colvS1.COMPET_DATE, nRow)
                            Else
                                w_COMPETENCE.G_PROFIT_LOSS = S8
                            End If
                            w_COMPETENCE.G_DYES = S2
                            w_COMPETENCE.G_MATERIALS = S3
                            w_COMPETENCE.G_PRODUCT = S4
                            w_COMPETENCE.G_PRODUCT_MOVE_DATE_ENABLE = S5
                            w_COMPETENCE.G_ACCOUNT = S6
                            w_COMPETENCE.G_PAYMENT = S7
                        End If

                        ' The update runs only if SEARCH_COMPETENCE finds a record for the row's
                        ' SANO; otherwise the "no employee info" message is shown and nothing is
                        ' written.
                        If T_COMPETENCE.SEARCH_COMPETENCE(M_SPREAD.getData(vS1, colvS1.SANO, nRow)) = False Then  '상세 존재 No
                            MsgBoxEx("사원 정보가 없습니다.", M_CTR._MSG_STYLE.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                        Else
                            Call T_COMPETENCE.UPDATE_COMPETENCE(w_COMPETENCE)
                        End If
                    Else
                        MsgBoxEx("권한이 없습니다.", M_CTR._MSG_STYLE.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                        Exit Sub
                    End If

            End Select
        End If


    End Sub


    ''' <summary>
    ''' Row and column come from the active cell. nRow is negative when no row is active, and the
    ''' handler then returns at once.
    ''' </summary>
    Private Sub vS_ButtonClicked(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles vS1.ButtonClicked

        Dim nRow As Integer = vS1.ActiveSheet.ActiveRowIndex
        Dim nCol As Integer = vS1.ActiveSheet.ActiveColumnIndex

        If sender Is vS1 Then
            If nRow < 0 Then Exit Sub
            With vS1

                Select Case nCol
                    ' OBJ_CALDANOR7171 is called with "900" for the GRPCD cell of this row. The
                    ' group is then read back from that cell.
                    Case colvS1.GRPCD_SEL

                        ' The record's SANO, ID and PW come from the row, but only SANO and the
                        ' group code reach UPDATE_COMPETENCE_GRPCD.
                        Call M_L_CODE.OBJ_CALDANOR7171(vS1, colvS1.GRPCD, nRow, "900")

                        Call T_COMPETENCE.CLEAR_COMPETENCE()
                        w_COMPETENCE = T_COMPETENCE.D_COMPETENCE

                        w_COMPETENCE.SANO = M_SPREAD.getData(vS1, colvS1.SANO, nRow)
                        w_COMPETENCE.ID = M_SPREAD.getData(vS1, colvS1.ID, nRow)
                        w_COMPETENCE.PW = M_SPREAD.getData(vS1, colvS1.PW, nRow)

                        ' getCell, not getData, is used here. DATA_SEARCH01 uses the same pattern
                        ' on POTCD and CLSCD, where setData holds the shown name and setCell holds
                        ' the code.
                        w_COMPETENCE.GRPCD_MENU = M_SPREAD.getCell(vS1, colvS1.GRPCD, nRow)

                        ' The group change needs an existing record and a Yes answer. On No,
                        ' DATA_SEARCH01 rebuilds the whole grid from the database, which discards
                        ' whatever the picker put in the GRPCD cell.
                        If T_COMPETENCE.SEARCH_COMPETENCE(M_SPREAD.getData(vS1, colvS1.SANO, nRow)) = False Then  '상세 존재 No
                            MsgBoxEx("사원 정보가 없습니다.", M_CTR._MSG_STYLE.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                        Else
                            If MsgBoxEx("담당자의 그룹을 바꾸시겠습니까?", M_CTR._MSG_STYLE.YesNo, Nothing, Nothing, Nothing, "", "", "") = M_CTR._MSG_RESULT.Yes Then
                                Call T_COMPETENCE.UPDATE_COMPETENCE_GRPCD(w_COMPETENCE.SANO, w_COMPETENCE.GRPCD_MENU)
                            Else
                                Call DATA_SEARCH01()
                                Exit Sub
                            End If
                        End If

                    ' After confirmation, the record is deleted by SANO, and the ID, PW and GRPCD
                    ' cells are blanked without reloading the grid. Because DATA_SEARCH01 starts
                    ' from T_COMPETENCE with inner joins, the next search lists only employees who
                    ' still have a T_COMPETENCE row.
                    Case colvS1.GRPCD_DEL
                        If MsgBoxEx(My.rs.Msg.rsM_0010, M_CTR._MSG_STYLE.YesNo, Nothing, Nothing, Nothing, "", "", "") = M_CTR._MSG_RESULT.Yes Then
                            Call T_COMPETENCE.DELETE_COMPETENCE(True, " WHERE SANO = '" & M_SPREAD.getData(vS1, colvS1.SANO, nRow) & "' ")
                            M_SPREAD.setData(vS1, colvS1.ID, nRow, "", "", False)
                            M_SPREAD.setData(vS1, colvS1.PW, nRow, "", "", False)
                            M_SPREAD.setData(vS1, colvS1.GRPCD, nRow, "", "", False)
                        End If
                End Select

            End With
        End If
    End Sub
    ''' <summary>
    ''' 데이타 조회 ... 조건에 만족된 결과를 취득하는 과정
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DATA_SEARCH01() As Boolean
        ' Returns True after loading rows and also when the result is empty. It returns False only
        ' when an exception is caught, logged and reported.
        Try
            Dim TRow As DataRow = Nothing
            ' Assigning Nothing to an Integer gives 0.
            Dim nRow As Integer = Nothing

            ' The grid is cleared and disabled so that it cannot be edited while it is being
            ' refilled.
            Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            vS1.Enabled = False

            ' The inner joins mean an employee is listed only if it has matching rows in all four
            ' tables: T_COMPETENCE, TCFUSER on EMP_CODE, THU02 on team, and TCF011 on grade with
            ' UPMUGU_CODE '10' and BULRU_CODE '30'.
            M_L_VAR.SQL = " SELECT A.*,C.TEAM_CODE,C.TEAM_NAME,D.CLASS_CODE,D.CLASS_NAME,B.EMP_KNAME FROM T_COMPETENCE A " & vbNewLine
            M_L_VAR.SQL += " INNER JOIN TCFUSER B ON A.SANO = B.EMP_CODE " & vbNewLine
            M_L_VAR.SQL += " INNER JOIN THU02 C ON B.TEAM_CODE = C.TEAM_CODE " & vbNewLine
            M_L_VAR.SQL += " INNER JOIN TCF011 D ON B.GRADE = D.CLASS_CODE  AND UPMUGU_CODE ='10' AND BULRU_CODE='30' " & vbNewLine

            ' Only TCFUSER rows with USE_OX = '0' are listed.
            M_L_VAR.SQL += " WHERE B.USE_OX = '0' " & vbNewLine

            ' The name filter is a substring match. Single quotes in the typed text are doubled
            ' before it goes into the LIKE literal, so a name like O'Neil becomes O''Neil.
            If Not objPERSON.Data = "" Then
                M_L_VAR.SQL &= " AND B.EMP_KNAME LIKE '%" & Replace(objPERSON.Data, "'", "''") & "%' "
            End If


            ' The team code is appended as is, without quotes. The sentinel "01" skips the clause
            ' and lists every team.
            If objBUSEO.SelectedValue.ToString <> "01" Then
                M_L_VAR.SQL &= " AND C.TEAM_CODE = " & objBUSEO.SelectedValue.ToString & vbNewLine

            End If

            ' Grid rows follow this ORDER BY, ascending by SANO.
            M_L_VAR.SQL += " ORDER BY A.SANO " & vbNewLine
            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)

            ' An empty result is not a failure. The grid stays cleared, is re-enabled and shows
            ' the "no data" message, and the function returns True.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                vS1.Enabled = True
                MsgBoxEx(My.rs.Msg.rsM_0003, M_CTR._MSG_STYLE.OkOnly, "DATA_SEARCH01", Nothing, Nothing, "", "", "")
                Return True
            End If

            Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count

            ' The progress bar is set up only above 10000 rows, but PRG_VALUE is still called for
            ' every row below.
            If Dsu01 > 10000 Then
                Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)
            End If

            ' The grid is cleared again with Dsu01 as the row arguments, where the first clear
            ' passed 1. This gives one grid row per result row.
            Call M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
            vS1.Enabled = False
            nRow = 0

            For Each TRow In M_L_VAR.DS01.Tables(0).Rows

                ' The progress value is 1-based: the first row reports 1 and the last reports
                ' Dsu01.
                Call M_L_CTRL.PRG_VALUE(prg, nRow + 1)

                ' Only SANO, SNAME, POTCD, ID, PW and CLSCD are filled. COMPET and COMPET_DATE
                ' start empty, so saving a value first needs an area chosen in COMPET, which
                ' vS1_Change checks.
                Call M_SPREAD.setData(vS1, colvS1.SANO, nRow, TRow("SANO"), "", False)
                Call M_SPREAD.setData(vS1, colvS1.SNAME, nRow, TRow("EMP_KNAME"), "", False)
                Call M_SPREAD.setData(vS1, colvS1.POTCD, nRow, TRow("TEAM_NAME"), "", False)

                ' The team code goes into the cell's second store and the team name is the shown
                ' text. Later code can read the code back with getCell.
                Call M_SPREAD.setCell(vS1, colvS1.POTCD, nRow, TRow("TEAM_CODE"), "")

                Call M_SPREAD.setData(vS1, colvS1.ID, nRow, TRow("ID"), "", False)
                Call M_SPREAD.setData(vS1, colvS1.PW, nRow, TRow("PW"), "", False)

                Call M_SPREAD.setData(vS1, colvS1.CLSCD, nRow, TRow("CLASS_NAME"), "", False)
                Call M_SPREAD.setCell(vS1, colvS1.CLSCD, nRow, TRow("CLASS_CODE"), "")

                nRow += 1
            Next

            ' Column 8 is colvS1.ID, so this draws the coral-to-red border over the ID and PW
            ' columns for every row.
            vS1.Sheets(0).Cells(0, 8, vS1.Sheets(0).RowCount - 1, colvS1.PW).Border = New C_SprGradientCellBorder(Color.LightCoral, Color.Red, 1)
            Call M_SPREAD.SPR_END(vS1)
            Return True

        Catch ex As Exception
            ' On error, the grid is re-enabled so that the user can search again. The exception
            ' goes to MsgLogBox and the function returns False.
            vS1.Enabled = True
            MsgLogBox(ex)
            Return False
        End Try
    End Function

End Class
