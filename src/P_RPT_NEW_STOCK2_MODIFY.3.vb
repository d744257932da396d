' Drives a spreadsheet report form: it sets the default date range, locates the first data column
' from a keyword header, resets and clears the sheet before each search, and switches
' search-condition controls when the sheet changes. Shared fields carry state between handlers.
' NUMCOL is set by DATA_INIT or vS1_ActiveSheetChanged and is then used by btnSearch_Click as the
' left edge of the cleared header area. pCOL is captured on sheet change and restores the column
' count before each search. xREPORT_SHEET, set from the active sheet index, decides which
' condition controls GRPCOND_CTR_SET shows. Department, part and team combos are filled in
' cascade: each selection reloads or empties the ones below it.
Option Explicit On

Imports FarPoint.Win.Spread.CellType.DateTimeCellType
Imports FarPoint.Win.Spread
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.DrawingSpace

Partial Public Class P_RPT_NEW_STOCK2_MODIFY
    Inherits B_PFP1


    ''' <summary>
    ''' Derives the date range from M_L_VAR.Pub.DAT: EDATE is that date and SDATE is one calendar
    ''' month earlier (DateAdd keeps the day number, clamping to the month's last day when needed).
    ''' It then sets NUMCOL from the caption keyword and applies header mode 0.
    ''' </summary>
    Private Sub DATA_INIT()

        Dim I, J As Integer
        J = 0

        CType(TextCellType1, FarPoint.Win.Spread.CellType.EditBaseCellType).ShrinkToFit = True

        ' Runs before M_L_VAR.Pub.DAT is read for the two dates below.
        M_L_APP.JDATE_SET()
        objDATE.SDATE = DateAdd(DateInterval.Month, -1, M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, ""))
        objDATE.EDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, "")


        ' The caption tests run in this order and the first keyword found wins, so a caption
        ' containing both "구매" and "공정" takes the "구매" branch. Each branch scans header row pROW -
        ' 2 for its own marker text, and NUMCOL becomes the column just right of the first match.
        ' For example, a match in column 4 gives NUMCOL = 5. If nothing matches, NUMCOL keeps its
        ' previous value.
        If InStr(Me.Text, "구매") >= 1 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "사종") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    ' J is at least 1 right after the increment, so the first matching column ends
                    ' the scan.
                    If J > 0 Then GoTo L1
                End If
            Next

        ElseIf InStr(Me.Text, "편직") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "콤보") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "염색") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "칼라") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "나염") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "가공") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "검사") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "완성") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "공정") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                ' The "공정" layout is searched one row higher, at pROW - 3, matching the three
                ' header rows that btnSearch_Click clears for that layout.
                If InStr(M_SPREAD.getData(vS1, I, pROW - 3), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        End If

L1:
        ' Mode 0 with no flag array; the sheet-change handler uses mode 1 with H_FLAG instead.
        HEADER_SETTING("", 0, Nothing)

    End Sub

    ''' <summary>
    ''' Stamps the server time into Label1 and sets the toolbar. If DATA_CHECK passes, it wipes the
    ''' previous result area and runs DATA_SEARCH01. Otherwise it moves focus to the condition the
    ''' current sheet needs.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        Label1.Text = M_G_DB.SQLServer_Time2()

        Dim FLAG() As Boolean
        Dim VIS_FLAG() As Boolean
        ' Each array has one entry per toolbar position passed to TLS_SET. The only difference
        ' between the branches is the fifth visibility flag, which is False only when both objBSEL
        ' items are True.
        If objBSEL.Item(0) = True And objBSEL.Item(1) = True Then
            FLAG = {True, True, True, True, True}
            VIS_FLAG = {False, False, False, False, False}
        Else
            FLAG = {True, True, True, True, True}
            VIS_FLAG = {False, False, False, False, True}
        End If
        M_L_CTRL.TLS_SET(tlsMain, FLAG, VIS_FLAG, Nothing)

        ' Trims the sheet back to the width captured in pCOL on the last sheet change, so columns
        ' added by an earlier search are dropped before the new one.
        vS1.ActiveSheet.ColumnCount = pCOL

        '조회조건 CHECK
        If DATA_CHECK() Then       ' retVal = TRUE : 조건 입력시

            If InStr(Me.Text, "공정", 0) >= 1 Then
                ' Clears three header rows starting at pROW - 3, from NUMCOL rightward. The last
                ' argument is FarPoint's data-only flag, so cell formatting stays.
                vS1.ActiveSheet.ClearRange(pROW - 3, NUMCOL, 3, vS1.ActiveSheet.ColumnCount, True)
            End If
            If InStr(Me.Text, "공정", 0) >= 1 Then
                vS1.ActiveSheet.ClearRange(pROW - 3, NUMCOL, 3, vS1.ActiveSheet.ColumnCount, True)
            End If

            ' The clears run in this order: header row pROW - 2 from NUMCOL, then row pROW from
            ' NUMCOL, then every row from pROW across all columns, then row pROW - 1 from NUMCOL +
            ' 2. The last one leaves NUMCOL and NUMCOL + 1 alone for the unit labels below.
            vS1.ActiveSheet.ClearRange(pROW - 2, NUMCOL, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW, NUMCOL, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW - 1, NUMCOL + 2, 1, vS1.ActiveSheet.ColumnCount, True)

            If InStr(Me.Text, "공정", 0) >= 1 Then
                ' For the "공정" layout, unit captions go in row pROW - 1 at NUMCOL and NUMCOL + 1,
                ' the two cells that the clear at pROW - 1 skipped.
                M_SPREAD.setData(vS1, NUMCOL, pROW - 1, "YD", "", False)
                M_SPREAD.setData(vS1, NUMCOL + 1, pROW - 1, "KG", "", False)
            End If
            ' Leaves the header rows plus a single data row, and resets NUMBER and KNIT_LAST_I
            ' before DATA_SEARCH01 so a repeated search starts from the same values.
            vS1.ActiveSheet.RowCount = pROW + 1
            NUMBER = 1
            KNIT_LAST_I = 0
            DATA_SEARCH01()   '<<<----- Association Sub
        ElseIf vS1.ActiveSheetIndex <> 0 And vS1.ActiveSheetIndex <> 5 Then
            grpCond.Visible = True
            objGCODE.Focus()

        ElseIf vS1.ActiveSheetIndex = 5 Then
            If objSTYLE.Data = "" Then
                objSTYLE.Focus()
            End If
        End If
        ' Set on every click, whether or not the condition check passed.
        btncount = 1

    End Sub

    ''' <summary>
    ''' One handler serves several code-picker title buttons. Comparing sender with each control's
    ''' btnTitle limits each block to its own control. FLAG01 = "KNITTING" switches every group-code
    ''' lookup to the knitting variant. Only a successful objGCODE lookup empties the department,
    ''' part and team combos and reloads departments through KEY_COUNT_DEPT, so the lower lists
    ''' never show entries from the previous group. The objOGcode and objGCODE2 lookup results do
    ''' not trigger any follow-up.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objSTYLE.btnTitleClick, objGCODE2.btnTitleClick, objGCODE.btnTitleClick, objBUYER.btnTitleClick, OBJBUSEO.btnTitleClick, objOGcode.btnTitleClick
        ' The department lookup is narrowed by the value currently selected in objBu_combo.
        If sender.Equals(OBJBUSEO.btnTitle) = True Then M_L_CODE.OBJ_BUSEO(OBJBUSEO, FLAG01, objBu_combo.SelectedValue.ToString)

        If sender.Equals(objSTYLE.btnTitle) = True Then M_L_CODE.OBJ_STYLE(objSTYLE, FLAG01)

        If sender.Equals(objBUYER.btnTitle) = True Then M_L_CODE.OBJ_BUYER(objBUYER, FLAG01)                                                '사업장


        If sender.Equals(objGCODE.btnTitle) = True Then
            If FLAG01 = "KNITTING" Then
                If M_L_CODE.OBJ_GCODE_KNITTING(objGCODE, Keys.F1, "KNITTING") = True Then
                    objDEPT.cboText.DataSource = Nothing
                    objPART.cboText.DataSource = Nothing
                    objTEAM.cboText.DataSource = Nothing

                    KEY_COUNT_DEPT()
                End If
            Else
                If M_L_CODE.OBJ_GCODE(objGCODE, Keys.F1, "A", "") = True Then         '사업장
                    objDEPT.cboText.DataSource = Nothing
                    objPART.cboText.DataSource = Nothing
                    objTEAM.cboText.DataSource = Nothing

                    KEY_COUNT_DEPT()
                End If
            End If
        End If

        If sender.Equals(objOGcode.btnTitle) = True Then
            If FLAG01 = "KNITTING" Then
                If M_L_CODE.OBJ_GCODE_KNITTING(objOGcode, Keys.F1, "KNITTING") = True Then
                End If
            Else
                If M_L_CODE.OBJ_GCODE(objOGcode, Keys.F1, "A", "") = True Then         '사업장
                End If
            End If
        End If

        If sender.Equals(objGCODE2.btnTitle) = True Then
            If FLAG01 = "KNITTING" Then
                M_L_CODE.OBJ_GCODE_KNITTING(objGCODE2, Keys.F1, "KNITTING")
            Else
                M_L_CODE.OBJ_GCODE(objGCODE2, Keys.F1, "A", "")         '사업장
            End If
        End If

    End Sub

    ''' <summary>
    ''' Index 0 counts as no department: both lower combos are emptied instead of reloaded. Any
    ''' other index reloads parts through KEY_COUNT_PART.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            Exit Sub
        Else
            KEY_COUNT_PART()
        End If
    End Sub

    ''' <summary>
    ''' The same cascade one level down: index 0 empties the team combo, and any other index reloads
    ''' it through KEY_COUNT_TEAM.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
            Exit Sub
        Else
            KEY_COUNT_TEAM()
        End If
    End Sub

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim iROW As Integer = e.Row
        Dim iCOL As Integer = e.Column
        If sender.Equals(vS1) = True Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
            End If

        End If

    End Sub

    Private Sub vS1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim iACTROW As Integer = vS1.ActiveSheet.ActiveRow.Index
        ' Visibility flags with the third and fifth positions on while the grid has focus; on
        ' focus loss only the fifth stays on.
        Dim FLAG() As Boolean = {False, False, True, False, True}
        M_L_CTRL.TLS_SET(tlsMain, Nothing, FLAG, Nothing)
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FLAG() As Boolean = {False, False, False, False, True}
        M_L_CTRL.TLS_SET(tlsMain, Nothing, FLAG, Nothing)
    End Sub

    ''' <summary>
    ''' Relabels any "VENDOR" header in row pROW - 2 as "업체" on sheet 0 or "팀" on sheets 1 to 3;
    ''' other sheets keep the text. It then lays out the condition controls. The two branches differ
    ''' only in that sheet "0" shows objSJGU and Button1 and hides objNU, while other sheets hide
    ''' objSJGU and Button1. Both branches blank objSTYLE, PONO and STNO.
    ''' </summary>
    Private Sub GRPCOND_CTR_SET()
        Dim I As Integer

        For I = 0 To vS1.ActiveSheet.ColumnCount - 1
            If M_SPREAD.getData(vS1, I, pROW - 2) = "VENDOR" Then
                Select Case vS1.ActiveSheetIndex
                    Case 0 '가공지시서
                        M_SPREAD.setData(vS1, I, pROW - 2, "업체", "", False)
                    Case 1, 2, 3
                        M_SPREAD.setData(vS1, I, pROW - 2, "팀", "", False)

                End Select

            End If

        Next
        If xREPORT_SHEET = "0" Then
            objGCODE.Visible = False
            objDEPT.Visible = False
            objPART.Visible = False
            objTEAM.Visible = False
            Button2.Visible = True
            objBu_combo.Visible = True
            OBJBUSEO.Visible = True
            Button3.Visible = True
            objTEAM_combo.Visible = True
            objBu_combo.Enabled = True
            OBJBUSEO.Enabled = True
            objSTYLE.Data = ""
            PONO = ""
            STNO = ""
            objSJGU.Visible = True
            Button1.Visible = True
            objNU.Visible = False
        Else
            objGCODE.Visible = False
            objDEPT.Visible = False
            objPART.Visible = False
            objTEAM.Visible = False
            Button2.Visible = True
            objBu_combo.Visible = True
            OBJBUSEO.Visible = True
            Button3.Visible = True
            objTEAM_combo.Visible = True
            objBu_combo.Enabled = True
            OBJBUSEO.Enabled = True
            objSTYLE.Data = ""
            PONO = ""
            STNO = ""
            objSJGU.Visible = False
            Button1.Visible = False
        End If
        ' Enables the buyer picker only when xREPORT_SHEET contains "-1"; the third argument is
        ' the compare mode, not a start position.
        If InStr(xREPORT_SHEET, "-1", 0) >= 1 Then
            objBUYER.Enabled = True
        Else
            objBUYER.Enabled = False
        End If

        ' Runs last, after the Enabled states above are final.
        M_L_CTRL.CTR_CLEAR_BY_ENABLED_VALUE(grpCond)

    End Sub

    ''' <summary>
    ''' When a sheet has fewer than pROW + 1 rows, four rows are inserted at the top. Column 0 of
    ''' the four rows pushed down to rows 4 to 7 is copied into rows 0 to 3 with formatting. The top
    ''' rows are then made 8 high: with pROW = 10, rows 0 to 5 for "공정" or 0 to 6 otherwise. After
    ''' that, NUMCOL, xREPORT_SHEET and pCOL are refreshed before the condition controls and header
    ''' are rebuilt.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        Dim I, J As Integer
        J = 0


        If vS1.ActiveSheet.RowCount < pROW + 1 Then
            I = 0
            vS1.ActiveSheet.AddRows(0, 4)
            vS1.ActiveSheet.CopyRange(4, 0, 0, 0, 4, 1, False)
            If InStr(Me.Text, "공정", 0) >= 1 Then
                For I = 0 To pROW - 5
                    vS1.ActiveSheet.SetRowHeight(I, 8)
                Next

            Else
                For I = 0 To pROW - 4
                    vS1.ActiveSheet.SetRowHeight(I, 8)
                Next
            End If

        End If
        LEFT_HEADER_SET()

        ' Sets a size-5 font on column 0 of rows 0 to 8 of the newly active sheet.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 8, 0).Font = New Font("굴림", 5)


        ' The same keyword scan as DATA_INIT, repeated because each sheet can place its marker
        ' header in a different column.
        If InStr(Me.Text, "구매") > 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "사종") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next

        ElseIf InStr(Me.Text, "편직") <> 0 Then

            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "콤보") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next

        ElseIf InStr(Me.Text, "염색") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "칼라") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "나염") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next

        ElseIf InStr(Me.Text, "가공") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next

        ElseIf InStr(Me.Text, "검사") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        ElseIf InStr(Me.Text, "완성") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 2), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next

        ElseIf InStr(Me.Text, "공정") <> 0 Then
            For I = 0 To vS1.ActiveSheet.ColumnCount - 1
                If InStr(M_SPREAD.getData(vS1, I, pROW - 3), "도수") > 0 Then
                    J = J + 1
                    NUMCOL = I + 1
                    If J > 0 Then GoTo L1
                End If
            Next
        End If
L1:
        ' Only sheet indexes 0 to 2 set xREPORT_SHEET. Any other sheet keeps the value from the
        ' previous sheet.
        Select Case vS1.ActiveSheetIndex
            Case 0
                xREPORT_SHEET = "0"

            Case 1
                xREPORT_SHEET = "1"
            Case 2
                xREPORT_SHEET = "2"

        End Select

        If xREPORT_SHEET = "0" Then
            objSTYLE.Enabled = False
        Else
            objSTYLE.Enabled = True
        End If

        ' Captured here and reused by btnSearch_Click to reset the column count.
        pCOL = vS1.ActiveSheet.ColumnCount

        GRPCOND_CTR_SET()
        HEADER_SETTING("", 1, H_FLAG)

        ' Loads the signature image from the startup folder into the "rectangle1" shape, stretches
        ' it to the shape, and moves the shape to Top = 5.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            CType(vS1.ActiveSheet.GetShape("rectangle1"), PSObject).Top = 5

        End If
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/sign.png"))
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch


    End Sub

    '00616
    Private Sub objRdEqual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objRdEqual.CheckedChanged
        ' Checking one option unchecks the other. Unchecking never rechecks the partner, so both
        ' can end up unchecked.
        If objRdEqual.Checked = True Then
            objRdExcept.Checked = False
        End If
    End Sub

    Private Sub objRdExcept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objRdExcept.CheckedChanged
        If objRdExcept.Checked = True Then
            objRdEqual.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Both handlers open the same processing lookup.
    ''' </summary>
    Private Sub OBJPROCESSINGbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPROCESSING.btnTitleClick
        M_L_CODE.OBJ_PROCESSING(objPROCESSING, True)
    End Sub
    ''' <summary>
    ''' The handler never reads which key was pressed, so any key-down in the text box opens the
    ''' lookup.
    ''' </summary>
    Private Sub OBJPROCESSINGbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPROCESSING.txtTextKeyDown
        M_L_CODE.OBJ_PROCESSING(objPROCESSING, True)
    End Sub

End Class
