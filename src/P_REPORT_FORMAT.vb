''' <summary>
''' A report form that runs a process-status query for the chosen spreadsheet sheet and writes the
''' results into a layout loaded from an XML template. On load, the template is opened and cut back
''' so that row pROW is its only detail row. DATA_INIT then sets the date range and writes the
''' heading. Search validates the style, picks a stored procedure by active sheet index, copies the
''' template row once per result row and colours total rows. HEADER_SETTING and LEFT_HEADER_SET
''' rebuild the title and left-hand header from the filters and from title values kept from the last
''' result. Company, division and team combos load in a cascade, and printing applies smart-print
''' settings to the active sheet.
''' </summary>
Public Class P_REPORT_FORMAT
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' Result row count plus one, used as the progress maximum and compared against 10000 to decide
    ''' whether PRG_SET runs.
    ''' </summary>
    Private Dsu01 As Integer
    ''' <summary>
    ''' One PrintInfo reused for every print; form_print_setting_VS1 overwrites its settings each
    ''' time and assigns it to the active sheet.
    ''' </summary>
    Private pi As New FarPoint.Win.Spread.PrintInfo
    Private xREPORT_NAME As String = ""
    ''' <summary>
    ''' Zero-based index of the template detail row; data starts here and the rows above it hold the
    ''' header block.
    ''' </summary>
    Private pROW As Object = 8
    ''' <summary>
    ''' Height given to every data row from pROW down to the last row written.
    ''' </summary>
    Private rHEIGHT As Object = 15
    ''' <summary>
    ''' Shared cell type put on every data cell and the title cell; ShrinkToFit is switched on
    ''' before each use so long text shrinks instead of being cut.
    ''' </summary>
    Dim TextCellType1 As New FarPoint.Win.Spread.CellType.TextCellType

    '2014-01-20
    '특수지시 관련
    Private xGNAME As String = ""
    ''' <summary>
    ''' Set from TITLE_2 of the first result row and shown after "VENDOR:" in the left header;
    ''' cleared when a search returns nothing.
    ''' </summary>
    Private xGNAME2 As String = ""
    ''' <summary>
    ''' Set from TITLE_3 of the first result row and shown after "ORDER.NO:" in the left header.
    ''' </summary>
    Private xODNO As String = ""
    ''' <summary>
    ''' This value, xSEL and xRGCD_CODE are fixed and are passed as the last three procedure
    ''' arguments of every search.
    ''' </summary>
    Dim xR_SEL As String = "GJ"
    Dim xSEL As String = "C"
    Dim xRGCD_CODE As String = "ALL"
    ''' <summary>
    ''' Text placed between the style number and the sheet-specific word in every heading.
    ''' </summary>
    Dim title As String = "★" & "공정"
    Private dsT As DataTable

    '★★★★실제 사용되는 CLASS에 대해 지우지 마세요★★★★
    '메뉴얼검색에 사용됩니다.
    Private Sub P_REPORT_FORMAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Used both as the template file name and as the REPORT_NAME key when print settings are
        ' read, so it has to be set before FORM_INIT runs.
        Me.xREPORT_NAME = "공정커버지"
        Me.Text = Me.Text & " [" & Me.Name & "]"
        ' FORM_INIT has to run first: it loads the template, and DATA_INIT then writes the heading
        ' into cells of that template.
        Call FORM_INIT()
        Call DATA_INIT()
    End Sub

    '2. FORM INIT (화면 INIT)를 처리한다.
    Private Sub FORM_INIT()
        Call TLS_SET(Me.tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)
        Call grpCondHide(New Control() {vS1})
        grpCond.Visible = False

        ' Starts with the first selection flag on, so the first heading includes the first detail
        ' word.
        Me.objBSEL(0) = True

        Dim filename As String = ""

        ' If the REPORT_XML folder is missing, no template is loaded and the sheet keeps its
        ' designer layout.
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
            filename = Application.StartupPath & "\REPORT_XML\" & Me.xREPORT_NAME

            If filename = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            ' The template is REPORT_XML\<report name>.xml under the application folder.
            filename = filename & ".xml"
            Call OpenSpreadFile(filename)
            ' Clears only the values in the template row and keeps its formatting, so the row can
            ' later be copied as a styled blank.
            Me.vS1.ActiveSheet.ClearRange(pROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
            ' Clears values and formatting below the template row; RowCount then becomes pROW + 1
            ' (9), which leaves row 8 as the only detail row.
            Me.vS1.ActiveSheet.ClearRange(pROW + 1, 0, Me.vS1.ActiveSheet.RowCount, Me.vS1.ActiveSheet.ColumnCount, False)
            Me.vS1.ActiveSheet.RowCount = pROW + 1
        End If
    End Sub

    '3. DATA INIT (입력치 관리)을 처리한다.
    Private Sub DATA_INIT()
        ' Sets the range to run from one month before PUB.DAT up to PUB.DAT.
        Me.objDATE.SDATE = DateAdd(DateInterval.Month, -1, STR2DATE(PUB.DAT, ""))
        Me.objDATE.EDATE = STR2DATE(PUB.DAT, "")

        Call Me.HEADER_SETTING()
    End Sub

    '5. 자료조회를 처리한다.
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' With both of the first two flags set, every entry in the second flag array is False (New
        ' Boolean(4) has five elements); otherwise only the last entry is True.
        If Me.objBSEL(0) = True And Me.objBSEL(1) = True Then
            Call TLS_SET(Me.tlsMain, New Boolean() {True, True, True, True, True}, New Boolean(4) {}, Nothing) '버튼활성화
        Else
            Call TLS_SET(Me.tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing) '버튼활성화
        End If

        ' Before each search the sheet is trimmed back to the template row, the same way as after
        ' loading, so rows from an earlier search are dropped.
        If Me.DATA_CHECK = True Then
            Me.vS1.ActiveSheet.ClearRange(pROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
            Me.vS1.ActiveSheet.ClearRange(pROW + 1, 0, Me.vS1.ActiveSheet.RowCount, Me.vS1.ActiveSheet.ColumnCount, False)
            Me.vS1.ActiveSheet.RowCount = pROW + 1
            Call DATA_SEARCH01()
        End If
    End Sub

    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objSTYLE.btnTitleClick, objGCODE.btnTitleClick, objGCODE2.btnTitleClick
        If sender.Equals(Me.objSTYLE.btnTitle) Then
            Call OBJ_STYLE(Me.objSTYLE, "")
        End If

        If sender.Equals(Me.objGCODE.btnTitle) Then
            ' When a company is picked, all three organisation combos are cleared before
            ' KEY_COUNT_DEPT reloads the top level, so no division or team of the old company is
            ' left behind.
            If OBJ_GCODE(Me.objGCODE, Keys.F1, "A", "") = True Then
                Me.objDEPT.cboText.DataSource = Nothing
                Me.objPART.cboText.DataSource = Nothing
                Me.objTEAM.cboText.DataSource = Nothing

                Call KEY_COUNT_DEPT()
            End If
        End If

        If sender.Equals(Me.objGCODE2.btnTitle) Then
            Call OBJ_GCODE(Me.objGCODE2, Keys.F1, "A", "")
        End If
    End Sub

    '사업본부
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        ' Index 0 is treated as the "all" entry added by KEY_COUNT_DEPT, so the lower levels are
        ' emptied instead of being loaded.
        If Me.objDEPT.cboText.SelectedIndex = 0 Then
            Me.objPART.cboText.DataSource = Nothing
            Me.objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_PART()
        End If
    End Sub

    '사업부
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged
        ' The test is <= 0, so the team list is also emptied when nothing is selected (-1), as
        ' happens after the part DataSource is cleared.
        If Me.objPART.cboText.SelectedIndex <= 0 Then
            Me.objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM()
        End If
    End Sub

    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim mRow As Integer = e.Row
        Dim mCol As Integer = e.Column

        If sender.Equals(Me.vS1) Then
            Dim mButton As MouseButtons = e.Button
        End If
    End Sub

    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iRow As Integer = Me.vS1.ActiveSheet.ActiveRow.Index
        Call TLS_SET(Me.tlsMain, Nothing, New Boolean() {False, False, True, False, True}, Nothing)
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call TLS_SET(Me.tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)
    End Sub

    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        ' Switching sheets clears the filter group and rewrites the heading in the new sheet's own
        ' title cell.
        Call CTR_CLEAR(Me.grpCond)
        Call HEADER_SETTING() 'AS 헤더설정
    End Sub

    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim dr As DataRow = Nothing
            Dim iRow As Integer = 0
            Dim iCol As Integer = 0
            ' xRow stays fixed at pROW and marks the template row; iRow moves down one row for
            ' each result.
            Dim xRow As Integer = pROW
            Dim xSEL0 As String = "0"
            Dim xSEL1 As String = "0"

            Dim xSEL2 As String = "0"
            Dim COMMAND_NAME As String = ""
            Dim CELL_COUNT As Integer = 0
            Me.vS1.Enabled = False
            Me.ProgressBar1.Visible = True
            Me.PanelP11.Visible = True
            Me.TextCellType1.ShrinkToFit = True

            ' Each selection flag becomes the string "1" or "0" and goes to the procedure as the
            ' second, third and fourth arguments.
            If Me.objBSEL(0) = True Then
                xSEL0 = "1"
            Else
                xSEL0 = "0"
            End If
            If Me.objBSEL(1) = True Then
                xSEL1 = "1"
            Else
                xSEL1 = "0"
            End If
            If Me.objBSEL(2) = True Then
                xSEL2 = "1"
            Else
                xSEL2 = "0"
            End If

            ' Sheet index selects the procedure; an index outside 0 to 7 leaves COMMAND_NAME
            ' empty.
            Select Case Me.vS1.ActiveSheetIndex
                Case 0 : COMMAND_NAME = "USP_PRT_ORDER_GONG"
                Case 1 : COMMAND_NAME = "USP_PRT_INPUT_GONG" '입고 
                Case 2 : COMMAND_NAME = "USP_PRT_PRODUCT_INPUT_GONG" '리턴입고
                Case 3 : COMMAND_NAME = "USP_PRT_PRODUCT_GONG" '생산
                Case 4 : COMMAND_NAME = "USP_PRT_INSPECTION_GONG" '검수
                Case 5 : COMMAND_NAME = "USP_PRT_OUTPUT_GONG" '출고 
                Case 6 : COMMAND_NAME = "USP_PRT_STOCK_GONG" '재고 
                Case 7 : COMMAND_NAME = "USP_PRT_TOTAL_GONG" '종합
            End Select

            Me.Cursor = Cursors.WaitCursor

            ' Argument order has to match the procedure: flags and selector indices, the two
            ' company codes, then department (the "---" all-entry sent as empty), part, team,
            ' style, date range and the three fixed values.
            DS01 = PrcDS( _
                                COMMAND_NAME, cn, _
                                New Object() {Me.objWCHK.SelectIndex, xSEL0, xSEL1, xSEL2, Me.objJBGU.SelectIndex, _
                                              Me.objSJGU.SelectIndex, Me.objGCODE.Code, Me.objGCODE2.Code, _
                                              Replace(Me.objDEPT.cboText.SelectedValue, "---", ""), _
                                              Me.objPART.cboText.SelectedValue, Me.objTEAM.cboText.SelectedValue, _
                                              Me.objSTYLE.Data, DATE2STR(Me.objDATE.SDATE), DATE2STR(Me.objDATE.EDATE), _
                                              xR_SEL, xSEL, xRGCD_CODE _
                                             })
            Me.Cursor = Cursors.Arrow
            ' On an empty result the title values are cleared before the heading is redrawn, so
            ' the left header shows nothing from the previous search.
            If DS01.Tables(0).Rows.Count = 0 Then
                Me.ProgressBar1.Visible = False
                Me.PanelP11.Visible = False
                SPR_END(vS1)
                Call MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", MsgBoxStyle.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                xGNAME = ""
                xGNAME2 = ""
                xODNO = ""
                Call HEADER_SETTING() 'AS 헤더설정
                Return False
            End If

            ' The sheet is hidden and its layout suspended while rows are added; both the success
            ' path and the Catch path restore it.
            Dsu01 = DS01.Tables(0).Rows.Count + 1
            Me.vS1.Enabled = True
            Me.vS1.Visible = False
            Me.vS1.SuspendLayout()

            '//카운트가 많을때
            If Dsu01 > 10000 Then
                Call PRG_SET(prg, Me, Dsu01)
            End If

            Me.ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            iRow = xRow

            ' Column 0 merges any equal neighbours; columns 1 to 3 merge only within blocks
            ' already merged in the column to their left, so group labels read as one cell.
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            ' Title values come only from the first row; the procedure is expected to repeat them
            ' on every row.
            xGNAME = DS01.Tables(0).Rows(0).Item("TITLE_1")
            xGNAME2 = DS01.Tables(0).Rows(0).Item("TITLE_2")
            '2014-02-16
            xODNO = DS01.Tables(0).Rows(0).Item("TITLE_3")

            ' Sheet columns map in order onto consecutive result columns that start at CELL_1;
            ' sheet column n reads result column CELL_1 + n.
            Dim CELL_1 As Integer = DS01.Tables(0).Columns.IndexOf("CELL_1")
            iRow = xRow
            For Each r As DataRow In DS01.Tables(0).Rows
                Call PRG_VALUE(prg, (iRow + 1))

                If Me.ProgressBar1.Maximum > iRow Then Me.ProgressBar1.Value = iRow + 1

                ' The first record goes into the template row itself. Later records get a new row
                ' with the template's formatting but no values; for 3 records that gives rows 8, 9
                ' and 10.
                If iRow > xRow Then
                    Me.vS1.ActiveSheet.AddRows(iRow, 1)
                    Me.vS1.ActiveSheet.SetRowHeight(iRow, rHEIGHT)

                    ' Copies row pROW including formatting; the ClearRange after it then removes
                    ' only the copied values.
                    Me.vS1.ActiveSheet.CopyRange(xRow, 0, iRow, 0, 1, Me.vS1.ActiveSheet.ColumnCount, False)
                    Me.vS1.ActiveSheet.ClearRange(iRow, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
                End If

                iCol = 0
                For iCol = 0 To Me.vS1.ActiveSheet.ColumnCount - 1
                    Call setData(vS1, iCol, iRow, r(CELL_1 + iCol), "", False)
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iRow, iCol).CellType = Me.TextCellType1

                    '-1 마이너스 표시 색상 변경
                    If IsNumeric(getData(vS1, iCol, iRow)) Then
                        If CDbl(getData(vS1, iCol, iRow)) < 0 Then
                            Me.vS1.ActiveSheet.Cells(iRow, iCol).ForeColor = Color.Red
                        Else
                            Me.vS1.ActiveSheet.Cells(iRow, iCol).ForeColor = Color.Black
                        End If
                    End If
                Next iCol

                ' The SEL column marks total rows: "2" shades from column 2 and labels it
                ' subtotal, "3" is a grand total, and D, M and Y are day, month and year totals
                ' labelled in column 1.
                If r("SEL") = "2" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iRow, 2, iRow, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                    setData(vS1, 2, iRow, WORDCONV_LAN("소 계"), "", False)
                ElseIf r("SEL") = "3" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                    ' Column 0 merges whenever values match, so each total kind writes a different
                    ' number of spaces there; this keeps neighbouring total rows from merging with
                    ' each other or with data.
                    setData(vS1, 0, iRow, " ", "", False)
                    setData(vS1, 1, iRow, WORDCONV_LAN("합 계"), "", False)
                ElseIf r("SEL") = "D" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                    setData(vS1, 0, iRow, "  ", "", False)
                    setData(vS1, 1, iRow, WORDCONV_LAN("일 계"), "", False)
                ElseIf r("SEL") = "M" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                    setData(vS1, 0, iRow, "   ", "", False)
                    setData(vS1, 1, iRow, WORDCONV_LAN("월 계"), "", False)
                ElseIf r("SEL") = "Y" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iRow, 0, iRow, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                    setData(vS1, 0, iRow, "    ", "", False)
                    setData(vS1, 1, iRow, WORDCONV_LAN("년 계"), "", False)
                End If

                iRow = iRow + 1
            Next r

            ' Loop runs from the template row to one past the last data row; iRow already points
            ' there after the record loop.
            For iRow = xRow To iRow
                Me.vS1.ActiveSheet.SetRowHeight(iRow, rHEIGHT)
            Next iRow

            ' Heading is redrawn after the search so that LEFT_HEADER_SET picks up the new title
            ' values.
            Call HEADER_SETTING() 'AS 헤더설정
            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False
            Me.vS1.ResumeLayout(True)
            Me.vS1.Enabled = True
            Me.vS1.Visible = True
            SPR_END(vS1)
            Return True
        Catch ex As Exception
            ' Restores the cursor, progress panel and sheet state changed earlier in the Try
            ' block, so a failed query does not leave the sheet hidden or disabled.
            Me.Cursor = Cursors.Arrow
            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False
            Me.vS1.ResumeLayout(True)
            Me.vS1.Enabled = True
            Me.vS1.Visible = True
            SPR_END(vS1)
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' FLAG other than 0 skips rebuilding the text and only restyles the title cell. An empty
    ''' xTITLE is replaced by the current style number.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", Optional ByVal FLAG As Integer = 0)
        Dim iROW As Integer = 0
        Dim iCOL As Integer = 0
        Dim xCOL As Integer = 0
        Dim HEADER_SEL As String = ""
        Dim xJBGU As String = ""

        Me.TextCellType1.ShrinkToFit = True
        '//행열 위치 설정
        Select Case Me.vS1.ActiveSheetIndex
            ' Every sheet from 0 to 7 puts its title at row 3, column 3; any other index leaves
            ' both at 0.
            Case 0, 1, 2, 3, 4, 5, 6, 7
                iROW = 3
                iCOL = 3

        End Select

        If FLAG = 0 Then
            Call LEFT_HEADER_SET() 'AS 헤더설정
            Call CTR_ENABLE(Me.pnlTop, True, True)

            If xTITLE = "" Then xTITLE = Me.objSTYLE.Data

            ' xCOL counts the selected flags. The words are joined with dots, so a set that begins
            ' with the second or third flag starts with a stray dot.
            If Me.objBSEL(0) = True Then
                HEADER_SEL += WORDCONV_LAN(cPSEL_DTAIL1)
                xCOL = xCOL + 1
            End If

            If Me.objBSEL(1) = True Then
                HEADER_SEL = HEADER_SEL & "." & WORDCONV_LAN(cPSEL_DTAIL2)
                xCOL = xCOL + 1
            End If

            If Me.objBSEL(2) = True Then
                HEADER_SEL = HEADER_SEL & ".반품"
                xCOL = xCOL + 1
            End If

            ' With a single flag every dot is removed, so the second flag alone gives its word
            ' with no leading dot.
            If xCOL = 1 Then
                HEADER_SEL = Replace(HEADER_SEL, ".", "")
            End If

            ' Second and third flags without the first would give a leading dot, so a fixed
            ' two-word label is used instead.
            If xCOL = 2 And Me.objBSEL(1) = True And Me.objBSEL(2) = True Then
                HEADER_SEL = "샘플.반품"
            End If

            ' The selector index less one is passed to GET_SPLIT; the returned text is part of
            ' every heading.
            xJBGU = GET_SPLIT(My.rs.Sel.rsS_JBGU, Me.objJBGU.SelectIndex - 1, ";")

            Select Case Me.vS1.ActiveSheetIndex
                Case 0
                    ' The headings differ only in the closing words that name the sheet's process,
                    ' each passed through WORDCONV_LAN.
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("오더") & " " & WORDCONV_LAN("작지") & " " & WORDCONV_LAN("현황"), "", False)
                Case 1
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("입고") & " " & WORDCONV_LAN("현황"), "", False)
                Case 2
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("투입") & " " & WORDCONV_LAN("현황"), "", False)
                Case 3
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("생산") & " " & WORDCONV_LAN("현황"), "", False)
                Case 4
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("검사") & " " & WORDCONV_LAN("현황"), "", False)
                Case 5
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("출고") & " " & WORDCONV_LAN("현황"), "", False)
                Case 6
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("재고") & " " & WORDCONV_LAN("현황"), "", False)
                Case 7
                    setData(vS1, iCOL, iROW, HEADER_SEL & " " & WORDCONV_LAN(xJBGU) & " " & "S/#" & " " & xTITLE & " " & WORDCONV_LAN(title) & " " & WORDCONV_LAN("종합") & " " & WORDCONV_LAN("현황"), "", False)
            End Select

        End If

        '//폰트색 지정
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, iCOL).CellType = Me.TextCellType1
        ' Styling runs for both FLAG values, so the title cell's centering, bottom alignment and
        ' bold underlined 12-point font are always reapplied.
        With Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, iCOL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            .Font = New Font("굴림", 12, FontStyle.Bold Or FontStyle.Underline)
        End With
    End Sub

    ''' <summary>
    ''' Writes rows 0 to 4 of column 0: site and company, base date and vendor, work basis and order
    ''' number, print time, and author. The title values are whatever the last search left.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim xSJGU As String = ""
        xSJGU = GET_SPLIT(My.rs.Sel.rsS_SJGU, Me.objSJGU.SelectIndex - 1, ";")
        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & ":" & cLeftHeader1 & "  " & WORDCONV_LAN("업체") & ": " & xGNAME, "", False)

        setData(vS1, 0, 1, WORDCONV_LAN("기준일") & ": " & STR2DATE(objDATE.EDATE, "") & "  " & "VENDOR: " & xGNAME2, "", False)
        setData(vS1, 0, 2, WORDCONV_LAN("작업기준") & ": " & WORDCONV_LAN(xSJGU) & "  " & "ORDER.NO: " & xODNO, "", False)
        ' Date comes from PUB.DAT, while the clock time is read from the local machine at the
        ' moment the header is written.
        setData(vS1, 0, 3, WORDCONV_LAN("출력일시") & ": " & STR2DATE(PUB.DAT, "") & " " & Date.Now.ToString("tt hh:mm"), "", False)
        setData(vS1, 0, 4, WORDCONV_LAN("작성자") & ": " & Pub.NAM, "", False)
    End Sub

    Private Function DATA_CHECK() As Boolean
        Try
            ' An empty style stops the search before any query; CHECK_STYLE then validates a style
            ' that is not empty.
            If Me.objSTYLE.Data = "" Then
                Call MsgBoxEx("[S/#]를 [선택]하여 주십시오.", MsgBoxStyle.OkOnly, Nothing, Nothing, Nothing, "", "", "")
                Return False
            End If

            If CHECK_STYLE(objSTYLE.Data.ToString, "", "") = False Then
                MsgBox("스타일 번호를 확인해 주세요.")
                Return False
            End If

            Return True
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    '★사업본부
    Private Sub KEY_COUNT_DEPT()
        Try
            ' DS01 is shared with the search, so each load replaces it; the combo keeps its own
            ' reference to the table that it was bound to.
            DS01 = PrcDS( _
                                "[SP_HLPTSL154A_SEARCH_1_NEW]", cn, _
                                New Object() {Me.objGCODE.Code, "", "", "", _
                                              "", "" _
                                             })
            Me.objDEPT.cboText.DataSource = Nothing
            If DS01.Tables(0).Rows.Count > 0 Then
                ' An "all" row with code "---" is added. The view is sorted by code so that, where
                ' the real codes sort after the hyphens, it becomes entry 0 and is what the
                ' handlers treat as "all".
                Dim dr As DataRow = DS01.Tables(0).NewRow
                dr("DEPT_NAME") = "사업본부 전체"
                dr("DEPT_CODE") = "---"
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"

                Me.objDEPT.cboText.DataSource = DS01.Tables(0)
                Me.objDEPT.cboText.DisplayMember = "DEPT_NAME"
                Me.objDEPT.cboText.ValueMember = "DEPT_CODE"
                ' Setting index 0 runs the department change handler, which empties the part and
                ' team combos.
                Me.objDEPT.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    '★사업부
    Private Sub KEY_COUNT_PART()
        Try
            DS01 = PrcDS( _
                                "[SP_HLPTSL155A_SEARCH_1_NEW]", cn, _
                                New Object() {Me.objGCODE.Code, Me.objDEPT.cboText.SelectedValue, "", "", "", _
                                              "", "" _
                                             })
            Me.objPART.cboText.DataSource = Nothing
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
                dr("PART_NAME") = "사업부 전체"
                dr("PART_CODE") = "---"
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"

                Me.objPART.cboText.DataSource = DS01.Tables(0)
                Me.objPART.cboText.DisplayMember = "PART_NAME"
                Me.objPART.cboText.ValueMember = "PART_CODE"
                ' Selecting the "all" entry at index 0 runs the part handler, which empties the
                ' team combo.
                Me.objPART.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    '★팀
    Private Sub KEY_COUNT_TEAM()
        Try
            DS01 = PrcDS( _
                                "[SP_HLPTSL157A_SEARCH_1_NEW]", cn, _
                                New Object() {Me.objGCODE.Code, Me.objDEPT.cboText.SelectedValue, Me.objPART.cboText.SelectedValue, "", "", _
                                              "", "", "" _
                                             })
            Me.objTEAM.cboText.DataSource = Nothing
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = "---"
                DS01.Tables(0).Rows.Add(dr)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"

                Me.objTEAM.cboText.DataSource = DS01.Tables(0)
                Me.objTEAM.cboText.DisplayMember = "TEAM_NAME"
                Me.objTEAM.cboText.ValueMember = "TEAM_CODE"
                Me.objTEAM.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    '7. 기타버튼 처리
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim mRow As Integer = Me.vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(Me.tsbMain1) Then
        End If

        If btn.Equals(Me.tsbMain2) Then
        End If

        If btn.Equals(Me.tsbMain3) Then
        End If

        ' Only the fifth button does anything: it applies print settings to the active sheet and
        ' then prints that sheet.
        If btn.Equals(Me.tsbMain5) Then '인쇄
            Call form_print_setting_VS1()
            Me.vS1.PrintSheet(Me.vS1.ActiveSheetIndex)
        End If

    End Sub

    '8. cmsMenu(상황메뉴) 발생이벤트 처리
    Public Overrides Sub cmsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim s As String = filename
        Try
            ' Opening a spreadsheet file replaces the control's sheets with the template; a
            ' failure is only shown as a message, and FORM_INIT then clears rows on whatever sheet
            ' is there.
            Me.vS1.Open(s)
        Catch ex As System.Exception
            MsgBoxEx(ex.Message, MsgBoxStyle.OkOnly, Nothing, Nothing, Nothing, "", "", "").ToString()
        End Try
    End Sub

    '스프레드에 관련되어진 레포트셋팅 파일이있을 경우 수정시 셋팅된다.
    Private Sub form_print_setting_VS1()
        Try
            ' When no settings row matches the report name, nothing is changed and the sheet
            ' prints with the PrintInfo it already has.
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Me.xREPORT_NAME & "' ") = False Then Exit Sub

            Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' Smart print may scale from 1.0 down to 0.1 in steps of 0.01, fit columns and switch
            ' to landscape; UseSmartPrint below turns these rules on.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.All, 1.0F, 0.1F, 0.01F))
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.All))
            rules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.All))
            pi.SmartPrintRules = rules

            With pi
                .ZoomFactor = 1.0F '기본값은 1.0 PRINT SACAlE
                .FirstPageNumber = 1 '기본값은 1
                .PrintType = FarPoint.Win.Spread.PrintType.All
                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.OverThenDown
                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1
                .PageEnd = -1
                .Preview = True
                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Show
                .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Show
                .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowColumnFooterEachPage = True
                .ShowTitle = FarPoint.Win.Spread.PrintTitle.Hide
                .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.Hide
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows 0 to RepeatRowEnd repeat at the top of each page, so the header block is
                ' shown on every page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                ' Fits one page wide and up to 100 pages tall, so the report splits by rows and
                ' never by columns.
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10

                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.WriteAll
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File
                ' Top and bottom margins, repeat end row, orientation and centering come from
                ' D_REPORT; the left and right margins are fixed at 30.
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING
                .Margin.Right = 30
                .Margin.Left = 30
                ' Footer codes place the text on the right in 7-point type, followed by the
                ' current page number.
                .Footer = "/r /fz""7"" Page No : /p"
                ' This assignment comes after the earlier False, so the print dialog is shown.
                .ShowPrintDialog = True
            End With
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try

    End Sub
End Class
