' Loads a spreadsheet template from an XML file under the startup folder, fills it with rows from
' the PE_REPORT stored procedure for a date range and a style number, and prints the active sheet
' with a preview. Load picks the template name, FORM_INIT opens the template and trims it back to
' one template row, and DATA_INIT sets a one-month default period and writes the header cells. A
' search checks the style number, clears everything below the template row, and DATA_SEARCH01
' copies that row down once per result row. The cascading department, part and team lists are
' refilled through the shared M_L_VAR.DS01, and printing applies settings read from a report
' table.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System
Imports System.Windows.Forms

Public Class P_PE_FINISH_REPORT
    Inherits B_PFP1

    ''' <summary>
    ''' Result row count plus one, set in DATA_SEARCH01; above 10000 it also starts the shared
    ''' progress indicator.
    ''' </summary>
    Private Dsu01 As Integer

    ''' <summary>
    ''' A single PrintInfo kept on the form, refilled by form_print_setting_VS1 and reassigned to
    ''' the sheet before each print.
    ''' </summary>
    Dim pi As New PrintInfo
    ''' <summary>
    ''' Serves as the template file name (with ".xml" added) and as the key for the print settings
    ''' lookup.
    ''' </summary>
    Dim xREPORT_NAME As String = ""

    ''' <summary>
    ''' Zero-based index of the template row: rows above it are the header area, and every search
    ''' deletes all rows after it, so the sheet holds pROW + 1 = 11 rows before data is added.
    ''' </summary>
    Dim pROW As Object = 10
    ''' <summary>
    ''' Height given to every data row after filling.
    ''' </summary>
    Dim rHEIGHT As Object = 16

    ''' <summary>
    ''' TextCellType1 shrinks text to fit on one line; TextCellType2 wraps it and is only used in
    ''' column 1 when CNT_CNAME is not 1.
    ''' </summary>
    Dim TextCellType1 As New TextCellType
    Dim TextCellType2 As New TextCellType

    ''' <summary>
    ''' Per-sheet flags indexed by ActiveSheetIndex; DATA_SEARCH01 sets the active sheet's entry to
    ''' 1, and HEADER_SETTING with FLAG 1 then keeps the title already in the cell.
    ''' </summary>
    Dim H_FLAG(9) As Integer

    Private Sub P_PE_FINISH_REPORT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If M_L_VAR.Pub.NAT = "3" Then
            xREPORT_NAME = "F_PE_FINISH_REPORT"
        Else
            xREPORT_NAME = "F_PE_FINISH_REPORT"
        End If

        Me.Text = Me.Text & " [" & Me.Name & "]"

        ' FORM_INIT has to come first: it opens the template file, which replaces the sheet, so
        ' header cells written earlier by DATA_INIT would be lost.
        Call FORM_INIT()
        Call DATA_INIT()

    End Sub

    Private Sub FORM_INIT()
        ' The second array differs from the search-time call only in its last element, which is
        ' the only button enabled here.
        M_L_CTRL.TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)

        Call grpCondHide(vS1)
        Me.grpCond.Visible = False
        '-----------------------------------------------------------------------------
        Dim xFileName As String = ""
        '-----------------------------------------------------------------------------
        If IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
            xFileName = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If xFileName = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
            Else
                xFileName = xFileName & ".xml"
                Call OpenSpreadFile(xFileName)
                ' The template row is cleared with dataOnly True so its formatting stays for
                ' CopyRange in DATA_SEARCH01; the rows below are cleared completely and then cut
                ' off by RowCount.
                Me.vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)

                Me.vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
                Me.vS1.ActiveSheet.RowCount = pROW + 1

                ' Preselects the first option; btnSearch_Click reads objBSEL(0) and objBSEL(1) to
                ' choose the toolbar state.
                Me.objBSEL(0) = True

                ' ReDim without Preserve resets the flags to seven zeros, indices 0 to 6.
                ReDim H_FLAG(6)
                ' The sign picture goes into the shape named rectangle1 when the sheet has one, and
                ' sign.png must exist in the startup folder. This runs outside any Try, so a
                ' missing sign.png throws out of Load.
                If Not IsNothing(Me.vS1.ActiveSheet.GetShape("rectangle1")) Then
                    DirectCast(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/sign.png"))
                    DirectCast(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Tile
                End If
            End If
        End If
        '-----------------------------------------------------------------------------
    End Sub

    Private Sub DATA_INIT()
        '-----------------------------------------------------------------------------
        Call M_L_APP.JDATE_SET()

        ' The default period ends on the work date in M_L_VAR.Pub.DAT and starts one month
        ' earlier; DateAdd clamps the day when the earlier month is shorter.
        Me.objDATE.SDATE = DateAdd("m", -1, M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, ""))
        Me.objDATE.EDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, "")

        ' Called with no arguments, so FLAG is 0 and the left header block is written along with
        ' the title.
        Call HEADER_SETTING()
        '-----------------------------------------------------------------------------
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' When both options are selected, the last toolbar button is disabled; otherwise it stays
        ' enabled.
        If objBSEL(0) = True And objBSEL(1) = True Then
            M_L_CTRL.TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, False}, Nothing)
        Else
            M_L_CTRL.TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)
        End If
        '-----------------------------------------------------------------------------
        If DATA_CHECK() = True Then
            Me.vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            Me.vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            Me.vS1.ActiveSheet.RowCount = pROW + 1

            Call DATA_SEARCH01(pROW)
        Else
            Me.grpCond.Visible = True
        End If
        '-----------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' For objSTNO it only resets the control style; for objGCODE a successful lookup drops all
    ''' three dependent lists and reloads departments, whose SelectedIndex = 0 in turn clears part
    ''' and team again.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objSTNO.btnTitleClick, objGCODE.btnTitleClick
        If sender.Equals(Me.objSTNO.btnTitle) Then Call M_L_CODE.OBJ_STYLE(Me.objSTNO, "ELSE")
        If sender.Equals(Me.objGCODE.btnTitle) Then
            If (M_L_CODE.OBJ_GCODE(Me.objGCODE, Keys.F1, "A", "")) = True Then
                Me.objDEPT.cboText.DataSource = Nothing
                Me.objPART.cboText.DataSource = Nothing
                Me.objTEAM.cboText.DataSource = Nothing

                Call KEY_COUNT_DEPT()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the click handler, but branches only when the sender equals a title button;
    ''' the pressed key in e is not examined.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles objSTNO.txtTextKeyDown, objGCODE.txtTextKeyDown
        If sender.Equals(Me.objSTNO.btnTitle) Then Call M_L_CODE.OBJ_STYLE(Me.objSTNO, "ELSE")
        If sender.Equals(Me.objGCODE.btnTitle) Then
            If (M_L_CODE.OBJ_GCODE(Me.objGCODE, Keys.F1, "A", "")) = True Then
                Me.objDEPT.cboText.DataSource = Nothing
                Me.objPART.cboText.DataSource = Nothing
                Me.objTEAM.cboText.DataSource = Nothing

                Call KEY_COUNT_DEPT()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Index 0 clears both lower lists; any other index reloads parts for the selected department,
    ''' which then cascades to teams.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If Me.objDEPT.cboText.SelectedIndex = 0 Then
            Me.objPART.cboText.DataSource = Nothing
            Me.objTEAM.cboText.DataSource = Nothing
            Exit Sub
        Else
            Call KEY_COUNT_PART()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 clears the team list; any other index reloads teams for the selected department and
    ''' part.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If Me.objPART.cboText.SelectedIndex = 0 Then
            Me.objTEAM.cboText.DataSource = Nothing
            Exit Sub
        Else
            Call KEY_COUNT_TEAM()
        End If
    End Sub

    ''' <summary>
    ''' While the grid has focus the third and fifth toolbar buttons are enabled; losing focus
    ''' leaves only the fifth.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ROWS As Integer = Me.vS1.ActiveSheet.ActiveRow.Index

        M_L_CTRL.TLS_SET(tlsMain, Nothing, New Boolean() {False, False, True, False, True}, Nothing)
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        M_L_CTRL.TLS_SET(tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)
    End Sub

    ''' <summary>
    ''' Rewrites the title with FLAG 1 and the field flags, so a sheet already searched keeps its
    ''' current title text, then reapplies the sign image as a tiled background.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        Call HEADER_SETTING("", 1, H_FLAG)
        DirectCast(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/sign.png"))
        DirectCast(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Tile
    End Sub

#Region "--------------- KEY ITEM COUNT ---------------"

    ''' <summary>
    ''' Loads departments for the selected group code and adds an extra row with code "---" and a
    ''' combined label, sorted by code before binding. With no rows returned the list is left as it
    ''' was; any error is only logged.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            ' DS01 is shared by every loader and by the search, so each call replaces it; the
            ' bound list keeps its own reference to the table.
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, "", "", "", "", "")

            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim ROW As DataRow = M_L_VAR.DS01.Tables(0).NewRow()
                ROW("DEPT_NAME") = M_G_FILE.WORDCONV_LAN("사업본부") & " " & M_G_FILE.WORDCONV_LAN("전체")
                ROW("DEPT_CODE") = "---"
                M_L_VAR.DS01.Tables(0).Rows.Add(ROW)
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"

                Me.objDEPT.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                Me.objDEPT.cboText.DisplayMember = "DEPT_NAME"
                Me.objDEPT.cboText.ValueMember = "DEPT_CODE"
                ' Setting the index raises objDEPT_cboTextSelectedIndexChanged, which clears the
                ' part and team lists.
                Me.objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as KEY_COUNT_DEPT, filtered by group code and the selected department;
    ''' selecting index 0 here raises the part handler, which clears teams.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")

            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim ROW As DataRow = M_L_VAR.DS01.Tables(0).NewRow()
                ROW("PART_NAME") = M_G_FILE.WORDCONV_LAN("사업부") & " " & M_G_FILE.WORDCONV_LAN("전체")
                ROW("PART_CODE") = "---"
                M_L_VAR.DS01.Tables(0).Rows.Add(ROW)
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
    ''' Same pattern, filtered by group code, department and part; the label for the extra row joins
    ''' its two words without a space.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            M_L_VAR.DS01 = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")

            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim ROW As DataRow = M_L_VAR.DS01.Tables(0).NewRow()
                ROW("TEAM_NAME") = M_G_FILE.WORDCONV_LAN("팀") & M_G_FILE.WORDCONV_LAN("전체")
                ROW("TEAM_CODE") = "---"
                M_L_VAR.DS01.Tables(0).Rows.Add(ROW)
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

#End Region


    ''' <summary>
    ''' Fills the sheet from PE_REPORT starting at STARTROW and returns whether any rows came back.
    ''' Each result row takes one sheet row: the first reuses the template row, later rows are
    ''' inserted and given the template's formatting. A second pass sets row heights and marks
    ''' blocks of 28 rows in column 0. Errors restore the grid and progress controls, are logged,
    ''' and return False.
    ''' </summary>
    Private Function DATA_SEARCH01(ByVal STARTROW As Integer) As Boolean
        '------------------------------------------------------------------------------------
        Try
            Dim DR01 As DataRow = Nothing
            Dim CI01 As Integer = 0
            Dim CI02 As Integer = 0
            Dim CI03 As Integer = 0
            Dim ALLM As Double() = New Double(29) {}
            Dim ROW As Integer = pROW
            Dim ROW2 As Integer = 0

            Me.vS1.Enabled = False

            Me.ProgressBar1.Visible = True
            Me.PanelP11.Visible = True

            TextCellType1.ShrinkToFit = True
            TextCellType1.WordWrap = False

            TextCellType2.ShrinkToFit = False
            TextCellType2.WordWrap = True

            If objBSEL(0) = True And objBSEL(1) = True Then  '전체조회
            ElseIf objBSEL(0) = True And objBSEL(1) = False Then '본작업 조회
            ElseIf objBSEL(0) = False And objBSEL(1) = True Then '샘플 조회
            End If
            ' Dates are passed as strings from DATE2STR along with the style number; the objBSEL
            ' options are not sent.
            M_L_VAR.DS01 = M_G_DB.PrcDS("PE_REPORT", M_L_VAR.cn, M_G_CONV.DATE2STR(objDATE.SDATE), M_G_CONV.DATE2STR(objDATE.EDATE), objSTNO.Data)

            Me.Cursor = Cursors.Arrow
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then '조회 자료가 없을 경우
                ' The flag is set to 1 whether or not rows were found.
                H_FLAG(vS1.ActiveSheetIndex) = 1

                Me.ProgressBar1.Visible = False
                Me.PanelP11.Visible = False
                M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")

                Call HEADER_SETTING()

                Me.vS1.SuspendLayout()
                Me.vS1.ResumeLayout(True)
                Me.vS1.Enabled = True
                Me.vS1.Visible = True
                Call SPR_END(Me.vS1)

                Return False
            Else '조회 자료가 있을 경우
                H_FLAG(vS1.ActiveSheetIndex) = 1
                ' For example, 10000 result rows give 10001, which passes the 10000 limit below
                ' and starts the shared progress indicator.
                Me.Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count + 1

                Me.vS1.Enabled = True
                Me.vS1.Visible = False
                Me.vS1.SuspendLayout()

                If Me.Dsu01 > 10000 Then M_L_CTRL.PRG_SET(prg, Me, Dsu01)

                Me.ProgressBar1.Maximum = M_L_VAR.DS01.Tables(0).Rows.Count + 1

                CI01 = STARTROW

                ' Column 0 merges equal adjacent cells freely; columns 1 to 3 merge only inside
                ' ranges already merged in the column to their left.
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

                ' Data columns before STNO are skipped: sheet column c reads data column c + CI03,
                ' so with STNO at index 2 sheet column 0 shows STNO. If STNO is absent, IndexOf
                ' returns -1, the read for column 0 fails, and the Catch block handles it.
                CI03 = M_L_VAR.DS01.Tables(0).Columns.IndexOf("STNO")

                CI01 = STARTROW
                For Each DR01 In M_L_VAR.DS01.Tables(0).Rows
                    ' This compares a sheet row index with Maximum, so the bar only moves while
                    ' the row index is below the result count plus one; with 5 rows, Maximum is 6
                    ' and CI01 starts at 10, so it never moves.
                    If Me.ProgressBar1.Maximum > CI01 Then
                        Me.ProgressBar1.Value = CI01 + 1
                        M_L_CTRL.PRG_VALUE(prg, CI01 + 1)
                    End If

                    ' Every row after the first is inserted, sized, given a copy of the template
                    ' row (values and formatting), and then has its values cleared so only the
                    ' formatting stays.
                    If CI01 > STARTROW Then
                        Me.vS1.ActiveSheet.AddRows(CI01, 1)
                        Me.vS1.ActiveSheet.SetRowHeight(CI01, rHEIGHT)
                        Me.vS1.ActiveSheet.CopyRange(STARTROW, 0, CI01, 0, 1, Me.vS1.ActiveSheet.ColumnCount, False)
                        Me.vS1.ActiveSheet.ClearRange(CI01, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    End If

                    For CI02 = 0 To Me.vS1.ActiveSheet.ColumnCount - 1
                        If CI02 = 1 Then
                            If DR01("CNT_CNAME") = 1 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(CI01, CI02).CellType = TextCellType1
                            Else
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(CI01, CI02).CellType = TextCellType2
                            End If
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(CI01, CI02).CellType = TextCellType1
                        End If

                        ' setData and getData take the column before the row, unlike Cells(row,
                        ' column).
                        Call setData(vS1, CI02, CI01, DR01(CI02 + CI03))

                        ' Numbers and text starting with "^" are colored; other text stays as it
                        ' is, and empty cells get one space.
                        If IsNumeric(getData(vS1, CI02, CI01)) Or Mid(getData(vS1, CI02, CI01), 1, 1) = "^" Then
                            ' Values below zero show in red, others in black. A leading "^" marker is
                            ' dropped first, and text that is no number counts as zero.
                            If Val(Replace(getData(vS1, CI02, CI01), "^", "")) < 0 Then
                                Me.vS1.ActiveSheet.Cells(CI01, CI02).ForeColor = Color.Red
                            Else
                                Me.vS1.ActiveSheet.Cells(CI01, CI02).ForeColor = Color.Black
                            End If
                        Else
                            If getData(vS1, CI02, CI01) = "" Then Call setData(vS1, CI02, CI01, " ")
                        End If
                    Next

                    CI01 = CI01 + 1
                Next

                Dim xSpace As String = ""
                ' The upper bound is read once, so the loop covers STARTROW to the last filled row
                ' even though it reuses CI01. With pROW 10, blocks end at rows 37, 65, 93 and so
                ' on, since (37 - 10 + 1) Mod 28 = 0.
                For CI01 = STARTROW To CI01 - 1
                    Me.vS1.ActiveSheet.SetRowHeight(CI01, rHEIGHT)

                    If CI01 > pROW Then
                        If ((CI01 - pROW + 1) Mod 28) = 0 Then
                            ' In every other block a trailing space is added to column 0, so equal
                            ' text in neighboring blocks no longer matches and the Always merge on
                            ' column 0 stops at each block edge. Odd blocks are rewritten
                            ' unchanged, and rows after the last full block are not touched.
                            If ROW2 Mod 2 = 0 Then
                                xSpace = " "

                                For CI02 = ROW To CI01
                                    Call setData(vS1, 0, CI02, getData(vS1, 0, CI02) & xSpace)
                                Next
                            Else
                                For CI02 = ROW To CI01
                                    Call setData(vS1, 0, CI02, getData(vS1, 0, CI02))
                                Next
                            End If

                            ROW = CI01 + 1
                            ROW2 += 1
                        End If
                    End If
                Next

                ' Rewrites the left header and title after filling, with the period currently
                ' selected.
                Call HEADER_SETTING()

                Me.ProgressBar1.Visible = False
                Me.PanelP11.Visible = False

                Me.vS1.ResumeLayout(True)

                Me.vS1.Enabled = True
                Me.vS1.Visible = True
                Call SPR_END(Me.vS1)

                Return True
            End If

        Catch ex As Exception
            ' Puts the grid and progress controls back to their normal state; rows already written
            ' stay on the sheet.
            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False
            Me.vS1.ResumeLayout(True)
            Me.vS1.Enabled = True
            Me.vS1.Visible = True
            MsgLogBox(ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the report title at column 2, row 3, and styles that cell. xTITLE is always replaced
    ''' by the fixed title, whatever the caller passes. FLAG 0 also writes the left header block;
    ''' FLAG 1 reads the H_FLAG parameter (which hides the field) and keeps the cell's current text
    ''' when the active sheet's entry is 1. That means FLAG 1 needs an array, which only
    ''' vS1_ActiveSheetChanged supplies.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", Optional ByVal FLAG As Integer = 0, Optional ByVal H_FLAG() As Integer = Nothing)
        Dim HC As Integer = 0
        Dim HR As Integer = 0

        TextCellType1.ShrinkToFit = True

        HC = 3
        HR = 2

        xTITLE = "TOUGH COTTON SOP"

        If FLAG = 0 Then
            Call LEFT_HEADER_SET()
            M_L_CTRL.CTR_ENABLE(Me.pnlTop, True, True)
            Call setData(vS1, HR, HC, xTITLE, "", False)
        Else
            M_L_CTRL.CTR_ENABLE(Me.pnlTop, True, True)
            If H_FLAG(vS1.ActiveSheetIndex) = 1 Then
                Call setData(vS1, HR, HC, getData(vS1, HR, HC), "", False)
            Else
                Call setData(vS1, HR, HC, xTITLE, "", False)
            End If
        End If

        ' Cells takes the row first, so Cells(HC, HR) is the same cell setData wrote through
        ' (column HR, row HC).
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(HC, HR).CellType = TextCellType1
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(HC, HR)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            .Font = New Font("굴림", 18, FontStyle.Bold Or FontStyle.Underline)
        End With

    End Sub

    Private Sub LEFT_HEADER_SET()
        ' Column 0, rows 2 to 5: site line, query period from SDATE to EDATE, creation date from
        ' Pub.DAT, and author from Pub.NAM, each label passed through WORDCONV_LAN.
        Call setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("사업장") & ":" & M_G_FILE.WORDCONV_LAN("연짝") & " " & M_G_FILE.WORDCONV_LAN("(주)velsarix"), "", False)
        Call setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("조회기간") & ": " & M_G_CONV.DATE2STRINGDATE2(CStr(objDATE.SDATE), "") & " ~ " & M_G_CONV.DATE2STRINGDATE2(CStr(objDATE.EDATE), ""), "", False)
        Call setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("작성일") & ": " & M_G_CONV.DATE2STRINGDATE2(M_L_VAR.Pub.DAT, ""), "", False)
        Call setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("작성자") & ": " & M_L_VAR.Pub.NAM, "", False)
    End Sub

    ''' <summary>
    ''' Only checks that a style number was chosen; the date range is not checked.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            If objSTNO.Data = "" Then
                MsgBox("[스타일번호]를 선택해 주세요.")
                objSTNO.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only tsbMain5 does anything here; the other branches are empty.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim ROWs As Integer = Me.vS1.ActiveSheet.ActiveRow.Index

        '-------------------------------------------------------------------------------
        If btn.Equals(tsbMain1) Then
            '자 료 신 규
        ElseIf btn.Equals(tsbMain2) Then

        ElseIf btn.Equals(tsbMain3) Then

        ElseIf btn.Equals(tsbMain5) Then
            ' The settings must be assigned to the sheet before PrintSheet. If the report lookup
            ' fails, the settings routine exits and the sheet prints with whatever PrintInfo it
            ' already has.
            Call form_print_setting_VS1()
            Me.vS1.PrintSheet(Me.vS1.ActiveSheetIndex)
        End If

    End Sub

    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Open errors are shown as a message and not thrown again, so FORM_INIT goes on clearing rows
    ''' on whatever the grid already holds.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Try
            Dim ret As String = filename
            vS1.Open(ret)
        Catch ex As Exception
            MsgBoxEx(ex.Message, M_CTR._MSG_STYLE.OkOnly, Nothing, Nothing, Nothing, "", "", "").ToString()
        End Try
    End Sub

    Private Sub form_print_setting_VS1()
        Try
            ' Loads the stored print settings for this report name into T_REPORT.D_REPORT; single
            ' quotes in the name are doubled to fit inside the SQL string literal.
            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & Replace(xREPORT_NAME, "'", "''") & "' ") = False Then
                Exit Sub
            End If
            '---------------------------------------------------------------------------------------------------------------------------
            Dim SmartPrintRules As New SmartPrintRulesCollection
            ' The scale rule tries factors from 1.0 down to 0.1 in steps of 0.01, alongside
            ' best-fit-column and landscape rules.
            SmartPrintRules.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
            SmartPrintRules.Add(New BestFitColumnRule(ResetOption.None))
            SmartPrintRules.Add(New LandscapeRule(ResetOption.None))
            pi.SmartPrintRules = SmartPrintRules
            '---------------------------------------------------------------------------------------------------------------------------
            With pi
                .ZoomFactor = 1.0F
                .FirstPageNumber = 1
                .PrintType = PrintType.CellRange
                .PageOrder = PrintPageOrder.OverThenDown
                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1
                .PageEnd = -1
                .Preview = True
                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True
                .ShowShadows = True
                .ShowColumnHeader = PrintHeader.Hide
                .ShowRowHeader = PrintHeader.Hide
                .ShowColumnFooter = PrintHeader.Inherit
                .ShowColumnFooterEachPage = True
                .ShowTitle = PrintTitle.Hide
                .ShowSubtitle = PrintTitle.Hide
                ' Set again to True further down, so the print dialog is shown.
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = True
                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                ' Smart print is limited to one page across and up to 100 pages down.
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 15
                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.[New]
                .PdfWriteTo = PdfWriteTo.File
                ' CInt throws on a stored value that is not numeric; the Catch then logs it and pi
                ' is not assigned to the sheet.
                .Margin.Top = CInt(T_REPORT.D_REPORT.MARGIN_TOP)
                .Margin.Bottom = CInt(T_REPORT.D_REPORT.MARGIN_BOTTON)
                .RepeatRowEnd = CInt(T_REPORT.D_REPORT.REPEATROWEND)
                .Orientation = CType(CInt(T_REPORT.D_REPORT.ORIENTATION), PrintOrientation)
                .Centering = CType(CInt(T_REPORT.D_REPORT.CENTERING), Centering)
                .Margin.Right = 20
                .Margin.Left = 17
                ' FarPoint footer codes: /r aligns right, /fz sets font size 7, and /p and /pc
                ' print the page number and page count.
                .Footer = "/r /fz" & Chr(34) & "7" & Chr(34) & " Page No :  /p of /pc"

                .ShowPrintDialog = True

            End With
            ' The same form-level PrintInfo object is assigned on every print.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

End Class
