' Builds a printable order-progress report in the vS1 spreadsheet from a stored-procedure result.
' Load opens an XML template from REPORT_XML under the startup folder, cuts it back to its header
' rows, inserts a ten-row block at the top for the criteria lines and writes the title. btnSearch
' then checks the style entry, calls the procedure and writes one sheet row per result row from
' pROW down, copying pROW's formatting. pROW, STNO, PONO and DS01 are shared across methods, and
' the department, part and team lookups also overwrite DS01. Printing applies settings looked up
' by report name.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class P_RPT_ORDER_PROGRESS_OR_NOT
    ''' <summary>
    ''' Result row count plus one. DATA_SEARCH01 starts the PRG_SET progress display only when this
    ''' exceeds 10000.
    ''' </summary>
    Private Dsu01 As Integer
    Private PRGTAG As String = ""
    ''' <summary>
    ''' One PrintInfo object is kept for the form's life. Each print overwrites its properties and
    ''' assigns it to the active sheet.
    ''' </summary>
    Dim pi As PrintInfo = New PrintInfo
    ''' <summary>
    ''' Set in Load. It names both the template file (xREPORT_NAME plus ".xml") and the REPORT_NAME
    ''' used to look up print settings.
    ''' </summary>
    Dim xREPORT_NAME As String = ""

    Dim tSCOL As Object = 0 'ks
    Dim tECOL As Object = 0 'ks
    Dim xSUB_GUBUN As Object = ""
    ''' <summary>
    ''' First data row of the report. Rows pROW-1, pROW-2 and pROW-3 hold column header labels that
    ''' DATA_SEARCH01 and OBJDELI_STAN_SelectIndexChange read, and a search grows the sheet below
    ''' this row.
    ''' </summary>
    Dim pROW As Object = 19
    Dim SHEET_INDEX As Object

    Dim xQTY_1(17) As Double
    Dim xQTY_2(17) As Double
    Dim xQTY_3(17) As Double
    Dim xQTY_T(17) As Double

    Dim xQTY_KR(17) As Double
    Dim xQTY_VN(17) As Double
    Dim xQTY_GT(17) As Double

    ''' <summary>
    ''' Row height given to every data row after a search.
    ''' </summary>
    Dim rHEIGHT As Object = 10
    ''' <summary>
    ''' Group labels that FORM_INIT writes into header row pROW-3, three columns apart, starting at
    ''' NUMCOL.
    ''' </summary>
    Dim mCOL_TEXT() As String = {} : Dim NUMCOL As Integer = 0

    ''' <summary>
    ''' Top offset for the signature shape, applied each time its picture is replaced.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 37

    Dim PRCCD As String = "1"
    ''' <summary>
    ''' STNO and PONO are set by DATA_CHECK from the style entry. PONO is passed to the report
    ''' procedure, and STNO appears in the title after " S#".
    ''' </summary>
    Dim STNO As String = ""
    Dim PONO As String = ""


    Private Sub P_RPT_ORDER_PROGRESS_OR_NOT_Load(sender As Object, e As EventArgs) Handles Me.Load
        xREPORT_NAME = "F_RPT_PROGRESS_OR_NOT"

        Me.Text = Me.Text + " [" + Me.Name + "]"
        PRGTAG = cPRGTAG

        ' The delivery-date filter is forced on and locked. Nothing in this form unchecks it
        ' afterwards, so the header and the search take their checked branches.
        OBJNDATE_CHK.Checked = True
        OBJNDATE_CHK.Enabled = False

        objDATE.SDATE = STR2DATE(Pub.DAT)

        ' FORM_INIT must run first, because the header that DATA_INIT writes goes into the sheet
        ' that FORM_INIT opens and reshapes.
        FORM_INIT()
        DATA_INIT()
    End Sub

    Private Sub P_RPT_ORDER_PROGRESS_OR_NOT_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Runs once, when the form is first shown. Under a title holding this text, weekly is selected
        ' and the delivery list rebuilt. Load appends to the caller's
        ' Me.Text, so the caller's text reaches this check.
        If InStr(Me.Text, "작지오더 진행여부 주체크") >= 1 Then
            OBJDELI_STAN.SelectIndex = 1
            OBJDELI_STAN_SelectIndexChange()
        End If
    End Sub

    Private Sub FORM_INIT()
        Dim xTLBSPLIT() As Boolean = {True, True, True, True, True} '분리 수
        Dim xTLBENABLE() As Boolean = {False, False, False, False, True} 'Enable 설정
        ' TLS_SET gets five split flags and five enable flags; only the last enable flag is on at
        ' start.
        Call TLS_SET(tlsMain, xTLBSPLIT, xTLBENABLE)

        grpCondHide(vS1)

        grpCond.Visible = False
        ' The main-work selection is fixed on and locked. OBJPSEL(1) keeps its design-time state,
        ' and both the header and the search read both entries.
        OBJPSEL.Enabled = False : OBJPSEL(0) = True

        Dim xFILENAME As String = ""
        Dim k As Integer = 0

        Dim SUBDIR As String
        SUBDIR = Application.StartupPath + "\REPORT_XML\"
        ' Without the REPORT_XML folder, the rest of the setup is skipped with no message, and the
        ' sheet keeps its design-time layout.
        If Not System.IO.Directory.Exists(SUBDIR) Then
            Exit Sub
        Else
            xFILENAME = Application.StartupPath + "\REPORT_XML\" + xREPORT_NAME
            If xFILENAME = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            xFILENAME += ".xml"
            ' OpenSpreadFile reports a load failure in a message and returns, so the steps below
            ' then act on whatever sheet vS1 already holds.
            OpenSpreadFile(xFILENAME)

            ' Row pROW loses its values but keeps its formatting, because DATA_SEARCH01 copies
            ' that row's format to each new data row. Rows below it are cleared including
            ' formatting, then dropped by setting RowCount to pROW + 1.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount - 2, False)

            vS1.ActiveSheet.RowCount = pROW + 1

            ' Ten rows are inserted at the top for the criteria block that LEFT_HEADER_SET writes
            ' into column 0 of rows 0 to 14. Row 0 gets height 12 and rows 1 to 14 get height 6.
            ' pROW is not moved here, so after the insert it and the label rows above it point at
            ' template rows that sat ten rows higher before.
            vS1.ActiveSheet.AddRows(0, 10)
            vS1.ActiveSheet.CopyRange(10, 0, 0, 0, 10, 1, True)
            vS1.ActiveSheet.ClearRange(0, 0, 10, 1, True)
            vS1.ActiveSheet.SetRowHeight(0, 12)
            vS1.ActiveSheet.SetRowHeight(1, 6)
            vS1.ActiveSheet.SetRowHeight(2, 6)
            vS1.ActiveSheet.SetRowHeight(3, 6)
            vS1.ActiveSheet.SetRowHeight(4, 6)
            vS1.ActiveSheet.SetRowHeight(5, 6)
            vS1.ActiveSheet.SetRowHeight(6, 6)
            vS1.ActiveSheet.SetRowHeight(7, 6)
            vS1.ActiveSheet.SetRowHeight(8, 6)
            vS1.ActiveSheet.SetRowHeight(9, 6)
            vS1.ActiveSheet.SetRowHeight(10, 6)
            vS1.ActiveSheet.SetRowHeight(11, 6)
            vS1.ActiveSheet.SetRowHeight(12, 6)
            vS1.ActiveSheet.SetRowHeight(13, 6)
            vS1.ActiveSheet.SetRowHeight(14, 6)

            vS1.TabStripInsertTab = False

            ' The signature shape is optional in the template. When present, its picture comes
            ' from SIGN_VIET.PNG when Pub.NAT is "3" and from SIGN.PNG otherwise, both in the
            ' startup folder. vS1_ActiveSheetChanged repeats this for other sheets.
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                If Pub.NAT = "3" Then
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath + "/SIGN_VIET.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                Else
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath + "/SIGN.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If
            End If


            ' The delivery basis starts at index 2, which HEADER_SETTING labels "전체", and the
            ' delivery list is requested with "ALL" to match.
            OBJDELI_STAN.SelectIndex = 2
            OBJDELI_STAN.Visible = True
            OBJDELI_COMBO.Visible = True
            SEARCH_DELI("ALL")

            ' Header labels in rows pROW-1 and pROW-2 of each column are passed through
            ' WORDCONV_LAN. Row pROW-1 is skipped when its cell has no value.
            For k = 0 To vS1.ActiveSheet.ColumnCount - 1
                If Not IsNothing(getData(vS1, k, pROW - 1)) Then setData(vS1, k, pROW - 1, WORDCONV_LAN(getData(vS1, k, pROW - 1)))
                setData(vS1, k, pROW - 2, WORDCONV_LAN(getData(vS1, k, pROW - 2)))
            Next

            ' The labels land in row pROW-3 at columns 9, 12 and 15, that is NUMCOL + k*3 for k =
            ' 0, 1 and 2. DATA_SEARCH01 looks for "미" in this row to decide which positive values
            ' get a "+" prefix.
            mCOL_TEXT = {"생산계획", "생산", "미생산"}
            k = 0
            NUMCOL = 9
            For k = 0 To mCOL_TEXT.Length - 1
                setData(vS1, NUMCOL + (k * 3), pROW - 3, mCOL_TEXT(k))
            Next
        End If
    End Sub

    Private Sub SEARCH_DELI(ByVal SEL As String)
        ' Passes SEL ("WEEK" or "ALL" in this form) and OBJDELI_COMBO to CALC_DELI. Each selected
        ' value is later split on "~" into a start date and an end date, so the list's values must
        ' carry that separator.
        Call CALC_DELI(SEL, OBJDELI_COMBO)
    End Sub

    Private Sub DATA_INIT()
        Call JDATE_SET()
        HEADER_SETTING()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        ' The sheet is cut back to its header and the template row is emptied before DATA_CHECK
        ' runs, so a failed check still leaves the previous result cleared.
        vS1.ActiveSheet.RowCount = pROW + 1
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        If DATA_CHECK() Then DATA_SEARCH01()

        ' With both selections on, all five toolbar flags go off; otherwise only the fifth is on,
        ' as in FORM_INIT. This runs whatever the search returned.
        If OBJPSEL(0) = True And OBJPSEL(1) = True Then
            Call TLS_SET(tlsMain, Nothing, {False, False, False, False, False})
        Else
            Call TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
        End If
    End Sub

    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick, objPERSON.btnTitleClick, objSTYLE.btnTitleClick, objBUYER.btnTitleClick
        ' A successful business-code lookup makes the department, part and team lists stale. They
        ' are unbound and the department list is reloaded for the new code; part and team reload
        ' later from the department and part selection handlers.
        If sender.Equals(objGCODE.btnTitle) Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing

                Call KEY_COUNT_DEPT()
            End If
        End If

        If sender.Equals(objPERSON.btnTitle) Then OBJ_SANO(objPERSON, Keys.F1, "1")
        If sender.Equals(objSTYLE.btnTitle) Then OBJ_STYLE(objSTYLE)
        If sender.Equals(objBUYER.btnTitle) Then OBJ_BUYER(objBUYER)
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown, objBUYER.txtTextKeyDown
        If sender.Equals(objGCODE.txtText) Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing

                Call KEY_COUNT_DEPT()
            End If
        End If

        ' This runs for key-down in any of the four lookup boxes. After the optional lookup, an
        ' empty business code clears the three organisation lists and the person entry, whichever
        ' box raised the event.
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing

            objPERSON.Data = ""
        End If

        If sender.Equals(objPERSON.txtText) Then OBJ_SANO(objPERSON, Keys.F1, "1")
        If sender.Equals(objSTYLE.txtText) Then OBJ_STYLE(objSTYLE)
        If sender.Equals(objBUYER.txtText) Then OBJ_BUYER(objBUYER)
    End Sub

    Private Sub vS1_KeyDown(sender As Object, e As KeyEventArgs) Handles vS1.KeyDown
        vS_KeyDown(vS1, sender, e)

    End Sub

    Private Sub vS1_GotFocus(sender As Object, e As EventArgs)
        Dim xROW As Long = 0 : xROW = vS1.ActiveSheet.ActiveRow.Index
        Call TLS_SET(tlsMain, Nothing, {False, False, True, False, True})
    End Sub

    Private Sub vS1_LostFocus(sender As Object, e As EventArgs)
        Call TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
    End Sub

    Private Sub vS1_ActiveSheetChanged(sender As Object, e As EventArgs) Handles vS1.ActiveSheetChanged
        CTR_CLEAR(pnlTop)
        CTR_CLEAR(grpCond)
        ' On a sheet switch, the condition controls are cleared and the header is rewritten for
        ' the new sheet. A sheet with fewer than pROW + 1 rows gets the same ten-row top block as
        ' FORM_INIT, and pROW is reset to 8 and then moved down by those ten rows, ending at 18.
        If vS1.ActiveSheet.RowCount < pROW + 1 Then
            pROW = 8

            vS1.ActiveSheet.AddRows(0, 10)
            vS1.ActiveSheet.CopyRange(10, 0, 0, 0, 10, 1, True)
            vS1.ActiveSheet.ClearRange(0, 0, 10, 1, True)
            vS1.ActiveSheet.SetRowHeight(0, 12)
            vS1.ActiveSheet.SetRowHeight(1, 6)
            vS1.ActiveSheet.SetRowHeight(2, 6)
            vS1.ActiveSheet.SetRowHeight(3, 6)
            vS1.ActiveSheet.SetRowHeight(4, 6)
            vS1.ActiveSheet.SetRowHeight(5, 6)
            vS1.ActiveSheet.SetRowHeight(6, 6)
            vS1.ActiveSheet.SetRowHeight(7, 6)
            vS1.ActiveSheet.SetRowHeight(8, 6)
            vS1.ActiveSheet.SetRowHeight(9, 6)
            vS1.ActiveSheet.SetRowHeight(10, 6)
            vS1.ActiveSheet.SetRowHeight(11, 6)
            vS1.ActiveSheet.SetRowHeight(12, 6)
            vS1.ActiveSheet.SetRowHeight(13, 6)
            vS1.ActiveSheet.SetRowHeight(14, 6)

            pROW = pROW + 7 + 2 + 1
        End If
        HEADER_SETTING()

        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            ' The shape's previous picture is kept so it can be disposed once the new one is
            ' assigned.
            Dim oldPicture As Image = CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture
            If Pub.NAT = "3" Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath + "/SIGN_VIET.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            Else
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath + "/SIGN.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If
            If oldPicture IsNot Nothing Then oldPicture.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the sheet from the report procedure and returns True when rows were written. It hides
    ''' the grid and suspends layout while writing. Both the normal exit and the exception exit
    ''' restore visibility, layout, cursor and the progress panel.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try

            Dim DR01 As DataRow = Nothing

            Dim roW1 As Integer = 0
            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True 'progressbar
            Dim loopToC As Integer = 0, loopRowC As Integer = 0, nROW As Integer = pROW
            Dim qRowCnt As Integer = 0
            Dim OSEL As String = "0"
            Dim JSEL As String = "0"
            Dim LSEL As String = "0"
            Dim SETDATE As String = ""
            Dim SETDATE2 As String = ""

            Dim l_border_style As FarPoint.Win.ComplexBorderSide = New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim r_border_style As FarPoint.Win.ComplexBorderSide = New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim t_border_style As FarPoint.Win.ComplexBorderSide = New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim b_border_style As FarPoint.Win.ComplexBorderSide = New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Gray, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim b2_border_style As FarPoint.Win.ComplexBorderSide = New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Red, 2, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim borderALL As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(r_border_style, l_border_style, t_border_style, b_border_style)
            Dim borderALL2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(r_border_style, l_border_style, t_border_style, b_border_style)

            tSCOL = 5
            tECOL = 14

            ReDim xQTY_1(17) : ReDim xQTY_2(17) : ReDim xQTY_3(17) : ReDim xQTY_T(17)
            ReDim xQTY_KR(17) : ReDim xQTY_VN(17) : ReDim xQTY_GT(17)

            ' OSEL and JSEL become "1" for the checked selections; LSEL stays "0".
            If OBJPSEL(0) = True Then OSEL = "1"   '본작업
            If OBJPSEL(1) = True Then JSEL = "1"   '샘플

            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1

            ' The selected delivery item's value must hold a start date and an end date separated
            ' by "~". Without a "~", XDATE(1) does not exist and the Catch below logs the error.
            ' When the filter is off, a fixed range from 2001-01-01 to 2100-12-31 is used.
            If OBJNDATE_CHK.Checked = True Then
                Dim XDATE() As String = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
                SETDATE = XDATE(0) : SETDATE2 = XDATE(1)
            Else
                SETDATE = "2001-01-01" : SETDATE2 = "2100-12-31"
            End If
            Me.Cursor = Cursors.WaitCursor

            Dim L_sano As String = objPERSON.Code


            Dim MyCellType As New FarPoint.Win.Spread.CellType.TextCellType
            MyCellType.ShrinkToFit = True
            MyCellType.Static = True
            MyCellType.ReadOnly = True
            MyCellType.WordWrap = True

            ' Cell types are set on row pROW only; each later data row copies them from there.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, 0).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 3, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 1, pROW, 2).CellType = MyCellType

            ' The report date is passed twice, then the delivery range, the selection flags, the
            ' organisation and person codes, and PONO. The final argument is "0" for the weekly
            ' basis (index 1) and "1" for any other index.
            DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW8_1_VER2]", cn, DATE2STR(objDATE.SDATE), DATE2STR(objDATE.SDATE), SETDATE, SETDATE2, OSEL, JSEL, LSEL, "1", objBUYER.Code, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, objTEAM.cboText.SelectedValue, objPERSON.Code, PONO, IIf(OBJDELI_STAN.SelectIndex = 1, "0", "1"))

            ' An empty result restores the progress display, shows a message and rewrites the
            ' header. It returns False with the sheet left at its header rows.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False 'progressbar
                Call SPR_END(vS1)
                Me.Cursor = Cursors.Arrow
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING()
                Return False
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1
            vS1.Visible = False
            vS1.SuspendLayout()
            vS1.Enabled = True

            'Progress
            If Dsu01 > 10000 Then Call PRG_SET(prg, Me, Dsu01)
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            roW1 = pROW : nROW = pROW

            ' The result columns to show start just after the SEL column, so sheet column c reads
            ' field c + loopRowC. With SEL at field index 2, column 0 reads field 3. Only columns
            ' 0 to ColumnCount-2 are filled, so the last sheet column gets no result data.
            loopRowC = DS01.Tables(0).Columns.IndexOf("SEL") + 1

            vS1.ActiveSheet.ClearRange(roW1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, 0, roW1, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Border() = borderALL

            For Each DR01 In DS01.Tables(0).Rows

                Call PRG_VALUE(prg, roW1 + 1)
                If ProgressBar1.Maximum > roW1 Then ProgressBar1.Value = roW1 + 1

                ' The first result row uses row pROW itself. Each later row is inserted, given
                ' rHEIGHT, takes pROW's formatting through CopyRange, has its values cleared and
                ' gets the gray border.
                If roW1 > pROW Then
                    vS1.ActiveSheet.AddRows(roW1, 1)
                    vS1.ActiveSheet.SetRowHeight(roW1, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, roW1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(roW1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, 0, roW1, vS1.ActiveSheet.ColumnCount - 1).Border() = borderALL
                End If

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, 0, roW1, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black

                For loopToC = 0 To vS1.ActiveSheet.ColumnCount - 2
                    ' VB's And binds tighter than Or. A blank field is therefore always skipped,
                    ' while "0" or "0.00" is skipped only on rows whose SEL is "1"; zeros on other
                    ' rows are still written.
                    If Trim(DR01(loopToC + loopRowC)) = "" Or (Trim(DR01(loopToC + loopRowC)) = "0" Or Trim(DR01(loopToC + loopRowC)) = "0.00") And Trim(DR01("SEL")) = "1" Then
                    Else
                        ' Rows whose COLOR is gray are written as trimmed text, with columns past
                        ' 5 in gray.
                        If DR01("COLOR").ToUpper = "GRAY" Then
                            setData(vS1, loopToC, roW1, Trim(DR01(loopToC + loopRowC)))

                            If loopToC > 5 Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, loopToC, roW1, loopToC).ForeColor = Color.Gray
                            End If
                        Else
                            If IsNumeric(DR01(loopToC + loopRowC)) Then
                                setData(vS1, loopToC, roW1, DR01(loopToC + loopRowC))
                                ' Values of -0.009 or less turn red. A positive value gets a "+"
                                ' prefix and turns blue only when its column's header has "미" in
                                ' row pROW-3 and "수량" in row pROW-2; for example, 12 becomes
                                ' "+12". Any other numeric value stays black.
                                If DR01(loopToC + loopRowC) <= -0.009 Then
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, loopToC, roW1, loopToC).ForeColor = Color.Red

                                ElseIf DR01(loopToC + loopRowC) > 0 And (InStr(getData(vS1, loopToC, pROW - 3), "미") >= 1 And InStr(getData(vS1, loopToC, pROW - 2), "수량") >= 1) Then
                                    setData(vS1, loopToC, roW1, "+" + Trim(DR01(loopToC + loopRowC)))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, loopToC, roW1, loopToC).ForeColor = Color.Blue
                                Else
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, loopToC, roW1, loopToC).ForeColor = Color.Black
                                End If
                            Else
                                setData(vS1, loopToC, roW1, Trim(DR01(loopToC + loopRowC)))
                            End If
                        End If
                    End If

                Next
                ' SEL codes mark total rows. "333" shades the row from column 3, writes "계" there
                ' and blanks columns 4 and 5. "555" and "999" shade the whole row, write "주계" or
                ' "전체합계" in column 0 and put two spaces in columns 1 to 6.
                If Trim(DR01("SEL")) = "333" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, 3, roW1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    setData(vS1, 3, roW1, "계")
                    setData(vS1, 4, roW1, "")
                    setData(vS1, 5, roW1, "")
                ElseIf Trim(DR01("SEL")) = "555" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, 0, roW1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                    setData(vS1, 0, roW1, "주계")
                    setData(vS1, 1, roW1, "  ")
                    setData(vS1, 2, roW1, "  ")
                    setData(vS1, 3, roW1, "  ")
                    setData(vS1, 4, roW1, "  ")
                    setData(vS1, 5, roW1, "  ")
                    setData(vS1, 6, roW1, "  ")
                ElseIf Trim(DR01("SEL")) = "999" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(roW1, 0, roW1, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                    setData(vS1, 0, roW1, "전체합계")
                    setData(vS1, 1, roW1, "  ")
                    setData(vS1, 2, roW1, "  ")
                    setData(vS1, 3, roW1, "  ")
                    setData(vS1, 4, roW1, "  ")
                    setData(vS1, 5, roW1, "  ")
                    setData(vS1, 6, roW1, "  ")
                End If

                ' Rows are grouped in blocks of 59 counted from pROW, and the last result row
                ' closes the final block. In even-numbered blocks (qRowCnt 0, 2, ...) columns 0
                ' and 1 get a trailing space, so equal text in neighbouring blocks differs and the
                ' column merges set after the loop break at block edges. With pROW 19, the first
                ' block ends at row 77, where roW1 - pROW + 1 = 59.
                If roW1 > pROW And ((roW1 - pROW + 1) Mod 59 = 0 Or (roW1 - pROW + 1) = DS01.Tables(0).Rows.Count) Then
                    Dim xSpace As String = ""
                    If (qRowCnt Mod 2) = 0 Then
                        xSpace = " "
                        For k As Integer = nROW To roW1
                            setData(vS1, 0, k, getData(vS1, 0, k) & xSpace)
                        Next
                    Else
                        For k As Integer = nROW To roW1
                            setData(vS1, 0, k, getData(vS1, 0, k))
                        Next
                    End If
                End If

                ' This second pass repeats the test for column 1. It must stay after the column-0
                ' pass, because it is the one that advances nROW to the next block start and
                ' counts the block.
                If roW1 > pROW And ((roW1 - pROW + 1) Mod 59 = 0 Or (roW1 - pROW + 1) = DS01.Tables(0).Rows.Count) Then
                    Dim xSpace As String = ""
                    If (qRowCnt Mod 2) = 0 Then
                        xSpace = " "
                        For k As Integer = nROW To roW1
                            setData(vS1, 1, k, getData(vS1, 1, k) & xSpace)
                        Next
                    Else
                        For k As Integer = nROW To roW1
                            setData(vS1, 1, k, getData(vS1, 1, k))
                        Next
                    End If
                    nROW = roW1 + 1
                    qRowCnt += 1
                End If
                roW1 += 1

            Next
            ' Column 0 merges equal neighbours freely. Columns 1 to 11 use Restricted, which
            ' merges a cell only where the column to its left also merges.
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
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            ' With two or more result rows, the last row always closes a block and nROW ends equal
            ' to roW1. This loop therefore runs only for a single-row result, covering row pROW.
            ' It appends the space, then blanks column 0 unless getCell returns "1" (sheet index 3
            ' or more) or returns "1" or "2" (lower sheets).
            If roW1 > pROW Then
                Dim xSpace As String = ""
                If (qRowCnt Mod 2) = 0 Then
                    xSpace = " "
                    For k As Integer = nROW To roW1 - 1
                        setData(vS1, 0, k, getData(vS1, 0, k) & xSpace)

                        If vS1.ActiveSheetIndex >= 3 Then
                            If getCell(vS1, 0, k) <> "1" Then
                                setData(vS1, 0, k, "")
                            End If
                        Else
                            If getCell(vS1, 0, k) <> "1" And getCell(vS1, 0, k) <> "2" Then
                                setData(vS1, 0, k, "")
                            End If
                        End If
                    Next
                Else
                    For k As Integer = nROW To roW1 - 1
                        setData(vS1, 0, k, getData(vS1, 0, k))

                        If vS1.ActiveSheetIndex >= 3 Then
                            If getCell(vS1, 0, k) <> "1" Then setData(vS1, 0, k, "")
                        Else
                            If getCell(vS1, 0, k) <> "1" And getCell(vS1, 0, k) <> "2" Then setData(vS1, 0, k, "")
                        End If
                    Next
                End If
            End If

            ' roW1 is reused here as a loop counter; every row from pROW to the last non-empty row
            ' gets rHEIGHT.
            For roW1 = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(roW1, rHEIGHT)
            Next
            Me.Cursor = Cursors.Arrow

            HEADER_SETTING()
            ProgressBar1.Visible = False
            PanelP11.Visible = False 'progressbar
            vS1.Enabled = True : vS1.Visible = True
            vS1.ResumeLayout(True)
            Call SPR_END(vS1)
            Return True
        Catch ex As Exception
            ProgressBar1.Visible = False
            PanelP11.Visible = False 'progressbar
            vS1.Enabled = True : vS1.Visible = True
            vS1.ResumeLayout(True)
            Me.Cursor = Cursors.Arrow
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' setData takes the column before the row, so j is the row and xROW1 to xROW2 are columns.
    ''' With xROW1 5 and xROW2 7, STOT(0), STOT(1) and STOT(2) go to columns 5, 6 and 7 of row j.
    ''' STOT needs at least xROW2 - xROW1 + 1 entries. No return value is set, so the function
    ''' returns False.
    ''' </summary>
    Private Function STOT_DISPLAY01(ByVal j As Long, ByRef STOT As Object, ByVal xROW1 As Long, ByVal xROW2 As Long) As Boolean
        Dim loopRowC As Integer = 0
        For loopRowC = 0 To xROW2 - xROW1
            setData(vS1, xROW1 + loopRowC, j, STOT(loopRowC))
        Next

    End Function

    ''' <summary>
    ''' Writes the report title into a span of 3 rows by 10 columns at row 12, column 3, and
    ''' refreshes the left criteria block through LEFT_HEADER_SET. The title is rebuilt from the
    ''' current control state on each call, so calls after a search, on a sheet change and on an
    ''' empty result keep it in step with the filters.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim xTEMP As String

        Dim ssUPJANG As String = ""
        Dim ssSEBU As String = ""
        Dim ssPART As String = ""
        Dim ssTEAM_TMS As String = ""
        Dim xAREA_TMS As String = ""

        Dim SIDX As Integer
        Dim SCOL As Integer

        Dim xDELI As String = ""
        ' xDELI follows the delivery basis: empty when the date filter is off, "주" for index 1,
        ' "전체" for index 2, and empty for any other index.
        If OBJNDATE_CHK.Checked = False Then
            xDELI = ""
        ElseIf OBJDELI_STAN.SelectIndex = 1 Then
            xDELI = "주"
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            xDELI = "전체"
        End If
        Dim xCHECK As String = IIf(xDELI <> "", xDELI, "") & "체크"

        SIDX = 12
        SCOL = 3

        ' xTEMP starts as Nothing, which VB treats as equal to "" here. The OBJPSEL(1) text comes
        ' first: with both checked, the result is cPSEL_DTAIL2 & "." & cPSEL_DTAIL1.
        If OBJPSEL(1) = True Then
            If xTEMP = "" Then
                xTEMP += cPSEL_DTAIL2
            Else
                xTEMP += "." & cPSEL_DTAIL2
            End If
        End If

        If OBJPSEL(0) = True Then
            If xTEMP = "" Then
                xTEMP += cPSEL_DTAIL1
            Else
                xTEMP += "." & cPSEL_DTAIL1
            End If
        End If

        Call LEFT_HEADER_SET()

        Dim ssGUBN As String = "" : Dim ssSNAME As String = ""

        ssSNAME = objPERSON.Data

        ' Each organisation name gets a leading space only when present. The pieces join as
        ' department, business, part, team, person, and a non-empty result gets one more leading
        ' space, so the title shows two spaces before it.
        ssUPJANG = IIf(objGCODE.Code <> "", " " + objGCODE.Data, "")
        If objDEPT.cboText.SelectedValue <> "" Then ssSEBU = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " + Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
        If objPART.cboText.SelectedValue <> "" Then ssPART = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " + Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        If objTEAM.cboText.SelectedValue <> "" Then ssTEAM_TMS = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " + Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")

        xAREA_TMS = ssSEBU & ssUPJANG & ssPART & ssTEAM_TMS & IIf(ssSNAME <> "", " " + ssSNAME, "")

        If xAREA_TMS <> "" Then xAREA_TMS = " " + xAREA_TMS

        ssGUBN = "제직"
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(SIDX, 3, 3, 10)
        ' STNO appears only when the style entry has data. It holds what the last DATA_CHECK
        ' stored, which is "" before the first search.
        setData(vS1, SCOL, SIDX, WORDCONV_LAN(xTEMP) & IIf(xAREA_TMS <> "", WORDCONV_LAN(xAREA_TMS), "") & IIf(ssGUBN <> "", " " + WORDCONV_LAN(ssGUBN), "") & " " & WORDCONV_LAN("작지오더") & IIf(objSTYLE.Data <> "", " S#" + STNO, "") & " " & WORDCONV_LAN("진행여부") & " " & IIf(xDELI <> "", WORDCONV_LAN(xDELI), "") & "체크")

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(SIDX, SCOL)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size is chosen from the title's length by REPORT_HEADER_FONT_SIZE, so the
            ' text has to be written before this step.
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, SCOL, SIDX))), Style:=FontStyle.Bold Or FontStyle.Underline)
        End With

    End Sub

    ''' <summary>
    ''' Writes fifteen criteria lines into column 0, rows 0 to 14, the block FORM_INIT reserves with
    ''' small row heights. Most values come from shared constants; only the date line and the dates
    ''' depend on the controls.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim SETDATE As String = ""

        Dim SETPSEL1 As String = ""
        Dim SETPSEL2 As String = ""
        Dim SETPSEL3 As String = ""

        SETPSEL1 = cPsel1
        Dim xWCHK31 As String = cWCHK3
        Dim xWEGUP As String = "전체"

        If OBJNDATE_CHK.Checked = True Then
            Dim XDATE() As String = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            ' For the weekly basis, the line shows the two dates from the selected value and the
            ' item's display text from its sixth character on. Mid(s, 6, Len(s) - 5) drops the
            ' first five characters, so a 12-character text keeps its last 7.
            If OBJDELI_STAN.SelectIndex = 2 Then
                SETDATE = "(전체)"
            Else
                SETDATE = " " + "납기일:" + STR2DATE_KOR(XDATE(0)) + "~" + STR2DATE_KOR(XDATE(1)) + "(" + Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) + ")"
            End If
        Else
            SETDATE = "(전체)"
        End If

        ' The shared cPRGTAG is set back to the tag captured in Load, so row 0 shows this form's
        ' tag even if the shared value changed after Load.
        cPRGTAG = PRGTAG
        SETPSEL2 = cWSEL3
        SETPSEL3 = cNATION3


        setData(vS1, 0, 0, WORDCONV_LAN("사업장") + " : " + cLeftHeader1 + " " + "(" + cPRGTAG + ")")
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") + " : " + DATE2STRINGDATE2(objDATE.SDATE) + WORDCONV_LAN(SETDATE))
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") + " : " + WORDCONV_LAN(SQLServer_Now_Word()))
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") + " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") + " : " + cSALES1)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") + " : " + SETPSEL3)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") + " : " + cJSEL4)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") + " : " + cOSEL3)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") + " : " + WORDCONV_LAN(SETPSEL1))
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") + " : " + WORDCONV_LAN(SETPSEL2))
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") + " : " + cWCHK1)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") + " : " + cSCHK2)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") + " : " + cOCCUR3)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") + " : " + cDTL3)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") + " : " + WORDCONV_LAN(xWEGUP))

        ' Rows 5, 7, 11 and 14 of the criteria block are shown in light gray.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0 'spread 여백 제거
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font() = New Font("굴림", 4) '폰트 축소
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment() = CellVerticalAlignment.Bottom

        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment() = CellHorizontalAlignment.Left 'spread 수평정렬 

    End Sub

    ''' <summary>
    ''' Splits the style entry into STNO (part 0) and PONO (part 1, passed through REPLACE_SYMBOL2).
    ''' With fewer than two parts, it tries OBJ_STYLE2 and splits again; if that fails, the search
    ''' is refused with a message. An empty style clears both values, and any exception is logged
    ''' and returns False.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Dim PONO_ARRYTEXT() As String = {"", ""}
        Try

            If objSTYLE.Data <> "" Then
                PONO_ARRYTEXT = GET_SPLIT_STYLE(objSTYLE.Data)
                If PONO_ARRYTEXT.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(PONO_ARRYTEXT(1).ToString)
                Else
                    If OBJ_STYLE2(objSTYLE) Then  ''PONO가 비었을 경우 자동으로 채워준다
                        PONO_ARRYTEXT = GET_SPLIT_STYLE(objSTYLE.Data)
                        PONO = REPLACE_SYMBOL2(PONO_ARRYTEXT(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If
                STNO = PONO_ARRYTEXT(0).ToString
            Else
                STNO = "" : PONO = ""
            End If

            Return True
        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim xROW As Long = vS1.ActiveSheet.ActiveRow.Index

        ' Only tsbMain5 acts: print settings are applied to the active sheet first, and then the
        ' sheet is printed. The other buttons fall through.
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub

    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim filepath As String = filename

        ' Open errors are shown as a message and not rethrown, so FORM_INIT carries on after a
        ' failed open.
        Try
            vS1.Open(filepath)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()

        End Try

    End Sub

    Private Sub form_print_setting_VS1()
        Try
            ' If the report lookup fails, nothing is set here, and tlbMain_Click still prints with
            ' the sheet's current PrintInfo. Exceptions below are shown.
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" + xREPORT_NAME + "' ") = False Then
                Exit Sub
            End If

            Dim smartPrintRules As SmartPrintRulesCollection = New SmartPrintRulesCollection
            smartPrintRules.Add(New ScaleRule(ResetOption.None, 1.0!, 0.1!, 0.01!))
            smartPrintRules.Add(New BestFitColumnRule(ResetOption.None))
            smartPrintRules.Add(New LandscapeRule(ResetOption.None))
            pi.SmartPrintRules = smartPrintRules
            With pi
                ' ShowPrintDialog is set twice in this block; the later True wins, so the print
                ' dialog appears.
                .ZoomFactor = 1
                .FirstPageNumber = 1
                .PrintType = CType(1, PrintType)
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
                .ShowColumnHeader = PrintHeader.Show
                .ShowRowHeader = PrintHeader.Show
                .ShowColumnFooter = PrintHeader.Inherit
                .ShowColumnFooterEachPage = True
                .ShowTitle = PrintTitle.Hide
                .ShowSubtitle = PrintTitle.Hide
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1
                .PrintToPdf = False
                .PdfWriteMode = CType(0, PdfWriteMode)
                .PdfWriteTo = PdfWriteTo.Default

                ' Margins, the last repeated row, orientation and centering come from D_REPORT,
                ' read after SEARCH_REPORT above succeeds. RepeatRowStart 0 with RepeatRowEnd from
                ' the report repeats the top rows on each page.
                .Margin.Top = CInt(D_REPORT.MARGIN_TOP)
                .Margin.Bottom = CInt(D_REPORT.MARGIN_BOTTON)

                .RepeatRowEnd = CInt(D_REPORT.REPEATROWEND)
                .Orientation = CInt(D_REPORT.ORIENTATION)
6:              .Centering = CInt(D_REPORT.CENTERING)
                ' Footer codes: /r right-aligns, /fz sets an 8-point size, /p is the page number
                ' and /pc is the page count.
                .Footer = "/r /fz""8"" Page /p of /pc"
                .ShowPrintDialog = True
            End With

            ' The shared pi is assigned to whichever sheet is active at the time of printing.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Called from Shown rather than bound to an event here. It reloads the delivery list for the
    ''' chosen basis, then relabels column 6 of header row pROW-3 only when that cell already holds
    ''' one of the two sequence labels, so templates without them are left unchanged.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndexChange()
        If OBJDELI_STAN.SelectIndex = 1 Then
            SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            SEARCH_DELI("ALL")
        End If

        If getData(vS1, 6, pROW - 3) = "주별순번" Or getData(vS1, 6, pROW - 3) = "전체순번" Then
            If OBJDELI_STAN.SelectIndex = 1 Then
                setData(vS1, 6, pROW - 3, "주별순번")
            Else
                setData(vS1, 6, pROW - 3, "전체순번")
            End If
        End If

    End Sub

    Private Sub OBJNDATE_CHK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJNDATE_CHK.CheckedChanged
        ' Only the visibility of the basis and range controls changes here; the header and the
        ' search read the check state directly.
        If OBJNDATE_CHK.Checked = True Then
            OBJDELI_STAN.Visible = True
            OBJDELI_COMBO.Visible = True
        Else
            OBJDELI_STAN.Visible = False
            OBJDELI_COMBO.Visible = False
        End If
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub OBJWEEK_CHK_CheckedChanged(sender As Object, e As EventArgs) Handles OBJWEEK_CHK.CheckedChanged
        ' The two week boxes are kept mutually exclusive. When the other box actually changes, its
        ' handler sets this box to the value it already has, so no further event fires. One click
        ' therefore calls SEARCH_DELI twice with the same argument.
        If OBJWEEK_CHK.Checked = True Then
            OBJWEEK_CHK_ALL.Checked = False
            SEARCH_DELI("WEEK")
        Else
            OBJWEEK_CHK_ALL.Checked = True
            SEARCH_DELI("ALL")
        End If
    End Sub

    Private Sub OBJWEEK_CHK_ALL_CheckedChanged(sender As Object, e As EventArgs) Handles OBJWEEK_CHK_ALL.CheckedChanged
        If OBJWEEK_CHK_ALL.Checked = True Then
            OBJWEEK_CHK.Checked = False
            SEARCH_DELI("ALL")
        Else
            OBJWEEK_CHK.Checked = True
            SEARCH_DELI("WEEK")
        End If
    End Sub

    Private Sub OBJWEEK_CHK_SUB_CheckedChanged(sender As Object, e As EventArgs) Handles OBJWEEK_CHK_SUB.CheckedChanged

    End Sub

    Private Sub KEY_COUNT_DEPT()
        Try

            ' Loads departments for the business code and adds an entry with an empty code
            ' labelled "사업부 전체". Sorting the view by code ascending puts that empty code ahead of
            ' non-empty codes, so index 0 is the entry that objDEPT_cboTextSelectedIndexChanged
            ' tests. With no rows returned, the list is left as it was. DS01 is the form-wide data
            ' set and is replaced here.
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, objGCODE.Code, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim blankRow As DataRow = DS01.Tables(0).NewRow()
                blankRow("DEPT_NAME") = "사업부 전체"
                blankRow("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(blankRow)
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"

                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"

                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If


        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    Private Sub KEY_COUNT_PART()
        Try

            ' Same pattern for the parts of the selected department, with "부서 전체" as the
            ' empty-code entry at index 0.
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim blankRow As DataRow = DS01.Tables(0).NewRow()
                blankRow("PART_NAME") = "부서 전체"
                blankRow("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(blankRow)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"

                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"

                objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            End If


        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    Private Sub KEY_COUNT_TEAM()

        Try

            ' Same pattern for the teams of the selected department and part, with "팀 전체" first.
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim blankRow As DataRow = DS01.Tables(0).NewRow()
                blankRow("TEAM_NAME") = "팀 전체"
                blankRow("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(blankRow)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"

                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"

                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If


        Catch ex As Exception
            MsgLogBox(ex)
        End Try

    End Sub

    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        ' Index 0 is the empty-code entry, so choosing it unbinds the part and team lists; any
        ' other choice reloads parts.
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_PART()
        End If
    End Sub

    Private Sub objPART_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        ' Index 0 unbinds the team list; any other choice reloads teams for the chosen part.
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM()
        End If
    End Sub
End Class
