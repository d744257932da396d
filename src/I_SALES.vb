' Loads, edits and saves monthly sales and receivable amounts as profit-loss records, one grid row
' per month and work type. The constructor stores the job mode, the pipe and an optional month key
' and work-type code. Load builds the month combo and work-type list, and in search or update mode
' fills the vs1 grid from a stored procedure. The user adds rows through btnSearch and edits
' amounts while CALC_AMT keeps two row totals current. btnBR1 runs the insert, update or delete
' path: each calls DATA_CHECK, copies grid rows into A_PROFIT_LOSS, then writes every element and
' reports a mode code through the pipe.
#Region "Option"

Option Explicit On

#End Region 'Option

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Public Class I_SALES

    ''' <summary>
    '''  전송 변환 함수
    ''' </summary>
    ''' <param name="w">전송 Framework</param>
    ''' <param name="Value">전송 Pipe</param>
    Sub New(ByVal w As _JOB, ByRef Value As C_Pipe, Optional ByVal JDate As String = "", Optional ByVal PSEL As String = "")

        Me.InitializeComponent()

        Me.wJOB = w

        ' The month key and work-type code wait here until DATA_SEARCH01 sends them to the stored
        ' procedure and shows them in the header; with the empty defaults the month combo text
        ' there becomes just "-".
        Me.L_PROFIT_LOSS.JDate = JDate
        Me.L_PROFIT_LOSS.PSEL = PSEL

        Me.Pipe = Value
        ' Response refers back to this form, and RetValue, set only in btnBR1_Click, is the sole
        ' result this form puts on the pipe.
        Me.Pipe.Response = Me

    End Sub

    ''' <summary>
    ''' Every SEARCH_PROFIT_LOSS call uses this value as its first key, and DATA_MOVE and
    ''' DATA_MOVE_DELETE stamp it on each record.
    ''' </summary>
    Private GUBUN As String = "1"

    Private wJOB As B_ISUD0._JOB

    ''' <summary>
    ''' L_PROFIT_LOSS holds only the month key and work type given to the constructor; W_PROFIT_LOSS
    ''' is set from D_PROFIT_LOSS in DATA_INIT.
    ''' </summary>
    Private L_PROFIT_LOSS As T_PROFIT_LOSS.T_PROFIT_LOSS_AREA
    Private W_PROFIT_LOSS As T_PROFIT_LOSS.T_PROFIT_LOSS_AREA
    ''' <summary>
    ''' Filled by DATA_MOVE or DATA_MOVE_DELETE with one element per non-empty grid row, in grid
    ''' order, and then written out element by element.
    ''' </summary>
    Private A_PROFIT_LOSS() As T_PROFIT_LOSS.T_PROFIT_LOSS_AREA

    Private L_ORDER As T_ORDER.T_ORDER_AREA
    Private W_ORDER As T_ORDER.T_ORDER_AREA
    Private A_ORDER() As T_ORDER.T_ORDER_AREA

    ''' <summary>
    ''' Row count of the last non-empty result loaded by DATA_SEARCH01.
    ''' </summary>
    Private Dsu01 As Integer

#Region "Form Event"

    ''' <summary>
    ''' FORM_INIT runs before DATA_INIT, and both panels are disabled in every mode, so only the
    ''' grid and header controls outside them stay editable.
    ''' </summary>
    Private Sub I_SALES_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.FORM_INIT()
        Me.DATA_INIT()

        Me.pnlMain1.Enabled = False
        Me.pnlMain2.Enabled = False

        ' Insert and delete modes load no rows here, so the grid starts without stored data and
        ' the user must add rows through btnSearch.
        Select Case Me.wJOB

            Case B_ISUD0._JOB.insert
            Case B_ISUD0._JOB.search
                ' Search mode hides the save button, so btnBR1_Click never sees the search case
                ' from this form.
                Me.btnBR1.Visible = False
                Me.DATA_SEARCH01()
                Exit Sub
            Case B_ISUD0._JOB.update
                ' FORM_INIT hid btnBL1; update mode shows it again before loading the rows.
                Me.btnBL1.Visible = True
                Me.DATA_SEARCH01()
            Case B_ISUD0._JOB.delete

        End Select

    End Sub

#End Region 'Form Event

#Region "User Method"

    ''' <summary>
    ''' Sets the form up for the current job mode through M_L_CTRL.ISUD_SET, casting the mode to
    ''' M_L_VAR._JOB, and hides btnBL1, which Load shows again only for update.
    ''' </summary>
    Private Sub FORM_INIT()

        ' Form Initial
        M_L_CTRL.ISUD_SET(Me, CType(Me.wJOB, M_L_VAR._JOB), My.rs.Name.rsl_SALES & "[I_SALES]")

        ' L Button Hide
        Me.btnBL1.Visible = False

    End Sub

    Private Sub DATA_INIT()

        ' The shared record is cleared first, so W_PROFIT_LOSS starts from a cleared
        ' D_PROFIT_LOSS.
        T_PROFIT_LOSS.CLEAR_PROFIT_LOSS()
        Me.W_PROFIT_LOSS = T_PROFIT_LOSS.D_PROFIT_LOSS

        Dim zyear As Integer
        Dim zmon As Integer
        Dim d_year As Integer


        ' Only the first four characters of SQLServer_Date are read as the year, and later code
        ' takes characters five and six as the month, so the value must begin in yyyyMM form.
        d_year = CInt(Mid(SQLServer_Date, 1, 4))

        ''  년, 월 콤보박스(콤보추가방식)
        For zyear = 2013 To d_year
            For zmon = 1 To 12
                ' Adds "yyyy-MM" entries from 2013-01 through month 12 of the server year; a
                ' server year two past 2013 gives 3 × 12 = 36 entries, and a server year below
                ' 2013 gives none.
                Me.objYEAR.cboText.Items.Add(zyear & "-" & Format(zmon, "00"))
            Next
        Next

        ' Preselects the server's current month in the same "yyyy-MM" form used by the combo
        ' items.
        Me.objYEAR.cboText.Text = Mid(SQLServer_Date, 1, 4) & "-" & Mid(SQLServer_Date, 5, 2)

        ' Builds a fixed two-row list, code 1 and code 2, so the work-type list needs no table.
        M_L_VAR.SQL = "SELECT '1' AS kcode, '본작업' AS kname UNION "
        M_L_VAR.SQL += "SELECT '2' AS kcode, '샘플' AS kname  "

        M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, cn)

        ' Column 1 (kname) is displayed and column 0 (kcode) is the value that SelectedValue
        ' returns to the search and the new grid rows.
        Me.OBJPSEL.DataSource = M_L_VAR.DS01.Tables(0)
        Me.OBJPSEL.DisplayMember = M_L_VAR.DS01.Tables(0).Columns(1).ToString
        Me.OBJPSEL.ValueMember = M_L_VAR.DS01.Tables(0).Columns(0).ToString

    End Sub

    ''' <summary>
    ''' Grid column indexes 0 to 16; DATA_SEARCH01, DATA_MOVE, DATA_MOVE_DELETE and CALC_AMT all
    ''' address cells through these, so reordering here moves every read and write.
    ''' </summary>
    Private Enum colvS1 As Integer
        JDATE = 0
        PSEL
        POTCD
        SALES_ORDER_AMT
        SALES_NEED_AMT
        SALES_INPUT_AMT
        SALES_PROD_AMT
        SALES_OUTPUT_AMT
        SALES_ACCOUNT_AMT
        SALES_DEFERRAL_AMT
        SALES_ACCOUNT_TOTAL_AMT
        SALES_PAYMENT_AMT
        SALES_PAYMENT_MI_AMT
        SALES_NOMAL_MI_AMT
        SALES_MONTH_MI_AMT
        SALES_LONG_TERM_MI_AMT
        SALES_WORST_MI_AMT
    End Enum

#End Region 'User Method

#Region "Button"

#Region "Rigth Button "
    ''' <summary>
    ''' Each save path closes the form only when its DATA_* call returns True, after setting
    ''' RetValue to "1" for insert, "3" for update or "4" for delete; on False the form stays open.
    ''' </summary>
    Private Sub btnBR1_Click(sender As Object, e As EventArgs) Handles btnBR1.Click

        Select Case Me.wJOB

            Case B_ISUD0._JOB.insert
                If Me.DATA_INSERT Then
                    Me.Pipe.RetValue = "1"
                    Me.Close()
                End If
            Case B_ISUD0._JOB.update
                If Me.DATA_UPDATE Then
                    Me.Pipe.RetValue = "3"
                    Me.Close()
                End If
            Case B_ISUD0._JOB.delete
                If Me.DATA_DELETE Then
                    Me.Pipe.RetValue = "4"
                    Me.Close()
                End If

            Case B_ISUD0._JOB.search

        End Select

    End Sub

#End Region 'Rigth Button

#End Region 'Button

#Region "Object Event"

    ''' <summary>
    ''' Both the department control's title button and every key pressed in its text box call
    ''' M_L_CODE.OBJ_CALDANOR4471 with "01".
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(sender As Object, e As EventArgs) Handles OBJK4471.btnTitleClick

        If sender.Equals(Me.OBJK4471.btnTitle) Then
            M_L_CODE.OBJ_CALDANOR4471(Me.OBJK4471, "01")
        End If

    End Sub

    Private Sub obj_KeyDown(sender As Object, e As KeyEventArgs) Handles OBJK4471.txtTextKeyDown

        If sender.Equals(Me.OBJK4471.txtText) Then
            M_L_CODE.OBJ_CALDANOR4471(Me.OBJK4471, "01")
        End If
    End Sub

    ''' <summary>
    ''' Despite the button name, this adds a grid row for the chosen month, work type and department
    ''' rather than querying stored data.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Call Me.DATA_SET_PROFIT_LOSS_DETAIL()
    End Sub

#End Region 'Object Event

#Region "Spread Method"

    ''' <summary>
    ''' Any change recomputes both totals on the changed row whatever column changed, since CALC_AMT
    ''' does not use the column.
    ''' </summary>
    Private Sub vS1_Change(sender As Object, e As ChangeEventArgs) Handles vs1.Change

        Dim R_L_ROW As Integer
        Dim R_L_COL As Integer

        R_L_ROW = e.Row
        R_L_COL = e.Column

        Call Me.CALC_AMT(R_L_ROW, R_L_COL)

    End Sub

    Private Sub vS1_CellClick(sender As Object, e As CellClickEventArgs) Handles vs1.CellClick

        If sender.Equals(Me.vs1) Then

        End If

    End Sub

#End Region 'Spead ActiveCell Method

#Region "User Function"


    ''' <summary>
    ''' Fills the grid with the stored procedure rows for the constructor's month and work type, one
    ''' row per result row starting at row 0; returns False when there are no rows or an error is
    ''' logged.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean

        Dim I As Integer = 0
        Dim Dr01 As DataRow

        SPR_CLEAR(vs1, 0, 100, 100)

        Try

            ' 기준일자 매출 

            M_L_VAR.DS01 = M_G_DB.PrcDS("USP_PROFIT_LOSS_MANAGEMENT_YJ_VER2", cn, {L_PROFIT_LOSS.JDate, L_PROFIT_LOSS.PSEL, "", "1"})

            ' The header is set before the empty check, so it shows the requested month and type
            ' even when no rows come back.
            Me.objYEAR.cboText.Text = Mid(L_PROFIT_LOSS.JDate, 1, 4) & "-" & Mid(L_PROFIT_LOSS.JDate, 5, 2)

            If L_PROFIT_LOSS.PSEL <> "" Then

                Me.OBJPSEL.SelectedValue = L_PROFIT_LOSS.PSEL

                ' Code "1" shows cPSEL_DTAIL1 and any other non-empty code shows cPSEL_DTAIL2.
                If L_PROFIT_LOSS.PSEL = "1" Then
                    Me.OBJPSEL.Text = M_L_VAR.cPSEL_DTAIL1
                Else
                    Me.OBJPSEL.Text = M_L_VAR.cPSEL_DTAIL2
                End If
            End If

            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                Return False
            End If

            Me.Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count()

            ' The grid is cleared again right before filling, so only this result's rows remain.
            SPR_CLEAR(vs1, 0, 100, 100)

            I = 0

            For Each Dr01 In M_L_VAR.DS01.Tables(0).Rows()

                ' 날짜
                setData(vs1, CInt(colvS1.JDATE), I, Dr01("JDATE"))

                ' 작업구분
                setData(vs1, CInt(colvS1.PSEL), I, Dr01("PSEL_NAME"))
                ' For work type and POTCD the name goes in with setData and the code with setCell;
                ' DATA_MOVE and DATA_SET_PROFIT_LOSS_DETAIL read the code back with getCell.
                setCell(vs1, CInt(colvS1.PSEL), I, Dr01("PSEL"))

                ' 부서
                setData(vs1, CInt(colvS1.POTCD), I, Dr01("POTCD_NAME"))
                setCell(vs1, CInt(colvS1.POTCD), I, Dr01("POTCD"))

                ' 오더수주금
                setData(vs1, CInt(colvS1.SALES_ORDER_AMT), I, Dr01("SALES_ORDER_AMT"))

                ' 필요금
                setData(vs1, CInt(colvS1.SALES_NEED_AMT), I, Dr01("SALES_NEED_AMT"))

                ' 입고금
                setData(vs1, CInt(colvS1.SALES_INPUT_AMT), I, Dr01("SALES_INPUT_AMT"))

                ' 생산금
                setData(vs1, CInt(colvS1.SALES_PROD_AMT), I, Dr01("SALES_PROD_AMT"))

                ' 출고금
                setData(vs1, CInt(colvS1.SALES_OUTPUT_AMT), I, Dr01("SALES_OUTPUT_AMT"))

                ' 청구금
                setData(vs1, CInt(colvS1.SALES_ACCOUNT_AMT), I, Dr01("SALES_ACCOUNT_AMT"))

                ' 이월청구금
                setData(vs1, CInt(colvS1.SALES_DEFERRAL_AMT), I, Dr01("SALES_DEFERRAL_AMT"))

                ' 청구금 계
                setData(vs1, CInt(colvS1.SALES_ACCOUNT_TOTAL_AMT), I, Dr01("SALES_ACCOUNT_TOTAL_AMT"))

                ' 입금
                setData(vs1, CInt(colvS1.SALES_PAYMENT_AMT), I, Dr01("SALES_PAYMENT_AMT"))

                ' 미수금계
                setData(vs1, CInt(colvS1.SALES_PAYMENT_MI_AMT), I, Dr01("SALES_PAYMENT_MI_AMT"))

                ' 정상미수금
                setData(vs1, CInt(colvS1.SALES_NOMAL_MI_AMT), I, Dr01("SALES_NOMAL_MI_AMT"))

                ' 당월미수금
                setData(vs1, CInt(colvS1.SALES_MONTH_MI_AMT), I, Dr01("SALES_MONTH_MI_AMT"))

                ' 장기미수금
                setData(vs1, CInt(colvS1.SALES_LONG_TERM_MI_AMT), I, Dr01("SALES_LONG_TERM_MI_AMT"))

                ' 악성미수금
                setData(vs1, CInt(colvS1.SALES_WORST_MI_AMT), I, Dr01("SALES_WORST_MI_AMT"))

                I += 1

            Next

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Accepts any input as it stands, always returning True; the insert, update and delete paths
    ''' each stop if it returns False.
    ''' </summary>
    Protected Overrides Function DATA_CHECK() As Boolean

        Try

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Copies each non-empty grid row into A_PROFIT_LOSS; jRow rises with iRow on every pass, so
    ''' element N always comes from grid row N.
    ''' </summary>
    Protected Overrides Function DATA_MOVE() As Boolean

        Try

            Dim iRow As Integer = 0
            Dim jRow As Integer = 0

            ' NonEmptyRowCount is taken as the row bound, so rows are read from 0 up to that count
            ' less one.
            For iRow = 0 To vs1.Sheets(0).NonEmptyRowCount - 1

                ' ReDim Preserve grows the array by one element per row, keeping elements already
                ' filled.
                ReDim Preserve A_PROFIT_LOSS(jRow)

                A_PROFIT_LOSS(jRow).GUBUN = GUBUN

                ' 날짜
                A_PROFIT_LOSS(jRow).JDate = Mid(DATE2STR(CDate(getData(vs1, CInt(colvS1.JDATE), iRow))), 1, 6)

                ' 작업분류
                A_PROFIT_LOSS(jRow).PSEL = CStr(getCell(vs1, CInt(colvS1.PSEL), iRow))

                ' 오더수주금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_ORDER_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_ORDER_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_ORDER_AMT), iRow))))
                End If
                ' 필요금 
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_NEED_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_NEED_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_NEED_AMT), iRow))))
                End If
                ' 입고금 
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_INPUT_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_INPUT_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_INPUT_AMT), iRow))))
                End If
                ' 생산금  
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_PROD_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_PROD_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_PROD_AMT), iRow))))
                End If
                ' 출고금 
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_OUTPUT_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_OUTPUT_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_OUTPUT_AMT), iRow))))
                End If
                ' 청구금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_ACCOUNT_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_ACCOUNT_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_ACCOUNT_AMT), iRow))))
                End If
                ' 정상미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_NOMAL_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_NOMAL_MI_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_NOMAL_MI_AMT), iRow))))
                End If
                ' 당월미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_MONTH_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_MONTH_MI_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_MONTH_MI_AMT), iRow))))
                End If
                ' 장기미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_LONG_TERM_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_LONG_TERM_MI_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_LONG_TERM_MI_AMT), iRow))))
                End If
                ' 악성미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_WORST_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_WORST_MI_AMT = CDbl(Trim(CStr(getData(vs1, CInt(colvS1.SALES_WORST_MI_AMT), iRow))))
                End If

                ' When SEARCH_PROFIT_LOSS finds a stored record for this key, the sales, purchase,
                ' stock, indirect and support amounts are copied from D_PROFIT_LOSS, so only the
                ' ten grid amounts come from the sheet.
                If SEARCH_PROFIT_LOSS(GUBUN, Me.A_PROFIT_LOSS(iRow).JDate, Me.A_PROFIT_LOSS(iRow).PSEL) Then
                    Me.A_PROFIT_LOSS(jRow).SALES_AMT = D_PROFIT_LOSS.SALES_AMT            ' 계획매출
                    Me.A_PROFIT_LOSS(jRow).SALES_UNPAID_AMT = D_PROFIT_LOSS.SALES_UNPAID_AMT            ' 외주매출
                    Me.A_PROFIT_LOSS(jRow).SALES_IWOL_AMT = D_PROFIT_LOSS.SALES_IWOL_AMT            '이월매출금 

                    Me.A_PROFIT_LOSS(jRow).BUY_AMT = D_PROFIT_LOSS.BUY_AMT            '매입계
                    Me.A_PROFIT_LOSS(jRow).BUY_SALARY_AMT = D_PROFIT_LOSS.BUY_SALARY_AMT            '매입-일직급여
                    Me.A_PROFIT_LOSS(jRow).BUY_RENTAL_AMT = D_PROFIT_LOSS.BUY_RENTAL_AMT            '매입-일직임차료
                    Me.A_PROFIT_LOSS(jRow).BUY_MAINTENANCE_AMT = D_PROFIT_LOSS.BUY_MAINTENANCE_AMT            '매입-일직유지보수비
                    Me.A_PROFIT_LOSS(jRow).BUY_MATERIALS_AMT = D_PROFIT_LOSS.BUY_MATERIALS_AMT            '매입-일직소모품비
                    Me.A_PROFIT_LOSS(jRow).BUY_ETC_AMT = D_PROFIT_LOSS.BUY_ETC_AMT            '매입-일직기타비용
                    Me.A_PROFIT_LOSS(jRow).STOCK_INDECREASE_AMT = D_PROFIT_LOSS.STOCK_INDECREASE_AMT            '재고증감

                    Me.A_PROFIT_LOSS(jRow).INDIRECT_SALARY_AMT = D_PROFIT_LOSS.INDIRECT_SALARY_AMT            '간접-일직급여
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_RENTAL_AMT = D_PROFIT_LOSS.INDIRECT_RENTAL_AMT            '간접-일직임차료
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_MAINTENANCE_AMT = D_PROFIT_LOSS.INDIRECT_MAINTENANCE_AMT            '간접-일직유지보수비
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_MATERIALS_AMT = D_PROFIT_LOSS.INDIRECT_MATERIALS_AMT            '간접-일직소모품비
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_ETC_AMT = D_PROFIT_LOSS.INDIRECT_ETC_AMT            '간접-일직기타비용

                    Me.A_PROFIT_LOSS(jRow).SUPPORT_SALARY_AMT = D_PROFIT_LOSS.SUPPORT_SALARY_AMT            '금액-일직급여
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_RENTAL_AMT = D_PROFIT_LOSS.SUPPORT_RENTAL_AMT            '금액-일직임차료
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_MAINTENANCE_AMT = D_PROFIT_LOSS.SUPPORT_MAINTENANCE_AMT            '금액-일직유지보수비
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_MATERIALS_AMT = D_PROFIT_LOSS.SUPPORT_MATERIALS_AMT            '금액-일직소모품비 
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_ETC_AMT = D_PROFIT_LOSS.SUPPORT_ETC_AMT            '금액-일직기타비용

                End If

                jRow = jRow + 1
            Next

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the same records as DATA_MOVE for DATA_DELETE, except that each of the ten grid
    ''' amounts is set to 0 instead of copied, and only when its cell holds a number.
    ''' </summary>
    Private Function DATA_MOVE_DELETE() As Boolean

        Try

            Dim iRow As Integer = 0
            Dim jRow As Integer = 0

            For iRow = 0 To vs1.Sheets(0).NonEmptyRowCount - 1

                ReDim Preserve A_PROFIT_LOSS(jRow)

                A_PROFIT_LOSS(jRow).GUBUN = GUBUN

                ' 날짜
                A_PROFIT_LOSS(jRow).JDate = Mid(DATE2STR(CDate(getData(vs1, CInt(colvS1.JDATE), iRow))), 1, 6)

                ' 작업분류
                A_PROFIT_LOSS(jRow).PSEL = CStr(getCell(vs1, CInt(colvS1.PSEL), iRow))

                ' 오더수주금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_ORDER_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_ORDER_AMT = 0
                End If
                ' 필요금 
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_NEED_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_NEED_AMT = 0
                End If
                ' 입고금 
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_INPUT_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_INPUT_AMT = 0
                End If
                ' 생산금  
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_PROD_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_PROD_AMT = 0
                End If
                ' 출고금 
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_OUTPUT_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_OUTPUT_AMT = 0
                End If
                ' 청구금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_ACCOUNT_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_ACCOUNT_AMT = 0
                End If
                ' 정상미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_NOMAL_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_NOMAL_MI_AMT = 0
                End If
                ' 당월미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_MONTH_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_MONTH_MI_AMT = 0
                End If
                ' 장기미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_LONG_TERM_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_LONG_TERM_MI_AMT = 0
                End If
                ' 악성미수금
                If IsNumeric(getData(vs1, CInt(colvS1.SALES_WORST_MI_AMT), iRow)) Then
                    A_PROFIT_LOSS(jRow).SALES_WORST_MI_AMT = 0
                End If

                ' The other amounts still come from D_PROFIT_LOSS when a record exists, so the
                ' update in DATA_DELETE keeps them while zeroing the grid amounts.
                If SEARCH_PROFIT_LOSS(GUBUN, Me.A_PROFIT_LOSS(iRow).JDate, Me.A_PROFIT_LOSS(iRow).PSEL) Then
                    Me.A_PROFIT_LOSS(jRow).SALES_AMT = D_PROFIT_LOSS.SALES_AMT            ' 계획매출
                    Me.A_PROFIT_LOSS(jRow).SALES_UNPAID_AMT = D_PROFIT_LOSS.SALES_UNPAID_AMT            ' 외주매출
                    Me.A_PROFIT_LOSS(jRow).SALES_IWOL_AMT = D_PROFIT_LOSS.SALES_IWOL_AMT            '이월매출금 

                    Me.A_PROFIT_LOSS(jRow).BUY_AMT = D_PROFIT_LOSS.BUY_AMT            '매입계
                    Me.A_PROFIT_LOSS(jRow).BUY_SALARY_AMT = D_PROFIT_LOSS.BUY_SALARY_AMT            '매입-일직급여
                    Me.A_PROFIT_LOSS(jRow).BUY_RENTAL_AMT = D_PROFIT_LOSS.BUY_RENTAL_AMT            '매입-일직임차료
                    Me.A_PROFIT_LOSS(jRow).BUY_MAINTENANCE_AMT = D_PROFIT_LOSS.BUY_MAINTENANCE_AMT            '매입-일직유지보수비
                    Me.A_PROFIT_LOSS(jRow).BUY_MATERIALS_AMT = D_PROFIT_LOSS.BUY_MATERIALS_AMT            '매입-일직소모품비
                    Me.A_PROFIT_LOSS(jRow).BUY_ETC_AMT = D_PROFIT_LOSS.BUY_ETC_AMT            '매입-일직기타비용
                    Me.A_PROFIT_LOSS(jRow).STOCK_INDECREASE_AMT = D_PROFIT_LOSS.STOCK_INDECREASE_AMT            '재고증감

                    Me.A_PROFIT_LOSS(jRow).INDIRECT_SALARY_AMT = D_PROFIT_LOSS.INDIRECT_SALARY_AMT            '간접-일직급여
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_RENTAL_AMT = D_PROFIT_LOSS.INDIRECT_RENTAL_AMT            '간접-일직임차료
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_MAINTENANCE_AMT = D_PROFIT_LOSS.INDIRECT_MAINTENANCE_AMT            '간접-일직유지보수비
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_MATERIALS_AMT = D_PROFIT_LOSS.INDIRECT_MATERIALS_AMT            '간접-일직소모품비
                    Me.A_PROFIT_LOSS(jRow).INDIRECT_ETC_AMT = D_PROFIT_LOSS.INDIRECT_ETC_AMT            '간접-일직기타비용

                    Me.A_PROFIT_LOSS(jRow).SUPPORT_SALARY_AMT = D_PROFIT_LOSS.SUPPORT_SALARY_AMT            '금액-일직급여
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_RENTAL_AMT = D_PROFIT_LOSS.SUPPORT_RENTAL_AMT            '금액-일직임차료
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_MAINTENANCE_AMT = D_PROFIT_LOSS.SUPPORT_MAINTENANCE_AMT            '금액-일직유지보수비
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_MATERIALS_AMT = D_PROFIT_LOSS.SUPPORT_MATERIALS_AMT            '금액-일직소모품비 
                    Me.A_PROFIT_LOSS(jRow).SUPPORT_ETC_AMT = D_PROFIT_LOSS.SUPPORT_ETC_AMT            '금액-일직기타비용

                End If

                jRow = jRow + 1
            Next

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inserts one record per grid row; any existing record for a row's key stops the loop.
    ''' </summary>
    Protected Overrides Function DATA_INSERT() As Boolean

        Try

            Dim iROW As Integer = 0

            If Not Me.DATA_CHECK() Then Return False

            If Not Me.DATA_MOVE() Then Return False

            ' 전송파일 저장
            If Not IsNothing(Me.A_PROFIT_LOSS) Then

                For iROW = 0 To UBound(Me.A_PROFIT_LOSS)

                    ' A match shows the message and Exit Function returns False, the Boolean
                    ' default, so the form stays open; records for earlier rows in the array have
                    ' already been inserted by then.
                    If SEARCH_PROFIT_LOSS(GUBUN, Me.A_PROFIT_LOSS(iROW).JDate, Me.A_PROFIT_LOSS(iROW).PSEL) Then
                        MsgBoxEx("해당 일자,작업기준,부서로 등록된 데이터가 있습니다 삭제후 등록해주세요.")
                        Exit Function
                    Else

                        ' 계획매출
                        INSERT_PROFIT_LOSS(Me.A_PROFIT_LOSS(iROW))

                    End If

                Next iROW

            Else
                ' With no rows moved the message is shown, but the method still returns True, so
                ' btnBR1_Click sets RetValue "1" and closes.
                MsgBox("등록할 데이터가 없습니다")
            End If

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves each grid row as an insert when no record matches its key and as an update when one
    ''' does, so new and loaded rows can be mixed.
    ''' </summary>
    Protected Overrides Function DATA_UPDATE() As Boolean

        Try

            Dim iROW As Integer = 0

            If Not Me.DATA_CHECK() Then Return False

            If Not Me.DATA_MOVE() Then Return False

            ' 전송파일 저장
            If Not IsNothing(Me.A_PROFIT_LOSS) Then

                For iROW = 0 To UBound(Me.A_PROFIT_LOSS)

                    If Not SEARCH_PROFIT_LOSS(GUBUN, Me.A_PROFIT_LOSS(iROW).JDate, Me.A_PROFIT_LOSS(iROW).PSEL) Then

                        ' 계획매출
                        INSERT_PROFIT_LOSS(Me.A_PROFIT_LOSS(iROW))

                    Else

                        ' 계획매출
                        UPDATE_PROFIT_LOSS(Me.A_PROFIT_LOSS(iROW))

                    End If

                Next iROW

            End If

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deleting means updating every record built by DATA_MOVE_DELETE, which zeroes the grid
    ''' amounts; no record is removed here.
    ''' </summary>
    Protected Overrides Function DATA_DELETE() As Boolean

        Dim L As Long = 0

        Try

            If Not Me.DATA_CHECK() Then Return False

            If Not Me.DATA_MOVE_DELETE() Then Return False

            If Not IsNothing(Me.A_PROFIT_LOSS) Then

                For L = 0 To UBound(Me.A_PROFIT_LOSS)
                    ' 계획매출
                    UPDATE_PROFIT_LOSS(Me.A_PROFIT_LOSS(CInt(L)))
                Next L

            End If

            ' The confirmation is shown after all updates, also when A_PROFIT_LOSS was empty.
            MsgBoxEx("데이타가 삭제되었습니다.", , "DATA_DELETE", Nothing, Me.errMain)

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function

    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)

        Dim iRow As Integer = Me.vs1.ActiveSheet.ActiveRow.Index

        ' Context-menu clicks are handed to M_L_CTRL.CMS_CHK with the clicked item.
        Call M_L_CTRL.CMS_CHK(sender)

    End Sub

    ''' <summary>
    ''' Adds one grid row for the chosen month, work type and department after three gates: a
    ''' department must pass OBJ_CHK, no stored record may exist for the key, and the month must
    ''' still be open for input; the caller ignores the return value.
    ''' </summary>
    Private Function DATA_SET_PROFIT_LOSS_DETAIL() As Boolean

        Dim L As Long = 0

        '' 부서 체크
        If Not M_L_CTRL.OBJ_CHK("부서", Me.OBJK4471, Me.errMain, True) Then Return False


        ' The combo's "yyyy-MM" text is parsed with CDate and cut to six characters, the same
        ' month key DATA_MOVE builds from a grid row.
        If SEARCH_PROFIT_LOSS(GUBUN, Mid(DATE2STR(CDate(Me.objYEAR.cboText.Text)), 1, 6), Me.OBJPSEL.SelectedValue.ToString) Then

            MsgBoxEx("해당 년월,작업구분,부서로 등록 된 데이터가 있습니다 삭제 후 재등록해주세요.")

        Else

            Dim UYEAR As String
            Dim UMONTH As String

            UYEAR = Mid(Me.objYEAR.cboText.Text, 1, 4)
            ' The month is incremented numerically: "03" gives "04", while "12" gives "13", which
            ' the next step rolls to "01" of the next year.
            UMONTH = Format(CInt(Mid(Me.objYEAR.cboText.Text, 6, 2) + 1), "00")

            If UMONTH = "13" Then

                UMONTH = "01"

                UYEAR = CStr(CInt(UYEAR) + 1)

            End If

            Dim LDate As Date
            ' LDate is the day before the first of the following month, the selected month's last
            ' day; for month 12 of year Y it is the 31st of month 12 of Y.
            LDate = DateAdd(DateInterval.Day, -1, CDate(UYEAR & "-" & UMONTH & "-01"))

            Dim EDate As Date
            ' EDate is today minus modifiable_period() days; the month is closed when its last
            ' day, as a DATE2STR string, is not after EDate's string, unless CHK_COMPET_DATE
            ' allows it for this user.
            EDate = DateAdd(DateInterval.Day, -CInt(modifiable_period()), Today)

            ' 권한 조회 
            If DATE2STR(LDate) <= DATE2STR(EDate) AndAlso Not CHK_COMPET_DATE("G_PROFIT_LOSS", M_L_VAR.Pub.SAN) Then

                MsgBox("입력 가능 기한이 지났습니다.")

            ElseIf Me.OBJK4471.Code <> "" Then

                ' 부서 COpy 때 밸류 및 ROW 값 겟하기'
                For L = 0 To Me.vs1.ActiveSheet.RowCount() - 1

                    ' The first row whose JDATE, POTCD and work-type cells are all empty receives
                    ' the new entry and the scan stops; if no row is empty and none matches,
                    ' nothing is added.
                    If getData(Me.vs1, CInt(colvS1.JDATE), CInt(L)) = "" And getData(Me.vs1, CInt(colvS1.POTCD), CInt(L)) = "" And getData(Me.vs1, CInt(colvS1.PSEL), CInt(L)) = "" Then

                        setData(Me.vs1, CInt(colvS1.JDATE), CInt(L), Me.objYEAR.cboText.Text)
                        setData(Me.vs1, CInt(colvS1.PSEL), CInt(L), Me.OBJPSEL.Text)
                        setCell(Me.vs1, CInt(colvS1.PSEL), CInt(L), Me.OBJPSEL.SelectedValue.ToString)
                        setData(Me.vs1, CInt(colvS1.POTCD), CInt(L), Me.OBJK4471.Data)
                        setCell(Me.vs1, CInt(colvS1.POTCD), CInt(L), Me.OBJK4471.Code)

                        Exit For

                    ElseIf getData(Me.vs1, CInt(colvS1.JDATE), CInt(L)) = objYEAR.cboText.Text And getCell(Me.vs1, CInt(colvS1.POTCD), CInt(L)) = Me.OBJK4471.Code And getCell(Me.vs1, CInt(colvS1.PSEL), CInt(L)) = Me.OBJPSEL.SelectedValue.ToString Then

                        ' A row before the first empty one with the same month text, department
                        ' code and work-type code blocks the entry instead.
                        MsgBoxEx("해당 년월,작업구분 ,부서로 등록 된 데이터가 있습니다 삭제 후 재등록해주세요.")

                        Exit For
                    End If

                Next

            End If

        End If

    End Function

    ''' <summary>
    ''' Writes two derived totals into the row: SALES_ACCOUNT_TOTAL_AMT from the account and
    ''' deferral cells, and SALES_PAYMENT_MI_AMT from the normal, current-month, long-term and worst
    ''' receivable cells; neither total is moved into the saved record.
    ''' </summary>
    Private Sub CALC_AMT(ByVal ROW As Integer, COL As Integer)

        ' 청구금계
        M_SPREAD.setData(vs1, colvS1.SALES_ACCOUNT_TOTAL_AMT, ROW, (getData(vs1, colvS1.SALES_ACCOUNT_AMT, ROW) + getData(vs1, colvS1.SALES_DEFERRAL_AMT, ROW)))

        ' 미수금계
        M_SPREAD.setData(vs1, colvS1.SALES_PAYMENT_MI_AMT, ROW, (getData(vs1, colvS1.SALES_NOMAL_MI_AMT, ROW) + getData(vs1, colvS1.SALES_MONTH_MI_AMT, ROW) + getData(vs1, colvS1.SALES_LONG_TERM_MI_AMT, ROW) + getData(vs1, colvS1.SALES_WORST_MI_AMT, ROW)))

    End Sub

#End Region 'User Function


End Class
