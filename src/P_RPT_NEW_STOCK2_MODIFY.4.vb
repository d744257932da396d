' Fills the active sheet of the spread grid vS1 with a stock report returned by the stored
' procedure USP_RPT_STOCK_20220401. DATA_SEARCH01 first turns the form's filter controls into the
' codes the procedure takes, then calls PrcDS once. Table 0 of the result drives the header: each
' of its rows writes labels above pROW, and on the first pass the two-column header block is
' copied or inserted for each of its fields. Table 1 drives the body: each record adds one, two or
' three grid rows cloned from template row pROW, and its SEL code selects subtotal colours and
' labels. The method shares class state it does not set up here (pROW, NUMCOL, KNIT_LAST_I,
' NUMBER, the D/M/Y/N total arrays, xREPORT_GUBUN, xREPORT_SHEET, the start time in Label1), so
' those must be ready before it is called.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Color

Partial Public Class P_RPT_NEW_STOCK2_MODIFY
    Inherits B_PFP1

#Region "DATA_SEARCH01 기본제품"
    ''' <summary>
    ''' Returns True once table 1 had rows and the grid has been filled. Returns False when table 1
    ''' is empty, and also when any exception is raised, after the grid and progress panel have been
    ''' put back to their normal state.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        '==========================================================================================
        '모      듈 : 생산관리/입력
        '기      능 : 기본제품
        '==========================================================================================
        Dim S_FNO As String = ""
        ' Every exception in the body, including a missing result table or a bad index, lands in
        ' the Catch at the end. That block restores the cursor and the grid, logs through
        ' MsgLogBox and returns False.
        Try
            Dim DR As DataRow = Nothing

            Dim J As Integer = 0        'ROW인덱스변수
            Dim I As Integer = 0        'ROW인덱스변수
            Dim K As Integer = 0        'COL인덱스변수
            ' ROWPOS is the first row of the current 50-row block used for the column 0 spacing
            ' pass near the end of the body loop.
            Dim ROWPOS As Integer = pROW
            ' ROWMOD counts finished 50-row blocks. Its parity decides whether the rows of a block
            ' get a trailing space in column 0.
            Dim ROWMOD As Integer = 0

            ' XBSEL1 and XBSEL2 are set from objBSEL(0) and objBSEL(1) further down. XBSEL3 keeps
            ' "0" and is passed in that form.
            Dim XBSEL1 As String = "0"    '진행/종료
            Dim XBSEL2 As String = "0"    '진행/종료
            Dim XBSEL3 As String = "0"    '진행/종료
            ' L1 will hold the position of the SEL field in table 1. Grid column K reads field L1
            ' + K, so the fields after SEL carry the displayed values, and field L1 + 1 serves as
            ' the grouping key for row numbers.
            Dim L1 As Integer = 0

            Dim PRC_BUSEO As String = Nothing
            Dim PRC_BUSEO_SPLIT As String() = Nothing

            ' The grid stays disabled and the progress panel visible until one of the exits below
            ' turns them back.
            vS1.Enabled = False
            ' The progress bar and panel are shown before the query, and they are hidden again on
            ' each of the three exits: empty result, success or exception.
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            '비고포함 선택 
            Dim xDSEL As String = "0"
            ' xDSEL is sent as "1" when the first objDSEL option is set and as "0" otherwise.
            If objDSEL(0) = True Then
                xDSEL = "1"
            Else
                xDSEL = "0"
            End If

            '이월 선택 
            Dim xObj2 As String = ""
            If objVATSEL(0) = True Then
            Else
            End If

            ' The sheet index maps to xSEL in reverse order. Sheet 0 sends "6" and sheet 5 sends
            ' "1". Any other index leaves xSEL at the value it already held in the class.
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xSEL = "6"
                Case 1
                    xSEL = "5"
                Case 2
                    xSEL = "4"
                Case 3
                    xSEL = "3"
                Case 4
                    xSEL = "2"
                Case 5
                    xSEL = "1"
            End Select

            Dim numGubun As String = ""
            ' The selected index of objSJGU maps to numGubun: index 0 sends "3", index 1 sends "1"
            ' and index 2 sends "2". With any other index, including -1 for no selection, numGubun
            ' stays empty.
            If objSJGU.SelectedIndex = 0 Then
                numGubun = "3"
            ElseIf objSJGU.SelectedIndex = 1 Then
                numGubun = "1"
            ElseIf objSJGU.SelectedIndex = 2 Then
                numGubun = "2"
            End If

            Select Case objAMTSEL.SelectIndex
                Case 1, 2, 3, 4

            End Select


            ' xObj2 is sent empty when the first objDTL option is set and as "1" otherwise.
            If objDTL(0) = True Then
                xObj2 = ""
            Else
                xObj2 = "1"
            End If

            ' OBJPRCCD index 1 gives "001", 2 gives "002" and 3 gives "ALL". Other indices keep
            ' the xRGCD_CODE value that was there before this call.
            If OBJPRCCD.SelectIndex = "1" Then      '업무
                xRGCD_CODE = "001"
            ElseIf OBJPRCCD.SelectIndex = "2" Then '제조
                xRGCD_CODE = "002"
            ElseIf OBJPRCCD.SelectIndex = "3" Then '전체
                xRGCD_CODE = "ALL"
            End If

            ' The wait cursor covers the procedure call and is switched back right after it. The
            ' Catch block also restores it.
            Cursor = Cursors.WaitCursor

            ' GET_SPLIT2 splits the department code on "^". Element 1 of the result is passed to
            ' the procedure, so the code needs at least two parts; with fewer, the index access
            ' throws and the Catch path returns False.
            PRC_BUSEO_SPLIT = M_G_STRING.GET_SPLIT2(OBJBUSEO.Code, "^")
            ' The combo value "00" is sent as an empty string. Any other value is sent as it
            ' stands.
            PRC_BUSEO = IIf(objBu_combo.SelectedValue.ToString = "00", "", objBu_combo.SelectedValue.ToString)

            Dim ww_combo As String = ""
            Dim ww_gb As String = ""
            Dim ww_gb2 As String = ""
            Dim ww_ir As String = ""
            Dim ww_ir2 As String = ""
            Dim ww_ir3 As String = ""

            ' These start values are replaced before the call. The procedure gets ww_combo = "1",
            ' ww_gb = "1" and "0" for the rest.
            ww_combo = "0"
            ww_gb = "0"
            ww_gb2 = "0"
            ww_ir = "0"
            ww_ir2 = "0"
            ww_ir3 = "0"

            '20200109
            Dim teamSel As String = ""
            ' When the report name contains DEPT, the team combo text "1팀" sends "001" and "2팀"
            ' sends "002"; anything else sends an empty string. Other report names take the
            ' selected value of objTEAM with its "---" placeholder removed, so that placeholder
            ' also ends up as an empty string.
            If InStr(xREPORT_NAME, "DEPT") >= 1 Then
                If objTEAM_combo.SelectedItem = "1팀" Then
                    teamSel = "001"
                ElseIf objTEAM_combo.SelectedItem = "2팀" Then
                    teamSel = "002"
                Else
                    teamSel = ""
                End If
            Else
                teamSel = Replace(objTEAM.cboText.SelectedValue, "---", "")
            End If
            'End 20200109
            Dim reProcessing As String = ""

            ' Each comma-separated entry of the processing filter is wrapped in doubled single
            ' quotes. Example: "A,B" becomes ''A'',''B''. A blank or empty input sends an empty
            ' string.
            If Trim(objPROCESSING.Data) <> "" Then
                reProcessing = "''" & Replace(Trim(objPROCESSING.Data), ",", "'',''") & "''"
            End If

            Dim reGubun As String = ""
            ' reGubun is "1" when objRdEqual is checked, "2" when objRdExcept is checked, and
            ' empty when neither is.
            If objRdEqual.Checked = True Then
                reGubun = "1"
            ElseIf objRdExcept.Checked = True Then
                reGubun = "2"
            Else
                reGubun = ""
            End If

            ' XBSEL1 is "1" when the first objBSEL option is set and "0" otherwise.
            If objBSEL(0) = True Then
                XBSEL1 = "1"
            Else
                XBSEL1 = "0"
            End If

            ' XBSEL2 follows the second objBSEL option in the same way.
            If objBSEL(1) = True Then
                XBSEL2 = "1"
            Else
                XBSEL2 = "0"
            End If

            ww_combo = "1"
            ww_gb = "1"
            ww_gb2 = "0"
            ww_ir = "0"
            ww_ir2 = "0"
            ww_ir3 = "0"

            ' The arguments are positional and must stay in this order. The code below reads two
            ' tables from the result: table 0 supplies the header labels, and table 1 supplies
            ' body records with a SEL field. The literals "2PART", "QTY", "STOCK" and "HORIZON"
            ' are fixed for this report.
            DS01 = PrcDS("USP_RPT_STOCK_20220401", cn,
               objWCHK.SelectIndex,
               XBSEL1,
               XBSEL2,
               XBSEL3,
               objJBGU.SelectIndex,
               numGubun,
               objGCODE.Code,
               objGCODE2.Code,
               Replace(objDEPT.cboText.SelectedValue, "---", ""),
               Replace(objPART.cboText.SelectedValue, "---", ""),
               teamSel,
               STNO,
               PONO,
               DATE2STR(objDATE.SDATE),
               DATE2STR(objDATE.EDATE),
               xR_SEL,
               xSEL,
               xRGCD_CODE,
               objBUYER.Code,
               xDSEL,
               xObj2,
               PRC_BUSEO, PRC_BUSEO_SPLIT(1),
               "2",
               mPRCCD,
               GJCODE, PRCCD2, ww_combo, ww_gb, ww_gb2, ww_ir, ww_ir2, ww_ir3, "2PART", "QTY", xREPORT_SHEET, "STOCK", reProcessing, reGubun, objOGcode.Code, "", "HORIZON")
            Cursor = Cursors.Arrow
            ' An empty table 1 still marks the sheet as loaded in H_FLAG and re-runs
            ' HEADER_SETTING. It then hands back a visible, enabled grid and returns False without
            ' touching the body. If the result has fewer than two tables, this line throws and the
            ' Catch path takes over.
            If DS01.Tables(1).Rows.Count = 0 Then
                H_FLAG(vS1.ActiveSheetIndex) = 1
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                SPR_END(vS1)
                HEADER_SETTING("", 0, Nothing)
                vS1.ResumeLayout(True)
                vS1.Enabled = True
                vS1.Visible = True

                SPR_END(vS1)
                Return False
            End If

            ' H_FLAG is set for the active sheet on this path as well as on the empty-result path.
            H_FLAG(vS1.ActiveSheetIndex) = 1
            ' Dsu01 is the row count plus one. Example: 12,000 records give 12,001, which passes
            ' the 10,000 threshold, so PRG_SET prepares the extra progress display.
            Dsu01 = DS01.Tables(1).Rows.Count + 1

            vS1.Enabled = True
            ' The grid stays hidden with layout suspended while thousands of cells are written.
            ' The success path and the Catch path both resume layout and show it again.
            vS1.Visible = False
            vS1.SuspendLayout()
            If Dsu01 > 10000 Then
                PRG_SET(prg, Me, Dsu01)
            End If

            ' Both loops check this Maximum before they set Value, so Value never goes past it.
            ProgressBar1.Maximum = DS01.Tables(1).Rows.Count + 1

            ' Header rows 10 to 12 merge equal neighbouring cells. Row 10 merges freely, while
            ' rows 11 and 12 use Restricted, which in FarPoint merges only where the cells in the
            ' row above are merged as well.
            vS1.Sheets(vS1.ActiveSheetIndex).SetRowMerge(10, MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetRowMerge(11, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetRowMerge(12, MergePolicy.Restricted)
            ' Column 0 merges freely and the columns after it use Restricted, so a cell joins the
            ' one above it only while its left neighbour does too. Item-unit sheets (xREPORT_SHEET
            ' "0") merge columns 0 to 6, other sheets 0 to 5, and the form title can add one or
            ' two columns. Example: a 나염 title on sheet "0" merges columns 0 to 8.
            If xREPORT_SHEET = "0" Then '품목단위 2020-10-28 (20200116
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)
                If InStr(Me.Text, "나염") >= 1 Or InStr(Me.Text, "가공") >= 1 Or InStr(Me.Text, "검사") >= 1 Or InStr(Me.Text, "완성") >= 1 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, MergePolicy.Restricted)
                ElseIf InStr(Me.Text, "공정") >= 1 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Restricted)
                End If
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)
                If InStr(Me.Text, "나염") >= 1 Or InStr(Me.Text, "가공") >= 1 Or InStr(Me.Text, "검사") >= 1 Or InStr(Me.Text, "완성") >= 1 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Restricted)
                ElseIf InStr(Me.Text, "공정") >= 1 Then
                    vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)
                End If
            End If
            ' A top padding of 1 is set on every column of the active sheet.
            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1

            ' IndexOf gives the position of the SEL field within table 1. The body loop reads
            ' every displayed value relative to this position.
            L1 = DS01.Tables(1).Columns.IndexOf("SEL")


            ' The first data row sits KNIT_LAST_I rows below the template row pROW. That row is
            ' cleared and given a white background before the header pass starts.
            J = pROW + KNIT_LAST_I

            '20220128
            '☞제목행 곱빼기
            vS1.ActiveSheet.ClearRange(J, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
            '20220128

            For Each DR In DS01.Tables(0).Rows
                ' Because of the check against Maximum, the progress value never exceeds the bar's
                ' range.
                If ProgressBar1.Maximum > J Then
                    ProgressBar1.Value = J + 1
                    PRG_VALUE(prg, J + 1)
                End If


                ' The header pass is skipped only when the form title contains both 구매 and 완성.
                If (InStr(Me.Text, "구매") = 0) Or ((InStr(Me.Text, "완성") = 0)) Then
                    ' Each field of the table 0 row is a header label. Field K owns the grid
                    ' column pair NUMCOL + 2K and NUMCOL + 2K + 1.
                    For K = 0 To DS01.Tables(0).Columns.Count - 1
                        '선택 하나씩 증가 반복시킬때 다시 복사 해줘야함
                        If I = 0 Then
                            '첫번째 열 날짜는 제외하고 밑의 열 날짜에서는 두번째 열부터 함 다중 붙여넣기
                            If K > 0 And K = 1 And (InStr(Me.Text, "구매") >= 1) Then
                            ElseIf K > 0 And K = 1 And (InStr(Me.Text, "나염") = 0) And (InStr(Me.Text, "공정") = 0) Then
                                '다중열붙여넣기2
                                vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL, pROW - 2, NUMCOL + 2, 3, 2, False)
                                ' CopyRange copies the 3-row by 2-column header block at (pROW −
                                ' 2, NUMCOL), formatting included because dataOnly is False, to
                                ' the pair for field 1. ClearRange then empties only the data in
                                ' row pROW of that pair, so the template data row keeps its format
                                ' but carries no values.
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + 2, 1, 2, True)
                            ElseIf K = 2 And (InStr(Me.Text, "나염") = 0) And (InStr(Me.Text, "공정") = 0) Then
                                ' This branch is the same copy for field 2, into columns NUMCOL +
                                ' 4 and NUMCOL + 5.
                                vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL, pROW - 2, NUMCOL + K * 2, 3, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + K * 2, 1, 2, True)
                            ElseIf K >= 3 And (InStr(Me.Text, "편직") >= 1) Then
                                ' 편직 forms copy the header block into columns that already exist
                                ' and insert none. Example: field 3 lands in NUMCOL + 6 and NUMCOL
                                ' + 7.
                                vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL, pROW - 2, NUMCOL + K * 2, 3, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + K * 2, 1, 2, True)
                            ElseIf K >= 3 And (InStr(Me.Text, "나염") = 0) And (InStr(Me.Text, "공정") = 0) And (InStr(Me.Text, "편직") = 0) Then
                                '다중열추가, 복사, 붙여넣기
                                vS1.ActiveSheet.AddColumns(NUMCOL + K * 2, 2) '열을 추가
                                ' The two columns inserted at NUMCOL + 2K just above take the
                                ' header copy, so the columns that were there before move right
                                ' rather than being overwritten. This applies from field 3 on for
                                ' titles without 나염, 공정 or 편직.
                                vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL, pROW - 2, NUMCOL + K * 2, 3, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + K * 2, 1, 2, True)
                            ElseIf K > 0 And K = 1 And (InStr(Me.Text, "나염") >= 1) Then
                                vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL, pROW - 2, NUMCOL + 2, 3, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + 2, 1, 2, True)
                            ElseIf K >= 2 And (InStr(Me.Text, "나염") >= 1) Then
                                ' 나염 forms insert a new pair from field 2 on. Field 1 is copied
                                ' into existing columns by the branch above.
                                vS1.ActiveSheet.AddColumns(NUMCOL + K * 2, 2)
                                vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL, pROW - 2, NUMCOL + K * 2, 3, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + K * 2, 1, 2, True)
                            ElseIf K > 0 And K = 1 And (InStr(Me.Text, "공정") >= 1) Then
                                ' 공정 forms use a 4-row header block starting at pROW − 3, one row
                                ' taller than the other forms, for field 1.
                                vS1.ActiveSheet.CopyRange(pROW - 3, NUMCOL, pROW - 3, NUMCOL + 2, 4, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + 2, 1, 2, True)
                            ElseIf K = 2 And (InStr(Me.Text, "공정") >= 1) Then
                                ' For 공정 forms, field 2 copies its 4-row block into existing
                                ' columns.
                                vS1.ActiveSheet.CopyRange(pROW - 3, NUMCOL, pROW - 3, NUMCOL + K * 2, 4, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + K * 2, 1, 2, True)
                            ElseIf K >= 3 And K < 6 And (InStr(Me.Text, "공정") >= 1) Then
                                ' For 공정 forms, fields 3 to 5 also copy into existing columns.
                                ' Example: field 5 goes to NUMCOL + 10 and NUMCOL + 11.
                                vS1.ActiveSheet.CopyRange(pROW - 3, NUMCOL, pROW - 3, NUMCOL + K * 2, 4, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + K * 2, 1, 2, True)
                            ElseIf K >= 6 And (InStr(Me.Text, "공정") >= 1) Then
                                ' From field 6 on, 공정 forms insert a new pair before copying into
                                ' it.
                                vS1.ActiveSheet.AddColumns(NUMCOL + K * 2, 2)
                                vS1.ActiveSheet.CopyRange(pROW - 3, NUMCOL, pROW - 3, NUMCOL + K * 2, 4, 2, False)
                                vS1.ActiveSheet.ClearRange(pROW, NUMCOL + K * 2, 1, 2, True)
                            End If
                        End If

                        ' On forms without 공정, every label goes to header row pROW − 2 at the
                        ' first column of its pair. Field 0 goes to NUMCOL, field 1 to NUMCOL + 2
                        ' and field 3 to NUMCOL + 6.
                        If (InStr(Me.Text, "공정") = 0) Then
                            If DS01.Tables(0).Columns.Count > K And K = 0 Then
                                '날짜 첫번째 열
                                setData(vS1, NUMCOL, pROW - 2, DR(K), "", False)
                            ElseIf DS01.Tables(0).Columns.Count > K And K = 1 Then
                                setData(vS1, NUMCOL + K + 1, pROW - 2, DR(K), "", False)
                            ElseIf DS01.Tables(1).Columns.Count > K And K >= 2 Then
                                setData(vS1, NUMCOL + K * 2, pROW - 2, DR(K), "", False)
                            End If

                            ' The column width depends on the form title; 구매 titles keep the width
                            ' they already have.
                            If (InStr(Me.Text, "구매") < 1) Then
                                If (InStr(Me.Text, "편직") >= 1) Or (InStr(Me.Text, "공정") >= 1) Then
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K, 40)
                                ElseIf (InStr(Me.Text, "나염") >= 1) Or (InStr(Me.Text, "완성") >= 1) Or (InStr(Me.Text, "가공") >= 1) Or (InStr(Me.Text, "검사") >= 1) Then
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K, 80) '보통 날짜 열 넓이 조절 :120 //생산...80
                                ElseIf (InStr(Me.Text, "염색") >= 1) Then
                                    ' 염색 forms widen three columns around the pair to 65. Example:
                                    ' field 2 sets NUMCOL + 3, NUMCOL + 4 and NUMCOL + 5.
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K * 2 - 1, 65) '보통 날짜 열 넓이 조절 :55 //생산...65
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K * 2, 65) '보통 날짜 열 넓이 조절 :55 //생산...65
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K * 2 + 1, 65) '보통 날짜 열 넓이 조절 :55 //생산...65
                                Else
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K, 54) '보통 날짜 열 넓이 조절 :55 //생산...54
                                End If
                            End If
                        Else
                            ' On 공정 forms, each table 0 row writes its labels one row lower than
                            ' the row before it, starting at pROW − 3, and each label fills both
                            ' columns of its pair. Example: the second row writes field 2 into row
                            ' pROW − 2 at columns NUMCOL + 4 and NUMCOL + 5.
                            If DS01.Tables(0).Columns.Count > K And K = 0 Then
                                '날짜 첫번째 열
                                setData(vS1, NUMCOL, pROW - 3 + I, DR(K), "", False)
                                If InStr(Me.Text, "공정") >= 1 Then
                                    setData(vS1, NUMCOL + 1, pROW - 3 + I, DR(K), "", False)
                                End If
                                If I = 0 Then
                                    setData(vS1, NUMCOL + 1, pROW - 3 + I, DR(K), "", False)
                                End If
                            ElseIf DS01.Tables(0).Columns.Count > K And K = 1 Then
                                '날짜 2열
                                setData(vS1, NUMCOL + K + 1, pROW - 3 + I, DR(K), "", False)
                                If InStr(Me.Text, "공정") >= 1 Then
                                    setData(vS1, NUMCOL + K + 1 + 1, pROW - 3 + I, DR(K), "", False)
                                End If
                                If I = 0 Then
                                    setData(vS1, NUMCOL + K + 1 + 1, pROW - 3 + I, DR(K), "", False)
                                End If
                            ElseIf DS01.Tables(1).Columns.Count > K And K >= 2 Then
                                setData(vS1, NUMCOL + K * 2, pROW - 3 + I, DR(K), "", False)
                                If InStr(Me.Text, "공정") >= 1 Then
                                    setData(vS1, NUMCOL + K * 2 + 1, pROW - 3 + I, DR(K), "", False)
                                End If
                                If I = 0 Then
                                    setData(vS1, NUMCOL + K * 2 + 1, pROW - 3 + I, DR(K), "", False)
                                End If
                            End If

                            ' These are the same width rules as above, except that 염색 sets a
                            ' single column here.
                            If (InStr(Me.Text, "구매") < 1) Then
                                If (InStr(Me.Text, "편직") >= 1) Or (InStr(Me.Text, "공정") >= 1) Then
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K, 40)
                                ElseIf (InStr(Me.Text, "나염") >= 1) Or (InStr(Me.Text, "완성") >= 1) Or (InStr(Me.Text, "가공") >= 1) Or (InStr(Me.Text, "검사") >= 1) Then
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K, 80) '보통 날짜 열 넓이 조절 :120 //생산...80
                                ElseIf (InStr(Me.Text, "염색") >= 1) Then
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K, 65) '보통 날짜 열 넓이 조절 :120 //생산...65
                                Else
                                    vS1.ActiveSheet.SetColumnWidth(NUMCOL + K, 54) '보통 날짜 열 넓이 조절 :120 //생산...54
                                End If
                            End If
                        End If

                        ' 공정 and 편직 forms set width 40 from NUMCOL across the displayed part of
                        ' table 1. Example: 30 fields, L1 = 5 and NUMCOL = 8 give COL 0 to 16,
                        ' which is grid columns 8 to 24. This runs again for every K.
                        If (InStr(Me.Text, "공정") >= 1) Or (InStr(Me.Text, "편직") >= 1) Then
                            For COL As Integer = 0 To DS01.Tables(1).Columns.Count - 1 - L1 - NUMCOL
                                vS1.ActiveSheet.SetColumnWidth(NUMCOL + COL, 40)
                            Next
                        End If
                    Next

                    K = 0
                    I += 1
                End If

            Next
            ' The scan starts at NUMCOL − 1 and runs across header row pROW − 3. The first cell
            ' whose text contains "계" becomes a 2-row by 2-column span, and the loop stops there.
            For sr_index As Integer = NUMCOL - 1 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, sr_index, pROW - 3), "계") >= 1 Then
                    vS1.ActiveSheet.AddSpanCell(pROW - 3, sr_index, 2, 2)
                    Exit For
                End If
            Next

            J = 0
            K = 0

            ' The body starts at the template row pROW. From here on, J is the grid row for the
            ' current table 1 record.
            J = pROW
            ' PRGCNT counts table 1 records for the progress bar on its own, because J can advance
            ' by several rows per record.
            Dim PRGCNT As Integer = 0
            For Each DR In DS01.Tables(1).Rows
                If ProgressBar1.Maximum > PRGCNT Then
                    PRGCNT += 1
                    ProgressBar1.Value = PRGCNT
                    PRG_VALUE(prg, PRGCNT)
                End If

                '------------------------------------------------------------------------------
                ' SHEET 자료
                '------------------------------------------------------------------------------
                If J = pROW + KNIT_LAST_I Then ' 첫번 째 행만.
                    ' The record that lands KNIT_LAST_I rows below pROW gets the current NUMBER in
                    ' column 0. Rows added later get their number in the copy step below.
                    setData(vS1, 0, J, NUMBER, "", False)
                End If

                ' NUMBER goes up when a record past pROW has SEL "1" and a grouping key (field L1
                ' + 1) different from the previous record's, which S_FNO holds. Example: keys A,
                ' A, B, all with SEL "1", keep one number for both A rows and then add one for B.
                ' Subtotal rows with other SEL codes do not advance it.
                If J > pROW And (S_FNO <> Trim(DR(L1 + 1))) And DR("SEL") = "1" Then
                    NUMBER += 1
                End If

                '다음행 복사
                If J > pROW + KNIT_LAST_I Then
                    ' Each later record gets a new row at J with the standard height, formatted
                    ' from template row pROW and cleared of data. Column 0 then receives the
                    ' number of the record's group.
                    vS1.ActiveSheet.AddRows(J, 1)
                    vS1.ActiveSheet.SetRowHeight(J, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, J, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(J, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    setData(vS1, 0, J, NUMBER, "", False)
                End If

                ' xSHIFT and DCOL go back to 0 for each record, since they track the field offset
                ' within a single record.
                Dim xSHIFT As Integer = 0
                Dim DCOL As Integer = 0

                ' K runs from 1 to the number of fields after SEL, so field L1 + K never goes past
                ' the last field. Example: 20 fields with L1 = 4 give K from 1 to 15, reading
                ' fields 5 to 19.
                For K = 1 To DS01.Tables(1).Columns.Count - L1 - 1
                    ' The same TextCellType1 object, with shrink-to-fit turned on, is assigned to
                    ' every body cell that is written.
                    TextCellType1.ShrinkToFit = True
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, K).CellType = TextCellType1

                    ' On 생산부서 forms, records with SEL D, M, Y or N show running totals per column,
                    ' not the record's own value. Any "^" is stripped before the numeric test and
                    ' the addition, so "1^234" counts as 1234. Example: two D records with 10 and
                    ' 5 in a column show 10 and then 15. This method adds to the arrays but never
                    ' resets them.
                    If DR("SEL") = "D" And IsNumeric(Replace(DR(L1 + K), "^", "")) And InStr(Me.Text, "생산부서") >= 1 Then
                        D_TOT(K) += Replace(DR(L1 + K), "^", "")
                        setData(vS1, K, J, D_TOT(K), "", False)
                    ElseIf DR("SEL") = "M" And IsNumeric(Replace(DR(L1 + K), "^", "")) And InStr(Me.Text, "생산부서") >= 1 Then
                        M_TOT(K) += Replace(DR(L1 + K), "^", "")
                        setData(vS1, K, J, M_TOT(K), "", False)
                    ElseIf DR("SEL") = "Y" And IsNumeric(Replace(DR(L1 + K), "^", "")) And InStr(Me.Text, "생산부서") >= 1 Then
                        Y_TOT(K) += Replace(DR(L1 + K), "^", "")
                        setData(vS1, K, J, Y_TOT(K), "", False)
                    ElseIf DR("SEL") = "N" And IsNumeric(Replace(DR(L1 + K), "^", "")) And InStr(Me.Text, "생산부서") >= 1 Then
                        N_TOT(K) += Replace(DR(L1 + K), "^", "")
                        setData(vS1, K, J, N_TOT(K), "", False)
                    ElseIf xREPORT_GUBUN = "AMT" And K >= NUMCOL And InStr(Me.Text, "처리") <= 0 Then
                        ' AMT without 처리. From NUMCOL on, only every other column gets a value.
                        ' xSHIFT counts the values already written, so the field index falls one
                        ' further behind for each. Example: NUMCOL reads field L1 + NUMCOL, NUMCOL
                        ' + 2 reads L1 + NUMCOL + 1, and NUMCOL + 4 reads L1 + NUMCOL + 2. Columns
                        ' below NUMCOL take the plain field through the last Else.
                        If (K - NUMCOL) Mod 2 = 0 Then
                            setData(vS1, K, J, DR(L1 + K - xSHIFT), "", False)
                            xSHIFT += 1
                        End If
                    ElseIf xREPORT_GUBUN = "QTYAMT" And InStr(Me.Text, "처리") > 0 Then
                        ' QTYAMT with 처리 uses three grid rows per record (J, J + 1, J + 2). At K =
                        ' 1, the first pass, the two extra rows are inserted, formatted from the
                        ' template, cleared and numbered, and the column 1 value is repeated in
                        ' all three rows.
                        If K = 1 Then
                            vS1.ActiveSheet.AddRows(J + 1, 2)
                            vS1.ActiveSheet.SetRowHeight(J + 1, rHEIGHT)
                            vS1.ActiveSheet.SetRowHeight(J + 2, rHEIGHT)
                            vS1.ActiveSheet.CopyRange(pROW, 0, J + 1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                            vS1.ActiveSheet.CopyRange(pROW, 0, J + 2, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                            vS1.ActiveSheet.ClearRange(J + 1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                            vS1.ActiveSheet.ClearRange(J + 2, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                            setData(vS1, 0, J + 1, NUMBER, "", False)
                            setData(vS1, 0, J + 2, NUMBER, "", False)
                            setData(vS1, K, J, DR(L1 + K), "", False)
                            setData(vS1, K, J + 1, DR(L1 + K), "", False)
                            setData(vS1, K, J + 2, DR(L1 + K), "", False)
                            ' 합계행 제목행
                        ElseIf K = NUMCOL - 2 Then
                            ' The two label columns before NUMCOL tell the three rows apart: 수량 /
                            ' YD, 수량 / KG and 금액 / USD.
                            setData(vS1, K, J, "수량", "", False)
                            setData(vS1, K, J + 1, "수량", "", False)
                            setData(vS1, K, J + 2, "금액", "", False)
                        ElseIf K = NUMCOL - 1 Then
                            setData(vS1, K, J, "YD", "", False)
                            setData(vS1, K, J + 1, "KG", "", False)
                            setData(vS1, K, J + 2, "USD", "", False)
                        ElseIf K >= NUMCOL Then
                            ' DCOL is fixed at L1 + NUMCOL on the first value column. From there,
                            ' each grid column reads three consecutive fields, one per row,
                            ' starting at DCOL − 2. Example: L1 = 4 and NUMCOL = 6 give DCOL = 10,
                            ' so column 6 reads fields 8, 9 and 10, and column 7 reads 11, 12 and
                            ' 13.
                            If K = NUMCOL Then
                                DCOL = L1 + K
                            End If
                            ' The check keeps the highest field read, DCOL + 3(K − NUMCOL), inside
                            ' the table. Columns past it keep the empty cells left by the clear.
                            If DCOL + 3 * (K - NUMCOL) < DS01.Tables(1).Columns.Count Then
                                setData(vS1, K, J, DR(DCOL + 3 * (K - NUMCOL) - 2), "", False)
                                setData(vS1, K, J + 1, DR(DCOL + 3 * (K - NUMCOL) - 2 + 1), "", False)
                                setData(vS1, K, J + 2, DR(DCOL + 3 * (K - NUMCOL) - 2 + 2), "", False)
                            End If
                        ElseIf Trim(DR(L1 + K)) = "" Then
                            setData(vS1, K, J, "   ", "", False)
                            setData(vS1, K, J + 1, "   ", "", False)
                            setData(vS1, K, J + 2, "   ", "", False)
                        Else
                            setData(vS1, K, J, DR(L1 + K), "", False)
                            setData(vS1, K, J + 1, DR(L1 + K), "", False)
                            setData(vS1, K, J + 2, DR(L1 + K), "", False)
                        End If
                    ElseIf xREPORT_GUBUN = "AMT" And InStr(Me.Text, "처리") > 0 Then
                        ' AMT with 처리 gives one row with the 금액 / USD labels. Setting xSHIFT to 2 at
                        ' the first label column shifts every later column back by two fields, so
                        ' column NUMCOL reads field L1 + NUMCOL - 2. This relies on K reaching
                        ' NUMCOL - 2 before NUMCOL, which the ascending loop gives.
                        If K = NUMCOL - 2 Then
                            setData(vS1, NUMCOL - 2, J, "금액", "", False)
                            xSHIFT = 2
                        ElseIf K = NUMCOL - 1 Then
                            setData(vS1, NUMCOL - 1, J, "USD", "", False)
                        ElseIf K >= NUMCOL Then
                            setData(vS1, K, J, DR(L1 + K - xSHIFT), "", False)
                        Else
                            setData(vS1, K, J, DR(L1 + K), "", False)
                        End If
                    ElseIf InStr(Me.Text, "처리") > 0 Then
                        ' In the other 처리 layouts outside AMT, each record takes two grid rows (J
                        ' and J + 1). The same insert, format, clear and number steps run at K =
                        ' 1, with one extra row.
                        If K = 1 Then
                            vS1.ActiveSheet.AddRows(J + 1, 1)
                            vS1.ActiveSheet.SetRowHeight(J + 1, rHEIGHT)
                            vS1.ActiveSheet.CopyRange(pROW, 0, J + 1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                            vS1.ActiveSheet.ClearRange(J + 1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                            setData(vS1, 0, J + 1, NUMBER, "", False)
                            setData(vS1, K, J, DR(L1 + K), "", False)
                            setData(vS1, K, J + 1, DR(L1 + K), "", False)
                            ' 합계행 제목행
                        ElseIf K = NUMCOL - 2 Then
                            ' The two rows are labelled 수량 / YD and 수량 / KG.
                            setData(vS1, K, J, "수량", "", False)
                            setData(vS1, K, J + 1, "수량", "", False)
                        ElseIf K = NUMCOL - 1 Then
                            setData(vS1, K, J, "YD", "", False)
                            setData(vS1, K, J + 1, "KG", "", False)
                        ElseIf K >= NUMCOL Then
                            ' Here each value column reads two consecutive fields starting at DCOL
                            ' − 2. Example: with DCOL = 10, column NUMCOL reads fields 8 and 9 and
                            ' column NUMCOL + 1 reads fields 10 and 11. The check keeps the higher
                            ' field, DCOL + 2(K − NUMCOL) − 1, inside the table.
                            If K = NUMCOL Then
                                DCOL = L1 + K
                            End If
                            If DCOL + 2 * (K - NUMCOL) - 1 < DS01.Tables(1).Columns.Count Then
                                setData(vS1, K, J, DR(DCOL + 2 * (K - NUMCOL) - 2), "", False)
                                setData(vS1, K, J + 1, DR(DCOL + 2 * (K - NUMCOL) - 2 + 1), "", False)
                            End If
                        ElseIf Trim(DR(L1 + K)) = "" Then
                            ' Blank fields are written as three spaces in both rows.
                            setData(vS1, K, J, "   ", "", False)
                            setData(vS1, K, J + 1, "   ", "", False)
                        Else
                            setData(vS1, K, J, DR(L1 + K), "", False)
                            setData(vS1, K, J + 1, DR(L1 + K), "", False)
                        End If
                    Else
                        ' Every other layout copies field L1 + K straight into column K of the
                        ' single row.
                        setData(vS1, K, J, DR(L1 + K), "", False)
                    End If

                    ' ROCNT covers the grid rows this record occupies: 0 to 2 for 처리 with QTYAMT,
                    ' 0 to 1 for 처리 with any other setting except AMT, and 0 otherwise. This
                    ' matches how far J moves after the column loop.
                    For ROCNT As Integer = 0 To IIf(InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN <> "AMT", IIf(xREPORT_GUBUN = "QTYAMT", 2, 1), 0)
                        If IsNumeric(getData(vS1, K, J)) = True Then
                            ' Signed display applies when the header at pROW − 2 for this column
                            ' or the one to its left starts with 미, or when the report name
                            ' contains FAIL and the header is not S/#. Negatives turn red,
                            ' positives turn blue and gain a "+" (5 becomes "+5"), and zero stays
                            ' black.
                            If Mid(getData(vS1, K, pROW - 2), 1, 1) = "미" Or Mid(getData(vS1, K - 1, pROW - 2), 1, 1) = "미" Or InStr(xREPORT_NAME2, "FAIL") And getData(vS1, K, pROW - 2) <> "S/#" Then
                                If CDbl(getData(vS1, K, J + ROCNT)) < 0 Then
                                    vS1.ActiveSheet.Cells(J + ROCNT, K).ForeColor = Color.Red
                                ElseIf CDbl(getData(vS1, K, J + ROCNT)) > 0 Then
                                    vS1.ActiveSheet.Cells(J + ROCNT, K).ForeColor = Color.Blue
                                    setData(vS1, K, J + ROCNT, "+" & getData(vS1, K, J + ROCNT).ToString, "", False)
                                Else
                                    vS1.ActiveSheet.Cells(J + ROCNT, K).ForeColor = Color.Black
                                    setData(vS1, K, J + ROCNT, getData(vS1, K, J + ROCNT), "", False)
                                End If
                            Else
                                ' Without signed display, only negatives are marked: they turn red
                                ' and everything else stays black.
                                If CDbl(getData(vS1, K, J + ROCNT)) < 0 Then
                                    vS1.ActiveSheet.Cells(J + ROCNT, K).ForeColor = Color.Red
                                Else
                                    vS1.ActiveSheet.Cells(J + ROCNT, K).ForeColor = Color.Black
                                End If
                            End If
                        Else
                            ' A non-numeric cell is shown in black, and an empty one gets a single
                            ' space.
                            vS1.ActiveSheet.Cells(J, K).ForeColor = Color.Black
                            If getData(vS1, K, J) = "" Then
                                setData(vS1, K, J, " ", "", False)
                            End If
                        End If
                    Next

                    ' Descriptive columns to the left of NUMCOL are centred when their header is
                    ' one of these labels, or when the column to their left is headed 수량, 금액 or
                    ' 수량.금액. The extra rows of the 처리 layouts get the same alignment.
                    If K < NUMCOL And (InStr(getData(vS1, K, pROW - 2), "분류") > 0 Or Trim(getData(vS1, K, pROW - 2) = "공정") Or Trim(getData(vS1, K, pROW - 2) = "팀") Or Trim(getData(vS1, K, pROW - 2) = "구분") Or Trim(getData(vS1, K, pROW - 2) = "업체") Or _
                                     Trim(getData(vS1, K, pROW - 2) = "BUYER") Or Trim(getData(vS1, K, pROW - 2) = "부서") Or Trim(getData(vS1, K, pROW - 2) = "수량") Or _
                                     Trim(getData(vS1, K - 1, pROW - 2) = "수량") Or Trim(getData(vS1, K, pROW - 2) = "금액") Or Trim(getData(vS1, K - 1, pROW - 2) = "금액") Or Trim(getData(vS1, K, pROW - 2) = "수량.금액") Or Trim(getData(vS1, K - 1, pROW - 2) = "수량.금액")) Then

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, K, J, K).HorizontalAlignment = CellHorizontalAlignment.Center
                        If InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN = "QTYAMT" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 1, K, J + 1, K).HorizontalAlignment = CellHorizontalAlignment.Center
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 2, K, J + 2, K).HorizontalAlignment = CellHorizontalAlignment.Center
                        ElseIf InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN = "QTY" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + 1, K, J + 1, K).HorizontalAlignment = CellHorizontalAlignment.Center
                        End If
                    End If

                Next

                ' This pass styles each grid row of the record according to its SEL code. The
                ' codes mean different levels depending on the form title, so the same code can
                ' produce "계", "소 계" or "합계".
                For sr_index As Integer = 0 To IIf(InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN <> "AMT", IIf(xREPORT_GUBUN = "QTYAMT", 2, 1), 0)
                    If InStr(Me.Text, "생산부서") >= 1 Then
                        ' On 생산부서 forms with mPRCCD "업무", SEL 4 marks a "계" row coloured from
                        ' column 2 on, and SEL 8 marks a "합 계" row across the full width. With any
                        ' other mPRCCD, SEL 3 gives "계" and SEL 4 gives "소 계".
                        If mPRCCD = "업무" Then
                            If DR("SEL") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("계"), "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            ElseIf DR("sel") = "8" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "      ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        ElseIf DR("SEL") = "3" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 2, J + sr_index, WORDCONV_LAN("계"), "", False)
                            setData(vS1, 3, J + sr_index, "   ", "", False)
                        ElseIf DR("SEL") = "4" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 0, J + sr_index, "    ", "", False)
                            setData(vS1, 1, J + sr_index, WORDCONV_LAN("소 계"), "", False)
                            setData(vS1, 2, J + sr_index, "   ", "", False)
                            setData(vS1, 3, J + sr_index, "   ", "", False)
                        End If
                    ElseIf InStr(Me.Text, "가공부서") >= 1 Then
                        ' On 가공부서 forms with 팀 in the report title, SEL 2, 3 and 4 put "계", "소 계"
                        ' and "합 계" in columns 3, 2 and 1. Without 팀, the labels sit one column
                        ' further right, and SEL 5 adds a "총 계" row across the full width.
                        If InStr(mREPORT_TITLE, "팀") > 0 Then
                            If DR("SEL") = "2" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 3, J + sr_index, WORDCONV_LAN("계"), "", False)
                            ElseIf DR("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("소 계"), "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            ElseIf DR("SEL") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "      ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        Else
                            If DR("SEL") = "2" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 4, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 4, J + sr_index, 4).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 4, J + sr_index, WORDCONV_LAN("계"), "", False)
                            ElseIf DR("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 3, J + sr_index, WORDCONV_LAN("소 계"), "", False)
                                setData(vS1, 4, J + sr_index, "   ", "", False)
                            ElseIf DR("SEL") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 3, J + sr_index, "    ", "", False)
                                setData(vS1, 4, J + sr_index, "   ", "", False)
                            ElseIf DR("SEL") = "5" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "  ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("총 계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                                setData(vS1, 4, J + sr_index, "   ", "", False)
                            End If

                        End If
                    ElseIf InStr(Me.Text, "검사부서") >= 1 Then
                        ' 검사부서 forms use the same columns, colours and labels as 가공부서 for SEL 2 to
                        ' 5.
                        If InStr(mREPORT_TITLE, "팀") > 0 Then
                            If DR("SEL") = "2" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 3, J + sr_index, WORDCONV_LAN("계"), "", False)
                            ElseIf DR("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("소 계"), "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            ElseIf DR("SEL") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "      ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        Else
                            If DR("SEL") = "2" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 4, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 4, J + sr_index, 4).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 4, J + sr_index, WORDCONV_LAN("계"), "", False)
                            ElseIf DR("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 3, J + sr_index, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 3, J + sr_index, WORDCONV_LAN("소 계"), "", False)
                                setData(vS1, 4, J + sr_index, "   ", "", False)
                            ElseIf DR("SEL") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 3, J + sr_index, "    ", "", False)
                                setData(vS1, 4, J + sr_index, "   ", "", False)
                            ElseIf DR("SEL") = "5" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "  ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("총 계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                                setData(vS1, 4, J + sr_index, "   ", "", False)
                            End If
                        End If
                    ElseIf InStr(mREPORT_TITLE, "팀") > 0 Then
                        ' Other titles whose report title contains 팀 mark SEL 3 as "계" and SEL 4
                        ' as "소 계".
                        If DR("SEL") = "3" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 2, J + sr_index, WORDCONV_LAN("계"), "", False)
                            setData(vS1, 3, J + sr_index, "   ", "", False)
                        ElseIf DR("SEL") = "4" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 0, J + sr_index, "    ", "", False)
                            setData(vS1, 1, J + sr_index, WORDCONV_LAN("소 계"), "", False)
                            setData(vS1, 2, J + sr_index, "   ", "", False)
                            setData(vS1, 3, J + sr_index, "   ", "", False)
                        End If
                    End If

                    ' This chain runs after the one above for the same row, so whichever writes
                    ' last wins. Example: a 생산부서 form on sheet "0" with a SEL 3 record first gets
                    ' "계" in cRPTETOT4, and then this block replaces it with "소 계" in cRPTETOT1.
                    If InStr(Me.Text, "완성") = 0 And InStr(Me.Text, "공정") = 0 Then
                        If xREPORT_SHEET = "0" Then
                            If DR("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("소 계"), "", False)
                            ElseIf DR("sel") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "    ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            ElseIf DR("sel") = "8" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "      ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("전체합계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        ElseIf xREPORT_SHEET = "1" Then
                            ' On sheet "1", SEL 3 becomes a "계" row and SEL 4 a "합 계" row.
                            If DR("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("계"), "", False)
                            ElseIf DR("sel") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "    ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        End If
                    ElseIf InStr(Me.Text, "공정") >= 1 Then
                        ' 공정 forms on a sheet other than "0" put "계" in column 1 for SEL 4 and
                        ' "합계" for SEL 8. On sheet "0", SEL 3, 4 and 8 give "계", "합계" and "전체 합계".
                        If xREPORT_SHEET <> "0" Then
                            If DR("SEL") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                            ElseIf DR("sel") = "8" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "      ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        Else
                            If DR("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 2, J + sr_index, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 2, J + sr_index, WORDCONV_LAN("계"), "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            ElseIf DR("SEL") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "          ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            ElseIf DR("sel") = "8" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "      ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("전체 합계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        End If
                    Else '완성
                        ' The 완성 case: on sheet "0", SEL 4 gives "합계" and SEL 8 gives "전체합계". On
                        ' sheet "1", only SEL 4 is styled, as "합 계".
                        If xREPORT_SHEET = "0" Then
                            If DR("sel") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "    ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            ElseIf DR("sel") = "8" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "       ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("전체합계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        ElseIf xREPORT_SHEET = "1" Then
                            If DR("sel") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 0, J + sr_index, "    ", "", False)
                                setData(vS1, 1, J + sr_index, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 2, J + sr_index, "   ", "", False)
                                setData(vS1, 3, J + sr_index, "   ", "", False)
                            End If
                        End If
                    End If
                    ' Period total rows come last. D, M, Y and N become "일 계", "월 계", "년 계" and "누
                    ' 계" rows, all in cRPTETOT3. On 생산부서 forms their value cells already hold the
                    ' running totals summed above.
                    If DR("SEL") = "D" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, 0, J + sr_index, "          ", "", False)
                        setData(vS1, 1, J + sr_index, WORDCONV_LAN("일 계"), "", False)
                        setData(vS1, 2, J + sr_index, "   ", "", False)
                        setData(vS1, 3, J + sr_index, "   ", "", False)
                    ElseIf DR("SEL") = "M" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, 0, J + sr_index, "      ", "", False)
                        setData(vS1, 1, J + sr_index, WORDCONV_LAN("월 계"), "", False)
                        setData(vS1, 2, J + sr_index, "   ", "", False)
                        setData(vS1, 3, J + sr_index, "   ", "", False)
                    ElseIf DR("SEL") = "Y" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, 0, J + sr_index, "  ", "", False)
                        setData(vS1, 1, J + sr_index, WORDCONV_LAN("년 계"), "", False)
                        setData(vS1, 2, J + sr_index, "   ", "", False)
                        setData(vS1, 3, J + sr_index, "   ", "", False)
                    ElseIf DR("SEL") = "N" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 0, J + sr_index, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J + sr_index, 1, J + sr_index, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        setData(vS1, 0, J + sr_index, "        ", "", False)
                        setData(vS1, 1, J + sr_index, WORDCONV_LAN("누 계"), "", False)
                        setData(vS1, 2, J + sr_index, "   ", "", False)
                        setData(vS1, 3, J + sr_index, "   ", "", False)
                    End If
                Next
                ' J skips the extra rows this record used, and the J += 1 below moves past its
                ' first row. Example: QTYAMT with 처리 advances J by 3 per record.
                J += IIf(InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN <> "AMT", IIf(xREPORT_GUBUN = "QTYAMT", 2, 1), 0)

                ' The key saved here is compared with the next record's key in the NUMBER check at
                ' the top of the loop.
                S_FNO = Trim(DR(L1 + 1))
                ' Each time the grid rows counted from pROW reach a multiple of 50, or match the
                ' number of table 1 records, the block from ROWPOS to J is closed. Example: J =
                ' pROW + 49 gives 50 rows, which closes the first block.
                If J > pROW And ((J - pROW + 1) Mod 50 = 0 Or J - pROW + 1 = DS01.Tables(1).Rows.Count) Then
                    Dim xSpace As String = ""
                    ' Even-numbered blocks get a trailing space added to column 0, and odd ones
                    ' are rewritten unchanged. Equal numbers on either side of a block boundary
                    ' then differ in text, so the merge on column 0 does not join them.
                    If ROWMOD Mod 2 = 0 Then
                        xSpace = " "
                        For RI As Integer = ROWPOS To J
                            setData(vS1, 0, RI, getData(vS1, 0, RI) & xSpace, "", False)
                        Next
                    Else
                        For RI As Integer = ROWPOS To J
                            setData(vS1, 0, RI, getData(vS1, 0, RI), "", False)
                        Next
                    End If
                    ' The next block starts on the row after J, and ROWMOD flips the space rule
                    ' for it.
                    ROWPOS = J + 1
                    ROWMOD = ROWMOD + 1
                End If
                J += 1
            Next
            ' After the loop, J points one row past the last written row. The rows from ROWPOS to
            ' J − 1 get the same space treatment as a closing block.
            If J > pROW Then
                Dim xSpace As String = ""
                If ROWMOD Mod 2 = 0 Then
                    xSpace = " "
                    For RI As Integer = ROWPOS To J - 1
                        setData(vS1, 0, RI, getData(vS1, 0, RI) & xSpace, "", False)
                    Next
                Else
                    For RI As Integer = ROWPOS To J - 1
                        setData(vS1, 0, RI, getData(vS1, 0, RI), "", False)
                    Next
                End If
                ROWPOS = J + 1
                ROWMOD = ROWMOD + 1
            End If

            ' On the 공정 재고(가로) form, any cell in grid row 11 containing "QC 대기검사" is relabelled
            ' "검사 대기생산".
            If InStr(Me.Text, "공정 재고(가로)") <> 0 Then
                For ai As Integer = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1

                    If InStr(M_SPREAD.getData(vS1, ai, 11), "QC 대기검사") <> 0 Then
                        M_SPREAD.setData(vS1, ai, 11, "검사 대기생산", "", False)
                    End If

                Next
            End If

            '20220311
            '행높이 사이즈조절
            For K = pROW To J
                ' The standard height is applied from pROW through J, which covers every body row,
                ' including those inserted for multi-row layouts.
                vS1.ActiveSheet.SetRowHeight(K, rHEIGHT) '행높이 사이즈변경
            Next

            '20220316
            '진행시간표현
            Label2.Text = SQLServer_Time2()
            ' Label2 receives the end time from SQLServer_Time2. Label1 must already hold the
            ' start time as text that converts to a Date; if it does not, the conversion below
            ' throws and the Catch path returns False.
            Label2.Text = SQLServer_Time2()

            Dim startDateTime As Date = Label1.Text
            Dim endDateTime As Date = Label2.Text
            ' The elapsed seconds become a TimeSpan and are shown as hh:mm:ss. Example: 3,725
            ' seconds show as 01:02:05. The Hours component leaves out whole days, so 90,000
            ' seconds show as 01:00:00.
            Dim CalcDate As TimeSpan = TimeSpan.FromSeconds(CStr(DateDiff(DateInterval.Second, startDateTime, endDateTime)))
            Dim hour As String = Format(CalcDate.Hours, "00")
            Dim minute As String = Format(CalcDate.Minutes, "00")
            Dim second As String = Format(CalcDate.Seconds, "00")
            Dim result As String = hour & ":" & minute & ":" & second
            Label3.Text = result
            '20220316
            '진행시간표현
            '20220311

            HEADER_SETTING("", 0, Nothing)

            ' On success the progress display is hidden, layout resumes, the grid is shown again,
            ' and SPR_END finishes the sheet before the method returns True.
            ProgressBar1.Visible = False
            PanelP11.Visible = False

            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True

            SPR_END(vS1)
            Return True
        Catch ex As Exception
            ' This undoes the UI changes made at the start of the method, logs the exception
            ' through MsgLogBox and reports failure. H_FLAG keeps whatever value it had reached
            ' before the error.
            Cursor = Cursors.Arrow
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            MsgLogBox(ex)
            Return False
        End Try
    End Function
#End Region

End Class
