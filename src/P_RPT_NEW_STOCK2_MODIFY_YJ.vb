' Builds a knitting stock report in the FarPoint grid vS1 by opening a layout from an XML file
' under REPORT_XML, filling its header block from the search controls, and writing the results of
' USP_RPT_STOCK_VER15 below row pROW. Load, FORM_INIT and DATA_INIT prepare the layout and find
' the first value column NUMCOL. The search button runs DATA_CHECK to fill STNO and PONO, clears
' old rows and resets counters, then calls DATA_SEARCH01. pROW, NUMCOL, xREPORT_SHEET and DS01 are
' shared by most routines. The company, department, part and team combos cascade, and each reload
' clears the ones below it.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.IO

Public Class P_RPT_NEW_STOCK2_MODIFY_YJ
    Inherits B_PFP1

    ''' <summary>
    ''' Row count of result table 1 plus one. Above 10000 the shared progress routine PRG_SET is
    ''' started for the fill.
    ''' </summary>
    Dim Dsu01 As Integer
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' One PrintInfo object kept for the life of the form. form_print_setting_VS1 configures it and
    ''' then assigns it to the active sheet before each print.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Base file name of the XML layout under REPORT_XML (".xml" is appended). It is also the
    ''' REPORT_NAME key used to look up print margins and orientation.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    Dim pCOL As Object = 0
    ''' <summary>
    ''' First data row of every sheet. Row pROW - 2 holds column labels, rows 8 to pROW - 4 hold the
    ''' report title, and row pROW is the styled template row that each new data row copies its
    ''' formatting from.
    ''' </summary>
    Dim pROW As Object = 18
    ''' <summary>
    ''' Offset added to pROW to give the first row the fill writes to. Each search resets it to 0,
    ''' so the fill starts at pROW itself.
    ''' </summary>
    Dim KNIT_LAST_I As Object = 0
    ''' <summary>
    ''' Sheet column just after the label-row column that holds the marker text ("사종" in DATA_INIT,
    ''' "콤보" elsewhere). Columns before it are fixed descriptive columns, and columns from it onward
    ''' take quantities. If no label matches, the previous value is kept.
    ''' </summary>
    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Height applied to every data row and every inserted row, so the added rows match the
    ''' template row.
    ''' </summary>
    Dim rHEIGHT As Object = 12
    Dim dsT As DataTable
    Dim xGNAME As String = ""
    Dim xGNAME2 As String = ""
    Dim xBUYER_NAME As String = ""
    Dim xR_SEL As String = "SB"
    Dim FLAG01 As String = "ELSE"
    Dim xSEL As String = ""
    Dim xRGCD_CODE As String = ""
    Dim xREPORT_SEL As String
    Dim xREPORT_GUBUN As String
    ''' <summary>
    ''' "0", "1" or "2", taken from the active sheet index. It is sent to the procedure and picks
    ''' which subtotal styling DATA_SEARCH01 applies. For sheet indexes above 2 it keeps its
    ''' previous value.
    ''' </summary>
    Dim xREPORT_SHEET As String
    Dim xREPORT_NAME2 As String
    Dim mREPORT_TITLE As String
    Dim mPRCCD As String
    Dim COLUMN_COLOR As Integer
    Dim GJCODE As String = ""
    Dim PRCCD2 As String
    Dim COL() As Integer = {}
    Dim btncount As Integer = 0
    Dim mCOL_TEXT() As String = {}
    Dim tCallProcedure As String = ""
    Dim title As String = ""
    Dim objBUSEO_FLAG As Boolean = False
    ''' <summary>
    ''' Per-sheet marker, indexed by sheet number 0 to 15. DATA_SEARCH01 sets it to 1 for the active
    ''' sheet whether or not rows came back.
    ''' </summary>
    Dim H_FLAG(15) As Integer
    Dim BEF_SHEET_INDEX As Integer = 0
    Dim STNO As String = ""
    Dim PONO As String = ""
    Dim HTITLE As String = ""
    ''' <summary>
    ''' Group number written into column 0 of each data row. It increases whenever the grouping key
    ''' changes on a SEL "1" row.
    ''' </summary>
    Dim NUMBER As Integer = 1
    ''' <summary>
    ''' Running totals per sheet column (indexes 0 to 30) for rows whose SEL is D, Y, M or N. They
    ''' are used only when the caption contains "생산부서".
    ''' </summary>
    Dim D_TOT(30) As Double
    Dim Y_TOT(30) As Double
    Dim M_TOT(30) As Double
    Dim N_TOT(30) As Double
    Dim style_name As String = ""
    ''' <summary>
    ''' Vertical position given to the signature shape "rectangle1". The report-type handler places
    ''' the shape 4 units higher, at 29 with this value.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 33

    ''' <summary>
    ''' objREPORT_SelectedValueChange also handles Load and reopens the layout there. Both handlers
    ''' assign mPRCCD, so the value sent to the procedure is whichever one ran last.
    ''' </summary>
    Private Sub P_RPT_NEW_STOCK2_MODIFY_YJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        xREPORT_NAME = "F_RPT_KNIT_STOCK2_MODIFY_BUYER"
        mPRCCD = "제직"

        ' The query date control starts at the session date in Pub.DAT. The same date is sent
        ' twice to the procedure and is shown as 조회일 in the left header.
        objDATE.SDATE = M_G_CONV.STR2DATE(Pub.DAT, "")

        Me.Text = Me.Text & " [" & Me.Name & "]"
        ' The tag is captured here because LEFT_HEADER_SET writes it back into the global cPRGTAG
        ' and prints it in header row 0.
        PRGTAG = cPRGTAG


        If xREPORT_NAME = "" Then
            MsgBox("레포트 오류")
            Exit Sub
        End If

        ' FORM_INIT must run first: DATA_INIT reads the label row of the sheet that FORM_INIT
        ' opened in order to find NUMCOL.
        Call FORM_INIT()
        Call DATA_INIT()

    End Sub

    Private Sub FORM_INIT()
        Dim Row_J As Integer
        Dim xFileName As String
        Dim Row_IDX As Integer
        ' Sets the toolbar buttons; the second array differs from the search-time calls only in
        ' its last flag.
        Call TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}, Nothing)

        Me.grpCondHide({vS1})
        grpCond.Visible = False


        ' The two check-list options are the labels cPSEL_DTAIL1 and cPSEL_DTAIL2 joined by ";".
        ' Index 0 is the first, and it is checked by default two lines below.
        objBSEL.Data = WORDCONV_LAN(cPSEL_DTAIL1) & ";" & WORDCONV_LAN(cPSEL_DTAIL2)
        If Pub.NAT = 3 Then
            objBSEL.clbText.ColumnWidth = 85
        Else
        End If

        objBSEL(0) = True

        xFileName = ""

        ' Everything that prepares the layout runs only when the REPORT_XML folder exists beside
        ' the executable. Without it the grid keeps its design-time sheets.
        If Directory.Exists(Application.StartupPath & "\" & "REPORT_XML") = True Then
            xFileName = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If xFileName = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            xFileName = xFileName & ".xml"
            OpenSpreadFile(xFileName)

            ' The template row pROW keeps its formatting but loses its data (data-only clear).
            ' Every row below it is cleared completely, formatting included. Later rows are cloned
            ' from this template.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

            ' For a layout shorter than pROW + 1 rows, ten rows are inserted at the top. The data
            ' of column 0 rows 4 to 13 is then copied into rows 0 to 9.
            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                vS1.ActiveSheet.AddRows(0, 10)
                vS1.ActiveSheet.CopyRange(4, 0, 0, 0, 10, 1, True)
            End If

            Row_IDX = 0
            ' Row 0 is 12 high and rows 1 to pROW - 4 are 6 high, which is 1 to 14 with pROW 18.
            ' This keeps the 15-line left header compact.
            vS1.ActiveSheet.SetRowHeight(0, 12)
            For Row_J = 1 To pROW - 4
                vS1.ActiveSheet.SetRowHeight(Row_J, 6)
            Next

            vS1.TabStripInsertTab = False
            ' Loads SIGN.PNG from the startup folder into the shape named rectangle1, stretched to
            ' the shape, and sets its top position. Sheets without that shape are left alone.
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If

            ' Sheet indexes 0 to 2 map to the text sent to the procedure as the sheet selector.
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xREPORT_SHEET = "0"
                Case 1
                    xREPORT_SHEET = "1"
                Case 2
                    xREPORT_SHEET = "2"
            End Select
            ' The report type is chosen from the caption text; InStr returning 1 or more means the
            ' word is present. Index 1 is 부서별, 2 is 업체별, 3 is 벤더별 and 4 is 바이어별. COL_SET, xSORT
            ' and the title use the same mapping.
            If InStr(Me.Text, "부서별", CompareMethod.Binary) >= 1 Then
                OBJREPORT.SelectIndex = 1
            ElseIf InStr(Me.Text, "업체별", CompareMethod.Binary) >= 1 Then
                OBJREPORT.SelectIndex = 2
            ElseIf InStr(Me.Text, "벤더별", CompareMethod.Binary) >= 1 Then
                OBJREPORT.SelectIndex = 3
            ElseIf InStr(Me.Text, "바이어별", CompareMethod.Binary) >= 1 Then
                OBJREPORT.SelectIndex = 4
            End If
            OBJDELI_STAN.Visible = True
            OBJDELI_COMBO.Visible = True
            ' Index 2 means the whole delivery range. The combo is filled to match with
            ' SEARCH_DELI("ALL"), the same mapping OBJDELI_STAN_SelectIndexChange uses.
            OBJDELI_STAN.SelectIndex = 2
            Call GRPCOND_CTR_SET()
            Call SEARCH_DELI("ALL")
            Call COL_SET()
        End If

    End Sub
    Private Sub DATA_INIT()
        Dim J As Integer
        Dim k As Integer = 0


        Call JDATE_SET()
        Dim dI = vS1.ActiveSheet.ColumnCount - 1
        For J = 0 To dI
            ' Only the first label in row pROW - 2 containing "사종" is used, because k is positive
            ' right after it is incremented. For example, a match in column 4 gives NUMCOL 5.
            If InStr(getData(vS1, J, pROW - 2), "사종") > 0 Then
                k = k + 1
                NUMCOL = J + 1
                If k > 0 Then Exit For
            End If
        Next J

        ' Called with no arguments, so FLAG is 0 and the left header and the title are both
        ' rebuilt.
        Call HEADER_SETTING()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' The last toolbar flag is turned off only when both check-list options are selected.
        If objBSEL(0) = True And objBSEL(1) = True Then
            Call TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, False}, Nothing)
        Else
            Call TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}, Nothing)
        End If
        ' STNO and PONO are cleared before DATA_CHECK so a style removed from the filter does not
        ' leave a stale value in the query.
        STNO = ""
        PONO = ""
        If DATA_CHECK() = False Then Exit Sub

        ' Clears the value labels in row pROW - 2 from NUMCOL onward, which DATA_SEARCH01 rewrites
        ' from table 0. Labels before NUMCOL stay. Then every data row's contents are cleared, and
        ' RowCount is cut back so only the template row pROW remains.
        vS1.ActiveSheet.ClearRange(pROW - 2, NUMCOL, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW, NUMCOL, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.RowCount = pROW + 1
        ' Group numbering restarts at 1, and the 생산부서 running totals at 0.
        NUMBER = 1
        ReDim D_TOT(30), Y_TOT(30), M_TOT(30), N_TOT(30)
        ' The fill then starts exactly at pROW, and the first row receives group number 1.
        KNIT_LAST_I = 0

        Call DATA_SEARCH01()
        btncount = 1

    End Sub

    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As EventArgs) Handles objGCODE.btnTitleClick, objOGcode.btnTitleClick, objBUYER.btnTitleClick, objPERSON.btnTitleClick, objSTYLE.btnTitleClick
        Dim rtn As Boolean
        ' One handler serves five lookup buttons, picking the control by comparing sender with
        ' each control's title button. A successful company lookup drops the department, part and
        ' team lists and reloads departments for the new company.
        If sender.Equals(objGCODE.btnTitle) = True Then
            rtn = OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL")
            If rtn = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                Call KEY_COUNT_DEPT()
            End If
        End If

        If sender.Equals(objPERSON.btnTitle) = True Then
            rtn = OBJ_SANO(objPERSON, Keys.F1, "1", "")
        End If

        If sender.Equals(objSTYLE.btnTitle) = True Then
            rtn = OBJ_STYLE(objSTYLE, "")
        End If

        If sender.Equals(objOGcode.btnTitle) = True Then
            rtn = OBJ_GCODE(objOGcode, Keys.F1, "A", "")
        End If

        If sender.Equals(objBUYER.btnTitle) = True Then
            rtn = OBJ_BUYER(objBUYER, "")
        End If
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objOGcode.txtTextKeyDown, objBUYER.txtTextKeyDown, objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown
        Dim rtn As Boolean

        ' Same dispatch as the title-button handler, but run on key down in the text boxes. The
        ' check on objGCODE.Code below runs for any sender: an empty company code also clears the
        ' three organisation combos and the person filter.
        If sender.Equals(objGCODE.txtText) = True Then
            rtn = OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL")
            If rtn = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                Call KEY_COUNT_DEPT()
            End If
        End If
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If


        If sender.Equals(objPERSON.txtText) = True Then
            rtn = OBJ_SANO(objPERSON, Keys.F1, "1", "")
        End If

        If sender.Equals(objSTYLE.txtText) = True Then
            rtn = OBJ_STYLE(objSTYLE, "")
        End If

        If sender.Equals(objOGcode.txtText) = True Then
            rtn = OBJ_GCODE(objOGcode, Keys.F1, "A", "")
        End If

        If sender.Equals(objBUYER.txtText) = True Then
            rtn = OBJ_BUYER(objBUYER, "")
        End If
    End Sub

    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        vS_KeyDown(vS1, sender, e)
    End Sub


    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim Row_Num As Integer = e.Row
        Dim Col_Num As Integer = e.Column
        If sender.Equals(vS1) = True Then
            Dim intButton As Integer = e.Button
        End If

    End Sub

    Private Sub vS1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ActiveRowIndex As Integer = vS1.ActiveSheet.ActiveRow.Index
        Call TLS_SET(tlsMain, Nothing, {False, False, True, False, True}, Nothing)
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call TLS_SET(tlsMain, Nothing, {False, False, False, False, True}, Nothing)

    End Sub

    Private Sub GRPCOND_CTR_SET()
        Dim J As Integer

        ' Replaces the layout placeholder label "VENDOR" in row pROW - 2 with 업체 on sheet 0 or 팀
        ' on sheets 1 to 3. After the replacement the label no longer matches, so repeated calls
        ' change nothing until the layout is reopened.
        For J = 0 To vS1.ActiveSheet.ColumnCount - 1
            If getData(vS1, J, pROW - 2) = "VENDOR" Then
                Select Case vS1.ActiveSheetIndex
                    Case 0
                        Call setData(vS1, J, pROW - 2, "업체", "", False)
                    Case 1, 2, 3
                        Call setData(vS1, J, pROW - 2, "팀", "", False)
                End Select
            End If
        Next J
    End Sub

    Private Sub vS1_ActiveSheetChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        ' Each sheet has its own cells, so on a sheet change the left header is rewritten on the
        ' new sheet, and its first 14 rows are set to a 4-point font.
        Call LEFT_HEADER_SET()
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 13, 0).Font = New System.Drawing.Font("굴림", 4)
        Dim k As Integer = 0
        Dim J As Integer = 0
        Dim dI = vS1.ActiveSheet.ColumnCount - 1
        For J = 0 To dI
            ' On other sheets the value columns are located by the label "콤보", unlike the "사종"
            ' search in DATA_INIT. Only the first match counts.
            If InStr(getData(vS1, J, pROW - 2), "콤보") > 0 Then
                k = k + 1
                NUMCOL = J + 1
                If k > 0 Then Exit For
            End If
        Next J

        Select Case vS1.ActiveSheetIndex
            Case 0
                xREPORT_SHEET = "0"
            Case 1
                xREPORT_SHEET = "1"
            Case 2
                xREPORT_SHEET = "2"
        End Select

        Call GRPCOND_CTR_SET()
        ' FLAG 1 skips rebuilding the title and only restyles the title cell. With Title1 and
        ' xTITLE both empty, the length is 0, so the font stays at 11 points.
        Call HEADER_SETTING("", 1, H_FLAG)

        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
        End If


        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.png"))
        CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch

    End Sub


    Private Sub objREPORT_SelectedValueChange(sender As Object, e As EventArgs) Handles OBJREPORT.SelectIndexChange, Me.Load
        ' FLAG01 ends as "KNITTING" and mPRCCD becomes "편직", the process code sent to the
        ' procedure.
        FLAG01 = "ELSE"
        mPRCCD = "편직"
        FLAG01 = "KNITTING"

        Dim Row_J As Integer
        Dim xFileName = ""
        If Directory.Exists(Application.StartupPath & "\" & "REPORT_XML\") = True Then
            xFileName = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If xFileName = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            xFileName = xFileName & ".xml"

            ' Reopening the layout replaces every sheet, so a change of report type discards any
            ' rows already filled.
            OpenSpreadFile(xFileName)

            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                vS1.ActiveSheet.AddRows(0, 10)
                vS1.ActiveSheet.CopyRange(4, 0, 0, 0, 10, 1, True)
            End If

            vS1.ActiveSheet.SetRowHeight(0, 12)
            For Row_J = 1 To pROW - 4
                vS1.ActiveSheet.SetRowHeight(Row_J, 6)
            Next
            ' Column 0 rows 0 to 13 get a 4.5-point font here. The sheet-change and header
            ' routines use 4 points instead.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 13, 0).Font = New System.Drawing.Font("굴림", 4.5)

            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If

            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                ' The signature shape is placed 4 above SignBoxTopMargin. With the default 33 that
                ' is 29.
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin - 4
            End If


            Call GRPCOND_CTR_SET()
            ' COL_SET writes the column 1 label for the newly selected report type before NUMCOL
            ' is searched again.
            Call COL_SET()


            Dim k As Integer = 0
            Dim J As Integer = 0
            Dim dI = vS1.ActiveSheet.ColumnCount - 1
            For J = 0 To dI
                If InStr(getData(vS1, J, pROW - 2), "콤보") > 0 Then
                    k = k + 1
                    NUMCOL = J + 1
                    If k > 0 Then Exit For
                End If
            Next J
        End If
    End Sub

    Private Sub objRdEqual_CheckedChanged(sender As Object, e As EventArgs) Handles objRdEqual.CheckedChanged
        ' The two radio buttons exclude each other in code. Both may still be unchecked, in which
        ' case DATA_SEARCH01 sends an empty amount flag.
        If objRdEqual.Checked = True Then objRdExcept.Checked = False
    End Sub
    Private Sub objRdExcept_CheckedChanged(sender As Object, e As EventArgs) Handles objRdExcept.CheckedChanged
        If objRdExcept.Checked = True Then objRdEqual.Checked = False
    End Sub

    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim Dr01 As DataRow = Nothing
            Dim RowIDX As Integer = 0
            Dim RowCount As Integer = 0
            Dim ColIDX As Integer = 0
            Dim Pr_ROW As Integer = pROW
            Dim pagechk As Integer = 0
            Dim xBSEL1 As String = "0"
            Dim xBSEL2 As String = "0"
            Dim xBSEL3 As String = "0"
            Dim LastRowCnt As Integer = 0
            Dim ZORDNO As String = ""
            Dim ZSTG_NO As String = Nothing
            Dim xSELCOL As Integer = 0

            ' The grid stays disabled and the progress panel visible until the fill finishes or fails.
            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            ' "1" when the first objDSEL option is selected, else "0". It is sent to the procedure
            ' as is.
            Dim xDSEL As String = "0"
            If objDSEL(0) = True Then
                xDSEL = "1"
            Else
                xDSEL = "0"
            End If

            Dim xSGBN As String = ""
            Dim xTMJCGB As String = ""
            ' The sheet index is sent in reverse, as 6 minus the index: sheet 0 gives "6" and
            ' sheet 2 gives "4". For indexes above 5, xSEL keeps the previous search's value.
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

            Dim xDTL As String = ""
            Dim DTL_2 As String = ""
            ' The first objDTL option sends an empty detail flag; otherwise the flag is "1".
            If objDTL(0) = True Then
                xDTL = ""
            Else
                xDTL = "1"
            End If

            Dim xSTYLECODE As String = ""
            Dim xPONO As String = ""
            Dim DateFrom As String = ""
            Dim DateTo As String = ""

            Me.Cursor = Cursors.WaitCursor
            ' With the weekly option, the combo value must hold "from~to"; for example "A~B" gives
            ' DateFrom "A" and DateTo "B". A value without "~" makes mList(1) fail, and the Catch
            ' reports it. Other options send a fixed wide range.
            If OBJDELI_STAN.SelectIndex = 1 Then
                Dim mList As String() = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
                DateFrom = mList(0)
                DateTo = mList(1)
            Else
                DateFrom = "2001-01-01"
                DateTo = "2100-12-31"
            End If
            Dim ORDNO_STR As String = ""
            Dim ORDNO_END As String = ""
            Dim ZGCODE_STR As String = ""
            Dim ZGCODE_END As String = ""
            Dim ITSEQ_STR As String = ""
            Dim ITSEQ_END As String = ""
            Dim CONSEQ_STR As String = ""
            Dim CONSEQ_END As String = ""
            ' These defaults are overwritten below before the call, so the procedure receives "1"
            ' for the ORDNO pair and "0" for the other three pairs.
            ORDNO_STR = "0"
            ORDNO_END = "0"
            ZGCODE_STR = "0"
            ZGCODE_END = "0"
            ITSEQ_STR = "0"
            ITSEQ_END = "0"
            CONSEQ_STR = "0"
            CONSEQ_END = "0"

            Dim xICONT As String = ""
            Dim xEQAMTGB As String = ""
            ' "1" for the equal option, "2" for the except option, and empty when neither radio is
            ' checked.
            If objRdEqual.Checked = True Then
                xEQAMTGB = "1"
            ElseIf objRdExcept.Checked = True Then
                xEQAMTGB = "2"
            Else
                xEQAMTGB = ""
            End If


            If objBSEL(0) = True Then
                xBSEL1 = "1"
            Else
                xBSEL1 = "0"
            End If
            If objBSEL(1) = True Then
                xBSEL2 = "1"
            Else
                xBSEL2 = "0"
            End If

            ORDNO_STR = "1"
            ORDNO_END = "1"
            ZGCODE_STR = "0"
            ZGCODE_END = "0"
            ITSEQ_STR = "0"
            ITSEQ_END = "0"
            CONSEQ_STR = "0"
            CONSEQ_END = "0"

            Dim xSORT As String = ""
            ' Report type index to sort key: 4 is BUYER, 1 is DEPT, 3 is VENDER and 2 is DEPT1.
            ' Any other index sends an empty key.
            If OBJREPORT.SelectIndex = 4 Then
                xSORT = "BUYER"
            ElseIf OBJREPORT.SelectIndex = 1 Then
                xSORT = "DEPT"
            ElseIf OBJREPORT.SelectIndex = 3 Then
                xSORT = "VENDER"
            ElseIf OBJREPORT.SelectIndex = 2 Then

                xSORT = "DEPT1"
            End If

            Dim xOCCUR As String = ""

            ' The template row's cells get the TextCellType1 cell type. Rows cloned from it later
            ' inherit that type through CopyRange.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            ' The array is passed by position, so its order must match the procedure's parameters.
            ' The result DS01 is read as two tables: table 0 gives the value-column labels, and
            ' table 1 gives the data rows, which include a SEL column.
            DS01 = PrcDS("USP_RPT_STOCK_VER15", cn,
             {OBJWCHK.SelectIndex, xBSEL1, xBSEL2, xBSEL3, objJBGU.SelectIndex, xSGBN, xTMJCGB,
              objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, objTEAM.cboText.SelectedValue, STNO, PONO, M_G_CONV.DATE2STR(objDATE.SDATE), M_G_CONV.DATE2STR(objDATE.SDATE),
              xR_SEL, xSEL, xRGCD_CODE, objBUYER.Code, xDSEL, xDTL, DTL_2, xICONT,
              "2", mPRCCD, GJCODE, PRCCD2, ORDNO_STR, ORDNO_END, ZGCODE_STR, ZGCODE_END, ITSEQ_STR, ITSEQ_END, CONSEQ_STR, CONSEQ_END,
              "2PART", xSORT, xREPORT_SHEET, "STOCK", xEQAMTGB, "", objOGcode.Code, ZORDNO, "HORIZON", DateFrom, DateTo, OBJDELI_STAN.SelectIndex,
              objPERSON.Data, objPsel.SelectIndex, objOCCUR2.SelectIndex, xOCCUR})
            Me.Cursor = Cursors.Arrow

            ' With no data rows, the sheet is still marked in H_FLAG, the header is rewritten and
            ' the grid is re-enabled. False is returned with only the cleared template row left.
            If DS01.Tables(1).Rows.Count = 0 Then
                H_FLAG(vS1.ActiveSheetIndex) = 1
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                Call SPR_END(vS1)
                Call HEADER_SETTING()
                vS1.ResumeLayout(True)
                vS1.Enabled = True
                vS1.Visible = True
                Call SPR_END(vS1)

                Return False
            End If
            H_FLAG(vS1.ActiveSheetIndex) = 1
            Dsu01 = DS01.Tables(1).Rows.Count + 1
            vS1.Enabled = True
            ' The grid is hidden and layout suspended while thousands of cells are written, then
            ' resumed after the fill.
            vS1.Visible = False
            vS1.SuspendLayout()
            If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)

            ProgressBar1.Maximum = DS01.Tables(1).Rows.Count + 1

            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Always)


            ' Rows 10 to 12 and columns 0 to 7 get merge policies. Column 0 always merges equal
            ' neighbours. Restricted columns merge only where the cells to their left are merged
            ' too, so group numbers in column 0 bound the merging of columns 1 to 7.
            vS1.Sheets(vS1.ActiveSheetIndex).SetRowMerge(10, MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetRowMerge(11, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetRowMerge(12, MergePolicy.Restricted)

            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Restricted)

            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1

            pagechk = 0
            RowIDX = 0
            ' Position of SEL in table 1. Sheet column c of a data row is read from table column
            ' xSELCOL + c.
            xSELCOL = DS01.Tables(1).Columns.IndexOf("SEL")

            ' The first target row is cleared and given a white background before the loop writes
            ' into it.
            LastRowCnt = pROW + KNIT_LAST_I
            vS1.ActiveSheet.ClearRange(LastRowCnt, 0, 1, vS1.ActiveSheet.ColumnCount, True)

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt, 0, LastRowCnt, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            For Each Dr01 In DS01.Tables(0).Rows

                If ProgressBar1.Maximum > LastRowCnt Then ProgressBar1.Value = LastRowCnt + 1 : Call PRG_VALUE(prg, LastRowCnt + 1)

                ' Value labels go into row pROW - 2 with a stride of two. For example, with NUMCOL
                ' 5, table columns 0, 1, 2 and 3 land in sheet columns 5, 7, 9 and 11. Every table
                ' 0 row writes the same cells, so the last row's labels remain.
                For ColIDX = 0 To DS01.Tables(0).Columns.Count - 1
                    If DS01.Tables(0).Columns.Count > ColIDX And ColIDX = 0 Then
                        Call setData(vS1, NUMCOL, pROW - 2, Dr01(ColIDX), "", False)
                    ElseIf DS01.Tables(0).Columns.Count > ColIDX And ColIDX = 1 Then
                        Call setData(vS1, NUMCOL + ColIDX + 1, pROW - 2, Dr01(ColIDX), "", False)
                    ElseIf (DS01.Tables(1).Columns.Count > ColIDX) And ColIDX >= 2 Then
                        Call setData(vS1, NUMCOL + ColIDX * 2, pROW - 2, Dr01(ColIDX), "", False)
                    End If
                Next
                ColIDX = 0
                RowCount += 1
            Next Dr01

            Dim J As Integer = 0
            ' The first "합 계" cell in row pROW - 3, at or after NUMCOL - 1, is spanned two rows by
            ' two columns.
            For J = NUMCOL - 1 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                If InStr(getData(vS1, J, pROW - 3), "합 계") >= 1 Then
                    vS1.ActiveSheet.AddSpanCell(pROW - 3, J, 2, 2)
                    Exit For
                End If
            Next J

            LastRowCnt = 0
            ColIDX = 0

            LastRowCnt = pROW
            For Each dr As DataRow In DS01.Tables(1).Rows
                ' Only the first target row gets its number here; later rows are numbered when
                ' they are inserted.
                If LastRowCnt = pROW + KNIT_LAST_I Then setData(vS1, 0, (LastRowCnt), NUMBER, "", False)
                ' The group number rises when the key column changes on a SEL "1" row, never on
                ' the first row. The key is at xSELCOL + 2 for GONGJUNG and xSELCOL + 1 otherwise.
                ' For example, keys A, A, B on SEL "1" rows give numbers 1, 1, 2.
                If xREPORT_GUBUN = "GONGJUNG" Then
                    If (LastRowCnt > pROW And ZSTG_NO <> Trim(dr(xSELCOL + 2))) And dr.Item("SEL") = "1" Then
                        NUMBER += 1
                    End If
                Else
                    If (LastRowCnt > pROW And ZSTG_NO <> Trim(dr(xSELCOL + 1))) And dr.Item("SEL") = "1" Then
                        NUMBER += 1
                    End If
                End If
                ' Each later result row is inserted at the cursor. It gets the template row's
                ' formatting and data, then its data is cleared so only the style and the group
                ' number remain.
                If LastRowCnt > pROW + KNIT_LAST_I Then
                    vS1.ActiveSheet.AddRows(LastRowCnt, 1)
                    vS1.ActiveSheet.SetRowHeight(LastRowCnt, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, LastRowCnt, 0, 1, vS1.ActiveSheet.ColumnCount, False)

                    vS1.ActiveSheet.ClearRange(LastRowCnt, 0, 1, vS1.ActiveSheet.ColumnCount, True)

                    setData(vS1, 0, (LastRowCnt), NUMBER, "", False)
                End If

                Dim xRET As Integer = 0
                Dim xSEQ As Integer = 0
                ' Runs once for each table column after SEL. For example, with 10 columns and SEL
                ' at index 2, ColIDX runs 1 to 7 and reads table columns 3 to 9.
                For ColIDX = 1 To DS01.Tables(1).Columns.Count - xSELCOL - 1
                    ' Under a "생산부서" caption, numeric D, M, Y or N cells (with "^" removed) add
                    ' into that column's running total. The cell shows the total so far, not the
                    ' row's own value. For example, D rows holding 5 then 3 show 5 then 8.
                    If (dr("SEL") = "D" And IsNumeric(Replace(dr(xSELCOL + ColIDX), "^", "")) = True And InStr(Me.Text, "생산부서") >= 1) Then
                        D_TOT(ColIDX) = D_TOT(ColIDX) + Replace(dr(xSELCOL + ColIDX), "^", "")
                        Call setData(vS1, ColIDX, LastRowCnt, D_TOT(ColIDX), "", False)
                    ElseIf (dr("SEL") = "M" And IsNumeric(Replace(dr(xSELCOL + ColIDX), "^", "")) = True And InStr(Me.Text, "생산부서") >= 1) Then
                        M_TOT(ColIDX) = M_TOT(ColIDX) + Replace(dr(xSELCOL + ColIDX), "^", "")
                        Call setData(vS1, ColIDX, LastRowCnt, M_TOT(ColIDX), "", False)
                    ElseIf (dr("SEL") = "Y" And IsNumeric(Replace(dr(xSELCOL + ColIDX), "^", "")) = True And InStr(Me.Text, "생산부서") >= 1) Then
                        Y_TOT(ColIDX) = Y_TOT(ColIDX) + Replace(dr(xSELCOL + ColIDX), "^", "")
                        Call setData(vS1, ColIDX, LastRowCnt, Y_TOT(ColIDX), "", False)
                    ElseIf (dr("SEL") = "N" And IsNumeric(Replace(dr(xSELCOL + ColIDX), "^", "")) = True And InStr(Me.Text, "생산부서") >= 1) Then
                        N_TOT(ColIDX) = N_TOT(ColIDX) + Replace(dr(xSELCOL + ColIDX), "^", "")
                        Call setData(vS1, ColIDX, LastRowCnt, N_TOT(ColIDX), "", False)
                    ElseIf xREPORT_GUBUN = "AMT" And ColIDX >= NUMCOL And InStr(Me.Text, "처리") <= 0 Then
                        If (ColIDX - NUMCOL) Mod 2 = 0 Then
                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSELCOL + ColIDX - xRET), "", False)
                            xRET = xRET + 1
                        End If
                    ElseIf xREPORT_GUBUN = "QTYAMT" And InStr(Me.Text, "처리") > 0 Then

                        ' Each result row becomes three sheet rows: two extra rows are inserted,
                        ' styled from the template row and numbered. Fixed columns repeat the same
                        ' value on all three.
                        If ColIDX = 1 Then
                            vS1.ActiveSheet.AddRows(LastRowCnt + 1, 2)
                            vS1.ActiveSheet.SetRowHeight(LastRowCnt + 1, rHEIGHT)
                            vS1.ActiveSheet.SetRowHeight(LastRowCnt + 2, rHEIGHT)

                            vS1.ActiveSheet.CopyRange(pROW, 0, LastRowCnt + 1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                            vS1.ActiveSheet.CopyRange(pROW, 0, LastRowCnt + 2, 0, 1, vS1.ActiveSheet.ColumnCount, False)

                            vS1.ActiveSheet.ClearRange(LastRowCnt + 1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                            vS1.ActiveSheet.ClearRange(LastRowCnt + 2, 0, 1, vS1.ActiveSheet.ColumnCount, True)

                            setData(vS1, 0, LastRowCnt + 1, NUMBER, "", False)
                            setData(vS1, 0, LastRowCnt + 2, NUMBER, "", False)

                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSELCOL + ColIDX), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, dr(xSELCOL + ColIDX), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 2, dr(xSELCOL + ColIDX), "", False)

                        ElseIf ColIDX = NUMCOL - 2 Then
                            Call setData(vS1, ColIDX, LastRowCnt, "수량", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, "수량", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 2, "금액", "", False)

                        ElseIf ColIDX = NUMCOL - 1 Then
                            Call setData(vS1, ColIDX, LastRowCnt, "YD", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, "KG", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 2, "USD", "", False)

                        ElseIf ColIDX >= NUMCOL Then
                            ' Value columns read three table columns each, one per row. With
                            ' NUMCOL 5 and xSELCOL 2, xSEQ is 7: column 5 reads table columns 5, 6
                            ' and 7, and column 6 reads 8, 9 and 10.
                            If ColIDX = NUMCOL Then xSEQ = xSELCOL + ColIDX
                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSEQ + (3 * (ColIDX - NUMCOL)) - 2), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, dr(xSEQ + (3 * (ColIDX - NUMCOL)) - 2 + 1), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 2, dr(xSEQ + (3 * (ColIDX - NUMCOL)) - 2 + 2), "", False)
                        ElseIf Trim(dr(xSELCOL + ColIDX)) = "" Then
                            Call setData(vS1, ColIDX, LastRowCnt, "   ", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, "   ", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 2, "   ", "", False)
                        Else
                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSELCOL + ColIDX), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, dr(xSELCOL + ColIDX), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 2, dr(xSELCOL + ColIDX), "", False)
                        End If
                    ElseIf xREPORT_GUBUN = "AMT" And InStr(Me.Text, "처리") > 0 Then
                        ' The loop reaches NUMCOL - 2 before NUMCOL, so xRET is already 2 when
                        ' values start. Sheet column c then reads table column xSELCOL + c - 2;
                        ' with NUMCOL 5, column 5 reads xSELCOL + 3.
                        If ColIDX = NUMCOL - 2 Then
                            Call setData(vS1, NUMCOL - 2, LastRowCnt, "금액", "", False)
                            xRET = 2
                        ElseIf ColIDX = NUMCOL - 1 Then
                            Call setData(vS1, NUMCOL - 1, LastRowCnt, "USD", "", False)
                        ElseIf ColIDX >= NUMCOL Then
                            Call setData(vS1, ColIDX, (LastRowCnt), dr(xSELCOL + ColIDX - xRET), "", False)
                        Else
                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSELCOL + ColIDX), "", False)
                        End If
                    ElseIf InStr(Me.Text, "처리") > 0 Then
                        ' Two sheet rows per result row, labelled YD and KG. With NUMCOL 5 and
                        ' xSELCOL 2, column 5 reads table columns 5 and 6, and column 6 reads 7
                        ' and 8.
                        If ColIDX = 1 Then
                            vS1.ActiveSheet.AddRows(LastRowCnt + 1, 1)
                            vS1.ActiveSheet.SetRowHeight(LastRowCnt + 1, rHEIGHT)
                            vS1.ActiveSheet.CopyRange(pROW, 0, LastRowCnt + 1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                            vS1.ActiveSheet.ClearRange(LastRowCnt + 1, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                            setData(vS1, 0, LastRowCnt + 1, NUMBER, "", False)
                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSELCOL + ColIDX), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, dr(xSELCOL + ColIDX), "", False)

                        ElseIf ColIDX = NUMCOL - 2 Then
                            Call setData(vS1, ColIDX, LastRowCnt, "수량", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, "수량", "", False)
                        ElseIf ColIDX = NUMCOL - 1 Then
                            Call setData(vS1, ColIDX, LastRowCnt, "YD", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, "KG", "", False)
                        ElseIf ColIDX >= NUMCOL Then
                            If ColIDX = NUMCOL Then xSEQ = xSELCOL + ColIDX
                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSEQ + (2 * (ColIDX - NUMCOL)) - 2), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, dr(xSEQ + (2 * (ColIDX - NUMCOL)) - 2 + 1), "", False)
                        ElseIf Trim(dr(xSELCOL + ColIDX)) = "" Then
                            Call setData(vS1, ColIDX, LastRowCnt, "   ", "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, "   ", "", False)
                        Else
                            Call setData(vS1, ColIDX, LastRowCnt, dr(xSELCOL + ColIDX), "", False)
                            Call setData(vS1, ColIDX, LastRowCnt + 1, dr(xSELCOL + ColIDX), "", False)
                        End If
                    ElseIf (Trim(dr(ColIDX + xSELCOL)) = "" Or Trim(dr(ColIDX + xSELCOL)) = "0" Or Trim(dr(ColIDX + xSELCOL)) = "0.00") And Trim(dr("SEL")) = "1" Then
                        Call setCell(vS1, 0, LastRowCnt, dr("sel"), "")
                    Else
                        Call setCell(vS1, 0, LastRowCnt, dr("sel"), "")
                        Call setData(vS1, ColIDX, (LastRowCnt), dr(xSELCOL + ColIDX), "", False)
                    End If
                    ' k covers the one, two or three sheet rows of this result. IsNumeric is
                    ' tested on the first row only. Under a label starting with "미" (this column
                    ' or the one before), or a FAIL report name outside the S/# column: negatives
                    ' turn red, positives turn blue with a "+" prefix, and zero is black.
                    ' Elsewhere negatives are red and the rest black.
                    For k As Integer = 0 To IIf(InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN <> "AMT", IIf(xREPORT_GUBUN = "QTYAMT", 2, 1), 0)
                        If IsNumeric(getData(vS1, ColIDX, LastRowCnt)) Then
                            If (Mid(getData(vS1, ColIDX, pROW - 2), 1, 1) = "미" Or Mid(getData(vS1, ColIDX - 1, pROW - 2), 1, 1) = "미") Or ((InStr(xREPORT_NAME2, "FAIL") And getData(vS1, ColIDX, pROW - 2) <> "S/#") = True) Then
                                If vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).Value < 0 Then
                                    vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).ForeColor = Color.Red
                                ElseIf vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).Value > 0 Then
                                    vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).ForeColor = Color.Blue
                                    setData(vS1, ColIDX, LastRowCnt + k, "+" & getData(vS1, ColIDX, LastRowCnt + k).ToString, "", False)
                                Else
                                    vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).ForeColor = Color.Black
                                    setData(vS1, ColIDX, LastRowCnt + k, getData(vS1, ColIDX, LastRowCnt + k), "", False)
                                End If
                            Else
                                If vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).Value < 0 Then
                                    vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).ForeColor = Color.Red
                                Else
                                    vS1.ActiveSheet.Cells(LastRowCnt + k, ColIDX).ForeColor = Color.Black
                                End If
                            End If
                        Else
                            vS1.ActiveSheet.Cells(LastRowCnt, ColIDX).ForeColor = Color.Black
                            ' Empty non-numeric cells receive a single space, so they are no
                            ' longer empty text.
                            If getData(vS1, ColIDX, LastRowCnt) = "" Then
                                setData(vS1, ColIDX, LastRowCnt, " ", "", False)
                            End If
                        End If
                    Next k

                    ' Fixed columns left of NUMCOL are centered when their label is a category
                    ' label, or when they sit next to a 수량, 금액 or 수량.금액 label. The extra rows of
                    ' the 처리 layouts are centered with them.
                    If ColIDX < NUMCOL And (InStr(Trim(getData(vS1, ColIDX, pROW - 2)), "분류") > 0 Or Trim(getData(vS1, ColIDX, pROW - 2) = "공정") Or Trim(getData(vS1, ColIDX, pROW - 2) = "팀") Or Trim(getData(vS1, ColIDX, pROW - 2) = "구분") Or Trim(getData(vS1, ColIDX, pROW - 2) = "업체") Or Trim(getData(vS1, ColIDX, pROW - 2) = "BUYER") Or Trim(getData(vS1, ColIDX, pROW - 2) = "부서") Or Trim(getData(vS1, ColIDX, pROW - 2) = "수량") Or Trim(getData(vS1, ColIDX - 1, pROW - 2) = "수량") Or Trim(getData(vS1, ColIDX, pROW - 2) = "금액") Or Trim(getData(vS1, ColIDX - 1, pROW - 2) = "금액") Or Trim(getData(vS1, ColIDX, pROW - 2) = "수량.금액") Or Trim(getData(vS1, ColIDX - 1, pROW - 2) = "수량.금액")) Then

                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt, ColIDX, LastRowCnt, ColIDX).HorizontalAlignment = CellHorizontalAlignment.Center
                        If InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN = "QTYAMT" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + 1, ColIDX, LastRowCnt + 1, ColIDX).HorizontalAlignment = CellHorizontalAlignment.Center
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + 2, ColIDX, LastRowCnt + 2, ColIDX).HorizontalAlignment = CellHorizontalAlignment.Center
                        ElseIf InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN = "QTY" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + 1, ColIDX, LastRowCnt + 1, ColIDX).HorizontalAlignment = CellHorizontalAlignment.Center
                        End If
                    End If
                Next

                ' Total rows are styled per sheet row of the result. On sheet "0" outside
                ' GONGJUNG: SEL 2 colours from column 5 and shows 계; SEL 3 colours from column 2
                ' and shows 소 계 in column 4; SEL 4 and 8 colour the whole row and show 합 계 or
                ' 전체합계.
                For k As Integer = 0 To IIf(InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN <> "AMT", IIf(xREPORT_GUBUN = "QTYAMT", 2, 1), 0)
                    If xREPORT_SHEET = "0" Then ' 부서/업체 별
                        If xREPORT_GUBUN <> "GONGJUNG" Then
                            If dr("SEL") = "2" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 5, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 5, LastRowCnt + k, 5).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 5, LastRowCnt + k, WORDCONV_LAN("계"), "", False)
                            ElseIf dr("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 2, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 2, LastRowCnt + k, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                                ' The blanks have different lengths for each total type, so
                                ' neighbouring total rows do not hold equal text, and the merge
                                ' policies set above do not join them.
                                setData(vS1, 2, LastRowCnt + k, "       ", "", False)
                                setData(vS1, 3, LastRowCnt + k, WORDCONV_LAN("       "), "", False)
                                setData(vS1, 4, LastRowCnt + k, WORDCONV_LAN("소 계"), "", False)

                            ElseIf dr("sel") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 0, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 1, LastRowCnt + k, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                                setData(vS1, 0, LastRowCnt + k, "   ", "", False)
                                setData(vS1, 1, LastRowCnt + k, "  ", "", False)
                                setData(vS1, 2, LastRowCnt + k, "  ", "", False)
                                setData(vS1, 3, LastRowCnt + k, "  ", "", False)

                                setData(vS1, 4, LastRowCnt + k, WORDCONV_LAN("합 계"), "", False)
                            ElseIf dr("sel") = "8" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 0, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 1, LastRowCnt + k, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                                setData(vS1, 0, LastRowCnt + k, "      ", "", False)
                                setData(vS1, 1, LastRowCnt + k, "   ", "", False)
                                setData(vS1, 2, LastRowCnt + k, "   ", "", False)
                                setData(vS1, 3, LastRowCnt + k, "   ", "", False)
                                setData(vS1, 4, LastRowCnt + k, WORDCONV_LAN("전체합계"), "", False)


                            End If
                        Else
                            ' The GONGJUNG layout puts the subtotal label in column 3 and the
                            ' grand totals in column 2.
                            If dr("SEL") = "3" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 3, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 3, LastRowCnt + k, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                                setData(vS1, 3, LastRowCnt + k, WORDCONV_LAN("소 계"), "", False)


                            ElseIf dr("sel") = "4" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 0, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 1, LastRowCnt + k, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                                setData(vS1, 0, LastRowCnt + k, "   ", "", False)
                                setData(vS1, 1, LastRowCnt + k, "  ", "", False)
                                setData(vS1, 2, LastRowCnt + k, WORDCONV_LAN("합 계"), "", False)
                                setData(vS1, 3, LastRowCnt + k, "  ", "", False)

                            ElseIf dr("sel") = "8" Then
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 0, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 1, LastRowCnt + k, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                                setData(vS1, 0, LastRowCnt + k, "      ", "", False)
                                setData(vS1, 1, LastRowCnt + k, "   ", "", False)
                                setData(vS1, 2, LastRowCnt + k, WORDCONV_LAN("전체합계"), "", False)
                                setData(vS1, 3, LastRowCnt + k, "   ", "", False)

                            End If
                        End If
                    ElseIf xREPORT_SHEET = "1" Then
                        ' Sheet "1" labels subtotals in column 2 and totals in column 1. Sheet "2"
                        ' gets no total styling.
                        If dr("SEL") = "3" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 2, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 2, LastRowCnt + k, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 2, LastRowCnt + k, WORDCONV_LAN("계"), "", False)
                        ElseIf dr("sel") = "4" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 0, LastRowCnt + k, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(LastRowCnt + k, 1, LastRowCnt + k, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                            setData(vS1, 0, LastRowCnt + k, "    ", "", False)
                            setData(vS1, 1, LastRowCnt + k, WORDCONV_LAN("합 계"), "", False)
                            setData(vS1, 2, LastRowCnt + k, "   ", "", False)
                            setData(vS1, 3, LastRowCnt + k, "   ", "", False)
                        End If

                    End If
                Next
                ' The key is remembered for the next row's group-number comparison.
                If xREPORT_GUBUN = "GONGJUNG" Then
                    ZSTG_NO = Trim(dr(xSELCOL + 2))
                Else
                    ZSTG_NO = Trim(dr(xSELCOL + 1))
                End If
                ' The cursor moves past the rows the 처리 layouts added below this row, to the last
                ' sheet row of this result.
                LastRowCnt = LastRowCnt + IIf(InStr(Me.Text, "처리") > 0 And xREPORT_GUBUN <> "AMT", IIf(xREPORT_GUBUN = "QTYAMT", 2, 1), 0)
                ' Every 50 sheet rows from pROW, and at the last result row, the block from Pr_ROW
                ' to here is closed. Even-numbered blocks get a
                ' trailing space on column 0. Column 0 merges equal neighbours, so the alternating
                ' space keeps a group number from merging across a block edge. Example with pROW
                ' 18: the first block closes at row 67, since 67 - 18 + 1 = 50.
                If LastRowCnt > pROW And ((LastRowCnt - pROW + 1) Mod 50 = 0 Or dr Is DS01.Tables(1).Rows(DS01.Tables(1).Rows.Count - 1)) = True Then
                    Dim xSpace As String = ""
                    Dim k As Integer
                    If (pagechk Mod 2 = 0) Then
                        xSpace = " "
                        For k = Pr_ROW To LastRowCnt
                            setData(vS1, 0, k, getData(vS1, 0, k) & xSpace, "", False)
                        Next
                    Else
                        For k = Pr_ROW To LastRowCnt
                            setData(vS1, 0, k, getData(vS1, 0, k), "", False)
                        Next
                    End If
                    ' The next 50-row block begins on the row after this one.
                    Pr_ROW = LastRowCnt + 1
                    pagechk = pagechk + 1
                End If

                LastRowCnt = LastRowCnt + 1
            Next dr

            J = 0
            ' Header labels equal to one of the seven process names get "부" appended. Once
            ' suffixed they no longer match, so repeated searches do not add a second "부".
            For J = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                If (getData(vS1, J, pROW - 2) = "원사" Or getData(vS1, J, pROW - 2) = "편직" Or getData(vS1, J, pROW - 2) = "염색" Or getData(vS1, J, pROW - 2) = "나염" Or getData(vS1, J, pROW - 2) = "가공" Or getData(vS1, J, pROW - 2) = "검사" Or getData(vS1, J, pROW - 2) = "완성") Then
                    setData(vS1, J, pROW - 2, getData(vS1, J, pROW - 2) & "부", "", False)
                End If
            Next

            ' LastRowCnt is now one past the last filled row, so that blank row gets the data
            ' height too.
            For RowIDX = pROW To LastRowCnt
                vS1.ActiveSheet.SetRowHeight(RowIDX, rHEIGHT)
            Next
            Call HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            Call SPR_END(vS1)

            Return True
        Catch ex As Exception
            ' The cursor, progress panel and grid state are restored here as well, since the
            ' failure can happen before or during the fill.
            Me.Cursor = Cursors.Arrow
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            MsgLogBox(ex)
            Return False
        End Try
    End Function

    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", Optional ByVal FLAG As Integer = 0, Optional ByVal H_FLAG() As Integer = Nothing)
        Dim xICOLIDX As Integer = 0
        Dim xIROWIDX As Integer = 0
        Dim xColIDX As Integer = 0
        Dim xSearch As String
        Dim Title1 As String = ""
        Dim TitleCnt As Integer = 0


        Dim DATE_STR As String = ""
        Dim DATE_STR2 As String = ""
        Dim JGB_STR As String = ""
        Dim DATE_STR3 As String = ""
        Dim DATE_NSTR As String = ""
        Dim BUYER_NAME As String = ""


        ' The title cell is the first non-empty cell found scanning rows 8 to pROW - 4, each row
        ' from the second-to-last column leftward to column 1. The title text is written into that
        ' cell.
        For xRowIDX As Integer = 8 To pROW - 4

            For xColIDX = vS1.ActiveSheet.ColumnCount - 2 To 1 Step -1
                If Trim(getData(vS1, xColIDX, xRowIDX)) <> "" Then
                    xSearch = getData(vS1, xColIDX, xRowIDX)
                    xIROWIDX = xRowIDX
                    xICOLIDX = xColIDX
                    Exit For
                End If
            Next
            If Trim(getData(vS1, xColIDX, xRowIDX)) <> "" Then Exit For
        Next

        ' FLAG 0 rebuilds the left header and the title text. Other values only restyle the title
        ' cell.
        If FLAG = 0 Then
            Call LEFT_HEADER_SET()
            If xTITLE = "" Then xTITLE = STNO


            ' The converted option labels are joined with "."; with exactly one option the dots
            ' are removed. The raw constants are then appended after a ".". For example, with only
            ' objBSEL(0) checked, Title1 is the converted first label, then "." and cPSEL_DTAIL1.
            If Me.objBSEL(1) = True Then
                Title1 = Title1 & WORDCONV_LAN(cPSEL_DTAIL2) : TitleCnt = TitleCnt + 1
            End If

            If Me.objBSEL(0) = True Then
                Title1 = Title1 & "." & WORDCONV_LAN(cPSEL_DTAIL1) : TitleCnt = TitleCnt + 1
            End If

            If TitleCnt <> 1 Then
            Else
                Title1 = Replace(Title1, ".", "")
            End If
            Dim jubbuTitle As String = ""
            If Me.OBJREPORT.SelectIndex = 1 Then
                jubbuTitle = "부서별"
            ElseIf Me.OBJREPORT.SelectIndex = 2 Then
                jubbuTitle = "업체별"
            ElseIf Me.OBJREPORT.SelectIndex = 3 Then
                jubbuTitle = "벤더별"
            ElseIf Me.OBJREPORT.SelectIndex = 4 Then
                jubbuTitle = "바이어별"
            End If

            If Me.objBSEL(1) = True Then
                If Title1 = "" Then
                    Title1 = Title1 & cPSEL_DTAIL2
                Else
                    Title1 = Title1 & "." & cPSEL_DTAIL2
                End If
            End If

            If Me.objBSEL(0) = True Then
                If Title1 = "" Then
                    Title1 = Title1 & cPSEL_DTAIL1
                Else
                    Title1 = Title1 & "." & cPSEL_DTAIL1
                End If
            End If

            ' DATE_STR and DATE_STR2 start as option labels. A selected department or part
            ' replaces them with its name.
            If objJBGU.SelectIndex = 1 Then
                DATE_STR = cWSEL1
            ElseIf objJBGU.SelectIndex = 2 Then
                DATE_STR = cWSEL2
            Else
                DATE_STR = cWSEL3
            End If

            If OBJDELI_STAN.SelectIndex = 1 Then
                DATE_NSTR = "주"
            Else
                DATE_NSTR = "전체"
            End If

            If OBJWCHK.SelectIndex = 1 Then
                DATE_STR2 = cWCHK1
            ElseIf OBJWCHK.SelectIndex = 2 Then
                DATE_STR2 = cWCHK2
            Else
                DATE_STR2 = cWCHK3
            End If
            Dim gubunS1 As String
            gubunS1 = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")

            BUYER_NAME = objPERSON.Data


            ' An empty selected value, which is the "전체" row added by the KEY_COUNT loaders, keeps
            ' the option label. A real selection gives a space plus the trimmed name, or an empty
            ' string when the name is blank.
            If objDEPT.cboText.SelectedValue <> "" Then DATE_STR = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
            If objPART.cboText.SelectedValue <> "" Then DATE_STR2 = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
            If objTEAM.cboText.SelectedValue <> "" Then JGB_STR = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")

            ' The title is 편직부, then the company, organisation, person and style (" S#" with STNO)
            ' filters that are set, then the report type, " 전산재고", and 주 or 전체 followed by 체크.
            xTITLE = "편직부" & gubunS1 & DATE_STR & DATE_STR2 & JGB_STR & IIf(BUYER_NAME <> "", " " & BUYER_NAME, "") & IIf(objSTYLE.Data <> "", " S#" & STNO, "") & " " & jubbuTitle & " 전산재고" & " " & DATE_NSTR & "체크"


            Call setData(vS1, xICOLIDX, xIROWIDX, Title1 & " " & xTITLE, "", False)

        End If

        Dim WordLen As Integer = 0
        Dim MyR As Integer = 11
        Dim RedC As Integer = 0

        ' The bold underlined title font is 11 points, minus one for each full 7 characters beyond
        ' 40. For example, 61 characters give 21 \ 7 = 3, so 8 points.
        WordLen = Len(Title1 & xTITLE)
        If WordLen >= 40 Then
            WordLen = WordLen - 40
            RedC = WordLen \ 7
        End If

        Call CTR_ENABLE(pnlTop, True, True)
        LEFT_HEADER_SET()
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(xIROWIDX, xICOLIDX)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
            .Font = New System.Drawing.Font("굴림", MyR - RedC, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
        End With
    End Sub

    Private Sub LEFT_HEADER_SET()
        Dim Title2 As String
        Dim DATE_STR As String = ""
        Dim DATE_STR2 As String = ""
        Dim JGB_STR As String = ""
        Dim DATE_STR3 As String = ""
        Dim DATE_NSTR As String = ""
        Dim DTL_NAME As String = ""

        Title2 = cJSEL3
        Dim TitleCnt = 0

        If Me.objBSEL(1) = True Then
            Title2 = Title2 & WORDCONV_LAN(cPSEL_DTAIL2) : TitleCnt = TitleCnt + 1
        End If

        If Me.objBSEL(0) = True Then
            Title2 = Title2 & "." & WORDCONV_LAN(cPsel1) & "" : TitleCnt = TitleCnt + 1
        End If

        If TitleCnt <> 1 Then
        Else
            Title2 = Replace(Title2, ".", "")
        End If

        ' 구분③ shows the OBJWCHK label only while that control is enabled; otherwise it shows
        ' nothing.
        If OBJWCHK.Enabled = True Then
            If OBJWCHK.SelectIndex = 1 Then
                DATE_STR = cWCHK1
            ElseIf OBJWCHK.SelectIndex = 2 Then
                DATE_STR = cWCHK2
            Else
                DATE_STR = cWCHK3
            End If
        End If

        If objDTL(0) = True Then
            DTL_NAME = cDTL3
        Else
            DTL_NAME = cDTL1
        End If

        Dim xDSEL As String = "0"
        Dim xSEL1 As String = ""

        If objDSEL(0) = True Then
            xDSEL = "1"
        Else
            xDSEL = "0"
        End If

        If objPsel.SelectIndex = 1 Then
            xSEL1 = cPsel1
        ElseIf objPsel.SelectIndex = 2 Then
            xSEL1 = cPsel2
        Else
            xSEL1 = cPsel3
        End If

        Dim xJDGU1 As String = ""
        If objJBGU.SelectIndex = 1 Then
            xJDGU1 = cWSEL1
        ElseIf objJBGU.SelectIndex = 2 Then
            xJDGU1 = cWSEL2
        Else
            xJDGU1 = cWSEL3
        End If

        ' The delivery combo value is split on "~" even when the whole range is chosen; the split
        ' parts are only used for the dated text.
        Dim mList As String() = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")

        If OBJDELI_STAN.SelectIndex = 2 Then
            DATE_NSTR = "(전체)"
        Else
            ' For any index other than 2, the text is the two ends of the range in Korean date
            ' form, then the combo item's text from its sixth character onward in parentheses. For
            ' example, "ABCDEFG" gives "FG".
            DATE_NSTR = " 납기일:" & STR2DATE_KOR(mList(0), "") & "~" & STR2DATE_KOR(mList(1), "") & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"
        End If
        Dim OCCUR As String
        If objOCCUR2.SelectIndex = 1 Then
            OCCUR = cOCCUR1
        ElseIf objOCCUR2.SelectIndex = 2 Then
            OCCUR = cOCCUR2
        Else
            OCCUR = cOCCUR3
        End If
        ' The global tag is set back to the one captured at load, then printed in row 0 with the
        ' site name.
        cPRGTAG = PRGTAG
        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")", "", False)
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE, "") & WORDCONV_LAN(DATE_NSTR), "", False)
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(M_G_DB.SQLServer_Now_Word()), "", False)
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1, "", False)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : 해외", "", False)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4, "", False)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3, "", False)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(xSEL1), "", False)
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & WORDCONV_LAN(xJDGU1), "", False)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & DATE_STR, "", False)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2, "", False)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & OCCUR, "", False)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & DTL_NAME, "", False)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : 전체", "", False)

        ' Rows 5, 7, 11 and 14 of the left header are greyed.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = CellVerticalAlignment.Center
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        ' Rows 0 to 2 span three columns and rows 3 to 12 span two, leaving rows 13 and 14
        ' unspanned.
        vS1.ActiveSheet.Cells(0, 0, 0, 2).ColumnSpan = 3
        vS1.ActiveSheet.Cells(1, 0, 1, 2).ColumnSpan = 3
        vS1.ActiveSheet.Cells(2, 0, 2, 2).ColumnSpan = 3
        vS1.ActiveSheet.Cells(3, 0, 3, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(4, 0, 4, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(5, 0, 5, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(6, 0, 6, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(7, 0, 7, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(8, 0, 8, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(9, 0, 9, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(10, 0, 10, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(11, 0, 11, 2).ColumnSpan = 2
        vS1.ActiveSheet.Cells(12, 0, 12, 2).ColumnSpan = 2

    End Sub

    Private Function DATA_CHECK() As Boolean

        Dim STYLE_SPLIT() As String = {"", ""}
        Try
            ' A style entry must split on "^(" into style and PO parts: part 0 becomes STNO, and
            ' part 1 (after REPLACE_SYMBOL2) becomes PONO. If it does not split, the OBJ_STYLE2
            ' lookup is tried once. If that fails, a message appears and the search is blocked by
            ' returning False.
            If objSTYLE.Data <> "" Then
                STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")

                If STYLE_SPLIT.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                Else
                    If OBJ_STYLE2(objSTYLE, "") = True Then
                        STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                        PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If
                STNO = STYLE_SPLIT(0).ToString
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
        Dim ActiveRowIndex As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then

        ElseIf btn.Equals(tsbMain2) Then

        ElseIf btn.Equals(tsbMain3) Then

        ElseIf btn.Equals(tsbMain5) Then
            '프린트 셋업
            If objOCCUR2.SelectIndex <> 1 Then MsgBoxEx("발생 검색조건 [유]로만 출력 가능합니다.", 0, Nothing, Nothing, Nothing, "", "", "") : Exit Sub
            ' Printing is allowed only when objOCCUR2 is at index 1. The print settings are
            ' reloaded before the active sheet is sent, with a preview and the print dialog.
            Call form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If

    End Sub

    Private Sub SEARCH_DELI(ByVal SEL As String)
        ' CALC_DELI fills OBJDELI_COMBO for the given mode ("WEEK" or "ALL").
        Call CALC_DELI(SEL, OBJDELI_COMBO)
    End Sub

    Private Sub OBJDELI_STAN_SelectIndexChange(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OBJDELI_STAN.SelectIndexChange
        ' Index 1 loads weekly ranges and index 2 the whole range; other indexes leave the combo
        ' as it is. Column 2 of the label row is renamed to match.
        If OBJDELI_STAN.SelectIndex = 1 Then
            SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            SEARCH_DELI("ALL")
        End If
        If OBJDELI_STAN.SelectIndex = 1 Then
            setData(vS1, 2, pROW - 2, "주별순번", "", False)
        Else
            setData(vS1, 2, pROW - 2, "전체순번", "", False)
        End If

    End Sub

    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim XMLFORMAT As String
        XMLFORMAT = filename
        Try
            ' Opening the file replaces the grid's sheets. A failure only shows the message, so
            ' callers carry on with the previous sheets.
            vS1.Open(XMLFORMAT)
        Catch ex As Exception
            MsgBoxEx(ex.Message, 0, Nothing, Nothing, Nothing, "", "", "").ToString()
        End Try
    End Sub
    Private Sub form_print_setting_VS1()
        Try
            ' Print settings come from the report table row whose REPORT_NAME is xREPORT_NAME. If
            ' none is found, the method returns and the sheet keeps the PrintInfo it already had.
            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then Exit Sub

            Dim prset, prset1, prset2 As FarPoint.Win.Spread.SmartPrintRule
            Dim prtset As FarPoint.Win.Spread.SmartPrintRulesCollection = New FarPoint.Win.Spread.SmartPrintRulesCollection

            ' The smart print rules are a scale rule (from 1.0 down to 0.1 in steps of 0.01), a
            ' best-fit column rule and a landscape rule.
            prset = New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F)
            prset1 = New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None)
            prset2 = New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None)

            prtset.Add(prset)
            prtset.Add(prset1)
            prtset.Add(prset2)

            pi.SmartPrintRules = prtset

            With pi
                .ZoomFactor = 1
                .FirstPageNumber = 1
                .PrintType = FarPoint.Win.Spread.PrintType.All
                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.Auto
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
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.Hide
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows 0 to REPEATROWEND from the report settings repeat at the top of every page,
                ' so the header block prints on each page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.Normal
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File
                .Margin.Top = CInt(T_REPORT.D_REPORT.MARGIN_TOP)
                .Margin.Bottom = CInt(T_REPORT.D_REPORT.MARGIN_BOTTON)
                .RepeatRowEnd = CInt(T_REPORT.D_REPORT.REPEATROWEND)
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING
                ' The footer is right-aligned in a 7-point font and shows the page number and page
                ' count.
                .Footer = "/r /fz" & Chr(34) & _
                                     "7" & Chr(34) & _
                                     " Page No :  /p of /pc"
                ' This overrides the False set above, so the print dialog is shown.
                .ShowPrintDialog = True
            End With

            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    Private Sub COL_SET()
        ' Writes the grouping label for the report type into column 1 of the label row. For any
        ' other index, the previous label list is written again; it starts empty.
        If OBJREPORT.SelectIndex = 3 Then
            mCOL_TEXT = {"벤더"}    ' vendor
        ElseIf OBJREPORT.SelectIndex = 4 Then
            mCOL_TEXT = {"바이어"}   ' buyer
        ElseIf OBJREPORT.SelectIndex = 1 Then
            mCOL_TEXT = {"부서"} ' dept
        ElseIf OBJREPORT.SelectIndex = 2 Then
            mCOL_TEXT = {"업체"}   ' vendor
        End If

        For J As Integer = 0 To mCOL_TEXT.Length - 1
            setData(vS1, 1, pROW - 2, mCOL_TEXT(J), "", False)
        Next
    End Sub

#Region "####CBO####"
    Private Sub KEY_COUNT_DEPT()

        Try
            ' DS01 is reassigned here, replacing the last report result held in it. Lists only
            ' rows for the current company code.
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, {objGCODE.Code, "", "", "", "", ""})

            ' A "사업부 전체" row with an empty code is added, and the view is sorted by code
            ' ascending. The empty code sorts first, so selecting index 0 picks "all". With no
            ' rows returned, the combo stays unbound.
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim workRow As DataRow = DS01.Tables(0).NewRow
                workRow("DEPT_NAME") = "사업부 전체"
                workRow("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(workRow)
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE" & " ASC"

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
            ' Parts are loaded for the current company and department. The "부서 전체" row with an
            ' empty code sorts first and is selected.
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, {objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", ""})

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim workRow As DataRow = DS01.Tables(0).NewRow
                workRow("PART_NAME") = "부서 전체"
                workRow("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(workRow)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE" & " ASC"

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

            ' Teams are loaded for the company, department and part. The "팀 전체" row with an empty
            ' code sorts first and is selected.
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, {objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", ""})

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim workRow As DataRow = DS01.Tables(0).NewRow
                workRow("TEAM_NAME") = "팀 전체"
                workRow("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(workRow)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE" & " ASC"

                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged

        ' Index 0 is the "all" row, so the part and team lists below it are dropped. Any other
        ' department reloads the parts, and selecting the first part row then drops the teams
        ' through the handler below.
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_PART()
        End If
    End Sub

    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged

        ' Index 0 is the "부서 전체" row, so the team list is dropped. Any other part reloads teams
        ' for it.
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM()
        End If
    End Sub

#End Region
End Class
