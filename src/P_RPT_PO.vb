''' <summary>
''' Builds a printable spreadsheet report from a stored procedure. The form caption and three
''' selectors (GUBUN1, GUBUN2, GUBUN3) choose the variant, and that choice names an XML layout file
''' which is loaded into the vS1 spread. A search checks the selections the active sheet requires,
''' calls USP_RPT_PO_VER1 and copies each result row below a template row, with subtotal styling and
''' padding at page boundaries. pROW (the template row index) and xREPORT_NAME are shared state:
''' OBJGUBUN_SelectedIndexChanged sets them, and XML_SET, HEADER_SETTING and DATA_SEARCH01 read
''' them. The objGCODE_SALES, objDEPT, objPART and objTEAM pickers cascade, each loading the next
''' combo from its own procedure. Printing applies FarPoint smart-print rules plus settings found
''' through SEARCH_REPORT.
''' </summary>
Public Class P_RPT_PO
    ''' <summary>
    ''' Holds the number of returned rows plus one. It is compared with 10000 to decide whether the
    ''' extra prg progress display is set up.
    ''' </summary>
    Dim Dsu01 As Integer
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' One PrintInfo is kept for the form's lifetime and reconfigured by form_print_setting_VS1
    ''' before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Base file name of the layout under REPORT_XML, without ".xml". An empty value after
    ''' REPORT_NAME_SET means the selector combination has no report.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Index of the template data row. The first result row is written into it, and each later row
    ''' copies its formatting. OBJGUBUN_SelectedIndexChanged sets it to 18 or 19, and the title
    ''' search range and page-block arithmetic are measured from it.
    ''' </summary>
    Dim pROW As Object = 19
    Dim XPROCEDURE As String
    Private REPORT_GUBUN As String = ""
    Dim XTITLE As String = ""
    ''' <summary>
    ''' Row height applied to every inserted row and again to all filled rows after the search.
    ''' </summary>
    Dim RHEIGHT As Object = 10
    ''' <summary>
    ''' Rows per page block used when padding merged columns. It is set to 59 or 60 at the start of
    ''' each search.
    ''' </summary>
    Dim PAGE_MAX_ROW As Integer = 0
    ''' <summary>
    ''' Counts selections of the context-menu item. Odd counts show the CALVENEX_Dedicate panel and
    ''' even counts hide it.
    ''' </summary>
    Private clickCount As Integer = 0

    ''' <summary>
    ''' Presets the selectors from keywords in the caption, after " [form name]" has been appended
    ''' to it. Within each chain the first matching keyword wins, and a caption with none of them
    ''' leaves that selector unchanged. The department layout is then loaded as the initial template
    ''' before controls and the date are set up.
    ''' </summary>
    Private Sub P_RPT_PO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Me.Text + " [" + Me.Name + "]"
        Me.PRGTAG = M_L_VAR.cPRGTAG
        ' InStr returns a position, and any nonzero position converts to True, so a keyword
        ' anywhere in the caption counts as a match.
        If InStr(Me.Text, "차이") Then
            Me.GUBUN1.SelectIndex = 3
        ElseIf InStr(Me.Text, "오더") Then
            Me.GUBUN1.SelectIndex = 2
        ElseIf InStr(Me.Text, "접수") Then
            Me.GUBUN1.SelectIndex = 1
        End If

        If InStr(Me.Text, "부서") Then
            Me.GUBUN2.SelectIndex = 1
        ElseIf InStr(Me.Text, "바이어") Then
            Me.GUBUN2.SelectIndex = 2
        ElseIf InStr(Me.Text, "벤더") Then
            Me.GUBUN2.SelectIndex = 3
        ElseIf InStr(Me.Text, "업체") Then
            Me.GUBUN2.SelectIndex = 4
        End If

        If InStr(Me.Text, "편직") Then
            Me.GUBUN3.SelectIndex = 1
        ElseIf InStr(Me.Text, "염색") Then
            Me.GUBUN3.SelectIndex = 2
        ElseIf InStr(Me.Text, "날염") Then
            Me.GUBUN3.SelectIndex = 3
        ElseIf InStr(Me.Text, "가공") Then
            Me.GUBUN3.SelectIndex = 4
        ElseIf InStr(Me.Text, "검사") Then
            Me.GUBUN3.SelectIndex = 5
        ElseIf InStr(Me.Text, "완성") Then
            Me.GUBUN3.SelectIndex = 6
        ElseIf InStr(Me.Text, "생산") Then
            Me.GUBUN3.SelectIndex = 7
        End If

        ' Every report variant queries this one procedure. The variant itself travels as the
        ' GUBUN1, GUBUN2 and GUBUN3 arguments.
        XPROCEDURE = "[USP_RPT_PO_VER1]"

        ' Set directly here because REPORT_NAME_SET has not run yet, and XML_SET needs a name to
        ' build the file path.
        xREPORT_NAME = "F_RPT_PO_REGISTER_DEPT"
        Me.XML_SET()
        Me.FORM_INIT()
        Me.DATA_INIT()
    End Sub
    ''' <summary>
    ''' Enables all five toolbar buttons and hides the condition group around vS1. It also defaults
    ''' OBJPSEL so that a search sends xJOB_YN "1" and xSMP_YN "0" unless the user changes it.
    ''' </summary>
    Private Sub FORM_INIT()
        Call M_L_CTRL.TLS_SET(Me.tlsMain, New Boolean() {True, True, True, True, True})
        Call MyBase.grpCondHide(New Control() {vS1})
        grpCond.Visible = False
        Me.OBJPSEL.Item(0) = True
        Me.OBJPSEL.Item(1) = False
    End Sub
    ''' <summary>
    ''' JDATE_SET runs before the date control is filled from M_L_VAR.Pub.DAT. The search later
    ''' sends this single date as both bounds of its range.
    ''' </summary>
    Private Sub DATA_INIT()
        Call M_L_APP.JDATE_SET()
        Me.objDATE.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT)
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' First clears only the values of the template row, keeping its formatting because
        ' DATA_SEARCH01 copies that formatting into every new row. Then it clears all rows below,
        ' formatting included, and truncates the sheet to pROW + 1 rows. Example: with pROW 19 the
        ' sheet is left with 20 rows.
        Me.vS1.ActiveSheet.ClearRange(Me.pROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
        Me.vS1.ActiveSheet.ClearRange(Me.pROW + 1, 0, Me.vS1.ActiveSheet.RowCount, Me.vS1.ActiveSheet.ColumnCount, False)
        Me.vS1.ActiveSheet.RowCount = Me.pROW + 1

        ' The query runs only when DATA_CHECK accepts the selections required by the active sheet.
        If DATA_CHECK() = True Then
            DATA_SEARCH01()
        End If
    End Sub
    ''' <summary>
    ''' Works out which picker's title button raised the event. For objGCODE_SALES, the dependent
    ''' combos are cleared and departments reloaded only when the lookup succeeds, so the
    ''' department/part/team cascade restarts from the newly picked value.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objPERSON.btnTitleClick, objGCODE_SALES.btnTitleClick, objBUYER.btnTitleClick, OBJGCODE.btnTitleClick
        If sender.Equals(Me.objPERSON.btnTitle) = True Then Call M_L_CODE.OBJ_SANO(Me.objPERSON, Keys.F1, "1") '영업담당자
        If sender.Equals(Me.objGCODE_SALES.btnTitle) = True Then
            If M_L_CODE.OBJ_GCODE(Me.objGCODE_SALES, Keys.F1, "A", "SELL") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                Call KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(Me.objBUYER.btnTitle) = True Then M_L_CODE.OBJ_BUYER(Me.objBUYER, "KNITTING") '바이어
        If sender.Equals(Me.OBJGCODE.btnTitle) = True Then M_L_CODE.OBJ_GCODE(Me.OBJGCODE, Keys.F1, "A", "") '벤더
    End Sub
    ''' <summary>
    ''' Pressing Enter in the person or vendor text box runs the same lookup as clicking that
    ''' picker's title button.
    ''' </summary>
    Private Sub obj_textTextKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles objPERSON.txtTextKeyDown, OBJGCODE.txtTextKeyDown
        Select Case e.KeyCode
            Case Keys.Return
                If sender.Equals(objPERSON.txtText) = True Then M_L_CODE.OBJ_SANO(Me.objPERSON, Keys.F1, "1") '영업담당자
                If sender.Equals(OBJGCODE.txtText) = True Then M_L_CODE.OBJ_GCODE(Me.OBJGCODE, Keys.F1, "A", "") '벤더
        End Select
    End Sub
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Call M_SPREAD.vS_KeyDown(vS1, sender, e)
    End Sub
    ''' <summary>
    ''' While the grid has focus, TLS_SET receives {False, False, True, False, True} as its second
    ''' flag set. On losing focus, only the fifth flag stays True.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xRow As Integer = vS1.ActiveSheet.ActiveRow.Index
        Call M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, True, False, True})
    End Sub
    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, False, False, True})
    End Sub
    Private Sub Panel6_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel6.MouseDown
        ' The menu item that shows the CALVENEX_Dedicate panel is offered only on right click, and
        ' only when M_L_VAR.Pub.SAN equals M_L_VAR.cPEACESAN.
        If M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN Then
            If e.Button = System.Windows.Forms.MouseButtons.Right = True Then Call MyBase.CMS_SET(Me.cmsMain, Me.Panel6, New String() {"CALVENEX 검색조건"})
        End If
    End Sub
    ''' <summary>
    ''' Passing a non-empty argument makes XML_SET skip reopening the layout file and clearing rows.
    ''' Only the shape and font styling is reapplied to the newly active sheet.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        Call XML_SET("1")
    End Sub
    ''' <summary>
    ''' Runs on load and whenever GUBUN1 or GUBUN2 changes. GUBUN1 values 1 and 2 use layouts whose
    ''' template row is 18, while every other value uses 19. objBUYER and OBJGCODE are hidden first,
    ''' and only the picker matching GUBUN2 is then shown.
    ''' </summary>
    Private Sub OBJGUBUN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, GUBUN2.SelectIndexChange, GUBUN1.SelectIndexChange
        Me.objBUYER.Visible = False
        Me.OBJGCODE.Visible = False

        If Me.GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 2 Then
            pROW = 18
        Else
            pROW = 19
        End If

        If Me.GUBUN2.SelectIndex = 2 Then
            Me.objBUYER.Visible = True
        ElseIf Me.GUBUN2.SelectIndex = 3 Then
            Me.OBJGCODE.Visible = True
        ElseIf Me.GUBUN2.SelectIndex = 4 Then
            OBJGCODE_SALES.Visible = True
        End If

        ' The name is cleared first so that an unmapped combination, such as GUBUN2 at 0, comes
        ' out as an empty name instead of keeping the previous report. In that case the user gets
        ' a message and the template is not reloaded.
        xREPORT_NAME = ""
        Call REPORT_NAME_SET()
        If xREPORT_NAME = "" Then
            Me.OBJ_OH.Focus()
            Call M_CTR.MsgBoxEx("해당 레포트는 없습니다.")
            Exit Sub
        End If

        ' Only reached with a valid name. The layout is reopened and then the title and left
        ' header are written onto it.
        Call XML_SET()
        Call HEADER_SETTING()
    End Sub
    ''' <summary>
    ''' Runs the report procedure and writes its rows into the active sheet, starting at pROW.
    ''' Returns False when there are no rows or an exception occurs, and True after a full fill.
    ''' Each result column after "SEL" maps to the spread column at the same offset, so the
    ''' procedure's column order must match the loaded layout.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim DR01 As DataRow = Nothing
            Dim xR As Integer = 0
            Dim xC As Integer = 0
            Dim xNo As Integer = 0
            Dim AccuSum_G_C As Double() = New Double(16) {}
            Dim AccuSum_S_C As Double() = New Double(16) {}
            Dim AccuSum_G As Double() = New Double(16) {}
            Dim AccuSum_S As Double() = New Double(16) {}

            Me.vS1.Enabled = False
            Me.ProgressBar1.Visible = True
            Me.PanelP11.Visible = True
            Dim xGREEN As Integer = 1
            Dim xSELECT As Integer = 0
            Dim xHISTORY As Integer = 0
            Dim rHistory As Integer = pROW
            Dim iCount As Integer = 0
            Dim xSMP_YN As String = "0"
            Dim xJOB_YN As String = "0"
            Dim xGSORT1 As String = "0"
            Dim xGNAME1 As String
            Dim xGCOLMN1 As String
            Dim JSEL As String

            ' The two OBJPSEL check items become the "1"/"0" flags passed as xJOB_YN and xSMP_YN.
            If Me.OBJPSEL.Item(0) = True Then
                xJOB_YN = "1"
            Else
                xJOB_YN = "0"
            End If

            If Me.OBJPSEL.Item(1) = True Then
                xSMP_YN = "1"
            Else
                xSMP_YN = "0"
            End If

            ' JSEL is assigned only when objJSEL has a selection. Otherwise it stays Nothing and
            ' is passed to the procedure that way.
            If Me.objJSEL.SelectedIndex >= 0 Then
                JSEL = Me.objJSEL.SelectedValue.ToString
            End If

            ' The difference report (GUBUN1 3) uses 59-row page blocks and the others use 60. The
            ' comparison with the string "3" relies on implicit conversion.
            If Me.GUBUN1.SelectIndex = "3" Then
                PAGE_MAX_ROW = 59
            Else
                PAGE_MAX_ROW = 60
            End If
            ' Gives every cell of the template row the text cell type, which each copied row then
            ' inherits.
            Me.vS1.ActiveSheet.Cells(pROW, 0, pROW, Me.vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1

            ' Arguments are positional and must follow the procedure's parameter order. The same
            ' date goes in as start and end, and the active sheet index and all three selector
            ' indexes are sent as well.
            M_L_VAR.DS01 = M_G_DB.PrcDS(Me.XPROCEDURE, M_L_VAR.cn, New Object() {M_G_CONV.DATE2STR(Me.objDATE.SDATE), M_G_CONV.DATE2STR(Me.objDATE.SDATE), Me.objBUYER.Data, Me.OBJGCODE.Code, Me.objPART.cboText.SelectedValue, Me.objSTNO.Data, xJOB_YN, xSMP_YN, xGSORT1, Me.objDEPT.cboText.SelectedValue, Me.objTEAM.cboText.SelectedValue, "", Me.objPERSON.Data, JSEL, M_L_VAR.Pub.SAJ, Me.GUBUN1.SelectIndex, Me.GUBUN2.SelectIndex, Me.objGCODE_SALES.Code, Me.vS1.ActiveSheetIndex, "", Me.GUBUN3.SelectIndex})
            ' On an empty result, the progress UI is hidden, the spread is finished and the header
            ' is rewritten. The layout therefore shows the current selections even without data.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                Me.ProgressBar1.Visible = False
                Me.PanelP11.Visible = False
                M_SPREAD.SPR_END(Me.vS1)
                Call M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Call HEADER_SETTING()
                Return False
            End If
            Me.Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count + 1
            ' The grid is hidden and its layout suspended while rows are added. Both are undone at
            ' the end of the fill and again in the Catch block.
            Me.vS1.Visible = False
            Me.vS1.Enabled = True
            Me.vS1.SuspendLayout()
            If Me.Dsu01 > 10000 Then Call M_L_CTRL.PRG_SET(Me.prg, Me, Me.Dsu01)
            Me.ProgressBar1.Maximum = M_L_VAR.DS01.Tables(0).Rows.Count + 1
            xR = pROW

            ' Locates the "SEL" column. Every data value is read relative to this index, while the
            ' row type is read by name through DR01("SEL").
            xSELECT = M_L_VAR.DS01.Tables(0).Columns.IndexOf("SEL")

            ' Resets the template row's values and paints it white before any row is copied from
            ' it.
            Me.vS1.ActiveSheet.ClearRange(xR, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 0, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
            ' Column 0 (the running number) uses Always, which merges any equal adjacent cells.
            ' Columns 1 to 6 use Restricted, which merges a cell only where the column before it
            ' is merged too, so group columns collapse in hierarchy.
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            ' Layouts for GUBUN1 1 and 2 start a second merge group at column 11 and run it to 18;
            ' sheet 6 stops at 17. Other layouts start the group at column 16 and run it to 23.
            ' Columns 11 and 16 are the ones padded at page boundaries below.
            If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 2 Then
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Always)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(12, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(13, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(14, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(15, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(16, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(17, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

                If vS1.ActiveSheetIndex <> 6 Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(18, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                End If
            Else
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(16, FarPoint.Win.Spread.Model.MergePolicy.Always)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(17, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(18, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(19, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(20, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(21, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(22, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(23, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            End If

            For Each DR01 In M_L_VAR.DS01.Tables(0).Rows
                Call M_L_CTRL.PRG_VALUE(Me.prg, xR + 1)
                If Me.ProgressBar1.Maximum > xR Then
                    Me.ProgressBar1.Value = xR + 1
                End If
                ' The first result row goes into the template row itself, with running number 0 in
                ' column 0. Every later row is inserted below it.
                If xR = pROW Then
                    Call M_SPREAD.setData(Me.vS1, 0, xR, xNo, "")
                End If
                ' Strips " 계" from the first column after SEL. The running number increases only
                ' when the stripping changed that text and the row's SEL is 1. Example: text "ABC
                ' 계" with SEL 1 raises xNo from 0 to 1, and that row and the rows after it show 1
                ' in column 0.
                Dim CurrentRecord As String = Trim(DR01(xSELECT + 1)).Replace(" 계", "")
                If xR > pROW AndAlso CurrentRecord <> Trim(DR01(xSELECT + 1)) AndAlso DR01("SEL") = 1 Then
                    xNo += 1
                End If
                ' Each later row is inserted at xR and given RHEIGHT. It is filled with a copy of
                ' the template row, data and formatting, and then its values are cleared so only
                ' the formatting remains before its number is written.
                If xR > pROW Then
                    Me.vS1.ActiveSheet.AddRows(xR, 1)
                    Me.vS1.ActiveSheet.SetRowHeight(xR, RHEIGHT)
                    Me.vS1.ActiveSheet.CopyRange(pROW, 0, xR, 0, 1, Me.vS1.ActiveSheet.ColumnCount, False)
                    Me.vS1.ActiveSheet.ClearRange(xR, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
                    Call M_SPREAD.setData(Me.vS1, 0, xR, xNo, "")
                End If

                ' Spread column xC takes result column xC + xSELECT, and column 0 is left for the
                ' running number. Example: with SEL at result index 2, spread column 1 reads
                ' result column 3.
                For xC = 1 To Me.vS1.ActiveSheet.ColumnCount - 1
                    If IsNumeric(DR01(xC + xSELECT)) = True Then
                        ' Negative numbers are written as they are and coloured red.
                        If DR01(xC + xSELECT) < 0 Then
                            Call M_SPREAD.setData(Me.vS1, xC, xR, DR01(xC + xSELECT))
                            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, xC, xR, xC).ForeColor = System.Drawing.Color.Red
                        Else
                            ' AndAlso binds tighter than Or, so the sign and GUBUN1 tests apply
                            ' only to the check on the same column. A header containing "차이" one
                            ' or two columns to the left (row pROW - 3) selects this branch by
                            ' itself. Selected values get a "+" prefix and blue text.
                            If DR01(xC + xSELECT) > 0 AndAlso GUBUN1.SelectIndex = 3 AndAlso InStr(M_SPREAD.getData(Me.vS1, xC, Me.pROW - 3), "차이") >= 1 Or InStr(M_SPREAD.getData(Me.vS1, xC - 1, Me.pROW - 3), "차이") >= 1 Or InStr(M_SPREAD.getData(Me.vS1, xC - 2, Me.pROW - 3), "차이") >= 1 Then
                                Call M_SPREAD.setData(Me.vS1, xC, xR, "+" + DR01(xC + xSELECT))
                                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, xC, xR, xC).ForeColor = System.Drawing.Color.Blue
                            ElseIf DR01(xC + xSELECT) > 0 Then
                                Call M_SPREAD.setData(Me.vS1, xC, xR, DR01(xC + xSELECT))
                            ElseIf DR01(xC + xSELECT) = 0 AndAlso DR01("SEL") = 1 Then
                                Call M_SPREAD.setData(Me.vS1, xC, xR, DR01(xC + xSELECT))
                                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, xC, xR, xC).ForeColor = System.Drawing.Color.Black
                            End If
                        End If
                    Else
                        ' Blank text on rows whose SEL is 1 to 4 is stored as a single space
                        ' instead of an empty value. Any other text is written as it is.
                        If Trim(DR01(xC + xSELECT)) = "" AndAlso (DR01("SEL") = 1 Or DR01("SEL") = 2 Or DR01("SEL") = 3 Or DR01("SEL") = 4) Then
                            Call M_SPREAD.setData(Me.vS1, xC, xR, " ")
                        Else
                            Call M_SPREAD.setData(vS1, xC, xR, DR01(xC + xSELECT))
                        End If
                    End If
                Next
                ' Styles the row by its SEL code. Codes 2, 3 and 4 colour from columns 5, 3 and 2
                ' to the end and put a centred label in that same column. Codes 6, 8, 9 and 10
                ' colour the whole row, label column 1 and overwrite column 0 with 5, 7, 8 or 9
                ' spaces. Because those lengths differ, column 0 never holds equal values for
                ' different total types, so its Always merge cannot join them.
                If Trim(DR01("SEL")) = "2" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 5, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 5, xR, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                ElseIf Trim(DR01("SEL")) = "3" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 3, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT9_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 3, xR, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(Me.vS1, 3, xR, "계")
                ElseIf Trim(DR01("SEL")) = "4" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 2, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT2_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 2, xR, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(Me.vS1, 2, xR, "소 계")
                ElseIf Trim(DR01("SEL")) = "6" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 0, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT3_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 1, xR, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(Me.vS1, 0, xR, "     ")
                    Call M_SPREAD.setData(Me.vS1, 1, xR, "합 계")
                ElseIf Trim(DR01("SEL")) = "8" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 0, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT14_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 1, xR, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(Me.vS1, 0, xR, "       ")
                    Call M_SPREAD.setData(Me.vS1, 1, xR, "일 계")
                ElseIf Trim(DR01("SEL")) = "9" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 0, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT14_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 1, xR, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(Me.vS1, 0, xR, "        ")
                    Call M_SPREAD.setData(Me.vS1, 1, xR, "월 계")
                ElseIf Trim(DR01("SEL")) = "10" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 0, xR, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT14_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(xR, 1, xR, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    Call M_SPREAD.setData(Me.vS1, 0, xR, "         ")
                    Call M_SPREAD.setData(Me.vS1, 1, xR, "년 계")
                End If
                xGNAME1 = Trim(DR01(xSELECT + 1))
                ' At each full page block, the merged columns in rows rHistory..xR get a trailing
                ' space on even-numbered blocks. Equal values on either side of a page boundary
                ' then no longer compare equal, so merging stops at the boundary. Example: pROW
                ' 19, PAGE_MAX_ROW 60 → the first block ends at xR 78 and rows 19..78 are padded;
                ' the next ends at 138.
                If xR > pROW AndAlso ((xR - pROW) + 1) Mod PAGE_MAX_ROW = 0 Then
                    Dim xSpace As String = ""
                    If iCount Mod 2 = 0 Then
                        xSpace = " "
                        For j = rHistory To xR
                            Call M_SPREAD.setData(Me.vS1, 0, j, M_SPREAD.getData(Me.vS1, 0, j) & xSpace)
                            If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 2 Then
                                Call M_SPREAD.setData(Me.vS1, 11, j, M_SPREAD.getData(Me.vS1, 11, j) & xSpace)
                            Else
                                Call M_SPREAD.setData(Me.vS1, 16, j, M_SPREAD.getData(Me.vS1, 16, j) & xSpace)
                            End If
                        Next
                    Else
                        For j = rHistory To xR
                            Call M_SPREAD.setData(Me.vS1, 0, j, M_SPREAD.getData(Me.vS1, 0, j) & "")
                            If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 2 Then
                                Call M_SPREAD.setData(Me.vS1, 11, j, M_SPREAD.getData(Me.vS1, 11, j) & "")
                            Else
                                Call M_SPREAD.setData(Me.vS1, 16, j, M_SPREAD.getData(Me.vS1, 16, j) & "")
                            End If
                        Next
                    End If
                    rHistory = xR + 1
                    iCount += 1
                End If
                xR += 1

            Next

            ' After the loop, the last partial block from rHistory to the final row gets the same
            ' treatment. Here layouts other than GUBUN1 1 and 2 pad column 15.
            If xR > pROW Then
                Dim xSpace As String = ""
                If iCount Mod 2 = 0 Then
                    xSpace = " "
                    For j = rHistory To xR - 1
                        Call M_SPREAD.setData(Me.vS1, 0, j, M_SPREAD.getData(Me.vS1, 0, j) & xSpace)
                        If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 2 Then
                            Call M_SPREAD.setData(Me.vS1, 11, j, M_SPREAD.getData(Me.vS1, 11, j) & xSpace)
                        Else
                            Call M_SPREAD.setData(Me.vS1, 15, j, M_SPREAD.getData(Me.vS1, 15, j) & xSpace)
                        End If
                    Next
                Else
                    For j = rHistory To xR - 1
                        Call M_SPREAD.setData(Me.vS1, 0, j, M_SPREAD.getData(Me.vS1, 0, j) & "")
                        If GUBUN1.SelectIndex = 1 Or GUBUN1.SelectIndex = 2 Then
                            Call M_SPREAD.setData(Me.vS1, 11, j, M_SPREAD.getData(Me.vS1, 11, j) & "")
                        Else
                            Call M_SPREAD.setData(Me.vS1, 15, j, M_SPREAD.getData(Me.vS1, 15, j))
                        End If
                    Next
                End If
                rHistory = xR + 1
                iCount += 1
            End If

            ' Applies RHEIGHT to every row from pROW through the last non-empty row.
            For xR = pROW To Me.vS1.ActiveSheet.NonEmptyRowCount - 1
                Me.vS1.ActiveSheet.SetRowHeight(xR, RHEIGHT)
            Next

            ' The title and left header are rewritten after the fill, so they reflect the
            ' selections used for this search.
            Call HEADER_SETTING()

            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False

            Me.vS1.Enabled = True
            Me.vS1.Visible = True
            Me.vS1.ResumeLayout(True)
            M_SPREAD.SPR_END(Me.vS1)
            Return True
        Catch ex As Exception
            ' On any exception, the progress UI is hidden, the grid is re-enabled and shown, its
            ' layout is resumed and the error is logged. Rows already written stay in the sheet.
            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False
            Me.vS1.Enabled = True
            Me.vS1.Visible = True
            Me.vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Finds the title cell in the loaded layout and writes a title built from the current
    ''' selections, sized to its length. Inside this method the local strings GUBUN1 and GUBUN2
    ''' shadow the controls, so the controls are reached through Me, while GUBUN3 still refers to
    ''' the control.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim SAJ As String = ""
        Dim SANGSE1 As String = ""
        Dim TEAM As String = ""
        Dim SANGSE2 As String = ""
        Dim SANGSE3 As String = ""
        Dim SANGSE4 As String = ""
        Dim SANGSE5 As String = ""
        Dim SANGSE6 As String = ""
        Dim SANGSE7 As String = ""
        Dim GUBUN1 As String = ""
        Dim GUBUN2 As String = ""
        Dim Row As Integer = Me.pROW - 4
        Dim xTitleSearchRow1 As Integer
        Dim xTitleSearchRow2 As Integer
        Dim c As Integer = 0

        ' Scans rows 8 to pROW - 4 for the first non-empty cell in columns 1 to ColumnCount - 2.
        ' Example: pROW 19 scans rows 8..15. If nothing is found, c ends at pROW - 3 and the
        ' column index one past the scanned range, and the title is written there.
        c = 8
        Do While c <= Row
            For xTitleSearchRow1 = 1 To Me.vS1.ActiveSheet.ColumnCount - 2
                If Trim(M_SPREAD.getData(Me.vS1, xTitleSearchRow1, c)) <> "" Then
                    xTitleSearchRow2 = xTitleSearchRow1
                    Exit For
                End If
            Next
            If Trim(M_SPREAD.getData(Me.vS1, xTitleSearchRow1, c)) <> "" Then
                Exit Do
            End If
            c += 1
        Loop

        ' Item 1's detail label comes first and item 0's second, joined with "." when both are
        ' checked.
        If Me.OBJPSEL.Item(1) = True Then
            If SAJ = "" Then
                SAJ = SAJ & M_L_VAR.cPSEL_DTAIL2
            Else
                SAJ = SAJ & "." & M_L_VAR.cPSEL_DTAIL2
            End If
        End If
        If Me.OBJPSEL.Item(0) = True Then
            If SAJ = "" Then
                SAJ = SAJ & M_L_VAR.cPSEL_DTAIL1
            Else
                SAJ = SAJ & "." & M_L_VAR.cPSEL_DTAIL1
            End If
        End If

        ' On sheet 2, an empty department text gives a generic label. On any sheet, the "사업부 전체"
        ' entry contributes nothing, and any other text is used as it is.
        If Me.vS1.ActiveSheetIndex = 2 Then
            If Trim(Me.objDEPT.cboText.Text) = "" Then
                SANGSE1 = " 사업부"
            ElseIf Me.objDEPT.cboText.Text <> "사업부 전체" Then
                SANGSE1 = Me.objDEPT.cboText.Text
            End If
        ElseIf Me.objDEPT.cboText.Text <> "사업부 전체" Then
            SANGSE1 = Me.objDEPT.cboText.Text
        End If

        ' GUBUN3 values 1 to 7 each map to a fixed unit label, and any other value leaves SANGSE2
        ' empty.
        If GUBUN3.SelectIndex = 1 Then
            SANGSE2 = " 편직부"
        ElseIf GUBUN3.SelectIndex = 2 Then
            SANGSE2 = " 염색부"
        ElseIf GUBUN3.SelectIndex = 3 Then
            SANGSE2 = " 날염부"
        ElseIf GUBUN3.SelectIndex = 4 Then
            SANGSE2 = " 가공부"
        ElseIf GUBUN3.SelectIndex = 5 Then
            SANGSE2 = " 검사부"
        ElseIf GUBUN3.SelectIndex = 6 Then
            SANGSE2 = " 완성부"
        ElseIf GUBUN3.SelectIndex = 7 Then
            SANGSE2 = " 생산부"
        End If

        ' With no objGCODE_SALES data a fixed label is used; otherwise the data is used. Each part
        ' starts with a space so the concatenated title keeps words apart.
        If Me.objGCODE_SALES.Data = "" Then
            SANGSE4 = " 전업체"
        Else
            SANGSE4 = " " & Me.objGCODE_SALES.Data
        End If

        ' Part and team are added only when their text is neither empty nor the combo's "all"
        ' entry.
        If Me.objPART.cboText.Text <> "" And Me.objPART.cboText.Text <> "부서 전체" Then
            SANGSE3 = " " & Me.objPART.cboText.Text
        End If

        If Me.objTEAM.cboText.Text <> "" And Me.objTEAM.cboText.Text <> "팀 전체" Then
            SANGSE5 = " " & Me.objTEAM.cboText.Text
        End If

        ' Sheets 5 and 6 add a fixed label to the title.
        If Me.vS1.ActiveSheetIndex = 5 Or Me.vS1.ActiveSheetIndex = 6 Then
            SANGSE6 = " 1과"
        End If

        If Me.objPERSON.Data <> "" Then
            SANGSE7 = " " & Me.objPERSON.Data
        End If

        ' For GUBUN2 2 or 3, a picked buyer or vendor name replaces the generic grouping label.
        ' The local GUBUN1 only carries that value into GUBUN2, and it is then overwritten with
        ' the report type whenever Me.GUBUN1 is 1 to 3.
        If Me.GUBUN2.SelectIndex = "1" Then
            GUBUN2 = "부서별"
        ElseIf Me.GUBUN2.SelectIndex = "2" Then
            If Me.objBUYER.Data <> "" Then
                GUBUN1 = " " & Me.objBUYER.Data
            Else
                GUBUN1 = "바이어별"
            End If
            GUBUN2 = GUBUN1
        ElseIf Me.GUBUN2.SelectIndex = "3" Then
            If Me.OBJGCODE.Data <> "" Then
                GUBUN1 = " " & Me.OBJGCODE.Data
            Else
                GUBUN1 = "벤더별"
            End If
            GUBUN2 = GUBUN1
        ElseIf Me.GUBUN2.SelectIndex = "4" Then
            GUBUN2 = "작지업체별"
        End If

        If Me.GUBUN1.SelectIndex = 1 Then
            GUBUN1 = "작지접수 관리"
        ElseIf Me.GUBUN1.SelectIndex = 2 Then
            GUBUN1 = "작지오더 관리"
        ElseIf Me.GUBUN1.SelectIndex = 3 Then
            GUBUN1 = "작지접수.작지오더 차이 관리"
        End If

        ' Title order: SAJ, unit, company, department, part, team, sheet label, person, grouping,
        ' report type. The font size comes from REPORT_HEADER_FONT_SIZE applied to the length of
        ' the written text, and is set together with underline and bold.
        Call M_SPREAD.setData(vS1, xTitleSearchRow1, c, SAJ & SANGSE2 & SANGSE4 & SANGSE1 & SANGSE3 & SANGSE5 & SANGSE6 & SANGSE7 & " " & GUBUN2 & " " & GUBUN1)
        With Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(c, xTitleSearchRow1)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            .Font = New System.Drawing.Font("굴림", M_L_CTRL.REPORT_HEADER_FONT_SIZE(Len(M_SPREAD.getData(Me.vS1, xTitleSearchRow1, c))), System.Drawing.FontStyle.Underline Or System.Drawing.FontStyle.Bold)
        End With
        ' The left header block is written after the title on every call.
        Call LEFT_HEADER_SET()
    End Sub
    ''' <summary>
    ''' Writes fifteen labelled lines into column 0, rows 0 to 14. Each label goes through
    ''' WORDCONV_LAN, and the values mostly come from M_L_VAR constants. The font is then shrunk,
    ''' and rows 0 to 5 are spanned across three columns.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim QTYAMT As String
        Dim NATION As String
        Dim JSEL As String
        Dim SCHK As String
        Dim WCHK As String
        Dim WSEL As String
        Dim OCCUR As String
        Dim DTL As String
        Dim SAJ As String
        Dim SAN As String

        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        ' Only item 0 of OBJPSEL feeds this header's SAJ, unlike the title, which uses both items.
        If Me.OBJPSEL.Item(0) = True Then
            If SAJ = "" Then
                SAJ = SAJ & M_L_VAR.cPsel1
            Else
                SAJ = SAJ & "." & M_L_VAR.cPsel1
            End If
        End If

        If Me.GUBUN1.SelectIndex = 1 Then
            QTYAMT = M_L_VAR.cSALES1
        ElseIf Me.GUBUN1.SelectIndex = 2 Then
            QTYAMT = M_L_VAR.cSALES2
        End If

        ' Copies this form's PRGTAG into the shared M_L_VAR.cPRGTAG before row 0 displays it.
        ' Other code reading that global sees this form's value after each header refresh.
        M_L_VAR.cPRGTAG = Me.PRGTAG

        Call M_SPREAD.setData(Me.vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_G_FILE.WORDCONV_LAN(M_L_VAR.cSJNAME2) & " (" & M_L_VAR.cPRGTAG & ")")
        Call M_SPREAD.setData(Me.vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.STR2DATE_KOR(Me.objDATE.SDATE))
        Call M_SPREAD.setData(Me.vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word))
        ' The author line shows cADMIN when Pub.SAN equals cPEACESAN, and the local SAN otherwise.
        Call M_SPREAD.setData(Me.vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, SAN))
        Call M_SPREAD.setData(Me.vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES1 & " " & M_L_VAR.cQTYAMT3)
        Call M_SPREAD.setData(Me.vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : " & M_L_VAR.cNATION3)
        Call M_SPREAD.setData(Me.vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & M_L_VAR.cJSEL4)
        Call M_SPREAD.setData(Me.vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & M_L_VAR.cSCHK2)
        Call M_SPREAD.setData(Me.vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_G_FILE.WORDCONV_LAN(SAJ))
        Call M_SPREAD.setData(Me.vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & M_L_VAR.cWSEL3)
        Call M_SPREAD.setData(Me.vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & M_L_VAR.cWCHK3)
        Call M_SPREAD.setData(Me.vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK2)
        Call M_SPREAD.setData(Me.vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR1)
        Call M_SPREAD.setData(Me.vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3)
        Call M_SPREAD.setData(Me.vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : " & "전체")

        ' Rows 0 to 14 of column 0 get no top padding, a size-4 font and left alignment, so the
        ' fifteen lines fit the header area.
        Me.vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        Me.vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
        Me.vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' Rows 0 to 5 each span three columns, and rows 6 to 14 stay single cells.
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).AddSpanCell(0, 0, 1, 3)
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).AddSpanCell(1, 0, 1, 3)
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).AddSpanCell(2, 0, 1, 3)
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).AddSpanCell(3, 0, 1, 3)
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).AddSpanCell(4, 0, 1, 3)
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).AddSpanCell(5, 0, 1, 3)

    End Sub 'LEFT_HEADER_SET
    ''' <summary>
    ''' Requirements grow with the sheet index: sheet 1 needs objGCODE_SALES; sheet 2 a department;
    ''' sheet 3 adds part; sheets 4 and 5 add team; sheet 6 adds person. Any other index passes. The
    ''' first missing item shows a message and takes focus. The "all" entries carry an empty code,
    ''' so choosing them counts as missing.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            Select Case Me.vS1.ActiveSheetIndex
                Case 1 'GCODE
                    If Me.objGCODE_SALES.Code = "" Then
                        Call M_CTR.MsgBoxEx("[작지업체]를 [선택]하여 주십시오.")
                        Me.objGCODE_SALES.Focus()
                        Return False
                    End If
                Case 2
                    If Me.objDEPT.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        Me.objDEPT.Focus()
                        Return False
                    End If
                Case 3
                    If Me.objDEPT.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        Me.objDEPT.Focus()
                        Return False
                    ElseIf Me.objPART.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        Me.objPART.Focus()
                        Return False
                    End If
                Case 4
                    If Me.objDEPT.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        Me.objDEPT.Focus()
                        Return False
                    ElseIf Me.objPART.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        Me.objPART.Focus()
                        Return False
                    ElseIf Me.objTEAM.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        Me.objTEAM.Focus()
                        Return False
                    End If
                Case 5
                    If Me.objDEPT.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        Me.objDEPT.Focus()
                        Return False
                    ElseIf Me.objPART.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        Me.objPART.Focus()
                        Return False
                    ElseIf Me.objTEAM.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        Me.objTEAM.Focus()
                        Return False
                    End If
                Case 6
                    If Me.objDEPT.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        Me.objDEPT.Focus()
                        Return False
                    ElseIf Me.objPART.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        Me.objPART.Focus()
                        Return False
                    ElseIf Me.objTEAM.cboText.SelectedValue = "" Then
                        Call M_CTR.MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        Me.objTEAM.Focus()
                        Return False
                    ElseIf Me.objPERSON.Data = "" Then
                        Call M_CTR.MsgBoxEx("[담당자]를 [선택]하여 주십시오.")
                        Me.objPERSON.Focus()
                        Return False
                    End If
            End Select
            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Public Overrides Sub cmsMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '해당 메뉴 클릭 했을 경우 발생되는 이벤트
        '인수없음
        '인수설명
        '   contesxt menu click 될 때 발생
        Dim xTAG As String = M_L_CTRL.CMS_CHK(sender)
        ' CMS_CHK yields the clicked item's tag, and only the CALVENEX tag acts. Odd click counts
        ' show the panel and even counts hide it.
        If xTAG = "CALVENEX 검색조건" Then
            clickCount += 1
            If Me.clickCount Mod 2 = 1 Then
                Me.CALVENEX_Dedicate.Visible = True
            Else
                Me.CALVENEX_Dedicate.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only tsbMain5 does anything: it configures printing and prints the active sheet. The first
    ''' three buttons are matched but run no code. PrintSheet still runs when form_print_setting_VS1
    ''' returns early, and then uses the sheet's current PrintInfo.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As ToolStripSplitButton)
        Dim xRow As Integer = Me.vS1.ActiveSheet.ActiveRow.Index
        Select Case True
            Case btn.Equals(tsbMain1)
            Case btn.Equals(tsbMain2)
            Case btn.Equals(tsbMain3)
            Case btn.Equals(Me.tsbMain5)
                Call form_print_setting_VS1()
                Me.vS1.PrintSheet(Me.vS1.ActiveSheetIndex)
        End Select
    End Sub
    ''' <summary>
    ''' Loads a spread file into vS1. On failure the exception message is shown and the grid keeps
    ''' its earlier content.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim xfilename As String = filename
        Try
            vS1.Open(xfilename)
        Catch ex As Exception
            Call M_CTR.MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    ''' <summary>
    ''' An empty NonXML opens REPORT_XML\&lt;xREPORT_NAME&gt;.xml under the start-up folder and
    ''' clears the template row and everything below it. If that folder is missing, the method
    ''' returns before any styling. Any other argument skips the load and applies only the styling
    ''' steps.
    ''' </summary>
    Private Sub XML_SET(Optional ByVal NonXML As String = "")
        Dim strPath As String = ""
        Dim chkPdate As String

        If NonXML = "" Then
            If IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = False Then Exit Sub
            strPath = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If strPath = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            strPath = strPath + ".xml"

            Call OpenSpreadFile(strPath)

            Me.vS1.ActiveSheet.ClearRange(Me.pROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
            Me.vS1.ActiveSheet.ClearRange(Me.pROW + 1, 0, Me.vS1.ActiveSheet.RowCount, Me.vS1.ActiveSheet.ColumnCount, False)
        End If

        ' Stops the tab strip from offering a new-sheet tab.
        Me.vS1.TabStripInsertTab = False
        ' When the sheet has a "rectangle1" shape, the SIGN.PNG picture from the start-up folder
        ' fills it stretched. The shape is then resized to 276 by 63 and placed at 845, 26.
        If Not IsNothing(Me.vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
        End If

        ' Rows 0 to 10 of column 0 get the small header font, including after a sheet change,
        ' where the file is not reloaded.
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New System.Drawing.Font("굴림", 4)
        If Not IsNothing(Me.vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New System.Drawing.Point(845, 26)
        End If

    End Sub

    ''' <summary>
    ''' GUBUN1 1 and 2 share the same layout names, GUBUN1 3 uses the difference layouts, and GUBUN2
    ''' 1 to 4 picks the grouping. Any other combination leaves xREPORT_NAME unchanged. Example:
    ''' GUBUN1 3 with GUBUN2 2 → "F_RPT_PO_REGISTER_ORDER_DIFFERENCE_BUYER".
    ''' </summary>
    Private Sub REPORT_NAME_SET()
        If GUBUN1.SelectIndex = 1 Then
            If GUBUN2.SelectIndex = 1 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_DEPT"
            ElseIf GUBUN2.SelectIndex = 2 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_BUYER"
            ElseIf GUBUN2.SelectIndex = 3 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_VENDOR"
            ElseIf GUBUN2.SelectIndex = 4 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_OUTBOUND"
            End If
        ElseIf GUBUN1.SelectIndex = 2 Then
            If GUBUN2.SelectIndex = 1 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_DEPT"
            ElseIf GUBUN2.SelectIndex = 2 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_BUYER"
            ElseIf GUBUN2.SelectIndex = 3 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_VENDOR"
            ElseIf GUBUN2.SelectIndex = 4 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_OUTBOUND"
            End If
        ElseIf GUBUN1.SelectIndex = 3 Then
            If GUBUN2.SelectIndex = 1 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_ORDER_DIFFERENCE_DEPT"
            ElseIf GUBUN2.SelectIndex = 2 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_ORDER_DIFFERENCE_BUYER"
            ElseIf GUBUN2.SelectIndex = 3 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_ORDER_DIFFERENCE_VENDOR"
            ElseIf GUBUN2.SelectIndex = 4 Then
                xREPORT_NAME = "F_RPT_PO_REGISTER_ORDER_DIFFERENCE_OUTBOUND"
            End If
        End If
    End Sub
    Private Sub form_print_setting_VS1()
        Try
            ' Single quotes in the report name are doubled before it goes into the WHERE filter. A
            ' False result returns without changing pi or the sheet's PrintInfo.
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then Exit Sub

            Dim rules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            ' Smart printing tries these rules in order: scale down from 1.0 to 0.1 in 0.01 steps,
            ' best-fit columns, then landscape.
            rules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            rules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            rules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            pi.SmartPrintRules = rules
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
                ' Rows 0 through D_REPORT.REPEATROWEND repeat at the top of every printed page.
                .RepeatRowStart = 0
                ' One page wide by up to 500 pages tall, so the report is fitted to the page width
                ' and runs on downward.
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.Normal
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File

                ' Margins, the end of the repeated rows, orientation and centering come from
                ' D_REPORT, not from fixed values.
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING

                ' FarPoint footer codes: /r aligns right, /fz sets a font size of 6, /p is the
                ' current page and /pc the page count.
                .Footer = "/r /fz" & Chr(34) & "6" & Chr(34) & " Page /p of /pc"
                ' Overrides the earlier False, so the print dialog is shown.
                .ShowPrintDialog = True

            End With
            ' The settings are attached only to the active sheet, which is the one tlbMain_Click
            ' prints.
            vS1.Sheets(Me.vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces every cell in row ROW whose text exactly equals Before_Name, from column 1 to the
    ''' last column, and leaves column 0 untouched.
    ''' </summary>
    Private Sub XML_COL_NAME_CHANGE(ByVal ROW As Integer, ByVal Before_Name As String, ByVal After_Name As String)
        Dim i As Integer = 0
        Try
            For i = 1 To Me.vS1.ActiveSheet.ColumnCount - 1
                If GetData(Me.vS1, i, ROW) = Before_Name Then
                    Call setData(Me.vS1, i, ROW, After_Name)
                End If
            Next
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the department combo for the current objGCODE_SALES code and adds an "all" row with an
    ''' empty code. An empty result leaves the combo as it was; the title-button handler has already
    ''' cleared it.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        '사업부
        Try
            ' M_L_VAR.DS01 is a shared slot that DATA_SEARCH01 and the other combo loaders also
            ' write, and each call replaces it.
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, New Object() {Me.objGCODE_SALES.Code, "", "", "", "", ""})
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                ' 검색된 정보가 있으므로....
                Dim dr = M_L_VAR.DS01.Tables(0).NewRow
                dr("DEPT_NAME") = "사업부 전체"
                dr("DEPT_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                ' Sorting ascending by code puts the empty-code "all" row first. A combo bound to
                ' a DataTable shows its DefaultView, so index 0 is that row and gets selected.
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"

                Me.objDEPT.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                Me.objDEPT.cboText.DisplayMember = "DEPT_NAME"
                Me.objDEPT.cboText.ValueMember = "DEPT_CODE"
                Me.objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads parts for the chosen objGCODE_SALES and department, again with an "all" row sorted to
    ''' index 0.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        '부서
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, New Object() {Me.objGCODE_SALES.Code, Me.objDEPT.cboText.SelectedValue, "", "", "", "", ""})
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                ' 검색된 정보가 있으므로....
                Dim dr = M_L_VAR.DS01.Tables(0).NewRow
                dr("PART_NAME") = "부서 전체"
                dr("PART_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"

                Me.objPART.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                Me.objPART.cboText.DisplayMember = "PART_NAME"
                Me.objPART.cboText.ValueMember = "PART_CODE"
                Me.objPART.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads teams for the chosen company, department and part, with an "all" row sorted to index
    ''' 0.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        '팀
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, New Object() {Me.objGCODE_SALES.Code, Me.objDEPT.cboText.SelectedValue, Me.objPART.cboText.SelectedValue, "", "", "", "", ""})
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                ' 검색된 정보가 있으므로....
                Dim dr = M_L_VAR.DS01.Tables(0).NewRow
                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = ""
                M_L_VAR.DS01.Tables(0).Rows.Add(dr)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"

                Me.objTEAM.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                Me.objTEAM.cboText.DisplayMember = "TEAM_NAME"
                Me.objTEAM.cboText.ValueMember = "TEAM_CODE"
                Me.objTEAM.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Index 0, the "all" department, clears the part and team combos. Any other department reloads
    ''' the parts for that department.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_PART()
        End If
    End Sub
    ''' <summary>
    ''' Index 0, the "all" part, clears the team combo. Any other part reloads the teams under the
    ''' chosen department and part.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM()
        End If

    End Sub
End Class
