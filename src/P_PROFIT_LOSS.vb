' Drives a month-based profit-and-loss screen whose grid has three sheets: profit and loss
' breakdowns, sales tracking, and non-business figures. Switching sheets (vs_Change) sets the
' shared fields XPROCEDURE, XSHEETINDEX and cmsMenu_Name, and DATA_SEARCH01 and the context menu
' read them afterwards, so the sheet change has to happen before a search for that sheet is right.
' DATA_SEARCH01 calls the chosen stored procedure for the year-month in objYEAR, writes one grid
' row per result row and, on sheets 0 and 1, a totals row at row 0. Toolbar and context-menu
' actions go through tlbMain_Click, which reads the key of the active row, opens an entry dialog
' modally and searches again. Side buttons open other dialogs for the selected month or run a
' sales-closing procedure.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread

Public Class P_PROFIT_LOSS
    ''' <summary>
    ''' Row count of the last non-empty search result; more than 10000 rows switches on the progress
    ''' bar.
    ''' </summary>
    Private Dsu01 As Integer

    ''' <summary>
    ''' Stored procedure that DATA_SEARCH01 calls, set at load and on each sheet change. Sheets 0
    ''' and 1 share one procedure and are told apart only by the last argument passed to it.
    ''' </summary>
    Private XPROCEDURE As String
    ''' <summary>
    ''' Declared as String but assigned the numbers 0 to 2. The comparisons with integers here and
    ''' the CDbl calls in tlbMain_Click convert it back, so it must only ever hold numeric text for
    ''' the sheet branches to match.
    ''' </summary>
    Private XSHEETINDEX As String

    ''' <summary>
    ''' Prefix for the context-menu item texts. vS_CellClick builds the items from it and
    ''' cmsMenu_Click matches against the same concatenations, so it must not change between showing
    ''' the menu and clicking an item.
    ''' </summary>
    Private cmsMenu_Name As String
    Private w_PROFIT_LOSS As T_PROFIT_LOSS.T_PROFIT_LOSS_AREA
    ''' <summary>
    ''' Counts visits to sheet 2 starting from 1; only the first visit reconfigures that sheet's
    ''' grid layout.
    ''' </summary>
    Private count As Integer = 1
    ''' <summary>
    ''' Column positions on sheet 0. Columns 0 to 2 hold the row key (date, work type, POTCD) and
    ''' amounts start at 3, which is why totals index The_Sum with column minus 3, giving slots 0 to
    ''' 26.
    ''' </summary>
    Private Enum colVS1
        JDATE = 0
        PSEL = 1
        POTCD = 2

        SALES_AMT = 3
        SALES_UNPAID_AMT = 4
        SALES_IWOL_AMT = 5
        SALES_TOTAL_AMT = 6

        BUY_AMT = 7
        BUY_SALARY_AMT = 8
        BUY_RENTAL_AMT = 9
        BUY_MAINTENANCE_AMT = 10
        BUY_MATERIALS_AMT = 11
        BUY_ETC_AMT = 12
        BUY_TOTAL_AMT = 13

        STOCK_INDECREASE_AMT = 14
        PROFIT_LOSS_1 = 15

        INDIRECT_SALARY_AMT = 16
        INDIRECT_RENTAL_AMT = 17
        INDIRECT_MAINTENANCE_AMT = 18
        INDIRECT_MATERIALS_AMT = 19
        INDIRECT_ETC_AMT = 20
        INDIRECT_TOTAL_AMT = 21

        PROFIT_LOSS_2 = 22

        SUPPORT_SALARY_AMT = 23
        SUPPORT_RENTAL_AMT = 24
        SUPPORT_MAINTENANCE_AMT = 25
        SUPPORT_MATERIALS_AMT = 26
        SUPPORT_ETC_AMT = 27
        SUPPORT_TOTAL_AMT = 28

        PROFIT_LOSS_3 = 29
    End Enum
    ''' <summary>
    ''' Column positions on sheet 1: the same key columns 0 to 2 as colVS1, with amounts at 3 to 16,
    ''' so their totals use slots 0 to 13.
    ''' </summary>
    Private Enum colVS2
        JDATE = 0
        PSEL = 1
        POTCD = 2

        SALES_ORDER_AMT = 3
        SALES_NEED_AMT = 4
        SALES_INPUT_AMT = 5
        SALES_PROD_AMT = 6
        SALES_OUTPUT_AMT = 7
        SALES_ACCOUNT_AMT = 8
        SALES_DEFERRAL_AMT = 9
        SALES_ACCOUNT_TOTAL_AMT = 10
        SALES_PAYMENT_AMT = 11
        SALES_PAYMENT_MI_AMT = 12
        SALES_NOMAL_MI_AMT = 13
        SALES_MONTH_MI_AMT = 14
        SALES_LONG_TERM_MI_AMT = 15
        SALES_WORST_MI_AMT = 16
    End Enum
    ''' <summary>
    ''' Column positions on sheet 2, which has no work-type or POTCD column and no totals row. JDATE
    ''' is column 0 here too, so code that uses colVS1.JDATE reads the same cell.
    ''' </summary>
    Private Enum colVS3

        JDATE = 0
        SALES_OUTPUT_AMT = 1
        SALES_ACCOUNT_AMT = 2
        SALES_DEFERRAL_AMT = 3
        SALES_ACCOUNT_TOTAL_AMT = 4
        SALES_PAYMENT_AMT = 5
        SALES_PAYMENT_MI_AMT = 6
        SALES_NOMAL_MI_AMT = 7
        SALES_MONTH_MI_AMT = 8
        SALES_LONG_TERM_MI_AMT = 9
        SALES_WORST_MI_AMT = 10
        BUY_INDIRECT_MATERIALS_AMT = 11
    End Enum
    ''' <summary>
    ''' Appends the form's name to its caption and starts in the same state vs_Change sets for sheet
    ''' 0. FORM_INIT then configures toolbar and grid, and DATA_INIT fills the selectors.
    ''' </summary>
    Private Sub P_PROFIT_LOSS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " [" & Me.Name & "]"
        XPROCEDURE = "USP_PROFIT_LOSS_MANAGEMENT_YJ_VER2"
        XSHEETINDEX = 0
        cmsMenu_Name = My.rs.Name.rsL_PROFIT_LOSS

        Call FORM_INIT()
        Call DATA_INIT()

    End Sub
    Private Sub ME_ACTIVE(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Publishes this screen's permission key whenever the form is activated. tlbMain_Click
        ' checks the same key through CHK_COMPET_DATE when a change falls outside the editable
        ' period.
        M_L_VAR.COMPET_TYPE = "G_PROFIT_LOSS"
    End Sub
    ''' <summary>
    ''' Sets up five toolbar slots labelled for F5 to F8 plus an empty one. The visibility array
    ''' shows only slots 1 and 3, so searching is reached through btnSearch or the context menu. The
    ''' grid is then set up for sheet 0, and the tab strip's insert tab is turned off.
    ''' </summary>
    Private Sub FORM_INIT()

        Dim Tls_Enable() As Boolean = {True, True, True, True, True}
        Dim Tls_Visible() As Boolean = {True, False, True, False, False}
        Dim Tls_Name() As String = {"입력(F5)", "조회(F6)", "변경(F7)", "삭제(F8)", ""}
        Call M_L_CTRL.TLS_SET(tlsMain, Tls_Enable, Tls_Visible, Tls_Name)

        Call M_SPREAD.SPR_SET(vS1, 3, 0, 1, OperationMode.RowMode, False, True, False, False)

        Call grpCondHide(vS1)
        grpCond.Visible = False
        vS1.TabStripInsertTab = False
    End Sub
    ''' <summary>
    ''' Fills the year-month combo and the work-type combo that every search reads.
    ''' </summary>
    Private Sub DATA_INIT()

        ' [STEP 01] COMBOBOX 에 년월 입력하기
        Call M_L_APP.JDATE_SET() '년도 가져오기
        Dim YY As Integer
        ' The first four characters of the server date string are taken as the year; below,
        ' characters 5 and 6 are taken as the month.
        YY = CInt(Mid(SQLServer_Date(), 1, 4))
        Dim XX As Integer, MM As Integer

        ' Adds every month from 2013-01 through December of the server year. With server year Y
        ' that is 12 × (Y − 2012) items, so the remaining months of the current year are listed
        ' too.
        For XX = 2013 To YY
            For MM = 1 To 12
                objYEAR.cboText.Items.Add(XX & "-" & Format(MM, "00"))
            Next MM
        Next XX

        ' Defaults to the server's current month in the same yyyy-MM form as the items, for
        ' example "Y-03" when the server string starts with year Y and month 03.
        objYEAR.cboText.Text = Mid(SQLServer_Date(), 1, 4) & "-" & Mid(SQLServer_Date(), 5, 2)
        ' Three fixed choices built by a constant UNION query: an empty code and the codes '1' and
        ' '2'. DATA_SEARCH01 passes the selected code straight to the procedure, so the first
        ' choice sends an empty string.
        SQL = "SELECT  '' AS KCODE, '전체' AS KNAME UNION" & vbCrLf
        SQL &= "SELECT '1' AS kcode, '본작업' AS kname UNION " & vbCrLf
        SQL &= "SELECT '2' AS kcode, '샘플' AS kname  "
        DS01 = SqlDS(SQL, cn)
        ' Column 1 is shown to the user and column 0 becomes SelectedValue.
        OBJPSEL.DataSource = DS01.Tables(0)
        OBJPSEL.DisplayMember = DS01.Tables(0).Columns(1).ToString
        OBJPSEL.ValueMember = DS01.Tables(0).Columns(0).ToString
    End Sub
    

#Region "Macro Button Click"
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call DATA_SEARCH01()
    End Sub
#End Region
    ''' <summary>
    ''' Opens the bank-balance dialog in insert mode for the chosen year-month text, modally, then
    ''' disposes it. The grid is not searched again afterwards. The production, depreciation and
    ''' claim buttons below follow the same pattern.
    ''' </summary>
    Private Sub OBJ_BANK_BALANCEClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJ_BANK_BALANCE.Click
        Dim xPipe As New C_Pipe(1)
        Dim ff As New I_BANK_ACCOUNT_BALANCE(B_ISUD0._JOB.insert, xPipe, objYEAR.cboText.Text)
        ff.ShowDialog(Me)
        ff.Dispose()
    End Sub
    Private Sub OBJPRODEClick(ByVal sender As Object, ByVal e As EventArgs) Handles OBJPROD.Click
        Dim xPipe As New C_Pipe(1)
        Dim ff As New I_PROFIT_LOSS_PROD(B_ISUD0._JOB.insert, xPipe, objYEAR.cboText.Text)
        ff.ShowDialog(Me)
        ff.Dispose()
    End Sub
    Private Sub INSERT_DEPRECIATIONClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INSERT_DEPRECIATION.Click
        Dim xPipe As New C_Pipe(1)
        Dim ff As New I_DEPRECIATION(B_ISUD0._JOB.insert, xPipe, objYEAR.cboText.Text)
        ff.ShowDialog(Me)
        ff.Dispose()
    End Sub
    ''' <summary>
    ''' Runs the sales closing for the chosen month after a yes/no confirmation.
    ''' </summary>
    Private Sub SALES_MAGAM_CLICK(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SALES_MAGAM.Click

        ' First day of the chosen month: the first six characters (year and month) of the date
        ' string built from the combo text, plus "01".
        Dim XSTRDATE As String = Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6) & "01"
        ' Last day of that month: one month after the first day, minus one day. For February of a
        ' leap year this gives the 29th. For December it first moves into January of the next year
        ' and then steps back to the 31st.
        Dim XENDDATE As String = DATE2STR(DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, STR2DATE(Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6) & "01", ""))))
        Try
            If MsgBoxEx("매출 마감을 실행하시겠습니까?", MsgBoxStyle.YesNo, "SALES_MAGAM", Nothing, Nothing, "", "", "") = M_CTR._MSG_RESULT.Yes Then
                ' Two calls to the same report procedure over the same date range. They differ in
                ' a few flag arguments and in the mode text (TOTAL versus NOTIPGUMFAIL). The
                ' returned data sets are not kept, and the second call runs only if the first did
                ' not throw.
                PrcDS("USP_PRT_ORDER_REPORT_2024_VER2", cn, "3", "1", "1", "0", "3", "3", "", "", "", "", "", "", "", "", "", "", XSTRDATE, XENDDATE, "SB", "ALL", "", "", "1", "", "", "", "2", "업무", "", "5", "6", "1", "1", "1", "1", "1", "1", "1", "2", "0", "TOTAL", "1", "", "2", "", "1", "2", "1", "", "2")
                PrcDS("USP_PRT_ORDER_REPORT_2024_VER2", cn, "3", "1", "1", "0", "3", "3", "", "", "", "", "", "", "", "", "", "", XSTRDATE, XENDDATE, "SB", "ALL", "", "", "0", "", "", "", "2", "업무", "", "5", "6", "1", "1", "1", "1", "1", "1", "1", "2", "0", "NOTIPGUMFAIL", "2", "", "2", "", "2", "2", "1", "", "2")
                MsgBoxEx("완료되었습니다.", MsgBoxStyle.OkOnly, Nothing, Nothing, Nothing, "", "", "")
            End If
        Catch ex As Exception
            ' A failure in the date parsing, the dialog or either procedure call is logged, and
            ' the method ends without the completion message.
            MsgLogBox(ex)
            Exit Sub
        End Try

    End Sub
    Private Sub INSERT_CLAIM(ByVal sender As Object, ByVal e As EventArgs) Handles CLAIM.Click
        Dim Xpipe As New C_Pipe(1)
        Dim ff As New I_CLAIM(B_ISUD0._JOB.insert, Xpipe, objYEAR.cboText.Text)
        ff.ShowDialog(Me)
        ff.Dispose()
    End Sub
#Region "VS1 EVENTS"
    ''' <summary>
    ''' A right-click moves the active cell to the clicked cell before the menu opens. That way
    ''' tlbMain_Click, which reads the active row, acts on the row the user clicked.
    ''' </summary>
    Private Sub vS_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles vS1.CellClick
        Dim XROW As Integer = e.Row
        Dim XCOL As Integer = e.Column

        If sender.Equals(vS1) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then

                vS1.ActiveSheet.SetActiveCell(XROW, XCOL, True)
                ' Menu items are cmsMenu_Name plus the search, insert and update suffixes;
                ' cmsMenu_Click compares against these exact texts.
                Call CMS_SET(cmsMain, vS1, cmsMenu_Name + My.rs.Txt.rsT_SEARCH, cmsMenu_Name + My.rs.Txt.rsT_INSERT, cmsMenu_Name + My.rs.Txt.rsT_UPDATE)
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides every optional panel and button and clears Panel2's inputs, then shows only what the
    ''' new sheet uses and points the shared search state at it. A sheet index outside 0 to 2 leaves
    ''' everything hidden and keeps the previous XPROCEDURE and XSHEETINDEX.
    ''' </summary>
    Private Sub vs_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged

        Panel1.Visible = False
        Panel2.Visible = False
        objYEAR.Visible = False
        Panel_PSEL.Visible = False
        OBJ_BANK_BALANCE.Visible = False
        INSERT_DEPRECIATION.Visible = False
        Call CTR_CLEAR(Panel2)
        ' Sheet 0's grid was configured in FORM_INIT, so it is not configured again here.
        If vS1.ActiveSheetIndex = 0 Then
            XPROCEDURE = "USP_PROFIT_LOSS_MANAGEMENT_YJ_VER2"
            XSHEETINDEX = 0
            cmsMenu_Name = My.rs.Name.rsL_PROFIT_LOSS
            Panel1.Visible = True
            Panel2.Visible = True
            objYEAR.Visible = True
            Panel_PSEL.Visible = True
            OBJ_BANK_BALANCE.Visible = True
            INSERT_DEPRECIATION.Visible = True
        ElseIf vS1.ActiveSheetIndex = 1 Then
            ' Reconfigured on every visit to sheet 1, unlike sheet 2 below.
            Call M_SPREAD.SPR_SET(vS1, 5, 0, 1, OperationMode.RowMode, False, True, False, False)
            XPROCEDURE = "USP_PROFIT_LOSS_MANAGEMENT_YJ_VER2"
            XSHEETINDEX = 1
            cmsMenu_Name = My.rs.Name.rsl_SALES
            Panel1.Visible = True
            Panel2.Visible = False
            objYEAR.Visible = True
            Panel_PSEL.Visible = True
            OBJ_BANK_BALANCE.Visible = True
            INSERT_DEPRECIATION.Visible = True
        ElseIf vS1.ActiveSheetIndex = 2 Then
            ' count is 1 only on the first visit, because it grows by one on each visit to this
            ' sheet. So this SPR_SET call runs once per form instance.
            If count = 1 Then
                Call M_SPREAD.SPR_SET(vS1, 2, 0, 1, OperationMode.RowMode, False, True, False, False)

            End If

            ' Sheet 2 uses its own procedure, and the work-type selector and the bank-balance and
            ' depreciation buttons stay hidden. DATA_SEARCH01 passes this procedure only the
            ' year-month.
            XPROCEDURE = "USP_PROFIT_LOSS_MANAGEMENT_NON_BUSINESS_YJ_VER1"
            XSHEETINDEX = 2
            cmsMenu_Name = My.rs.Name.rsi_PROFIT_LOSS_NON_BUSINESS
            Panel1.Visible = True
            Panel2.Visible = False
            objYEAR.Visible = True
            count = count + 1
        End If
    End Sub
    ''' <summary>
    ''' Runs when the grid gains focus on a row whose first column holds a value. The array is
    ''' passed in the argument position FORM_INIT uses for visibility, so the toolbar gets the same
    ''' pattern it had at start-up.
    ''' </summary>
    Private Sub vS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.GotFocus
        Dim bRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        If bRow >= 0 And getData(vS1, colVS2.JDATE, bRow) <> "" Then
            Dim Tls_Enable() As Boolean = {True, False, True, False, False}
            Call M_L_CTRL.TLS_SET(tlsMain, Nothing, Tls_Enable, Nothing)

        End If
    End Sub
    ''' <summary>
    ''' Applies the same toolbar pattern whenever the grid loses focus, with no row check.
    ''' </summary>
    Private Sub vS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.LostFocus
        Dim Tls_Enable() As Boolean = {True, False, True, False, False}
        Call M_L_CTRL.TLS_SET(tlsMain, Nothing, Tls_Enable, Nothing)
    End Sub
#End Region

#Region "OBJECT EVETS"
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub obj_textTextKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
#End Region


#Region "DATA SEARCH"
    ''' <summary>
    ''' Rebuilds the active sheet from XPROCEDURE for the chosen year-month. Returns True when rows
    ''' were written. An empty result shows a message and returns the default False; an exception
    ''' makes the grid visible, logs the error and returns False.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Dim bRow As DataRow
        Dim bRowCNT As Integer
        ' Running totals indexed by column minus 3. The 27 slots (0 to 26) fit the largest colVS1
        ' amount column, PROFIT_LOSS_3 = 29. A new array on each call starts every total at zero.
        Dim The_Sum(26) As Double

        Try
            bRowCNT = 0
            '// 초기화 
            Call M_SPREAD.SPR_CLEAR(vS1, 0, 1, 1)
            vS1.Visible = False

            '자료 SELECT
            If XSHEETINDEX = 0 Then
                ' Passes the six-character year-month and the selected work-type code. Sheets 0
                ' and 1 share XPROCEDURE and differ only in the last argument: '0' here, '1'
                ' below.
                DS01 = PrcDS(XPROCEDURE, cn, Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6), OBJPSEL.SelectedValue.ToString, "", "0")
            ElseIf XSHEETINDEX = 1 Then
                DS01 = PrcDS(XPROCEDURE, cn, Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6), OBJPSEL.SelectedValue.ToString, "", "1")
            ElseIf XSHEETINDEX = 2 Then
                DS01 = PrcDS(XPROCEDURE, cn, Mid(DATE2STR(CDate(objYEAR.cboText.Text)), 1, 6))
            End If
            ' The grid was hidden above, so it is made visible again before leaving with nothing
            ' written.
            If DS01.Tables(0).Rows.Count = 0 Then
                vS1.Visible = True
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", MsgBoxStyle.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                Exit Function
            End If

            Dsu01 = DS01.Tables(0).Rows.Count
            ' The progress bar is set up only for more than 10000 rows, but PRG_VALUE is called
            ' for every row below in all cases.
            If Dsu01 > 10000 Then Call PRG_SET(prg, Me, Dsu01)

            '// 화면에 출력
            Call M_SPREAD.SPR_CLEAR(vS1, 0, Dsu01, Dsu01)
            vS1.Visible = False
            bRowCNT = 0
            ' Sheet 0 keeps row 0 for totals, so the k-th result row goes to grid row k and
            ' RowCount stays one above it. Three result rows fill rows 1 to 3 with RowCount 4.
            If XSHEETINDEX = 0 Then
                For Each bRow In DS01.Tables(0).Rows
                    Call PRG_VALUE(prg, bRowCNT + 1)
                    bRowCNT = bRowCNT + 1
                    vS1.ActiveSheet.RowCount = bRowCNT + 1

                    setData(vS1, colVS1.JDATE, bRowCNT, bRow("JDATE"), "", False)
                    setData(vS1, colVS1.PSEL, bRowCNT, bRow("PSEL_NAME"), "", False)
                    ' The PSEL and POTCD cells show the name through setData and carry the code
                    ' through setCell. tlbMain_Click reads the codes back with getCell, so both
                    ' calls are needed.
                    setCell(vS1, colVS1.PSEL, bRowCNT, bRow("PSEL"), "")
                    setData(vS1, colVS1.POTCD, bRowCNT, bRow("POTCD_NAME"), "", False)
                    setCell(vS1, colVS1.POTCD, bRowCNT, bRow("POTCD"), "")
                    ' Amounts go through CDbl, so a DBNull amount throws. The search then ends in
                    ' the Catch with the rows written so far.
                    setData(vS1, colVS1.SALES_AMT, bRowCNT, CDbl(bRow("SALES_AMT")), "", False)
                    setData(vS1, colVS1.SALES_UNPAID_AMT, bRowCNT, CDbl(bRow("SALES_UNPAID_AMT")), "", False)
                    setData(vS1, colVS1.SALES_IWOL_AMT, bRowCNT, CDbl(bRow("SALES_IWOL_AMT")), "", False)
                    setData(vS1, colVS1.SALES_TOTAL_AMT, bRowCNT, CDbl(bRow("SALES_TOTAL_AMT")), "", False)

                    setData(vS1, colVS1.BUY_AMT, bRowCNT, CDbl(bRow("BUY_AMT")), "", False)
                    setData(vS1, colVS1.BUY_SALARY_AMT, bRowCNT, CDbl(bRow("BUY_SALARY_AMT")), "", False)
                    setData(vS1, colVS1.BUY_RENTAL_AMT, bRowCNT, CDbl(bRow("BUY_RENTAL_AMT")), "", False)
                    setData(vS1, colVS1.BUY_MAINTENANCE_AMT, bRowCNT, CDbl(bRow("BUY_MAINTENANCE_AMT")), "", False)
                    setData(vS1, colVS1.BUY_MATERIALS_AMT, bRowCNT, CDbl(bRow("BUY_MATERIALS_AMT")), "", False)
                    setData(vS1, colVS1.BUY_ETC_AMT, bRowCNT, CDbl(bRow("BUY_ETC_AMT")), "", False)
                    setData(vS1, colVS1.BUY_TOTAL_AMT, bRowCNT, CDbl(bRow("BUY_TOTAL_AMT")), "", False)


                    setData(vS1, colVS1.STOCK_INDECREASE_AMT, bRowCNT, CDbl(bRow("STOCK_INDECREASE_AMT")), "", False)
                    setData(vS1, colVS1.PROFIT_LOSS_1, bRowCNT, CDbl(bRow("PROFIT_LOSS_1")), "", False)

                    setData(vS1, colVS1.INDIRECT_SALARY_AMT, bRowCNT, CDbl(bRow("INDIRECT_SALARY_AMT")), "", False)
                    setData(vS1, colVS1.INDIRECT_RENTAL_AMT, bRowCNT, CDbl(bRow("INDIRECT_RENTAL_AMT")), "", False)
                    setData(vS1, colVS1.INDIRECT_MAINTENANCE_AMT, bRowCNT, CDbl(bRow("INDIRECT_MAINTENANCE_AMT")), "", False)
                    setData(vS1, colVS1.INDIRECT_MATERIALS_AMT, bRowCNT, CDbl(bRow("INDIRECT_MATERIALS_AMT")), "", False)
                    setData(vS1, colVS1.INDIRECT_ETC_AMT, bRowCNT, CDbl(bRow("INDIRECT_ETC_AMT")), "", False)
                    setData(vS1, colVS1.INDIRECT_TOTAL_AMT, bRowCNT, CDbl(bRow("INDIRECT_TOTAL_AMT")), "", False)
                    setData(vS1, colVS1.PROFIT_LOSS_2, bRowCNT, CDbl(bRow("PROFIT_LOSS_2")), "", False)

                    setData(vS1, colVS1.SUPPORT_SALARY_AMT, bRowCNT, CDbl(bRow("SUPPORT_SALARY_AMT")), "", False)
                    setData(vS1, colVS1.SUPPORT_RENTAL_AMT, bRowCNT, CDbl(bRow("SUPPORT_RENTAL_AMT")), "", False)
                    setData(vS1, colVS1.SUPPORT_MAINTENANCE_AMT, bRowCNT, CDbl(bRow("SUPPORT_MAINTENANCE_AMT")), "", False)
                    setData(vS1, colVS1.SUPPORT_MATERIALS_AMT, bRowCNT, CDbl(bRow("SUPPORT_MATERIALS_AMT")), "", False)
                    setData(vS1, colVS1.SUPPORT_ETC_AMT, bRowCNT, CDbl(bRow("SUPPORT_ETC_AMT")), "", False)
                    setData(vS1, colVS1.SUPPORT_TOTAL_AMT, bRowCNT, CDbl(bRow("SUPPORT_TOTAL_AMT")), "", False)
                    setData(vS1, colVS1.PROFIT_LOSS_3, bRowCNT, CDbl(bRow("PROFIT_LOSS_3")), "", False)

                    ' Each amount is added to its column's slot. For example, SALES_AMT (column 3)
                    ' goes to slot 0 and PROFIT_LOSS_3 (column 29) to slot 26.
                    The_Sum(colVS1.SALES_AMT - 3) = The_Sum(colVS1.SALES_AMT - 3) + CDbl(bRow("SALES_AMT"))
                    The_Sum(colVS1.SALES_UNPAID_AMT - 3) = The_Sum(colVS1.SALES_UNPAID_AMT - 3) + CDbl(bRow("SALES_UNPAID_AMT"))
                    The_Sum(colVS1.SALES_IWOL_AMT - 3) = The_Sum(colVS1.SALES_IWOL_AMT - 3) + CDbl(bRow("SALES_IWOL_AMT"))
                    The_Sum(colVS1.SALES_TOTAL_AMT - 3) = The_Sum(colVS1.SALES_TOTAL_AMT - 3) + CDbl(bRow("SALES_TOTAL_AMT"))

                    The_Sum(colVS1.BUY_AMT - 3) = The_Sum(colVS1.BUY_AMT - 3) + CDbl(bRow("BUY_AMT"))
                    The_Sum(colVS1.BUY_SALARY_AMT - 3) = The_Sum(colVS1.BUY_SALARY_AMT - 3) + CDbl(bRow("BUY_SALARY_AMT"))
                    The_Sum(colVS1.BUY_RENTAL_AMT - 3) = The_Sum(colVS1.BUY_RENTAL_AMT - 3) + CDbl(bRow("BUY_RENTAL_AMT"))
                    The_Sum(colVS1.BUY_MAINTENANCE_AMT - 3) = The_Sum(colVS1.BUY_MAINTENANCE_AMT - 3) + CDbl(bRow("BUY_MAINTENANCE_AMT"))
                    The_Sum(colVS1.BUY_MATERIALS_AMT - 3) = The_Sum(colVS1.BUY_MATERIALS_AMT - 3) + CDbl(bRow("BUY_MATERIALS_AMT"))
                    The_Sum(colVS1.BUY_ETC_AMT - 3) = The_Sum(colVS1.BUY_ETC_AMT - 3) + CDbl(bRow("BUY_ETC_AMT"))
                    The_Sum(colVS1.BUY_TOTAL_AMT - 3) = The_Sum(colVS1.BUY_TOTAL_AMT - 3) + CDbl(bRow("BUY_TOTAL_AMT"))


                    The_Sum(colVS1.STOCK_INDECREASE_AMT - 3) = The_Sum(colVS1.STOCK_INDECREASE_AMT - 3) + CDbl(bRow("STOCK_INDECREASE_AMT"))
                    The_Sum(colVS1.PROFIT_LOSS_1 - 3) = The_Sum(colVS1.PROFIT_LOSS_1 - 3) + CDbl(bRow("PROFIT_LOSS_1"))

                    The_Sum(colVS1.INDIRECT_SALARY_AMT - 3) = The_Sum(colVS1.INDIRECT_SALARY_AMT - 3) + CDbl(bRow("INDIRECT_SALARY_AMT"))
                    The_Sum(colVS1.INDIRECT_RENTAL_AMT - 3) = The_Sum(colVS1.INDIRECT_RENTAL_AMT - 3) + CDbl(bRow("INDIRECT_RENTAL_AMT"))
                    The_Sum(colVS1.INDIRECT_MAINTENANCE_AMT - 3) = The_Sum(colVS1.INDIRECT_MAINTENANCE_AMT - 3) + CDbl(bRow("INDIRECT_MAINTENANCE_AMT"))
                    The_Sum(colVS1.INDIRECT_MATERIALS_AMT - 3) = The_Sum(colVS1.INDIRECT_MATERIALS_AMT - 3) + CDbl(bRow("INDIRECT_MATERIALS_AMT"))
                    The_Sum(colVS1.INDIRECT_ETC_AMT - 3) = The_Sum(colVS1.INDIRECT_ETC_AMT - 3) + CDbl(bRow("INDIRECT_ETC_AMT"))
                    The_Sum(colVS1.INDIRECT_TOTAL_AMT - 3) = The_Sum(colVS1.INDIRECT_TOTAL_AMT - 3) + CDbl(bRow("INDIRECT_TOTAL_AMT"))
                    The_Sum(colVS1.PROFIT_LOSS_2 - 3) = The_Sum(colVS1.PROFIT_LOSS_2 - 3) + CDbl(bRow("PROFIT_LOSS_2"))

                    The_Sum(colVS1.SUPPORT_SALARY_AMT - 3) = The_Sum(colVS1.SUPPORT_SALARY_AMT - 3) + CDbl(bRow("SUPPORT_SALARY_AMT"))
                    The_Sum(colVS1.SUPPORT_RENTAL_AMT - 3) = The_Sum(colVS1.SUPPORT_RENTAL_AMT - 3) + CDbl(bRow("SUPPORT_RENTAL_AMT"))
                    The_Sum(colVS1.SUPPORT_MAINTENANCE_AMT - 3) = The_Sum(colVS1.SUPPORT_MAINTENANCE_AMT - 3) + CDbl(bRow("SUPPORT_MAINTENANCE_AMT"))
                    The_Sum(colVS1.SUPPORT_MATERIALS_AMT - 3) = The_Sum(colVS1.SUPPORT_MATERIALS_AMT - 3) + CDbl(bRow("SUPPORT_MATERIALS_AMT"))
                    The_Sum(colVS1.SUPPORT_ETC_AMT - 3) = The_Sum(colVS1.SUPPORT_ETC_AMT - 3) + CDbl(bRow("SUPPORT_ETC_AMT"))
                    The_Sum(colVS1.SUPPORT_TOTAL_AMT - 3) = The_Sum(colVS1.SUPPORT_TOTAL_AMT - 3) + CDbl(bRow("SUPPORT_TOTAL_AMT"))
                    The_Sum(colVS1.PROFIT_LOSS_3 - 3) = The_Sum(colVS1.PROFIT_LOSS_3 - 3) + CDbl(bRow("PROFIT_LOSS_3"))

                Next
                ' Row 0 becomes the totals row. Its first two columns are merged for the label,
                ' the whole row gets the total colour, and each amount column receives the sum
                ' from slot column − 3. The POTCD column (column 2) stays empty on this row.
                vS1.ActiveSheet.Models.Span.Add(0, 0, 1, 2)
                vS1.ActiveSheet.Cells(0, 0, 0, vS1.ActiveSheet.ColumnCount - 1).BackColor = cTTOT
                setData(vS1, colVS1.JDATE, 0, "합 계 ", "", False)

                setData(vS1, colVS1.SALES_AMT, 0, The_Sum(colVS1.SALES_AMT - 3), "", False)
                setData(vS1, colVS1.SALES_UNPAID_AMT, 0, The_Sum(colVS1.SALES_UNPAID_AMT - 3), "", False)
                setData(vS1, colVS1.SALES_IWOL_AMT, 0, The_Sum(colVS1.SALES_IWOL_AMT - 3), "", False)
                setData(vS1, colVS1.SALES_TOTAL_AMT, 0, The_Sum(colVS1.SALES_TOTAL_AMT - 3), "", False)

                setData(vS1, colVS1.BUY_AMT, 0, The_Sum(colVS1.BUY_AMT - 3), "", False)
                setData(vS1, colVS1.BUY_SALARY_AMT, 0, The_Sum(colVS1.BUY_SALARY_AMT - 3), "", False)
                setData(vS1, colVS1.BUY_RENTAL_AMT, 0, The_Sum(colVS1.BUY_RENTAL_AMT - 3), "", False)
                setData(vS1, colVS1.BUY_MAINTENANCE_AMT, 0, The_Sum(colVS1.BUY_MAINTENANCE_AMT - 3), "", False)
                setData(vS1, colVS1.BUY_MATERIALS_AMT, 0, The_Sum(colVS1.BUY_MATERIALS_AMT - 3), "", False)
                setData(vS1, colVS1.BUY_ETC_AMT, 0, The_Sum(colVS1.BUY_ETC_AMT - 3), "", False)
                setData(vS1, colVS1.BUY_TOTAL_AMT, 0, The_Sum(colVS1.BUY_TOTAL_AMT - 3), "", False)

                setData(vS1, colVS1.STOCK_INDECREASE_AMT, 0, The_Sum(colVS1.STOCK_INDECREASE_AMT - 3), "", False)
                setData(vS1, colVS1.PROFIT_LOSS_1, 0, The_Sum(colVS1.PROFIT_LOSS_1 - 3), "", False)

                setData(vS1, colVS1.INDIRECT_SALARY_AMT, 0, The_Sum(colVS1.INDIRECT_SALARY_AMT - 3), "", False)
                setData(vS1, colVS1.INDIRECT_RENTAL_AMT, 0, The_Sum(colVS1.INDIRECT_RENTAL_AMT - 3), "", False)
                setData(vS1, colVS1.INDIRECT_MAINTENANCE_AMT, 0, The_Sum(colVS1.INDIRECT_MAINTENANCE_AMT - 3), "", False)
                setData(vS1, colVS1.INDIRECT_MATERIALS_AMT, 0, The_Sum(colVS1.INDIRECT_MATERIALS_AMT - 3), "", False)
                setData(vS1, colVS1.INDIRECT_ETC_AMT, 0, The_Sum(colVS1.INDIRECT_ETC_AMT - 3), "", False)
                setData(vS1, colVS1.INDIRECT_TOTAL_AMT, 0, The_Sum(colVS1.INDIRECT_TOTAL_AMT - 3), "", False)
                setData(vS1, colVS1.PROFIT_LOSS_2, 0, The_Sum(colVS1.PROFIT_LOSS_2 - 3), "", False)

                setData(vS1, colVS1.SUPPORT_SALARY_AMT, 0, The_Sum(colVS1.SUPPORT_SALARY_AMT - 3), "", False)
                setData(vS1, colVS1.SUPPORT_RENTAL_AMT, 0, The_Sum(colVS1.SUPPORT_RENTAL_AMT - 3), "", False)
                setData(vS1, colVS1.SUPPORT_MAINTENANCE_AMT, 0, The_Sum(colVS1.SUPPORT_MAINTENANCE_AMT - 3), "", False)
                setData(vS1, colVS1.SUPPORT_MATERIALS_AMT, 0, The_Sum(colVS1.SUPPORT_MATERIALS_AMT - 3), "", False)
                setData(vS1, colVS1.SUPPORT_ETC_AMT, 0, The_Sum(colVS1.SUPPORT_ETC_AMT - 3), "", False)
                setData(vS1, colVS1.SUPPORT_TOTAL_AMT, 0, The_Sum(colVS1.SUPPORT_TOTAL_AMT - 3), "", False)
                setData(vS1, colVS1.PROFIT_LOSS_3, 0, The_Sum(colVS1.PROFIT_LOSS_3 - 3), "", False)
            ElseIf XSHEETINDEX = 1 Then
                ' Sheet 1 uses the same layout as sheet 0 with the colVS2 columns, and its totals
                ' use slots 0 to 13 of the same array.
                For Each bRow In DS01.Tables(0).Rows
                    Call PRG_VALUE(prg, bRowCNT + 1)
                    bRowCNT = bRowCNT + 1
                    vS1.ActiveSheet.RowCount = bRowCNT + 1

                    setData(vS1, colVS2.JDATE, bRowCNT, bRow("JDATE"), "", False)
                    setData(vS1, colVS2.PSEL, bRowCNT, bRow("PSEL_NAME"), "", False)
                    setCell(vS1, colVS2.PSEL, bRowCNT, bRow("PSEL"), "")
                    setData(vS1, colVS2.POTCD, bRowCNT, bRow("POTCD_NAME"), "", False)
                    setCell(vS1, colVS2.POTCD, bRowCNT, bRow("POTCD"), "")

                    setData(vS1, colVS2.SALES_ORDER_AMT, bRowCNT, CDbl(bRow("SALES_ORDER_AMT")), "", False)
                    setData(vS1, colVS2.SALES_NEED_AMT, bRowCNT, CDbl(bRow("SALES_NEED_AMT")), "", False)
                    setData(vS1, colVS2.SALES_INPUT_AMT, bRowCNT, CDbl(bRow("SALES_INPUT_AMT")), "", False)
                    setData(vS1, colVS2.SALES_PROD_AMT, bRowCNT, CDbl(bRow("SALES_PROD_AMT")), "", False)
                    setData(vS1, colVS2.SALES_OUTPUT_AMT, bRowCNT, CDbl(bRow("SALES_OUTPUT_AMT")), "", False)
                    setData(vS1, colVS2.SALES_ACCOUNT_AMT, bRowCNT, CDbl(bRow("SALES_ACCOUNT_AMT")), "", False)

                    setData(vS1, colVS2.SALES_DEFERRAL_AMT, bRowCNT, CDbl(bRow("SALES_DEFERRAL_AMT")), "", False)
                    setData(vS1, colVS2.SALES_ACCOUNT_TOTAL_AMT, bRowCNT, CDbl(bRow("SALES_ACCOUNT_TOTAL_AMT")), "", False)

                    setData(vS1, colVS2.SALES_PAYMENT_AMT, bRowCNT, CDbl(bRow("SALES_PAYMENT_AMT")), "", False)
                    setData(vS1, colVS2.SALES_PAYMENT_MI_AMT, bRowCNT, CDbl(bRow("SALES_PAYMENT_MI_AMT")), "", False)
                    setData(vS1, colVS2.SALES_NOMAL_MI_AMT, bRowCNT, CDbl(bRow("SALES_NOMAL_MI_AMT")), "", False)

                    setData(vS1, colVS2.SALES_MONTH_MI_AMT, bRowCNT, CDbl(bRow("SALES_MONTH_MI_AMT")), "", False)
                    setData(vS1, colVS2.SALES_LONG_TERM_MI_AMT, bRowCNT, CDbl(bRow("SALES_LONG_TERM_MI_AMT")), "", False)
                    setData(vS1, colVS2.SALES_WORST_MI_AMT, bRowCNT, CDbl(bRow("SALES_WORST_MI_AMT")), "", False)

                    The_Sum(colVS2.SALES_ORDER_AMT - 3) = The_Sum(colVS2.SALES_ORDER_AMT - 3) + CDbl(bRow("SALES_ORDER_AMT"))
                    The_Sum(colVS2.SALES_NEED_AMT - 3) = The_Sum(colVS2.SALES_NEED_AMT - 3) + CDbl(bRow("SALES_NEED_AMT"))
                    The_Sum(colVS2.SALES_INPUT_AMT - 3) = The_Sum(colVS2.SALES_INPUT_AMT - 3) + CDbl(bRow("SALES_INPUT_AMT"))
                    The_Sum(colVS2.SALES_PROD_AMT - 3) = The_Sum(colVS2.SALES_PROD_AMT - 3) + CDbl(bRow("SALES_PROD_AMT"))
                    The_Sum(colVS2.SALES_OUTPUT_AMT - 3) = The_Sum(colVS2.SALES_OUTPUT_AMT - 3) + CDbl(bRow("SALES_OUTPUT_AMT"))
                    The_Sum(colVS2.SALES_ACCOUNT_AMT - 3) = The_Sum(colVS2.SALES_ACCOUNT_AMT - 3) + CDbl(bRow("SALES_ACCOUNT_AMT"))

                    The_Sum(colVS2.SALES_DEFERRAL_AMT - 3) = The_Sum(colVS2.SALES_DEFERRAL_AMT - 3) + CDbl(bRow("SALES_DEFERRAL_AMT"))
                    The_Sum(colVS2.SALES_ACCOUNT_TOTAL_AMT - 3) = The_Sum(colVS2.SALES_ACCOUNT_TOTAL_AMT - 3) + CDbl(bRow("SALES_ACCOUNT_TOTAL_AMT"))

                    The_Sum(colVS2.SALES_PAYMENT_AMT - 3) = The_Sum(colVS2.SALES_PAYMENT_AMT - 3) + CDbl(bRow("SALES_PAYMENT_AMT"))
                    The_Sum(colVS2.SALES_PAYMENT_MI_AMT - 3) = The_Sum(colVS2.SALES_PAYMENT_MI_AMT - 3) + CDbl(bRow("SALES_PAYMENT_MI_AMT"))
                    The_Sum(colVS2.SALES_NOMAL_MI_AMT - 3) = The_Sum(colVS2.SALES_NOMAL_MI_AMT - 3) + CDbl(bRow("SALES_NOMAL_MI_AMT"))

                    The_Sum(colVS2.SALES_MONTH_MI_AMT - 3) = The_Sum(colVS2.SALES_MONTH_MI_AMT - 3) + CDbl(bRow("SALES_MONTH_MI_AMT"))
                    The_Sum(colVS2.SALES_LONG_TERM_MI_AMT - 3) = The_Sum(colVS2.SALES_LONG_TERM_MI_AMT - 3) + CDbl(bRow("SALES_LONG_TERM_MI_AMT"))
                    The_Sum(colVS2.SALES_WORST_MI_AMT - 3) = The_Sum(colVS2.SALES_WORST_MI_AMT - 3) + CDbl(bRow("SALES_WORST_MI_AMT"))

                Next
                vS1.ActiveSheet.Models.Span.Add(0, 0, 1, 2)
                vS1.ActiveSheet.Cells(0, 0, 0, vS1.ActiveSheet.ColumnCount - 1).BackColor = cTTOT
                ' colVS1.JDATE is column 0, the same as colVS2.JDATE, so the label lands in sheet
                ' 1's date column.
                setData(vS1, colVS1.JDATE, 0, "합 계 ", "", False)

                setData(vS1, colVS2.SALES_ORDER_AMT, 0, The_Sum(colVS2.SALES_ORDER_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_NEED_AMT, 0, The_Sum(colVS2.SALES_NEED_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_INPUT_AMT, 0, The_Sum(colVS2.SALES_INPUT_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_OUTPUT_AMT, 0, The_Sum(colVS2.SALES_OUTPUT_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_PROD_AMT, 0, The_Sum(colVS2.SALES_PROD_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_ACCOUNT_AMT, 0, The_Sum(colVS2.SALES_ACCOUNT_AMT - 3), "", False)

                setData(vS1, colVS2.SALES_DEFERRAL_AMT, 0, The_Sum(colVS2.SALES_DEFERRAL_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_ACCOUNT_TOTAL_AMT, 0, The_Sum(colVS2.SALES_ACCOUNT_TOTAL_AMT - 3), "", False)

                setData(vS1, colVS2.SALES_PAYMENT_AMT, 0, The_Sum(colVS2.SALES_PAYMENT_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_PAYMENT_MI_AMT, 0, The_Sum(colVS2.SALES_PAYMENT_MI_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_NOMAL_MI_AMT, 0, The_Sum(colVS2.SALES_NOMAL_MI_AMT - 3), "", False)

                setData(vS1, colVS2.SALES_MONTH_MI_AMT, 0, The_Sum(colVS2.SALES_MONTH_MI_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_LONG_TERM_MI_AMT, 0, The_Sum(colVS2.SALES_LONG_TERM_MI_AMT - 3), "", False)
                setData(vS1, colVS2.SALES_WORST_MI_AMT, 0, The_Sum(colVS2.SALES_WORST_MI_AMT - 3), "", False)

            ElseIf XSHEETINDEX = 2 Then
                ' Sheet 2 has no totals row. The k-th result row goes to grid row k − 1, RowCount
                ' equals k, and nothing is added to The_Sum.
                For Each bRow In DS01.Tables(0).Rows
                    Call PRG_VALUE(prg, bRowCNT + 1)
                    bRowCNT = bRowCNT + 1
                    vS1.ActiveSheet.RowCount = bRowCNT
                    setData(vS1, colVS3.JDATE, bRowCNT - 1, bRow("JDATE"), "", False)
                    setData(vS1, colVS3.SALES_OUTPUT_AMT, bRowCNT - 1, CDbl(bRow("SALES_OUTPUT_AMT")), "", False)
                    setData(vS1, colVS3.SALES_ACCOUNT_AMT, bRowCNT - 1, CDbl(bRow("SALES_ACCOUNT_AMT")), "", False)

                    setData(vS1, colVS3.SALES_DEFERRAL_AMT, bRowCNT - 1, CDbl(bRow("SALES_DEFERRAL_AMT")), "", False)
                    setData(vS1, colVS3.SALES_ACCOUNT_TOTAL_AMT, bRowCNT - 1, CDbl(bRow("SALES_ACCOUNT_TOTAL_AMT")), "", False)

                    setData(vS1, colVS3.SALES_PAYMENT_AMT, bRowCNT - 1, CDbl(bRow("SALES_PAYMENT_AMT")), "", False)
                    setData(vS1, colVS3.SALES_PAYMENT_MI_AMT, bRowCNT - 1, CDbl(bRow("SALES_PAYMENT_MI_AMT")), "", False)
                    setData(vS1, colVS3.SALES_NOMAL_MI_AMT, bRowCNT - 1, CDbl(bRow("SALES_NOMAL_MI_AMT")), "", False)

                    setData(vS1, colVS3.SALES_MONTH_MI_AMT, bRowCNT - 1, CDbl(bRow("SALES_MONTH_MI_AMT")), "", False)
                    setData(vS1, colVS3.SALES_LONG_TERM_MI_AMT, bRowCNT - 1, CDbl(bRow("SALES_LONG_TERM_MI_AMT")), "", False)
                    setData(vS1, colVS3.SALES_WORST_MI_AMT, bRowCNT - 1, CDbl(bRow("SALES_WORST_MI_AMT")), "", False)
                    setData(vS1, colVS3.BUY_INDIRECT_MATERIALS_AMT, bRowCNT - 1, CDbl(bRow("BUY_INDIRECT_MATERIALS_AMT")), "", False)

                Next

            End If


            Call M_SPREAD.SPR_END(vS1)

            DATA_SEARCH01 = True : Exit Function
        Catch ex As Exception
            vS1.Visible = True
            MsgLogBox(ex)
            Return False
        End Try
    End Function
#End Region

#Region "CONTEXT MENU"
    ''' <summary>
    ''' Maps the three menu texts built in vS_CellClick onto the toolbar buttons: insert to
    ''' tsbMain1, search to tsbMain2, update to tsbMain3. Any other text does nothing.
    ''' </summary>
    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xMenu As String = CMS_CHK(sender)

        If xMenu = cmsMenu_Name + My.rs.Txt.rsT_INSERT Then
            Call tlbMain_Click(tsbMain1) : Exit Sub
        ElseIf xMenu = cmsMenu_Name + My.rs.Txt.rsT_SEARCH Then
            Call tlbMain_Click(tsbMain2) : Exit Sub
        ElseIf xMenu = cmsMenu_Name + My.rs.Txt.rsT_UPDATE Then
            Call tlbMain_Click(tsbMain3) : Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Handles insert, search and change for the active sheet. It reads the key of the active row
    ''' first. Each action then opens the sheet's dialog modally with a shared C_Pipe and searches
    ''' again: always after insert, and only when the pipe's RetValue is not "0" after search or
    ''' change.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)

        Dim bRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        Dim bCol As Integer = vS1.ActiveSheet.ActiveColumn.Index
        Dim xPipe As New C_Pipe(1)
        Dim PSTDATE, PPSEL, PPOTCD As String
        Dim PB1903 As String = "", PB1904 As String = ""

        ' The key is read only when column 2 of the active row returns something. On sheets 0 and
        ' 1 that column is POTCD; on sheet 2 it holds an amount. PSTDATE is the six-character
        ' year-month of the row's date.
        If IsNothing(getData(vS1, colVS1.POTCD, bRow)) = False Then
            If CDbl(XSHEETINDEX) = 0 Or CDbl(XSHEETINDEX) = 1 Then
                PSTDATE = Mid(DATE2STR(CDate(getData(vS1, colVS1.JDATE, bRow))), 1, 6)
                ' These are the codes stored by setCell in DATA_SEARCH01, not the displayed names.
                PPSEL = CStr(getCell(vS1, colVS1.PSEL, bRow))
                PPOTCD = CStr(getCell(vS1, colVS1.POTCD, bRow))
            ElseIf CDbl(XSHEETINDEX) = 2 Then
                PSTDATE = Mid(DATE2STR(CDate(getData(vS1, colVS3.JDATE, bRow))), 1, 6)
            End If


        End If
        If btn.Equals(tsbMain1) Then '입력
            If CDbl(XSHEETINDEX) = 0 Then
                ' Sheet 0 insert passes an empty date and work type, so the dialog opens without a
                ' preselected key.
                Dim ff As New I_PROFIT_LOSS(B_ISUD0._JOB.insert, xPipe, PB1903, PB1904)
                ff.ShowDialog(Me)
                ff.Dispose()
            ElseIf CDbl(XSHEETINDEX) = 1 Then
                ' Sheet 1 has no separate insert. SEARCH_PROFIT_LOSS must return True for the
                ' row's year-month and work-type code, and the sales dialog then opens in update
                ' mode for that key.
                PB1903 = PSTDATE
                PB1904 = PPSEL
                If T_PROFIT_LOSS.SEARCH_PROFIT_LOSS("1", PB1903, PB1904) = False Then
                    MsgBoxEx("매출 관리 등록은 손익 등록 후 가능합니다. " & vbCrLf & "해당 화면에서 조회하여 손익에서 등록했던 년월,작업구분,부서를 선택 후 입력(F5) 버튼을 다시 눌러주세요. ", MsgBoxStyle.OkOnly, "매출 관리", Nothing, Nothing, "", "", "")
                    Exit Sub
                End If
                Dim ff As New I_SALES(B_ISUD0._JOB.update, xPipe, PB1903, PB1904)
                ff.ShowDialog(Me)
                ff.Dispose()
            ElseIf CDbl(XSHEETINDEX) = 2 Then
                ' PB1903 is still empty at this point, so sheet 2 insert also opens without a
                ' preselected month.
                Dim ff As New I_PROFIT_LOSS_NON_BUSINESS(B_ISUD0._JOB.insert, xPipe, PB1903, "")
                ff.ShowDialog(Me)
                ff.Dispose()
            End If
            ' Every insert runs the search again, whatever the dialog set in the pipe.
            Call DATA_SEARCH01() : Exit Sub

        ElseIf btn.Equals(tsbMain2) Then '조회
            ' Search and change need the active row to have a column-2 value; otherwise nothing
            ' opens.
            If IsNothing(getData(vS1, colVS1.POTCD, bRow)) = True Then Exit Sub
            If CDbl(XSHEETINDEX) = 0 Then
                PB1903 = PSTDATE
                PB1904 = PPSEL

                Dim ff As New I_PROFIT_LOSS(B_ISUD0._JOB.search, xPipe, PB1903, PB1904)
                ff.ShowDialog(Me)
                ff.Dispose()
            ElseIf CDbl(XSHEETINDEX) = 1 Then
                PB1903 = PSTDATE
                PB1904 = PPSEL

                Dim ff As New I_SALES(B_ISUD0._JOB.search, xPipe, PB1903, PB1904)
                ff.ShowDialog(Me)
                ff.Dispose()
            ElseIf CDbl(XSHEETINDEX) = 2 Then
                PB1903 = PSTDATE
                Dim ff As New I_PROFIT_LOSS_NON_BUSINESS(B_ISUD0._JOB.search, xPipe, PB1903, "")
                ff.ShowDialog(Me)
                ff.Dispose()
            End If
            If xPipe.RetValue <> "0" Then
                Call DATA_SEARCH01()
            End If
        ElseIf btn.Equals(tsbMain3) Then '수정
            If IsNothing(getData(vS1, colVS1.POTCD, bRow)) = True Then Exit Sub
            ' Finds the last day of the row's month by taking the first of the next month and
            ' stepping back one day. For month 12 of year Y, 13 becomes "01" of Y + 1, so the
            ' result is 31 December of Y. For month 04 the result is the 30th.
            Dim YSTDATE As String = Mid(PSTDATE, 1, 4)
            Dim MSTDATE As Integer = CDbl(Mid(PSTDATE, 5, 2)) + 1
            Dim DSTDATE As String
            DSTDATE = Format(MSTDATE, "00")
            If DSTDATE = "13" Then
                DSTDATE = "01"
                YSTDATE = CInt(YSTDATE) + 1
            End If

            Dim DGDATE As Date
            DGDATE = DateAdd(DateInterval.Day, -1, CDate(YSTDATE & "-" & DSTDATE & "-" & "01"))
            ' Cut-off date: today minus the number of days returned by modifiable_period.
            Dim GDATE As Date = DateAdd(DateInterval.Day, -CInt(M_G_DB.modifiable_period()), Today)

            ' Both dates go through DATE2STR and are compared as text, so the check relies on that
            ' text sorting the same way as the dates. A month that ended on or before the cut-off
            ' can be changed only if the permission check for G_PROFIT_LOSS passes. With a period
            ' of 10 days, a month whose last day was 10 or more days ago needs that check.
            If DATE2STR(DGDATE) <= DATE2STR(GDATE) Then
                If T_COMPETENCE.CHK_COMPET_DATE("G_PROFIT_LOSS", M_L_VAR.Pub.SAN) = False Then
                    MsgBox("수정 가능 기한이 지났습니다.")
                    Exit Sub
                End If
            End If
            ' Change opens the same dialogs as search, in update mode, with the row's year-month
            ' and work-type code; sheet 2 gets only the year-month.
            If CDbl(XSHEETINDEX) = 0 Then
                PB1903 = PSTDATE
                PB1904 = PPSEL


                Dim ff As New I_PROFIT_LOSS(B_ISUD0._JOB.update, xPipe, PB1903, PB1904)
                ff.ShowDialog(Me)
                ff.Dispose()
            ElseIf CDbl(XSHEETINDEX) = 1 Then
                PB1903 = PSTDATE
                PB1904 = PPSEL

                Dim ff As New I_SALES(B_ISUD0._JOB.update, xPipe, PB1903, PB1904)
                ff.ShowDialog(Me)
                ff.Dispose()
            ElseIf CDbl(XSHEETINDEX) = 2 Then
                PB1903 = PSTDATE
                Dim ff As New I_PROFIT_LOSS_NON_BUSINESS(B_ISUD0._JOB.update, xPipe, PB1903, "")
                ff.ShowDialog(Me)
                ff.Dispose()
            End If
            If xPipe.RetValue <> "0" Then
                Call DATA_SEARCH01()
            End If
        End If

    End Sub
#End Region

End Class
