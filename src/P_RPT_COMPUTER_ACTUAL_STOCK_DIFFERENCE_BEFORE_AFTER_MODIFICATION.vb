' Builds a printable stock-difference report on a FarPoint Spread workbook and lets the user save
' free-text notes under it. On load, the form opens an XML report template and fills the header
' rows. It then picks one of three sheets by a marker in the window title. The search button
' clears everything below the header, and DATA_SEARCH01 calls a stored procedure and writes each
' result row by cloning the template row at pROW. It then appends a notes box with BOX_MAKE. The
' search conditions are then stored in
' L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE. The notes button
' saves only while the current conditions still match that snapshot. It gathers the box rows into
' an array and updates or inserts each one in the database.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports System.Drawing
Public Class P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION

    Dim focuscheck As Boolean
    ''' <summary>
    ''' Set to the result row count plus one after each search that returns rows.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Copied from cPRGTAG on load and on every sheet change; LEFT_HEADER_SET writes it back to
    ''' cPRGTAG and prints it in header row 0.
    ''' </summary>
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' Print settings built by form_print_setting_VS1 and assigned to the active sheet before each
    ''' print; being a field, the same object is reused across prints.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Base name of the template; XML_SET appends ".xml" and looks in the REPORT_XML folder, and
    ''' printing looks up the report row by this same name.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Zero-based index of the template data row. Rows above it are header: the title search stops
    ''' at pROW - 4 (row 14), and column captions are read from pROW - 2 (row 16).
    ''' </summary>
    Dim pROW = 18
    Dim XPROCEDURE As String
    Dim REPORT_GUBUN As String = "" '보관

    Dim XTITLE As String = ""
    ''' <summary>
    ''' Height applied to every inserted data row and, after a search, to every row from pROW down.
    ''' </summary>
    Dim RHEIGHT = 10
    ''' <summary>
    ''' Rows per printed page; DATA_SEARCH01 uses it to split column 0 into page blocks and BOX_MAKE
    ''' uses it to pad the notes box to a page multiple.
    ''' </summary>
    Dim PAGE_MAX_ROW As Integer = 59
    Dim SheetIndex_Save As Integer = 0
    Dim SheetIndex As Integer = 0
    Dim clickCount As Integer = 0

    ''' <summary>
    ''' Snapshot of the conditions at the last search. It lets note saving detect changed
    ''' conditions, and it supplies BEFORE_AFTER for every saved note.
    ''' </summary>
    Dim L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE As T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE_AREA
    Dim W_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE As T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE_AREA
    ''' <summary>
    ''' Notes gathered from the box rows. ReDim Preserve resizes it for each row, so after a gather
    ''' its upper bound equals the number of rows collected minus one.
    ''' </summary>
    Dim A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE() As T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.T_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE_AREA
    ''' <summary>
    ''' The procedure and template names must be set before XML_SET, which needs xREPORT_NAME to
    ''' open the file; FORM_INIT and DATA_INIT then write into the loaded sheet.
    ''' </summary>
    Private Sub P_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG
        XPROCEDURE = "[USP_RPT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_VER3]"
        xREPORT_NAME = "F_RPT_COMPUTEL_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_YJ"

        Call XML_SET() '양식 파일(xml) setting

        FORM_INIT()
        DATA_INIT()
        ' Markers are tested in the order "2.", "3.", "1.", and the first one found wins; with no
        ' marker, the sheet the template opened on stays active.
        If InStr(Me.Text, "2.") <> 0 Then
            vS1.ActiveSheetIndex = 1

        ElseIf InStr(Me.Text, "3.") <> 0 Then
            vS1.ActiveSheetIndex = 2

        ElseIf InStr(Me.Text, "1.") <> 0 Then
            vS1.ActiveSheetIndex = 0
        End If

    End Sub
    ''' <summary>
    ''' Hides the condition group and preselects only the first objPSEL option; both options later
    ''' feed the procedure flags, the title text and the note key.
    ''' </summary>
    Private Sub FORM_INIT()
        Call TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)
        Call grpCondHide(vS1)
        grpCond.Visible = False
        objPSEL.Item(0) = True
        objPSEL.Item(1) = False
    End Sub
    ''' <summary>
    ''' Starts the query date from Pub.DAT, then writes the header so the title and left block match
    ''' that date.
    ''' </summary>
    Private Sub DATA_INIT()
        Call JDATE_SET()
        objDATE.SDATE = STR2DATE(Pub.DAT, "")
        Call HEADER_SETTING()
    End Sub
    ''' <summary>
    ''' Clears only the values of template row pROW and keeps its formatting for cloning. It clears
    ''' every lower row completely, then truncates the sheet so the template row is the last row. In
    ''' the single-line If, the condition snapshot is saved whenever DATA_CHECK passes, even when
    ''' the search finds no rows.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1
        If DATA_CHECK() = True Then DATA_SEARCH01() : Call Search_Condition_Save()

    End Sub
    ''' <summary>
    ''' The title button and the key-down handler both open the same code lookup for objGCODE.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick
        If sender.Equals(objGCODE.btnTitle) Then OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL")
    End Sub
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown
        If sender.Equals(objGCODE.txtText) Then OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL")
    End Sub
    ''' <summary>
    ''' Saves the notes box; SPECIAL_NOTE_INSERT does its own validation against the last search.
    ''' </summary>
    Private Sub obj_Special_Note_Click(sender As Object, e As EventArgs) Handles obj_Spetial_Note.Click
        Call SPECIAL_NOTE_INSERT()
    End Sub

    Private Sub obj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The condition context menu appears only on a right click and only when Pub.SAN equals
    ''' cPEACESAN.
    ''' </summary>
    Private Sub grpCond_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grpCond.MouseDown
        If Pub.SAN = cPEACESAN Then If e.Button = Windows.Forms.MouseButtons.Right Then Call CMS_SET(cmsMain, grpCond, New String() {"CALVENEX 검색조건"})
    End Sub

    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Call vS_KeyDown(vS1, sender, e)
    End Sub

    ''' <summary>
    ''' Enables a different toolbar state while the grid has focus; this handler has no Handles
    ''' clause in this class.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ROW As Integer = vS1.ActiveSheet.ActiveRow.Index '// 포커스가 있는 ROW
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, True, False, True}, Nothing)

    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)
    End Sub

    ''' <summary>
    ''' Also handles Me.Load. Each sheet index maps to its own report-number key for SEARCH_RPTNO.
    ''' Passing "1" to XML_SET skips reopening the template file but reapplies the signature shape
    ''' and the header font on the newly active sheet.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, vS1.ActiveSheetChanged '//탭 변경시

        If vS1.ActiveSheetIndex = 0 Then
            Call SEARCH_RPTNO("NODE3_RPTNO_0126")
            PRGTAG = cPRGTAG

        ElseIf vS1.ActiveSheetIndex = 1 Then
            Call SEARCH_RPTNO("NODE3_RPTNO_0127")
            PRGTAG = cPRGTAG

        ElseIf vS1.ActiveSheetIndex = 2 Then
            Call SEARCH_RPTNO("NODE3_RPTNO_0128")
            PRGTAG = cPRGTAG

        End If

        Call XML_SET("1")

    End Sub

    ''' <summary>
    ''' Returns True after filling the active sheet. On no data or on an error it returns False
    ''' after restoring the progress panel and the grid.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim r As String
            Dim dr As System.Data.DataRow = Nothing
            Dim TOTALPRICE_FORM_SPREAD As Integer = 0
            Dim row1 As Integer = 0
            Dim col1 As Integer = 0
            Dim PREPRICE() As Double
            Dim PREPRICE1() As Double
            Dim STOCKPRICE() As Double
            Dim STOCKPRICE1() As Double
            ReDim PREPRICE(16)
            ReDim PREPRICE1(16)
            ReDim STOCKPRICE(16)
            ReDim STOCKPRICE1(16)
            Dim S_YYYYMM = ""
            Dim E_YYYYMM = ""

            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            Dim ROW_ID = 1
            Dim COL_ID = 0
            Dim add_ID = 0
            Dim start_row As Integer = pROW

            Dim kk As Integer = 1
            Dim chk_count As Integer = 0
            Dim GGNAME As String = ""
            Dim PPBB As String = "0"
            Dim PPBB1 As String = "0"
            Dim PPBB2 As String = ""

            ' Index 1 of objMODIFY is sent as "1" and anything else as "2"; HEADER_SETTING makes
            ' the same test to label the title before or after modification.
            If objMODIFY.SelectIndex = 1 Then
                PPBB2 = "1"

            Else
                PPBB2 = "2"

            End If


            If objPSEL.Item(0) = True Then
                PPBB = "1"
            Else
                PPBB = "0"
            End If

            If objPSEL.Item(1) = True Then
                PPBB1 = "1"
            Else
                PPBB1 = "0"
            End If

            ' The same date is passed as both range ends. The active sheet index selects the
            ' comparison. Tables(0) supplies the grid rows and Tables(1) supplies lines for the
            ' notes box.
            DS01 = PrcDS(XPROCEDURE, cn, DATE2STR(objDATE.SDATE), DATE2STR(objDATE.SDATE), PPBB, PPBB1, vS1.ActiveSheetIndex, PPBB2, objGCODE.Code)


            ' The caller already cleared the rows, so with no data only the header remains; it is
            ' rewritten so the title reflects the new conditions.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                SPR_END(vS1)
                Call MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                Call HEADER_SETTING()
                Return False
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1
            ' The grid is hidden and its layout suspended while rows are inserted one by one, and
            ' both are restored on success and in the Catch.
            vS1.Visible = False
            vS1.Enabled = True '그리드 사용 가능
            vS1.SuspendLayout()
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            '/////////////////////////////////////////////////////////////////////////////////////////////
            ROW_ID = pROW

            ' Result columns are read at offset add_ID + sheet column, so sheet column 1 shows the
            ' column right after SEL. For example, with SEL at index 2, sheet column 1 reads
            ' column 3 and sheet column 5 reads column 7.
            add_ID = DS01.Tables(0).Columns.IndexOf("SEL")

            vS1.ActiveSheet.ClearRange(ROW_ID, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 0, ROW_ID, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
            ' Column 0 merges equal neighbours unconditionally; columns 1 to 10 use the restricted
            ' policy, which merges only inside a merged range of the column to their left.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            ' Giving the template row this cell type means every cloned row inherits it through
            ' CopyRange.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            For Each dr In DS01.Tables(0).Rows
                If ProgressBar1.Maximum > ROW_ID Then ProgressBar1.Value = ROW_ID + 1

                If ROW_ID = pROW Then Call setData(vS1, 0, ROW_ID, kk, "", False)

                Dim a = Trim(dr(add_ID + 1)).Replace(" 계", "")
                '일자나 집계처가 바뀌었을 경우 
                '조건① 구분자가 다른 데이터 일때 kk 증가
                '조건② SEL =1 일때 kk 증가
                If ROW_ID > pROW And
                    r <> Trim(dr(add_ID + 1)) And dr("SEL") = 1 Then
                    kk = kk + 1
                End If

                ' Every row after the first is inserted at ROW_ID. It copies the formatting and
                ' values of template row pROW, then clears the values so only the style is kept
                ' before the new data is written.
                If ROW_ID > pROW Then
                    vS1.ActiveSheet.AddRows(ROW_ID, 1)
                    vS1.ActiveSheet.SetRowHeight(ROW_ID, RHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, ROW_ID, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(ROW_ID, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    Call setData(vS1, 0, ROW_ID, kk, "", False)
                End If

                ' Blank values become a single space. Negatives are red. Positives under a caption
                ' in row pROW - 2 that contains "차이" get a "+" prefix and blue. Other numbers are
                ' black, except a zero on a SEL = 1 row, which is left empty. For example, 5 under
                ' a 차이 column shows "+5", and 0 on a SEL = 6 row shows 0.
                For COL_ID = 1 To vS1.ActiveSheet.ColumnCount - 1
                    If Trim(dr(COL_ID + add_ID)) = "" Then
                        Call setData(vS1, COL_ID, ROW_ID, " ", "", False)
                    Else
                        If IsNumeric(dr(COL_ID + add_ID)) Then
                            If dr(COL_ID + add_ID) < 0 Then
                                Call setData(vS1, COL_ID, ROW_ID, dr(COL_ID + add_ID), "", False)
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, COL_ID, ROW_ID, COL_ID).ForeColor = Color.Red
                            ElseIf dr(COL_ID + add_ID) > 0 And InStr(getData(vS1, COL_ID, pROW - 2), "차이") >= 1 Then
                                Call setData(vS1, COL_ID, ROW_ID, "+" + dr(COL_ID + add_ID), "", False)
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, COL_ID, ROW_ID, COL_ID).ForeColor = Color.Blue
                            ElseIf Not (dr(COL_ID + add_ID) = 0 And dr("SEL") = 1) Then
                                Call setData(vS1, COL_ID, ROW_ID, dr(COL_ID + add_ID), "", False)
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, COL_ID, ROW_ID, COL_ID).ForeColor = Color.Black
                            End If

                        Else
                            Call setData(vS1, COL_ID, ROW_ID, Trim(dr(COL_ID + add_ID)), "", False)
                        End If
                    End If
                Next
                '소계 표시
                If Trim(dr("SEL")) = "6" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 0, ROW_ID, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 1, ROW_ID, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                    Call setData(vS1, 0, ROW_ID, "     ", "", False)
                    Call setData(vS1, 1, ROW_ID, "소 계", "", False)
                ElseIf Trim(dr("SEL")) = "7" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 0, ROW_ID, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT13_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 0, ROW_ID, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    Call setData(vS1, 0, ROW_ID, "       ", "", False)
                    Call setData(vS1, 1, ROW_ID, " ", "", False)
                ElseIf Trim(dr("SEL")) = "8" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 0, ROW_ID, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 1, ROW_ID, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                    Call setData(vS1, 0, ROW_ID, "         ", "", False)
                    Call setData(vS1, 1, ROW_ID, "합 계", "", False)
                End If

                ' The key is kept for the next row's group-number test.
                r = Trim(dr(add_ID + 1))

                ' A page block closes when the count of data rows reaches a multiple of
                ' PAGE_MAX_ROW. Column 0 of every other block gets a trailing space, so the same
                ' group number on both sides of a page break no longer merges. With pROW 18, rows
                ' 18 to 76 get the space and rows 77 to 135 are rewritten unchanged.
                If ROW_ID > pROW And (ROW_ID - pROW + 1) Mod PAGE_MAX_ROW = 0 Then
                    Dim xSpace As String = ""

                    If chk_count Mod 2 = 0 Then
                        xSpace = " "
                        For i As Integer = start_row To ROW_ID
                            setData(vS1, 0, i, getData(vS1, 0, i) & xSpace, "", False)
                        Next
                    Else
                        For i As Integer = start_row To ROW_ID
                            setData(vS1, 0, i, getData(vS1, 0, i), "", False)
                        Next
                    End If

                    start_row = ROW_ID + 1
                    chk_count = chk_count + 1

                End If

                ROW_ID = ROW_ID + 1
            Next

            ' The notes box starts at the first row after the data, and the data row count decides
            ' its height.
            BOX_MAKE(ROW_ID, DS01.Tables(0).Rows.Count)
            '유아관 요약 데이터 스프레드에 추가
            If DS01.Tables(1).Rows.Count <> 0 Then
                For Each dr In DS01.Tables(1).Rows
                    Call setData(vS1, 1, ROW_ID, dr(1), "", False)
                    ROW_ID = ROW_ID + 1
                Next
            End If
            ' Closes the last page block the same way, covering the rows up to the last one
            ' written.
            If ROW_ID > pROW Then
                Dim xSpace As String = ""

                If chk_count Mod 2 = 0 Then
                    xSpace = " "
                    For i As Integer = start_row To ROW_ID - 1
                        setData(vS1, 0, i, getData(vS1, 0, i) & xSpace, "", False)
                    Next
                Else
                    For i As Integer = start_row To ROW_ID - 1
                        setData(vS1, 0, i, getData(vS1, 0, i), "", False)
                    Next
                End If

                start_row = ROW_ID + 1
                chk_count = chk_count + 1

            End If

            ' Row heights are reset over the whole body, including the inserted notes box.
            For ROW_ID = pROW To vS1.ActiveSheet.RowCount - 1
                vS1.ActiveSheet.SetRowHeight(ROW_ID, RHEIGHT)
            Next

            '/////////////////////////////////////////////////////////////////////////////////////////////-
            Call HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.Enabled = True '그리드 사용 가능
            vS1.Visible = True

            vS1.ResumeLayout(True)
            SPR_END(vS1)

            Return True

        Catch ex As Exception
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            MsgLogBox(ex)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Writes the report title into the first non-empty cell found in rows 7 to pROW - 4 and
    ''' columns 1 to ColumnCount - 2. The title is built from the work-type names, department,
    ''' company name, month, the sheet-specific column description and the before/after label.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim xDATE As String

        Dim PSEL As String = "" '작업 구분
        Dim GCODEDATA As String = "" '업체
        Dim SGUBUN3TITLE As String = "" '집계처
        Dim CODATA As String = " 편직부"
        Dim IOTITLE As String = "" '입고 출고 구분
        Dim GUBUN As String = ""   '수정전. 후

        Dim I = 0
        Dim k = 0
        Dim a As Integer
        Dim x As Integer
        For k = 7 To pROW - 4
            For I = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(getData(vS1, I, k)) <> "" Then
                    a = I
                    x = k
                    Exit For
                End If
            Next
            If Trim(getData(vS1, I, k)) <> "" Then Exit For
        Next

        ' The second option's name goes first, joined with a dot; with both selected, the text
        ' reads cPSEL_DTAIL2 & "." & cPSEL_DTAIL1.
        If objPSEL.Item(1) = True Then
            If PSEL = "" Then
                PSEL = PSEL & cPSEL_DTAIL2
            Else
                PSEL = PSEL & "." & cPSEL_DTAIL2
            End If
        End If
        If objPSEL.Item(0) = True Then
            If PSEL = "" Then
                PSEL = PSEL & cPSEL_DTAIL1
            Else
                PSEL = PSEL & "." & cPSEL_DTAIL1
            End If
        End If

        CODATA = " 편직부"
        ' Each sheet index has its own description of which two stock figures are compared and
        ' their difference.
        If vS1.ActiveSheetIndex = 0 Then
            IOTITLE = " 자체부서전산재고.자체부서실물재고.차이재고"
        ElseIf vS1.ActiveSheetIndex = 1 Then
            IOTITLE = " 매출처부서전산재고.자체부서실물재고.차이재고"
        ElseIf vS1.ActiveSheetIndex = 2 Then
            IOTITLE = " 매출처부서전산재고.자체부서전산재고.차이재고"
        End If

        If objMODIFY.SelectIndex = 1 Then
            GUBUN = "(수정전)"
        Else
            GUBUN = "(수정후)"
        End If

        '업체 표시부분
        If objGCODE.Data <> "" Then
            GCODEDATA = " " & objGCODE.Data
        End If

        ' Dashes are removed and characters 5–6 are taken as the month, so a value whose dash-free
        ' form begins with a four-digit year and a two-digit month yields that month followed by
        ' "월".
        xDATE = " " & Mid(Replace(objDATE.SDATE, "-", ""), 5, 2) & "월"
        Call setData(vS1, a, x, PSEL & CODATA & GCODEDATA & xDATE & IOTITLE & GUBUN, "", False)
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(x, a)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size comes from REPORT_HEADER_FONT_SIZE, based on the title's length.
            ' ShrinkToFit is set next so a long title still fits its cell.
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, a, x))), FontStyle.Underline Or FontStyle.Bold)

        End With
        TextCellType.ShrinkToFit = True
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(x, a, x, a).CellType = TextCellType

        Call LEFT_HEADER_SET()
    End Sub
    ''' <summary>
    ''' Fills the left info block in column 0, rows 0 to 14, with labelled values and shows rows 5,
    ''' 7, 11 and 14 in light gray. Rows 0 to 5 each span five columns so their text is not cut at
    ''' column 0.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        Dim sPSEL1 = cPsel1

        ' This writes the local tag back to the shared cPRGTAG, so the sheet-specific value set on
        ' a sheet change is what row 0 displays.
        cPRGTAG = PRGTAG
        Call setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")", "", False)
        Call setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE, ""), "", False)
        Call setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()), "", False)
        Call setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)

        Call setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES4, "", False)
        Call setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & cNATION3, "", False)
        Call setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4, "", False)
        Call setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3, "", False)
        Call setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(sPSEL1), "", False)
        Call setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3, "", False)
        Call setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & cWCHK3, "", False)
        Call setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2, "", False)
        Call setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3, "", False)

        Call setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3, "", False)
        Call setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & "전체", "", False)

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0

        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(0, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(1, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(2, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(3, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(4, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(5, 0, 1, 5)
    End Sub
    ''' <summary>
    ''' Performs no checks and returns True unless an exception is raised; btnSearch relies on it as
    ''' the gate before searching and saving the snapshot.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only tsbMain5 does anything: it applies the print settings to the active sheet and then
    ''' prints that sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim ROW As Integer = vS1.ActiveSheet.ActiveRow.Index '// 포커스가 있는 ROW
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then

            Call form_print_setting_VS1()

            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If

    End Sub
#Region " SPREAD XML LOAD "
    ''' <summary>
    ''' A failure to open is shown to the user and not rethrown, so XML_SET continues with whatever
    ''' workbook the grid already holds.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim file As String = filename

        Try
            vS1.Open(file)
        Catch ex As Exception
            Dim strMsg As String = ex.Message
            MsgBoxEx(strMsg, 0, Nothing, Nothing, Nothing, "", "", "").ToString()
        End Try
    End Sub

    ''' <summary>
    ''' With no argument, it opens the template from REPORT_XML and clears the data area the same
    ''' way btnSearch does. If that folder is missing, it returns without any further setup. With
    ''' any argument, it skips the file and only reapplies the shape and font settings on the active
    ''' sheet.
    ''' </summary>
    Private Sub XML_SET(Optional ByVal NonXML As String = "")
        Dim sfilename As String = ""

        If NonXML = "" Then
            If IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then
                sfilename = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

                If sfilename = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub
                End If

                sfilename = sfilename & ".xml"

                Call OpenSpreadFile(sfilename)
                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            Else
                Exit Sub
            End If
        End If
        vS1.TabStripInsertTab = False
        ' The shape named "rectangle1", if present, gets SIGN.PNG from the startup folder
        ' stretched over it, and is then given a fixed size of 276 by 63 at position (851, 26).
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        End If

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4)

        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(851, 26)
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Leaves the print settings untouched when SEARCH_REPORT returns False. Otherwise it takes the
    ''' margins, repeat-row end, orientation and centering from D_REPORT. Smart-print rules scale
    ''' from 1.0 down to 0.1 in 0.01 steps, best-fit columns and switch to landscape, within one
    ''' page wide and up to 500 tall.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then Exit Sub
            Dim MyRules As New FarPoint.Win.Spread.SmartPrintRulesCollection()

            ' Smart Print 크기를 적당한 비율로 감소시키는 규칙
            MyRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            ' Smart Print 너비를 프린트 가능한 영역으로 조정하는 규칙
            MyRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            ' 프린트 페이지 방향을 landscape로 바꾸는 규칙
            MyRules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))

            pi.SmartPrintRules = MyRules


            With pi

                .ZoomFactor = 1

                .FirstPageNumber = 1
                .PrintType = FarPoint.Win.Spread.PrintType.CellRange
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
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Inherit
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
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.New
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING '원도우상 좌우기운데정렬
                ' The footer is right-aligned in size 6 and shows "Page n of m"; the later
                ' ShowPrintDialog = True is the value in effect when printing.
                .Footer = "/r /fz""6"" Page /p of /pc"
                .ShowPrintDialog = True
            End With

            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            MsgLogBox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces every cell in the given row, from column 1 on, whose text equals Before_Name with
    ''' After_Name; errors are logged and not rethrown.
    ''' </summary>
    Private Sub XML_COL_NAME_CHANGE(ByVal ROW As Integer, ByVal Before_Name As String, ByVal After_Name As String)
        Dim COL_ID As Integer = 0
        Try
            '//////////////////////////////////////////////////////////////////////////////
            For COL_ID = 1 To vS1.ActiveSheet.ColumnCount - 1
                If getData(vS1, COL_ID, ROW) = Before_Name Then

                    Call setData(vS1, COL_ID, ROW, After_Name, "", False)

                End If

            Next
        Catch ex As Exception
            MsgLogBox(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Appends a notes box so data rows plus box rows fill whole pages. REMAIN_ROW is PAGE_MAX_ROW
    ''' minus the data count modulo PAGE_MAX_ROW. With 100 data rows, 100 mod 59 = 41, so 18 rows
    ''' are added (100 + 18 = 118 = 2 × 59). With 59 data rows, a full 59-row box is added.
    ''' </summary>
    Private Sub BOX_MAKE(ByVal STARTROW As Integer, ByVal DATAROW As Integer)
        Dim BORDER_DOT1 As New ComplexBorderSide(Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
        Dim ALL_BORDER As ComplexBorder = New ComplexBorder(BORDER_DOT1, BORDER_DOT1, BORDER_DOT1, BORDER_DOT1)
        Dim TOP_BORDER As ComplexBorder = New ComplexBorder(BORDER_DOT1, Nothing, Nothing, Nothing)
        Dim BUTTOM_BORDER As ComplexBorder = New ComplexBorder(Nothing, BORDER_DOT1, Nothing, Nothing)
        Dim LEFT_BORDER As ComplexBorder = New ComplexBorder(Nothing, Nothing, BORDER_DOT1, Nothing)
        Dim RIGHT_BORDER As ComplexBorder = New ComplexBorder(Nothing, Nothing, Nothing, BORDER_DOT1)
        Dim TOP_LEFT_BORDER As ComplexBorder = New ComplexBorder(Nothing, Nothing, BORDER_DOT1, BORDER_DOT1)

        Dim ROW_ID As Integer

        Dim REMAIN_ROW As Integer = 0
        Dim ADD_ROW As Integer = 0
        Dim TOT_ADD_ROW As Integer = 0
        REMAIN_ROW = PAGE_MAX_ROW - (DATAROW Mod PAGE_MAX_ROW)
        If REMAIN_ROW = 0 Then
            TOT_ADD_ROW = PAGE_MAX_ROW
        Else
            TOT_ADD_ROW = REMAIN_ROW
        End If
        vS1.ActiveSheet.AddRows(STARTROW, TOT_ADD_ROW)

        '특이사항 구분선
        Call setData(vS1, 0, STARTROW + ADD_ROW, "특 이 사 항", "", False)
        Call setCell(vS1, 0, STARTROW + ADD_ROW, "SPECIAL_NOTE", "")
        vS1.ActiveSheet.Cells(STARTROW + ADD_ROW, 0, STARTROW + ADD_ROW, 0).Font = New Font("굴림", 6.5)
        ' The label cell spans every box row, and its text is later turned top-down and centered.
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(STARTROW + ADD_ROW, 0, TOT_ADD_ROW - ADD_ROW, 1)
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + ADD_ROW, 0, STARTROW + ADD_ROW, 0).Border = ALL_BORDER
        ' Each box row gets column 1 spanning to the right edge, a 6.5-point font and a one-sided
        ' gray border, giving one wide text line per row.
        For ROW_ID = STARTROW To STARTROW + TOT_ADD_ROW - 1
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(ROW_ID, 1, 1, vS1.ActiveSheet.ColumnCount)
            vS1.ActiveSheet.Cells(ROW_ID, 1, ROW_ID, 1).Font = New Font("굴림", 6.5)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW_ID, 1, ROW_ID, 1).Border = LEFT_BORDER
        Next

        ' The sheet's last row, which is the box's last row, gets a two-sided border that closes
        ' the box.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(vS1.ActiveSheet.RowCount - 1, 1, vS1.ActiveSheet.RowCount - 1, 1).Border = TOP_LEFT_BORDER
        TextCellType3.ShrinkToFit = True
        TextCellType3.TextOrientation = FarPoint.Win.TextOrientation.TextTopDown
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(STARTROW + ADD_ROW, 0, STARTROW + ADD_ROW, 0).CellType = TextCellType3
        vS1.ActiveSheet.Cells(STARTROW + ADD_ROW, 0, STARTROW + ADD_ROW, 0).HorizontalAlignment = CellHorizontalAlignment.Center
        vS1.ActiveSheet.Cells(STARTROW + ADD_ROW, 0, STARTROW + ADD_ROW, 0).VerticalAlignment = CellVerticalAlignment.Center
    End Sub
    ''' <summary>
    ''' Validates against the last search, gathers the box rows, then checks each note by date, work
    ''' code, company, before/after, sheet and sequence: it updates the note if it exists and
    ''' inserts it otherwise. SPECIAL_NOTE_MOVE's return value is not checked here.
    ''' </summary>
    Private Function SPECIAL_NOTE_INSERT() As Boolean


        Try
            Dim i = 0
            If SPECIAL_NOTE_DATA_CHECK() = False Then Return False
            Call SPECIAL_NOTE_MOVE()

            If Not IsNothing(A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE) Then


                For i = 0 To UBound(A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE)
                    If SEARCH_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i).JDATE, A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i).PSEL, A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i).COM_CODE, A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i).BEFORE_AFTER, A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i).SHEET_INDEX, A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i).SEQ) Then
                        UPDATE_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i))
                    Else
                        Call INSERT_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(i))
                    End If

                Next
                MsgBox("저장되었습니다.")
            Else
                MsgBox("등록할 데이터가 없습니다.")
            End If


            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Finds the tagged label row among the non-empty rows, keeping the last match. It then makes
    ''' one entry per row from there to the end of the sheet, with column 1 text as the note. Work
    ''' code is "1", "2" or "3" for first only, second only or both options, and "" for neither.
    ''' With the label on row 130 and 148 rows, 18 entries get SEQ "001" to "018".
    ''' </summary>
    Private Function SPECIAL_NOTE_MOVE() As Boolean
        Try
            Dim i As Integer = 0
            Dim k As Integer = 0
            Dim a As Integer = 0
            Dim PSEL As String = ""
            Dim COM_CODE As String = ""
            Dim note_row As Integer = 0
            For a = 0 To vS1.ActiveSheet.NonEmptyRowCount - 1
                If getCell(vS1, 0, a) = "SPECIAL_NOTE" Then note_row = a
            Next

            If objPSEL.Item(0) = True And objPSEL.Item(1) = False Then
                PSEL = "1"
            ElseIf objPSEL.Item(0) = False And objPSEL.Item(1) = True Then
                PSEL = "2"
            ElseIf objPSEL.Item(0) = True And objPSEL.Item(1) = True Then
                PSEL = "3"
            End If
            COM_CODE = objGCODE.Code

            For i = note_row To vS1.ActiveSheet.RowCount - 1
                ReDim Preserve A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k)
                A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k).JDATE = DATE2STR(objDATE.SDATE)
                A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k).PSEL = PSEL
                A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k).COM_CODE = COM_CODE
                ' BEFORE_AFTER comes from the search snapshot, not from the current objMODIFY
                ' selection.
                A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k).BEFORE_AFTER = L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.BEFORE_AFTER
                A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k).SHEET_INDEX = vS1.ActiveSheetIndex
                A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k).SEQ = Format(k + 1, "000")
                A_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE(k).NOTE = getData(vS1, 1, i)
                k = k + 1
            Next
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rejects saving until a search has placed the tagged label. It also rejects saving when the
    ''' current date, work code, company code or sheet differs from the snapshot; objMODIFY is not
    ''' among the compared values.
    ''' </summary>
    Private Function SPECIAL_NOTE_DATA_CHECK() As Boolean
        Dim PSEL As String = ""
        Dim COM_CODE As String = ""
        Dim i As Integer = 0
        Dim note_row As Integer = 0
        Try
            If objPSEL.Item(0) = True And objPSEL.Item(1) = False Then
                PSEL = "1"
            ElseIf objPSEL.Item(0) = False And objPSEL.Item(1) = True Then
                PSEL = "2"
            ElseIf objPSEL.Item(0) = True And objPSEL.Item(1) = True Then
                PSEL = "3"
            End If
            COM_CODE = objGCODE.Code

            For i = 0 To vS1.ActiveSheet.NonEmptyRowCount - 1
                If getCell(vS1, 0, i) = "SPECIAL_NOTE" Then note_row = 1
            Next
            If note_row = 0 Then
                MsgBox("조회 후 특이사항 저장 버튼을 눌러주세요.")
                Return False
            ElseIf L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.JDATE <> DATE2STR(objDATE.SDATE) Or L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.PSEL <> PSEL Or L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.COM_CODE <> COM_CODE Or L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.SHEET_INDEX <> vS1.ActiveSheetIndex Then
                MsgBox("검색조건이 변경되었습니다 다시 조회 후 특이사항 저장 버튼을 눌러주세요.")
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Records the conditions of the search just run, including the before/after index and active
    ''' sheet, for SPECIAL_NOTE_DATA_CHECK and SPECIAL_NOTE_MOVE to compare and copy.
    ''' </summary>
    Private Function Search_Condition_Save() As Boolean
        Try
            Dim PSEL As String = ""
            Dim COM_CODE As String = ""
            If objPSEL.Item(0) = True And objPSEL.Item(1) = False Then
                PSEL = "1"
            ElseIf objPSEL.Item(0) = False And objPSEL.Item(1) = True Then
                PSEL = "2"
            ElseIf objPSEL.Item(0) = True And objPSEL.Item(1) = True Then
                PSEL = "3"
            End If
            COM_CODE = objGCODE.Code
            L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.JDATE = DATE2STR(objDATE.SDATE)
            L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.PSEL = PSEL
            L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.COM_CODE = COM_CODE
            L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.BEFORE_AFTER = objMODIFY.SelectIndex
            L_COMPUTER_ACTUAL_STOCK_DIFFERENCE_BEFORE_AFTER_MODIFICATION_SPECIAL_NOTE.SHEET_INDEX = vS1.ActiveSheetIndex
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try

    End Function
End Class
