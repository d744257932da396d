''' <summary>
''' Loads a FarPoint Spread report template from the REPORT_XML folder, fills its active sheet from
''' a stored procedure, and prints it. Load runs FORM_INIT (template and week picker) and then
''' DATA_INIT (header text). Each search resets the sheet, runs DATA_CHECK to derive STNO2 and PONO2
''' from the style box, then runs DATA_SEARCH01, which writes week headers, data rows and merges and
''' ends with SET_MERGE and HEADER_SETTING. Row pROW is the template data row that every result row
''' is copied from, and the rows just above it hold the week headers. Lookup boxes feed cascading
''' department, part and team combo boxes used by both the query and the title.
''' </summary>
Public Class P_RPT_ORDER_SHIPPED_PLAN

    ''' <summary>
    ''' Number of result rows plus one; above 10000 it also turns on the PRG_SET progress display.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Copy of cPRGTAG taken at load; LEFT_HEADER_SET writes it back into cPRGTAG before printing
    ''' the header lines.
    ''' </summary>
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' One PrintInfo object reused for every print; form_print_setting_VS1 refills it and assigns
    ''' it to the active sheet.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Set on load and used twice: as the template file name under REPORT_XML and as the
    ''' REPORT_NAME filter for print settings.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Index of the template data row. Rows pROW-3 and pROW-2 carry the week number and date range
    ''' headers, and every result row is copied from this row, so the XML template must keep that
    ''' layout.
    ''' </summary>
    Dim pROW = 19
    ''' <summary>
    ''' Holds the active sheet index plus one, as sent to the report procedure.
    ''' </summary>
    Dim xSUB_GUBUN = ""
    ''' <summary>
    ''' Row height given to each row inserted under the template row.
    ''' </summary>
    Dim rHEIGHT = 10
    Dim tmpRowcopy = 0
    ''' <summary>
    ''' Receives HEAD_20 of the first result row on each search.
    ''' </summary>
    Dim STNO As String = ""

    ''' <summary>
    ''' Week range text built by objSweek_SelectedIndexChanged and shown in the left header while
    ''' the week filter is checked.
    ''' </summary>
    Dim SelDate As String = ""
    ''' <summary>
    ''' Stays N until the week list is bound and its default item is about to be chosen, so the
    ''' selection handler skips its query while the combo is being data-bound.
    ''' </summary>
    Dim SelYN As String = "N"
    Dim pCOL = 0
    Dim PRCCD As String = "1"
    ''' <summary>
    ''' Style part of the style box text before the ^( split; shown in the title on sheet 1.
    ''' </summary>
    Dim STNO2 As String = ""
    ''' <summary>
    ''' PONO part after the ^( split, passed to the report procedure; empty when the style box is
    ''' empty.
    ''' </summary>
    Dim PONO2 As String = ""


    ''' <summary>
    ''' The report name must be set before FORM_INIT, which opens the template by that name.
    ''' FORM_INIT must also run before DATA_INIT, because opening the XML replaces the sheet that
    ''' DATA_INIT writes the header into.
    ''' </summary>
    Private Sub P_RPT_PROD_STYLE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        xREPORT_NAME = "F_RPT_ORDER_SHIPPED_PLAN"

        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG

        Call FORM_INIT()
        Call DATA_INIT()
    End Sub

    Private Sub FORM_INIT()
        Call TLS_SET(tlsMain, New Boolean() {1, 1, 1, 1, 1}, New Boolean() {0, 0, 0, 0, 1}, Nothing)
        Call grpCondHide(New Control(0) {vS1})

        grpCond.Visible = False '검색조건 Hide
        ' OBJPSEL is disabled, so only code sets it. Here and in vS1_ActiveSheetChanged it gets
        ' option 0 on and option 1 off, which DATA_SEARCH01 turns into COLSWITCH 1 and ROWSWITCH
        ' 0.
        OBJPSEL.Enabled = False
        OBJPSEL.IndexValue(0) = True
        OBJPSEL.IndexValue(1) = False


        '박스 설정 테이블을 찾음
        Dim pathstr As String = ""
        ' When the REPORT_XML folder is missing, no template is loaded and no week list is built.
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
            pathstr = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If pathstr = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
            Else
                pathstr = pathstr & ".xml"
                ' OpenSpreadFile shows any load error and returns, so the steps below still run
                ' against whatever the control holds.
                OpenSpreadFile(pathstr)
                ' Clears the template row's values but keeps its formatting (dataOnly True). It
                ' then wipes the rows below it together with their formatting, and cuts the sheet
                ' back to the header rows plus the template row.
                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
                vS1.ActiveSheet.RowCount = pROW + 1

                SQL = ""

                ' Builds one UNION query for 141 weeks: 100 back (i = 100 down to 1, each 7*i days
                ' before today), the current week, then 40 ahead. Each SELECT returns WEEK as a
                ' four-digit year plus a two-digit week number, and KWEEK as the same with a dash
                ' and the 주 suffix; week 5 gives yyyy05 and yyyy-05주. A DATEPART(WK) of 53 is
                ' turned into week 01 of the next year, outside the one year the CASE excludes.
                For i As Integer = 100 To 1 Step -1
                    SQL = SQL & " SELECT RIGHT(CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) + 1  AS VARCHAR(8)) ELSE CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) AS VARCHAR(8)) END, 4)"
                    SQL = SQL & " 			+ RIGHT('00' + CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN '01' ELSE CAST(DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112)) AS VARCHAR(8)) END, 2) WEEK, "
                    SQL = SQL & "           RIGHT(CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) + 1  AS VARCHAR(8)) ELSE CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) AS VARCHAR(8)) END, 4)"
                    SQL = SQL & " 			+ '-' + RIGHT('00' + CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN '01' ELSE CAST(DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,-(7*" & i.ToString & "),GETDATE()), 112)) AS VARCHAR(8)) END, 2) + '주' KWEEK UNION "
                Next
                ' Current week, written without a trailing UNION, so each SELECT in the
                ' future-week loop starts with UNION instead.
                SQL = SQL & " SELECT RIGHT(CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), GETDATE(), 112)) = 53 AND CONVERT(VARCHAR(4), GETDATE(), 112) <> '2016' THEN CAST(CAST(LEFT(CONVERT(VARCHAR(8), GETDATE(), 112), 4) AS INT) + 1  AS VARCHAR(8)) ELSE CAST(CAST(LEFT(CONVERT(VARCHAR(8), GETDATE(), 112), 4) AS INT) AS VARCHAR(8)) END, 4)"
                SQL = SQL & "          + RIGHT('00' + CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), GETDATE(), 112)) = 53 AND CONVERT(VARCHAR(4), GETDATE(), 112) <> '2016' THEN '01' ELSE CAST(DATEPART( WK, CONVERT(VARCHAR(8), GETDATE(), 112)) AS VARCHAR(8)) END, 2) WEEK, "
                SQL = SQL & "           RIGHT(CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8),GETDATE(),  112)) = 53 AND CONVERT(VARCHAR(4), GETDATE(), 112) <> '2016' THEN CAST(CAST(LEFT(CONVERT(VARCHAR(8), GETDATE(), 112), 4) AS INT) + 1  AS VARCHAR(8)) ELSE CAST(CAST(LEFT(CONVERT(VARCHAR(8), GETDATE(), 112), 4) AS INT) AS VARCHAR(8)) END, 4)"
                SQL = SQL & "          + '-' + RIGHT('00' + CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), GETDATE(), 112)) = 53 AND CONVERT(VARCHAR(4), GETDATE(), 112) <> '2016' THEN '01' ELSE CAST(DATEPART( WK, CONVERT(VARCHAR(8), GETDATE(), 112)) AS VARCHAR(8)) END, 2) + '주' KWEEK "
                For i As Integer = 1 To 40 Step 1
                    SQL = SQL & " UNION SELECT RIGHT(CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) + 1  AS VARCHAR(8)) ELSE CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) AS VARCHAR(8)) END, 4)"
                    SQL = SQL & " 			+ RIGHT('00' + CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN '01' ELSE CAST(DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112)) AS VARCHAR(8)) END, 2) WEEK, "
                    SQL = SQL & "           RIGHT(CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) + 1  AS VARCHAR(8)) ELSE CAST(CAST(LEFT(CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112), 4) AS INT) AS VARCHAR(8)) END, 4)"
                    SQL = SQL & " 			+ '-' + RIGHT('00' + CASE WHEN DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112)) = 53 AND CONVERT(VARCHAR(4), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112) <> '2016' THEN '01' ELSE CAST(DATEPART( WK, CONVERT(VARCHAR(8), DATEADD(d,+(7*" & i.ToString & "),GETDATE()), 112)) AS VARCHAR(8)) END, 2) + '주' KWEEK "
                Next
                DS01 = SqlDS(SQL, cn)
                ' The combo shows KWEEK (column 1) and returns WEEK (column 0) as SelectedValue,
                ' which DATA_SEARCH01 sends as the week filter.
                objSweek.DataSource = DS01.Tables(0)
                objSweek.DisplayMember = DS01.Tables(0).Columns.Item(1).ToString
                objSweek.ValueMember = DS01.Tables(0).Columns.Item(0).ToString
                ' Set before selecting index 100 so the selection handler computes SelDate for
                ' this default. Index 100 is the current week only when the rows come back in WEEK
                ' order with 100 distinct past weeks ahead of it.
                SelYN = "Y"
                objSweek.SelectedIndex = 100
                vS1.TabStripInsertTab = False
                ' The signature picture is applied only when the template has a shape named
                ' rectangle1.
                If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                End If
            End If

        End If

    End Sub

    Private Sub DATA_INIT()
        Call JDATE_SET()
        objDATE.SDATE = STR2DATE(Pub.DAT, "")
        ' Writes the left header and title before any search, so the empty report already carries
        ' them.
        Call HEADER_SETTING("")

    End Sub


    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click


        ' ActiveSheetIndex is compared with the string 1, which VB converts for the comparison.
        ' Resetting the column count to 28 on sheet 1 and 29 elsewhere drops the week columns a
        ' previous search added, so DATA_SEARCH01 can expand again from the template's five week
        ' pairs.
        If vS1.ActiveSheetIndex = "1" Then
            vS1.ActiveSheet.ColumnCount = 28
        Else
            vS1.ActiveSheet.ColumnCount = 29
        End If

        ' Same reset as in FORM_INIT: template formatting is kept and all earlier result rows are
        ' removed.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)


        ' Puts the caption back into column 6 of row 13 before the new search.
        Call setData(vS1, 6, 13, "사종조직 및 원단명", "", False)
        vS1.ActiveSheet.RowCount = pROW + 1


        ' DATA_CHECK must succeed first, because it sets PONO2, which the procedure call reads.
        If DATA_CHECK() = True Then
            Call DATA_SEARCH01()
        End If


        ' Toolbar state depends on whether both OBJPSEL options are set; with the values FORM_INIT
        ' gives them, the else branch runs.
        If OBJPSEL.IndexValue(0) = True And OBJPSEL.IndexValue(1) = True Then
            Call TLS_SET(tlsMain, Nothing, New Boolean() {0, 0, 0, 0, 0}, Nothing)
        Else
            Call TLS_SET(tlsMain, Nothing, New Boolean() {0, 0, 0, 0, 1}, Nothing)
        End If


    End Sub


    ''' <summary>
    ''' Shared click handler for the four lookup title buttons; the sender decides which lookup
    ''' dialog opens.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(sender As Object, e As EventArgs) Handles objPERSON.btnTitleClick, _
        objBUYER.btnTitleClick, objSTYLE.btnTitleClick, objGCODE.btnTitleClick

        ' When a group code is picked, the dependent combos are emptied first and only the
        ' department list is reloaded. Part and team lists refill later through the department and
        ' part selection handlers.
        If sender.Equals(objGCODE.btnTitle) Then
            If OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                Call KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objPERSON.btnTitle) Then
            Call OBJ_SANO(objPERSON, Windows.Forms.Keys.F1, "1", "")
        End If


        If sender.Equals(objSTYLE.btnTitle) Then
            Call OBJ_STYLE(objSTYLE, "")
        End If
        If sender.Equals(objBUYER.btnTitle) Then
            Call OBJ_BUYER(objBUYER, "")
        End If


    End Sub


    ''' <summary>
    ''' Key-down counterpart of the title-button handler, running the same lookup for each text box.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As EventArgs) Handles objBUYER.txtTextKeyDown, objPERSON.txtTextKeyDown, _
    objSTYLE.txtTextKeyDown, objGCODE.txtTextKeyDown

        If sender.Equals(objGCODE.txtText) Then
            If OBJ_GCODE(objGCODE, Windows.Forms.Keys.F1, "A", "SELL") Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                Call KEY_COUNT_DEPT()
            End If
        End If

        ' Runs for any of the four boxes. A blank group code empties the department, part and team
        ' lists and the person text, so no filter from an earlier group stays behind.
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If

        If sender.Equals(objPERSON.txtText) Then
            Call OBJ_SANO(objPERSON, Windows.Forms.Keys.F1, "1", "")
        End If


        If sender.Equals(objSTYLE.txtText) Then
            Call OBJ_STYLE(objSTYLE, "")
        End If

        If sender.Equals(objBUYER.txtText) Then
            Call OBJ_BUYER(objBUYER, "")
        End If
    End Sub
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Call vS_KeyDown(vS1, sender, e)

    End Sub

    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim iRow As Integer = e.Row
        Dim iCol As Integer = e.Column
        If sender.Equals(vS1) = True Then
            If e.Button = MouseButtons.Right Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables a different toolbar set while the grid has focus; LostFocus restores the default
    ''' set.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim irow As Integer = vS1.ActiveSheet.ActiveRow.Index

        Call TLS_SET(tlsMain, Nothing, New Boolean() {0, 0, 1, 0, 1}, Nothing)

    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        Call TLS_SET(tlsMain, Nothing, New Boolean() {0, 0, 0, 0, 1}, Nothing)

    End Sub

    ''' <summary>
    ''' On a sheet switch, the filter controls are cleared and the left header is rewritten on the
    ''' new sheet. Its signature picture is reloaded and the selector is reset to option 0 only, so
    ''' each sheet starts from the same filter state.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        Call CTR_CLEAR(pnlTop)
        Call CTR_CLEAR(grpCond)
        Call LEFT_HEADER_SET()
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG")
        OBJPSEL.IndexValue(0) = True
        OBJPSEL.IndexValue(1) = False

    End Sub

    ''' <summary>
    ''' Runs the report query and lays the result into the active sheet in three passes. The first
    ''' writes week headers, adding columns when needed; the second writes one sheet row per result
    ''' row; the third adds trailing spaces that split column merges at fixed row intervals. Returns
    ''' False on no data or any exception and True otherwise; both failure paths hide the progress
    ''' panel.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean

        Try


            Dim DR As DataRow = Nothing
            Dim irEND, irROW, icROW, icCOL, SROW As Integer

            irEND = pROW
            irROW = 0
            icCOL = 0
            icROW = 0
            SROW = 0
            ' Running group number written to column 0 on sheets other than 1; starts at 1.
            Dim ds As Integer = 1
            Dim sweek As String = ""
            Dim RST As Integer = 0
            Dim RST1 As String = "N"
            Dim RST2 As String = "N"
            Dim RST3 As String = "N"
            Dim RST4 As Integer = 0
            Dim ERPSUM1(16) As Double
            Dim ERPSUM2(16) As Double
            Dim ERPSUM3(16) As Double
            Dim ERPSUM4(16) As Double
            Dim COLSWITCH As String = "0"
            Dim ROWSWITCH As String = "0"
            Dim ROWSWITCH2 As String = "0"
            Dim SEL2_SCOL As Integer = 0


            ' Selector option 0 maps to COLSWITCH 1 and option 1 to ROWSWITCH 1; ROWSWITCH2 is
            ' always sent as 0.
            If OBJPSEL.IndexValue(0) = True Then
                COLSWITCH = "1"
            End If

            If OBJPSEL.IndexValue(1) = True Then
                ROWSWITCH = "1"
            End If


            ' The week filter is the WEEK code (yyyyww) of the chosen item, or empty when the
            ' check box is off or nothing is selected.
            If OBJWEEK_CHK.Checked = True Then
                If objSweek.SelectedIndex >= 0 Then
                    sweek = objSweek.SelectedValue.ToString
                End If
            Else
                sweek = ""
            End If


            Dim ACCODE As String = objPERSON.Code

            ' Sheet index 0 is sent as 1, sheet 1 as 2, and so on.
            xSUB_GUBUN = vS1.ActiveSheetIndex + 1
            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            ' Makes every template cell a text cell, so rows copied from it hold values as text.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            ' Both date parameters get the same query date. Department, part and team come from
            ' the combo SelectedValue, which is the empty code for the all entries added by the
            ' KEY_COUNT methods.
            DS01 = PrcDS("[USP_RPT_ORDER_SHIPPED_PLAN_ver8]", cn, _
                         DATE2STR(objDATE.SDATE), DATE2STR(objDATE.SDATE), COLSWITCH, ROWSWITCH, ROWSWITCH2, "1", _
                         objBUYER.Code, objGCODE.Code, _
                         objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, objTEAM.cboText.SelectedValue, _
                         objPERSON.Code, PONO2, xSUB_GUBUN, sweek)

            ' With no rows, the sheet keeps only the template row left by btnSearch_Click, the
            ' title is rewritten and False is returned.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                Call SPR_END(vS1)

                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.", 0, Nothing, Nothing, Nothing, "", "", "")
                Call HEADER_SETTING("")
                Return False
            End If


            Dsu01 = DS01.Tables(0).Rows.Count + 1
            vS1.Enabled = True
            ' The grid is hidden and its layout suspended while rows are added; both the success
            ' path and the Catch path undo this.
            vS1.Visible = False
            vS1.SuspendLayout()

            If Dsu01 > 10000 Then
                Call PRG_SET(prg, Me, Dsu01)
            End If
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            irROW = pROW
            ' Columns 0 to 5 merge any run of equal adjacent values. Column 6 uses Restricted,
            ' which merges only where the column to its left is merged too. The space-appending
            ' pass below relies on this to break runs.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)


            ' Sheet 1 has one fewer fixed column: week pairs start at column 18 (19 elsewhere) and
            ' SEL 2 shading starts at column 3 (4 elsewhere).
            If vS1.ActiveSheetIndex = 1 Then
                SROW = 18
                SEL2_SCOL = 3
            Else
                SROW = 19
                SEL2_SCOL = 4

            End If

            ' Clears old week number and date range text from the week columns, so the first pass
            ' can tell which headers are still unset.
            vS1.ActiveSheet.ClearRange(pROW - 3, SROW, 1, vS1.ActiveSheet.ColumnCount - SROW, True)
            vS1.ActiveSheet.ClearRange(pROW - 2, SROW, 1, vS1.ActiveSheet.ColumnCount - SROW, True)
            RST1 = "N"
            RST2 = "N"
            RST3 = "N"
            ' First pass, over every result row: fill in the week headers. RST walks 40 week pairs
            ' (SROW to SROW+78 by 2) while RST4 walks the row's columns from 32 in steps of 4.
            ' Week k therefore reads its label from column 32+4k and its date range from column
            ' 33+4k.
            For Each DR In DS01.Tables(0).Rows
                RST4 = 32
                For RST = SROW To SROW + 79 Step +2

                    ' The template holds five week pairs, so ColumnCount equals SROW+10 here. When
                    ' a row has a sixth week, 26 columns (13 pairs) are appended at RST. Each new
                    ' pair copies format and content of rows pROW-3 to pROW from the pair before
                    ' it, cascading forward from the last template pair, then has its two header
                    ' rows cleared and its widths set to 43 and 44. On sheet 1 this takes the
                    ' sheet from 28 to 54 columns; RST1 limits it to once per search.
                    If RST = SROW + 10 And vS1.ActiveSheet.ColumnCount - 1 < 29 And DR("WEEK_6") <> "" And RST1 = "N" Then
                        RST1 = "Y"
                        vS1.ActiveSheet.AddColumns(RST, 26)
                        For icCOL = 0 To 25 Step +2
                            vS1.ActiveSheet.CopyRange(pROW - 3, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 3, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW - 2, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 2, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW - 1, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 1, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.ClearRange(pROW - 3, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, True)
                            vS1.ActiveSheet.ClearRange(pROW - 2, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, True)
                            vS1.ActiveSheet.SetColumnWidth(vS1.ActiveSheet.ColumnCount - 26 + icCOL, 43)
                            vS1.ActiveSheet.SetColumnWidth(vS1.ActiveSheet.ColumnCount - 25 + icCOL, 44)
                        Next
                    End If

                    ' Second extension at week 19, where RST = SROW+36 again equals ColumnCount
                    ' after the first extension. Sheet 1 goes from 54 to 80 columns, which holds
                    ' 31 week pairs.
                    If RST = SROW + 36 And vS1.ActiveSheet.ColumnCount - 1 > 30 And vS1.ActiveSheet.ColumnCount - 1 < 55 And DR("WEEK_19") <> "" And RST2 = "N" Then
                        RST2 = "Y"
                        vS1.ActiveSheet.AddColumns(RST, 26)
                        For icCOL = 0 To 25 Step +2
                            vS1.ActiveSheet.CopyRange(pROW - 3, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 3, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW - 2, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 2, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW - 1, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 1, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.ClearRange(pROW - 3, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, True)
                            vS1.ActiveSheet.ClearRange(pROW - 2, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, True)
                            vS1.ActiveSheet.SetColumnWidth(vS1.ActiveSheet.ColumnCount - 26 + icCOL, 43)
                            vS1.ActiveSheet.SetColumnWidth(vS1.ActiveSheet.ColumnCount - 25 + icCOL, 44)
                        Next
                    End If

                    ' Third extension at week 32, where RST = SROW+62. Sheet 1 goes from 80 to 106
                    ' columns, room for 44 pairs, more than the 40 the loop reads.
                    If RST = SROW + 62 And vS1.ActiveSheet.ColumnCount - 1 > 56 And vS1.ActiveSheet.ColumnCount - 1 < 81 And DR("WEEK_32") <> "" And RST3 = "N" Then
                        RST3 = "Y"
                        vS1.ActiveSheet.AddColumns(RST, 26)
                        For icCOL = 0 To 25 Step +2

                            vS1.ActiveSheet.CopyRange(pROW - 3, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 3, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW - 2, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 2, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW - 1, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW - 1, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.CopyRange(pROW, vS1.ActiveSheet.ColumnCount - 28 + icCOL, pROW, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, False)
                            vS1.ActiveSheet.ClearRange(pROW - 3, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, True)
                            vS1.ActiveSheet.ClearRange(pROW - 2, vS1.ActiveSheet.ColumnCount - 26 + icCOL, 1, 2, True)
                            vS1.ActiveSheet.SetColumnWidth(vS1.ActiveSheet.ColumnCount - 26 + icCOL, 43)
                            vS1.ActiveSheet.SetColumnWidth(vS1.ActiveSheet.ColumnCount - 25 + icCOL, 44)
                        Next
                    End If

                    ' Only existing columns are written; without an extension, RST runs past the
                    ' sheet's last column.
                    If vS1.ActiveSheet.ColumnCount - 1 >= RST Then
                        If RST = SROW And DR(RST4) <> "" Then
                        End If

                        ' A header is written only while both header cells are empty, so the first
                        ' result row with a value for that week sets it. Mid takes characters 5-6
                        ' of the label as the week number, giving 05 주. From a range of the form
                        ' yyyyMMdd~yyyyMMdd it takes characters 5-8 and 14-17 as start and end
                        ' month/day, giving MM/DD ~ MM/DD.
                        If getData(vS1, RST, pROW - 2) = "" And getData(vS1, RST, pROW - 3) = "" And DR(RST4) <> "" Then
                            Call setData(vS1, RST, pROW - 3, Mid(DR(RST4), 5, 2) + " 주", "", False)
                            Call setData(vS1, RST, pROW - 2, Mid(DR(RST4 + 1), 5, 2) + "/" + Mid(DR(RST4 + 1), 7, 2) + " ~ " + Mid(DR(RST4 + 1), 14, 2) + "/" + Mid(DR(RST4 + 1), 16, 2), "", False)
                        End If
                    End If
                    RST4 += 4
                Next

            Next


            ' Second pass: one sheet row per result row, starting at the template row.
            For Each DR In DS01.Tables(0).Rows


                Call PRG_VALUE(prg, irROW + 1)
                If ProgressBar1.Maximum > irROW Then ProgressBar1.Value = irROW + 1
                ' Every row after the first is inserted at irROW and given height rHEIGHT. The
                ' template row, with its formatting, is then copied over it across all columns;
                ' for the first row this copies the template onto itself.
                If irROW > pROW Then
                    vS1.ActiveSheet.AddRows(irROW, 1)
                    vS1.ActiveSheet.SetRowHeight(irROW, rHEIGHT)
                End If
                vS1.ActiveSheet.CopyRange(pROW, 0, irROW, 0, 1, vS1.ActiveSheet.ColumnCount, False)



                If irROW = pROW Then
                    STNO = DR("HEAD_20") '스타일 번호 담아주기.
                End If

                ' Sheet 1 places HEAD_1 to HEAD_12 in columns 0-4, 8, 10, 12 and 14-17. A
                ' non-empty HEAD_3 is read as yyyyMMdd and shown as MM/DD.
                If vS1.ActiveSheetIndex = 1 Then
                    Call setData(vS1, 0, irROW, DR("HEAD_1"), "", False)
                    Call setData(vS1, 1, irROW, DR("HEAD_2"), "", False)
                    If DR("HEAD_3") <> "" Then
                        Call setData(vS1, 2, irROW, Mid(DR("HEAD_3"), 5, 2) & "/" & Mid(DR("HEAD_3"), 7, 2), "", False)
                    Else
                        Call setData(vS1, 2, irROW, DR("HEAD_3"), "", False)
                    End If

                    Call setData(vS1, 3, irROW, DR("HEAD_4"), "", False)
                    Call setData(vS1, 4, irROW, DR("HEAD_5"), "", False)
                    Call setData(vS1, 8, irROW, DR("HEAD_6"), "", False)
                    Call setData(vS1, 10, irROW, DR("HEAD_7"), "", False)
                    Call setData(vS1, 12, irROW, DR("HEAD_8"), "", False)
                    Call setData(vS1, 14, irROW, DR("HEAD_9"), "", False)
                    Call setData(vS1, 15, irROW, DR("HEAD_10"), "", False)
                    Call setData(vS1, 16, irROW, DR("HEAD_11"), "", False)
                    Call setData(vS1, 17, irROW, DR("HEAD_12"), "", False)

                    SROW = 18
                Else

                    ' Other sheets number groups in column 0. Rows with a HEAD_1 get the current
                    ' ds, while a row with an empty HEAD_1 is left blank and advances ds; HEAD_1
                    ' values a, a, empty, b give 1, 1, blank, 2. HEAD_2 to HEAD_13 go to columns
                    ' 1-3, 5, 6, 9, 11, 13 and 15-18.
                    If DR("HEAD_1") <> "" Then
                        Call setData(vS1, 0, irROW, ds, "", False)
                    Else
                        ds = ds + 1
                        Call setData(vS1, 0, irROW, "", "", False)
                    End If
                    Call setData(vS1, 1, irROW, DR("HEAD_2"), "", False)
                    Call setData(vS1, 2, irROW, DR("HEAD_3"), "", False)
                    Call setData(vS1, 3, irROW, DR("HEAD_4"), "", False)
                    Call setData(vS1, 5, irROW, DR("HEAD_5"), "", False)
                    Call setData(vS1, 6, irROW, DR("HEAD_6"), "", False)
                    Call setData(vS1, 9, irROW, DR("HEAD_7"), "", False)
                    Call setData(vS1, 11, irROW, DR("HEAD_8"), "", False)
                    Call setData(vS1, 13, irROW, DR("HEAD_9"), "", False)
                    Call setData(vS1, 15, irROW, DR("HEAD_10"), "", False)
                    Call setData(vS1, 16, irROW, DR("HEAD_11"), "", False)
                    Call setData(vS1, 17, irROW, DR("HEAD_12"), "", False)
                    Call setData(vS1, 18, irROW, DR("HEAD_13"), "", False)

                    SROW = 19
                End If
                ' Week data starts two columns later than the headers (34 against 32), so week k
                ' writes columns 34+4k and 35+4k of the result row into its pair. Pairs whose
                ' header cells are empty are blanked, so values show only under weeks that
                ' received a header.
                RST4 = 34
                For RST = SROW To vS1.ActiveSheet.ColumnCount - 1 Step +2


                    If getData(vS1, RST, pROW - 2) = "" And getData(vS1, RST, pROW - 3) = "" Then
                        Call setData(vS1, RST, irROW, "", "", False)
                        Call setData(vS1, RST + 1, irROW, "", "", False)
                    Else
                        Call setData(vS1, RST, irROW, DR(RST4), "", False)
                        Call setData(vS1, RST + 1, irROW, DR(RST4 + 1), "", False)
                    End If

                    RST4 += 4
                Next

                ' SEL 2 rows are shaded from column SEL2_SCOL (3 on sheet 1, 4 otherwise) to the
                ' end. SEL 3 and 4 rows are shaded across the whole row.
                If DR("SEL") = "2" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(irROW, SEL2_SCOL, irROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                ElseIf DR("SEL") = "3" Then
                    ' SEL 3 rows blank column 1 when HEAD_2 is 0.
                    If DR("HEAD_2") = "0" Then
                        Call setData(vS1, 1, irROW, "", "", False)
                    End If
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(irROW, 0, irROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                ElseIf DR("SEL") = "4" Then
                    ' SEL 4 rows put three spaces, not empty text, in columns 0-2 before the whole
                    ' row is shaded.
                    Call setData(vS1, 0, irROW, "   ", "", False)
                    Call setData(vS1, 1, irROW, "   ", "", False)
                    Call setData(vS1, 2, irROW, "   ", "", False)
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(irROW, 0, irROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                End If
                irROW += +1
            Next

            ' Third pass. From row 78 (irROW > 70 and irROW - pROW + 1 = 60) and every 59 rows
            ' after it (137, 196, ...), icROW becomes the row just above. A later row whose key
            ' column equals that row's value gets a trailing space, so the Always merge stops at
            ' the boundary instead of spanning it. Columns checked are 0-3, plus 4 on sheet 1, or
            ' 5 and 6 elsewhere.
            For irROW = pROW To vS1.ActiveSheet.RowCount - 1
                If irROW > 70 And ((irROW - pROW + 1) Mod 59) = 1 Then
                    icROW = irROW - 1
                End If

                If irROW > 68 And icROW > 0 Then
                    If getData(vS1, 0, irROW).ToString = getData(vS1, 0, icROW).ToString And irROW > 0 And getData(vS1, 0, irROW).ToString <> "" And getData(vS1, 0, icROW).ToString <> "" Then

                        Call setData(vS1, 0, irROW, getData(vS1, 0, irROW).ToString + " ", "", False)

                    End If
                    If getData(vS1, 1, irROW).ToString = getData(vS1, 1, icROW).ToString And irROW > 0 And getData(vS1, 1, irROW).ToString <> "" And getData(vS1, 1, icROW).ToString <> "" Then

                        Call setData(vS1, 1, irROW, getData(vS1, 1, irROW).ToString + " ", "", False)

                    End If
                    ' Column 2 is compared without an emptiness check, so equal empty cells also
                    ' get a space.
                    If getData(vS1, 2, irROW) = getData(vS1, 2, icROW) And irROW > 0 Then
                        Call setData(vS1, 2, irROW, getData(vS1, 2, irROW) & " ", "", False)
                    End If
                    If getData(vS1, 3, irROW) = getData(vS1, 3, icROW) And irROW > 0 And getData(vS1, 3, irROW) <> "" Then
                        Call setData(vS1, 3, irROW, getData(vS1, 3, irROW) & " ", "", False)
                    End If
                    If vS1.ActiveSheetIndex = 1 Then
                        If getData(vS1, 4, irROW) = getData(vS1, 4, icROW) And irROW > 0 And getData(vS1, 4, irROW) <> "" Then
                            Call setData(vS1, 4, irROW, getData(vS1, 4, irROW) & " ", "", False)
                        End If
                    Else
                        If getData(vS1, 5, irROW) = getData(vS1, 5, icROW) And irROW > 0 And getData(vS1, 5, irROW) <> "" Then
                            Call setData(vS1, 5, irROW, getData(vS1, 5, irROW) & " ", "", False)
                        End If
                        If getData(vS1, 6, irROW) = getData(vS1, 6, icROW) And irROW > 0 And getData(vS1, 6, irROW) <> "" Then
                            Call setData(vS1, 6, irROW, getData(vS1, 6, irROW) & " ", "", False)
                        End If
                    End If

                End If
            Next

            ' The For loop leaves irROW at RowCount, so the last row passed is RowCount-1.
            Call SET_MERGE(pROW, irROW - 1)

            ' Rewritten after the data, so the title reflects the filters used for this search.
            Call HEADER_SETTING("")

            ProgressBar1.Visible = False
            PanelP11.Visible = False

            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            Call SPR_END(vS1)


            Return True


        Catch ex As Exception
            ' On any error the progress panel is hidden and the grid shown and enabled again
            ' before the exception is logged.
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            Call MsgLogBox(ex)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Adds span cells over runs of equal values from STARTROW to LASTROW. COUNT (and COUNT2,
    ''' COUNT4) holds the length of the current run; when the value changes at a row after pROW, the
    ''' run that just ended is spanned from RST-COUNT for COUNT rows, and the count restarts at 1.
    ''' For values A, A, B from row 19, the change at row 21 spans rows 19-20. An empty value also
    ''' restarts the count at 1.
    ''' </summary>
    Private Sub SET_MERGE(ByVal STARTROW As Long, ByVal LASTROW As Long)
        Dim RST As Integer = 0
        Dim PCODE As String = ""
        Dim SUBCODE As String = ""

        Dim PCODE4 As String = ""
        Dim COUNT As Integer = 0
        Dim COUNT2 As Integer = 0
        Dim COUNT4 As Integer = 0

        For RST = STARTROW To LASTROW Step +1
            ' Sheet 1 has one key: runs in column 4 are spanned four columns wide.
            If vS1.ActiveSheetIndex = 1 Then
                If PCODE <> getData(vS1, 4, RST) And RST > pROW Then
                    vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(RST - COUNT, 4, COUNT, 4)
                    COUNT = 1
                Else
                    COUNT += +1
                End If

                If getData(vS1, 4, RST) = "" And RST > pROW Then
                    COUNT = 1
                End If

                PCODE = getData(vS1, 4, RST)
            Else
                ' Other sheets track three keys separately: column 3 runs are spanned two columns
                ' wide, column 4 runs one column wide and column 6 runs three columns wide.
                If PCODE <> getData(vS1, 3, RST) And RST > pROW Then
                    vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(RST - COUNT, 3, COUNT, 2)
                    COUNT = 1
                Else
                    COUNT += +1
                End If


                If getData(vS1, 3, RST) = "" And RST > pROW Then
                    COUNT = 1
                End If

                PCODE = getData(vS1, 3, RST)

                If SUBCODE <> getData(vS1, 4, RST) And RST > pROW Then
                    vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(RST - COUNT2, 4, COUNT2, 1)
                    COUNT2 = 1
                Else
                    COUNT2 += +1
                End If

                If getData(vS1, 4, RST) = "" And RST > pROW Then
                    COUNT2 = 1
                End If

                SUBCODE = getData(vS1, 4, RST)

                If PCODE4 <> getData(vS1, 6, RST) And RST > pROW Then
                    vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(RST - COUNT4, 6, COUNT4, 3)
                    COUNT4 = 1
                Else
                    COUNT4 += +1
                End If

                If getData(vS1, 6, RST) = "" And RST > pROW Then
                    COUNT4 = 1
                End If

                PCODE4 = getData(vS1, 6, RST)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the report title into the template's title cell. The title joins the selector detail
    ''' text, the organisation filters, the person or STNO2, and fixed suffixes, and its font size
    ''' comes from REPORT_HEADER_FONT_SIZE applied to its length.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim xSTR, xSTR2 As String
        Dim xRST, yRST, xCOL, xROW As Integer
        Dim R_COUNT As Integer = 0, SA As String = ""
        Dim C_COUNT As Integer = 0
        Dim STRING1 As String = ""
        Dim STRING2 As String = ""
        Dim STRING3 As String = ""
        Dim STRING4 As String = ""

        Dim STRING5 As String = ""

        xSTR2 = " 변경요청 전체체크"

        ' Scans rows 8 to pROW-4, columns 1 to ColumnCount-2, row by row and stops at the first
        ' non-blank cell; if none is found, xCOL and xROW stay 0.
        For R_COUNT = 8 To pROW - 4
            For C_COUNT = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(getData(vS1, C_COUNT, R_COUNT)) <> "" Then
                    xCOL = C_COUNT
                    xROW = R_COUNT
                    Exit For
                End If
            Next
            If Trim(getData(vS1, C_COUNT, R_COUNT)) <> "" Then Exit For
        Next

        ' Option 1 detail comes first and option 0 detail after, joined by a dot when both are
        ' set.
        If OBJPSEL.IndexValue(1) = True Then
            If SA = "" Then
                SA = SA & cPSEL_DTAIL2
            Else
                SA = SA & "." & cPSEL_DTAIL2
            End If
        End If

        If OBJPSEL.IndexValue(0) = True Then
            If SA = "" Then
                SA = SA & cPSEL_DTAIL1
            Else
                SA = SA & "." & cPSEL_DTAIL1
            End If
        End If

        Dim GUKGA As String = cNATION3

        ' The left header is refreshed together with the title, so both show the same filters.
        Call LEFT_HEADER_SET()

        Dim xDEPT_NAME As String = ""
        Dim xBUYER As String = ""


        xDEPT_NAME = " 제직"
        xBUYER = objPERSON.Data

        ' Each filter adds a leading space and its name only when set; the all entries have empty
        ' codes and add nothing.
        STRING1 = IIf(objGCODE.Code <> "", " " + objGCODE.Data, "")

        If objDEPT.cboText.SelectedValue <> "" Then
            STRING2 = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " + Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
        End If

        If objPART.cboText.SelectedValue <> "" Then
            STRING3 = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " + Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        End If
        If objTEAM.cboText.SelectedValue <> "" Then
            STRING4 = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " + Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        End If

        STRING5 = STRING2 + STRING1 + STRING3 + STRING4 & IIf(xBUYER <> "", " " + xBUYER, "")

        ' Sheet 0 ends the filter text with the person name and sheet 1 with STNO2; other sheets
        ' keep the value computed just above.
        Select Case vS1.ActiveSheetIndex
            Case 0
                STRING5 = STRING2 + STRING1 + STRING3 + STRING4 & IIf(xBUYER <> "", " " + xBUYER, "")
            Case 1
                STRING5 = STRING2 + STRING1 + STRING3 & IIf(STNO2 <> "", " " + STNO2, "")
        End Select

        xSTR = SA + STRING5 + xDEPT_NAME + " 작지오더" + xSTR2



        Call setData(vS1, xCOL, xROW, WORDCONV_LAN(xSTR), "", False)

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(xROW, xCOL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            .Font = New Font("굴림", (REPORT_HEADER_FONT_SIZE(Len(getData(vS1, xCOL, xROW)))), FontStyle.Bold Or FontStyle.Underline)
        End With


    End Sub

    ''' <summary>
    ''' Fills rows 0-14 of column 0 with labelled criteria lines in a 4-point font; rows 5, 7, 11
    ''' and 14 are greyed.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim R_COUNT As Integer = 0, SA As String = ""
        Dim xCHK1 As String = ""
        Dim WONSanji As String = "전체"
        Dim xCHK2 As String = ""
        Dim xCHK3 As String = ""

        xCHK1 = cPsel1

        ' The query-date line adds SelDate when the week filter is on, otherwise a fixed all
        ' marker.
        If OBJWEEK_CHK.Checked Then
            xCHK2 = " 납기일 : " & WORDCONV_LAN(SelDate)
        Else
            xCHK2 = "(전체)"
        End If
        xCHK3 = cNATION3
        ' Puts the tag captured at load back into the shared cPRGTAG before the first line shows
        ' it.
        cPRGTAG = PRGTAG
        Call setData(vS1, 0, 0, WORDCONV_LAN("사업장") + " : " + cLeftHeader1 + " (" + cPRGTAG + ")", "", False)
        Call setData(vS1, 0, 1, WORDCONV_LAN("조회일") + " : " + DATE2STRINGDATE2(objDATE.SDATE, "") + xCHK2, "", False)
        Call setData(vS1, 0, 2, WORDCONV_LAN("작성일") + " : " + WORDCONV_LAN(SQLServer_Now_Word), "", False)
        ' The author line shows cADMIN instead of the user name when Pub.SAN equals cPEACESAN.
        Call setData(vS1, 0, 3, WORDCONV_LAN("작성자") + " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)
        Call setData(vS1, 0, 4, WORDCONV_LAN("기준①") + " : " + cSALES1, "", False)
        Call setData(vS1, 0, 5, WORDCONV_LAN("기준②") + " : " + xCHK3, "", False)
        Call setData(vS1, 0, 6, WORDCONV_LAN("기준③") + " : " + cJSEL4, "", False)
        Call setData(vS1, 0, 7, WORDCONV_LAN("기준④") + " : " + cOSEL3, "", False)
        Call setData(vS1, 0, 8, WORDCONV_LAN("구분①") + " : " + WORDCONV_LAN(xCHK1), "", False)
        Call setData(vS1, 0, 9, WORDCONV_LAN("구분②") + " : " + cWSEL3, "", False)
        Call setData(vS1, 0, 10, WORDCONV_LAN("구분③") + " : " + cWCHK1, "", False)
        Call setData(vS1, 0, 11, WORDCONV_LAN("구분④") + " : " + cSCHK2, "", False)
        Call setData(vS1, 0, 12, WORDCONV_LAN("세부①") + " : " + cOCCUR3, "", False)
        Call setData(vS1, 0, 13, WORDCONV_LAN("세부②") + " : " + cDTL3, "", False)
        Call setData(vS1, 0, 14, WORDCONV_LAN("원산지") + " : " + WONSanji, "", False)

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Splits the style box text at ^( into style number and PONO, storing them in STNO2 and PONO2
    ''' for the search and the title. If the text has no PONO part, OBJ_STYLE2 may fill the box, and
    ''' the text is split again. If OBJ_STYLE2 returns False, a message is shown and False stops the
    ''' search. Empty text clears both values.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean

        Dim STYLE_SPLIT() As String = New String() {"", ""}
        Try

            If objSTYLE.Data <> "" Then
                STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                If STYLE_SPLIT.Length >= 2 Then
                    ' REPLACE_SYMBOL2 is applied to the PONO part before it is stored.
                    PONO2 = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                Else
                    If OBJ_STYLE2(objSTYLE, "") = True Then
                        STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                        PONO2 = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If
                STNO2 = STYLE_SPLIT(0).ToString
            Else
                STNO2 = ""
                PONO2 = ""
            End If

            Return True
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Only toolbar button 5 acts: it refreshes the print settings and prints the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)

        Dim irow As Integer = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            ' Printing goes ahead even when form_print_setting_VS1 returns early, using whatever
            ' PrintInfo the sheet already has.
            Call form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If

    End Sub


    Public Overrides Sub cmsMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the spreadsheet XML into vS1. A failure is only shown in a message box, not rethrown,
    ''' so FORM_INIT carries on.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim WFilename As String
        WFilename = filename
        Try
            'open XML file
            vS1.Open(WFilename)

        Catch ex As Exception
            MsgBoxEx(ex.Message, 0, Nothing, Nothing, Nothing, "", "", "").ToString()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the sheet's PrintInfo after SEARCH_REPORT reads the stored settings for xREPORT_NAME:
    ''' cell-range print with preview, no grid or row and column headers, shapes included, and a
    ''' page footer. Margins, repeat row end, orientation and centering come from D_REPORT. If
    ''' SEARCH_REPORT returns False, or an error is logged, the sheet's PrintInfo is left as it was.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then
                Exit Sub
            End If
            Dim RP As New FarPoint.Win.Spread.SmartPrintRulesCollection
            RP.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            RP.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            RP.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))

            With pi
                .SmartPrintRules = RP
                .ZoomFactor = 1.0F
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
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows 0 through D_REPORT.REPEATROWEND repeat at the top of each printed page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.[New]
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.[Default]

                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON '이거 조정 

                .RepeatRowEnd = D_REPORT.REPEATROWEND '이거 조정

                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING

                .Margin.Left = 17
                ' Footer codes: /r right-aligns, /fz sets an 8-point size, /p is the page number
                ' and /pc the page count.
                .Footer = "/r /fz""8"" Page /p of /pc"
                ' Set again here, so the print dialog is shown; the earlier False has no effect.
                .ShowPrintDialog = True
            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi


        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As KeyEventArgs)
    End Sub

    ''' <summary>
    ''' The week combo and Button2 are visible only while the week filter is on; DATA_SEARCH01 reads
    ''' the combo only when the box is checked.
    ''' </summary>
    Private Sub OBJWEEK_CHK_CheckedChanged(sender As Object, e As EventArgs) Handles OBJWEEK_CHK.CheckedChanged
        If OBJWEEK_CHK.Checked = True Then
            Button2.Visible = True
            objSweek.Visible = True
        Else
            Button2.Visible = False
            objSweek.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Turns the chosen list position into a week range, matching the order the list was built in.
    ''' Positions up to 100 are 100-index weeks before today, with index 100 as today; higher
    ''' positions are index-100 weeks ahead. Index 97 gives 3 weeks back and index 103 gives 3 weeks
    ''' ahead.
    ''' </summary>
    Private Sub objSweek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles objSweek.SelectedIndexChanged
        Dim DR As DataRow
        Dim selweek As String = ""
        Dim selweek1 As Integer = 0
        selweek1 = objSweek.SelectedIndex

        SQL = ""
        If objSweek.SelectedIndex <= 100 Then
            selweek1 = 100 - selweek1
            ' DATEADD moves back DATEPART(DW)-1 days to the day with DW 1, and forward 7-DW days
            ' to the day with DW 7, giving yyyyMMdd~yyyyMMdd. Which weekdays those are follows the
            ' server's DATEFIRST setting.
            SQL = SQL & " select CONVERT(varchar(8), DATEADD(d,(DATEPART(DW, DATEADD(d,-(7*" & selweek1.ToString & "),GETDATE()))-1)*-1,DATEADD(d,-(7*" & selweek1.ToString & "),GETDATE())) ,112) + '~' + "
            SQL = SQL & " CONVERT(varchar(8), DATEADD(d,(DATEPART(DW, DATEADD(d,-(7*" & selweek1.ToString & "),GETDATE()))-7)*-1,DATEADD(d,-(7*" & selweek1.ToString & "),GETDATE())) ,112) selweek"
        Else
            selweek1 = selweek1 - 100
            SQL = SQL & " select CONVERT(varchar(8), DATEADD(d,(DATEPART(DW, DATEADD(d,+(7*" & selweek1.ToString & "),GETDATE()))-1)*-1,DATEADD(d,+(7*" & selweek1.ToString & "),GETDATE())) ,112) + '~' + "
            SQL = SQL & " CONVERT(varchar(8), DATEADD(d,(DATEPART(DW, DATEADD(d,+(7*" & selweek1.ToString & "),GETDATE()))-7)*-1,DATEADD(d,+(7*" & selweek1.ToString & "),GETDATE())) ,112) selweek"
        End If

        ' The query runs only once the list is loaded (SelYN Y) and an item is selected.
        If objSweek.SelectedIndex > -1 And SelYN = "Y" Then
            DS01 = SqlDS(SQL, cn)
            For Each DR In DS01.Tables(0).Rows
                selweek = DR("selweek")
            Next
            ' Adds 년, 월 and 일 after year, month and day. Characters 1-8 are the start date, 9-13
            ' the tilde and end year, and 14-17 the end month and day; characters 5-6 of the WEEK
            ' value give the week number in brackets.
            SelDate = Mid(selweek, 1, 4) + "년" + Mid(selweek, 5, 2) + "월" + Mid(selweek, 7, 2) + "일" + Mid(selweek, 9, 5) + "년" + Mid(selweek, 14, 2) + "월" + Mid(selweek, 16, 2) + "일(" + Mid(objSweek.SelectedValue.ToString, 5, 2) + "주)"

        End If

    End Sub


    '사업부
    Private Sub KEY_COUNT_DEPT()
        ' Loads departments for the group code and adds an all entry with an empty code. Sorting
        ' the view by code ascending puts that empty code first, so SelectedIndex 0 selects it.
        ' With no rows, the combo stays as the caller cleared it.
        Try
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, objGCODE.Code, "", "", "", "", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow()
                dr("DEPT_NAME") = "사업부 전체"
                dr("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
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

    ''' <summary>
    ''' Same pattern for parts, filtered by the group code and the selected department.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try

            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow()
                dr("PART_NAME") = "부서 전체"
                dr("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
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

    ''' <summary>
    ''' Same pattern for teams, filtered by the group code, department and part.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow()
                dr("TEAM_NAME") = "팀 전체"
                dr("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(dr)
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


    ''' <summary>
    ''' Index 0 is the all entry, so choosing it empties the part and team lists, while any other
    ''' department reloads the parts. Setting index 0 in KEY_COUNT_DEPT therefore clears both
    ''' dependent lists.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()


        End If
    End Sub

    ''' <summary>
    ''' Same cascade one level down: the all part empties the team list, and any other part reloads
    ''' the teams.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If
    End Sub

End Class
