' Fills a printable stock report on the vS1 spreadsheet from a layout template opened out of the
' REPORT_XML folder beside the executable. Load and the report-type selector open the template and
' write the column headings and left header. The search button runs DATA_CHECK, which sets STNO
' and PONO, and then DATA_SEARCH01, which calls a stored procedure and copies each result row
' below the fixed header at row pROW. The department, part and team combos reload in a chain from
' the company code. Printing applies a stored print-settings record and then prints the active
' sheet.
Imports System.Data
Imports System.Drawing

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Public Class P_RPT_REALSTOCK_NEW_COVER
    Inherits B_PFP1

    ''' <summary>
    ''' Result row count plus one; above 10000 it switches on the shared progress helper
    ''' M_L_CTRL.PRG_SET.
    ''' </summary>
    Dim Dsu01 As Integer
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' Print settings object filled by form_print_setting_VS1 and assigned to the active sheet
    ''' before printing; as a field it keeps its settings between prints.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Base name of the template opened from REPORT_XML (with .xml added), and also the REPORT_NAME
    ''' key used to look up print settings, so changing it affects both.
    ''' </summary>
    Dim xREPORT_NAME As String = "" '출력물 파일명

    Dim pCOL = 0 '엑셀 및 SPREAD COL 위치

    ''' <summary>
    ''' First data row. Rows 0 to pROW - 4 (0 to 14) carry the left header, row pROW - 2 (16) the
    ''' column headings and row pROW - 1 (17) the YD/KG units; row pROW itself is the formatted
    ''' template row that every later data row is copied from.
    ''' </summary>
    Dim pROW = 18 '엑셀 및 SPREAD ROW 위치
    Dim KNIT_LAST_I = 0
    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Height given to every data row; typed Object but used as a number by SetRowHeight.
    ''' </summary>
    Dim rHEIGHT As Object = 12

    Dim dsT As DataTable

    Dim xGNAME As String = ""
    Dim xGNAME2 As String = ""
    Dim xBUYER_NAME As String = ""
    Dim xR_SEL As String = "SB" '선택파라메타


    Dim FLAG01 As String = "ELSE"
    Dim xSEL As String = ""
    Dim xRGCD_CODE As String = ""
    Dim xREPORT_SEL As String
    Dim xREPORT_GUBUN As String
    Dim xREPORT_SHEET As String
    Dim xREPORT_NAME2 As String
    Dim mREPORT_TITLE As String
    Dim mPRCCD As String     '구매실적,편직,업무,염색
    Dim COLUMN_COLOR As Integer
    Dim GJCODE As String = "" '생산처코드
    Dim PRCCD2 As String '생산처반 REAL, 협력, ELSE
    Dim XLOC As String = ""
    Dim COL(-1) As Integer
    Dim btncount As Integer = 0

    Dim mCOL_TEXT(-1) As String
    Dim mCOL_TEXT2(-1) As String
    Dim mCOL_TEXT3(-1) As String
    Dim tCallProcedure As String = ""
    Dim title As String = ""
    Dim objBUSEO_FLAG As Boolean = False
    ''' <summary>
    ''' Marks, by sheet index, the sheets that have been searched (set to 1 after a search); with 16
    ''' slots, indexes 0 to 15 are valid.
    ''' </summary>
    Dim H_FLAG(15) As Integer
    Dim BEF_SHEET_INDEX As Integer = 0
    ''' <summary>
    ''' STNO and PONO are split from the style input by DATA_CHECK; FIND_PONO reads STNO and may
    ''' replace PONO, which is then passed to the stored procedure.
    ''' </summary>
    Dim STNO As String = ""
    Dim PONO As String = ""
    Dim HTITLE As String = ""
    ''' <summary>
    ''' Running group number written into column 0 of each data row; btnSearch_Click resets it to 1
    ''' before each search.
    ''' </summary>
    Dim NUMBER As Integer = 1
    Dim D_TOT(30) As Double
    Dim Y_TOT(30) As Double
    Dim M_TOT(30) As Double
    Dim N_TOT(30) As Double
    ''' <summary>
    ''' Top position applied to the rectangle1 shape after the signature image is loaded into it.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 28

    ''' <summary>
    ''' Fixes the template name, then FORM_INIT opens the template and picks the report type, and
    ''' DATA_INIT sets the dates and header. objREPORT_SelectedValueChange also handles Me.Load and
    ''' opens a template of its own.
    ''' </summary>
    Private Sub P_RPT_REALSTOCK_NEW_COVER_Load(sender As Object, e As EventArgs) Handles Me.Load
        xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_COVER"
        ' FORM_INIT later searches this caption for report-type words, so the caption text decides
        ' the initial report type.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        ' Kept so LEFT_HEADER_SET can copy it back into M_L_VAR.cPRGTAG, which row 0 of the left
        ' header prints.
        PRGTAG = M_L_VAR.cPRGTAG
        If xREPORT_NAME = "" Then MsgBox("레포트 오류") : Exit Sub
        FORM_INIT()
        DATA_INIT()
    End Sub

    ''' <summary>
    ''' Sets up the toolbar and condition panel and ticks all three objBSEL options. Only when the
    ''' REPORT_XML folder exists does it open the template and write its headings; without that
    ''' folder the grid is left as it was.
    ''' </summary>
    Private Sub FORM_INIT()
        M_L_CTRL.TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}) '1234 조회 인쇄 출력 종료
        grpCondHide(vS1)
        grpCond.Visible = False
        ' All three options start ticked. DATA_SEARCH01 turns each ticked box into an entry of the
        ' code list it sends, and HEADER_SETTING and LEFT_HEADER_SET build title text from the
        ' same flags.
        objBSEL(0) = True
        objBSEL(1) = True
        objBSEL(2) = True

        Dim filename As String = ""
        If IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\REPORT_XML\") = True Then
            filename = System.Windows.Forms.Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If filename = "" Then MsgBox("레포트가 없습니다.  확인 바랍니다.") : Exit Sub
            filename = filename & ".xml"
            OpenSpreadFile(filename)
            ' Row pROW loses only its data (last argument True), keeping its formatting as the
            ' template for data rows; everything below it is cleared, formatting included.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            ' A template shorter than pROW + 1 rows gets six rows inserted at the top, and the
            ' first column of rows 4 to 9 is copied into rows 0 to 5, so the header fits the fixed
            ' row positions.
            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                vS1.ActiveSheet.AddRows(0, 6)
                vS1.ActiveSheet.CopyRange(4, 0, 0, 0, 6, 1, True)
            End If
            Dim i As Integer = 0
            ' Row 0 is 12 high and rows 1 to 14 are 6 high, to fit the 15 left-header lines drawn
            ' in a size 4 font.
            vS1.ActiveSheet.SetRowHeight(0, 12)
            For i = 1 To pROW - 4
                vS1.ActiveSheet.SetRowHeight(i, 6)
            Next i
            vS1.TabStripInsertTab = False
            ' The signature image is loaded from SIGN.PNG in the startup folder only when the
            ' template contains a shape named rectangle1; Image.FromFile throws when that file is
            ' missing.
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then

                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Normal
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin

            End If
            ' Rows 0 to 13 of column 0 get a 4-point font so the header lines fit the 6-high rows.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 13, 0).Font = New Font("굴림", 4)
            ' Only sheet indexes 0 to 2 update xREPORT_SHEET; any other index keeps the previous
            ' value.
            Select Case vS1.ActiveSheetIndex
                Case 0
                    xREPORT_SHEET = "0"
                Case 1
                    xREPORT_SHEET = "1"
                Case 2
                    xREPORT_SHEET = "2"
            End Select
            ' Headings go into every second column from NUMCOL on row pROW - 2 (16). With NUMCOL 3
            ' the first heading lands in column 3 and the twelfth, the total, in 3 + 11 * 2 = 25;
            ' the units YD and KG fill columns 3 and 4 of row 17.
            mCOL_TEXT = {"원사창고", "", "", "", "", "", "", "", "", "", "", "합계"}
            mCOL_TEXT2 = {"YD", "KG"}
            NUMCOL = 3
            For i = 0 To mCOL_TEXT.Length - 1
                M_SPREAD.setData(vS1, NUMCOL + (i * 2), pROW - 2, mCOL_TEXT(i))
            Next i
            For i = 0 To mCOL_TEXT2.Length - 1
                M_SPREAD.setData(vS1, NUMCOL + i, pROW - 1, mCOL_TEXT2(i))
            Next i
            ' The report type comes from words in the caption, checked in order, and the first
            ' match wins; a caption with none of them leaves OBJREPORT unchanged.
            If InStr(Me.Text, "공정별") >= 1 Then
                OBJREPORT.SelectIndex = 1
            ElseIf InStr(Me.Text, "업체별") >= 1 Then
                OBJREPORT.SelectIndex = 2
            ElseIf InStr(Me.Text, "바이어별") >= 1 Then
                OBJREPORT.SelectIndex = 3
            ElseIf InStr(Me.Text, "부서별") >= 1 Then
                OBJREPORT.SelectIndex = 4
            ElseIf InStr(Me.Text, "벤더별") >= 1 Then
                OBJREPORT.SelectIndex = 5
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets both dates to the converted value of M_L_VAR.Pub.DAT after M_L_APP.JDATE_SET runs, then
    ''' builds the title and left header with the default arguments.
    ''' </summary>
    Private Sub DATA_INIT()

        M_L_APP.JDATE_SET()
        objDATE.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT)
        objDATE.EDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT)
        HEADER_SETTING()
    End Sub

    ''' <summary>
    ''' Validates the style input, resets the grid to the template row and runs the search; nothing
    ''' is cleared when DATA_CHECK fails.
    ''' </summary>
    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim bRETV As Boolean

        Dim bCHK As Boolean = False '업무 구분 체크        
        Dim str_data As String = ""
        Dim str_data2 As String = ""


        ' The two toolbar calls differ only in the last enabled flag, which is off when both of
        ' the first two options are ticked.
        If objBSEL(0) = True And objBSEL(1) = True Then
            M_L_CTRL.TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, False})
        Else
            M_L_CTRL.TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}) '1234 조회 인쇄 출력 종료
        End If
        ' DATA_CHECK must come first, because it fills STNO and PONO, which DATA_SEARCH01 and
        ' FIND_PONO read.
        bCHK = DATA_CHECK() '필수조건 체크

        If bCHK = True Then

            ' Removing everything below pROW leaves the template row as the only data row;
            ' DATA_SEARCH01 fills it first and then copies it for each further row.
            vS1.ActiveSheet.ClearRange(pROW, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.RowCount = pROW + 1
            NUMBER = 1
            KNIT_LAST_I = 0

            bRETV = DATA_SEARCH01()

        End If

        btncount = 1

    End Sub

    ''' <summary>
    ''' A successful company lookup empties the department, part and team combos and reloads
    ''' departments for the new code; the style and person buttons open their own lookups.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick, objSTYLE.btnTitleClick, objPERSON.btnTitleClick

        If sender.Equals(objGCODE.btnTitle) = True Then
            Dim bRETV = M_L_CODE.OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL")
            If bRETV = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If

        ElseIf sender.Equals(objSTYLE.btnTitle) = True Then
            M_L_CODE.OBJ_STYLE(objSTYLE)
        ElseIf sender.Equals(objPERSON.btnTitle) = True Then
            M_L_CODE.OBJ_SANO(objPERSON, Keys.F1, "1")

        End If
    End Sub


    ''' <summary>
    ''' Runs the same lookups from a key press. Afterwards an empty company code empties the three
    ''' combos and the person value, so no department, part, team or person filter from an earlier
    ''' company stays behind.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objSTYLE.txtTextKeyDown, objPERSON.txtTextKeyDown

        If sender.Equals(objGCODE.txtText) = True Then

            Dim bRETV = M_L_CODE.OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL")
            If bRETV = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If

        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If

        If sender.Equals(objSTYLE.txtText) = True Then
            M_L_CODE.OBJ_STYLE(objSTYLE)
        End If

    End Sub


    ''' <summary>
    ''' Key handling for the grid is delegated to the shared M_SPREAD helper.
    ''' </summary>
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        M_SPREAD.vS_KeyDown(vS1, sender, e)
    End Sub

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim iCol, Row As Integer
        Dim BTNCL As MouseButtons

        Row = e.Row
        iCol = e.Column
        If sender.Equals(vS1) = True Then
            BTNCL = e.Button
        End If
    End Sub

    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iR As Integer = vS1.ActiveSheet.ActiveRow.Index '포커스 인덱스

        M_L_CTRL.TLS_SET(tlsMain, Nothing, {False, False, True, False, True}) '2 = 수정 삭제 인쇄 취소
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        M_L_CTRL.TLS_SET(tlsMain, Nothing, {False, False, False, False, True})
    End Sub

    ''' <summary>
    ''' Another sheet of the template may lack the header rows, so the same six-row padding and row
    ''' heights as FORM_INIT are applied, this time copying formatting too (last argument False).
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(sender As Object, e As EventArgs) Handles vS1.ActiveSheetChanged
        If vS1.ActiveSheet.RowCount < pROW + 1 Then
            Dim i As Integer
            i = 0
            vS1.ActiveSheet.AddRows(0, 6)
            vS1.ActiveSheet.CopyRange(4, 0, 0, 0, 6, 1, False)
            vS1.ActiveSheet.SetRowHeight(0, 12)
            For i = 1 To pROW - 4
                vS1.ActiveSheet.SetRowHeight(i, 6)
            Next i
        End If
        ' Rewrites the left header on the new sheet; HEADER_SETTING with FLAG 1 then keeps the
        ' existing title text and only finds and restyles the title cell again.
        LEFT_HEADER_SET()
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 13, 0).Font = New Font("굴림", 4)
        Select Case vS1.ActiveSheetIndex
            Case 0
                xREPORT_SHEET = "0"
            Case 1
                xREPORT_SHEET = "1"
            Case 2
                xREPORT_SHEET = "2"
        End Select
        HEADER_SETTING("", 1, H_FLAG)
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Normal
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.png"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Normal
        End If

    End Sub

    ''' <summary>
    ''' Runs the stock procedure for the chosen filters and writes its rows from pROW down. Each row
    ''' is a copy of the template row, numbered by group, with values coloured by sign and SEL 2 and
    ''' SEL 4 rows restyled. Afterwards it merges repeated cells in columns 0 and 1, moves the total
    ''' columns to the right end and blanks unlabelled columns. It returns True when rows were
    ''' written and False when none came back or an exception was caught.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try
            Dim DR01 As DataRow = Nothing
            Dim i As Integer = 0
            Dim j As Integer = 0
            Dim iR As Integer = pROW '상단 Row 위치
            Dim FIRST_ROW As Integer = 0
            Dim LAST_ROW As Integer = 0
            Dim SEL_COL As Integer = 0
            vS1.Enabled = False
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            Dim iCol As Integer = 0
            Dim iI As Integer = 0
            Dim cnt_1 As Integer = 0
            Dim h_GNAME As String = ""
            Dim h_GNAME2 As String = ""
            ' xSEL counts down as the sheet index goes up: sheet 0 gives 6 and sheet 5 gives 1;
            ' any other index keeps the previous value.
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
            Dim Ispno As String = ""
            Me.Cursor = Cursors.WaitCursor
            ' With no style entered, PONO is sent empty. With a style, FIND_PONO may replace the
            ' PONO from DATA_CHECK; if the result is blank, the literal NOT PONO is sent instead
            ' of an empty string.
            If objSTYLE.Data = "" Then
                PONO = ""
            Else
                FIND_PONO()
                If Trim(PONO) = "" Then
                    PONO = "NOT PONO"
                End If
            End If
            Dim mIBIHUIBAN = If(objBSEL(0) = True, "''1''", "")
            Dim mSAMPLE = If(objBSEL(1) = True, "''2''", "")
            Dim mBANPUM = If(objBSEL(2) = True, "''3''", "")

            Dim k_cnt As Integer = 0
            Dim xBSEL1 As String = ""
            Dim xBSEL2 As String = ""
            Dim XBSEL3 As String = ""
            Dim mJBGU As String = ""
            Dim sT_TITLE = ""
            Dim xGONG_GBN As String = ""

            ' xBSEL1 is a comma-separated list of codes written with doubled single quotes, which
            ' read as single quotes once placed inside a quoted SQL string. With all three boxes
            ' ticked it holds code 1 plus an empty code, then codes 2 and 3; k_cnt puts a comma
            ' before every entry after the first.
            k_cnt = 0
            If objBSEL(0) = True Then
                xBSEL1 = xBSEL1 & IIf(k_cnt > 0, ", ", "") & " ''1'',''''" & " "
                k_cnt = k_cnt + 1
            End If
            If objBSEL(1) = True Then
                xBSEL1 = xBSEL1 & IIf(k_cnt > 0, ", ", "") & " ''2''" & " "
                k_cnt = k_cnt + 1
            End If
            If objBSEL(2) = True Then
                xBSEL1 = xBSEL1 & IIf(k_cnt > 0, ", ", "") & " ''3''" & " "
                k_cnt = k_cnt + 1
            End If
            ' The grouping keyword sent to the procedure follows the report type; an index outside
            ' 1 to 5 sends an empty string.
            If OBJREPORT.SelectIndex = 1 Then
                sT_TITLE = "GONGJUNG"
            ElseIf OBJREPORT.SelectIndex = 2 Then
                sT_TITLE = "OUTBOUND"
            ElseIf OBJREPORT.SelectIndex = 3 Then
                sT_TITLE = "BUYER"
            ElseIf OBJREPORT.SelectIndex = 4 Then
                sT_TITLE = "DEPT"
            ElseIf OBJREPORT.SelectIndex = 5 Then
                sT_TITLE = "VENDER"

            End If
            mPRCCD = "편직"
            XLOC = "''002'',''003'',''004'',''005''"
            Dim sJANG = ""
            ' The template row is made a text cell type, so the copies made from it below share
            ' that cell type.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1
            ' Arguments are positional, so their order must match the procedure's parameter list.
            DS01 = M_G_DB.PrcDS("[USP_CALDANOR9000_RPT_SERACH_20220914]", M_L_VAR.cn, mPRCCD, sT_TITLE, M_G_CONV.DATE2STR(objDATE.SDATE()), XLOC, " ''001'' ,  ''002'' ,  ''003'' ,  ''004'' ", "", xBSEL1, "", PONO, objGCODE.Code, "", objPART.cboText.SelectedValue, "", Ispno, objTEAM.cboText.SelectedValue, "", objPERSON.Data, objDEPT.cboText.SelectedValue, objJBGU.SelectIndex, OBJWCHK.SelectIndex, objPsel.SelectIndex, sJANG, "1")


            ' When ID.DAT is missing from the startup folder it is downloaded from a network share
            ' with the user name and password held in application settings; an existing file is
            ' never refreshed.
            If Not System.IO.File.Exists(Application.StartupPath & ("\ID.DAT")) Then

                My.Computer.Network.DownloadFile(
               "\\files.example\share/ID.DAT",
               Application.StartupPath & ("\ID.DAT"),
               My.Settings.FileShareUser,
               My.Settings.FileSharePassword)


            End If

            Me.Cursor = Cursors.Arrow
            ' An empty result still marks the sheet as searched and rebuilds the header, but it
            ' leaves only the cleared template row and returns False.
            If DS01.Tables(0).Rows.Count = 0 Then
                H_FLAG(vS1.ActiveSheetIndex) = 1
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                M_SPREAD.SPR_END(vS1)
                Call HEADER_SETTING()
                vS1.ResumeLayout(True)
                vS1.Enabled = True
                vS1.Visible = True

                M_SPREAD.SPR_END(vS1)
                Return False
            End If

            H_FLAG(vS1.ActiveSheetIndex) = 1

            Dsu01 = DS01.Tables(0).Rows.Count + 1
            vS1.Enabled = True
            ' The grid is hidden and its layout suspended while rows are inserted; the success
            ' path, the empty path and the Catch block each make it visible and enabled again.
            vS1.Visible = False

            vS1.SuspendLayout()
            If Dsu01 > 10000 Then
                M_L_CTRL.PRG_SET(prg, Me, Dsu01)
            End If
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1
            ' Result columns after SEL map to grid columns by offset: result column SEL_COL + j
            ' goes to grid column j. With SEL at index 2 of 30 columns, j runs 1 to 27 and reads
            ' result columns 3 to 29. A result without a SEL column fails on the first read of
            ' DR01.Item("SEL") and lands in the Catch.
            SEL_COL = DS01.Tables(0).Columns.IndexOf("SEL")

            NUMCOL = 4
            i = pROW

            vS1.ActiveSheet.ClearRange(i, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            ' The template row gets a white background, and that background is copied with it into
            ' each new row.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            j = 0
            i = pROW

            For Each DR01 In DS01.Tables(0).Rows


                ' The first result row reuses the template row, so it is not inserted, and it
                ' takes NUMBER, which is 1 at this point.
                If i = pROW Then
                    M_SPREAD.setData(vS1, 0, i, NUMBER)
                End If

                ' The running number goes up only when a SEL 1 row's key differs from the key kept
                ' in h_GNAME from the previous row, read from the same column it is kept from.
                If i > pROW And h_GNAME <> Trim(DR01.Item(SEL_COL + If(OBJREPORT.SelectIndex = 1, 3, 1))) And DR01.Item("SEL") = 1 Then
                    NUMBER += 1

                End If

                If i > pROW Then

                    ' Each later row is inserted at i and takes the template row's formatting by
                    ' copying row pROW with data and style. Its data is then cleared so nothing
                    ' from the first row remains before its own values are written.
                    vS1.ActiveSheet.AddRows(i, 1)
                    vS1.ActiveSheet.SetRowHeight(i, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, i, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.ClearRange(i, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    M_SPREAD.setData(vS1, 0, i, NUMBER)
                End If

                For j = 1 To DS01.Tables(0).Columns.Count - SEL_COL - 1
                    ' And binds tighter than Or, so this reads as a blank value, or a zero ("0.00"
                    ' or "0") on a SEL 1 row, and such cells stay empty. Example: "0.00" on a SEL
                    ' 1 row is left blank, while "0.00" on a SEL 2 row is written.
                    If Trim(DR01.Item(j + SEL_COL)) = "" Or (Trim(DR01.Item(j + SEL_COL)) = "0.00" Or Trim(DR01.Item(j + SEL_COL)) = "0") And Trim(DR01.Item("SEL")) = "1" Then

                        M_SPREAD.setCell(vS1, 0, i, DR01("sel"))

                    Else
                        If IsNumeric(DR01.Item(j + SEL_COL)) Then
                            ' Numeric values are written trimmed, red when below zero and black
                            ' otherwise.
                            If DR01.Item(j + SEL_COL) < 0 Then
                                M_SPREAD.setData(vS1, j, i, Trim(DR01.Item(j + SEL_COL)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, j, i, j).ForeColor = Color.Red
                            Else
                                M_SPREAD.setData(vS1, j, i, Trim(DR01.Item(j + SEL_COL)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, j, i, j).ForeColor = Color.Black
                            End If
                        Else

                            vS1.ActiveSheet.Cells(i, j).ForeColor = Color.Black

                            If M_SPREAD.getData(vS1, j, i) = "" Then

                                M_SPREAD.setData(vS1, j, i, " ")
                            End If
                            M_SPREAD.setCell(vS1, 0, i, DR01("sel"))
                            ' Text values are written untrimmed from the result row.
                            M_SPREAD.setData(vS1, j, i, DR01(SEL_COL + j))

                        End If


                    End If

                Next j
                ' SEL 2 and SEL 4 rows get the matching M_CTR row colour and have their label
                ' columns overwritten. The process report (index 1) puts the label in column 2;
                ' other reports put it in column 4 and fill the columns before it with runs of
                ' spaces. Runs of different lengths keep these cells from comparing equal to one
                ' another in the equal-text span merge further down.
                If OBJREPORT.SelectIndex = 1 Then
                    If DR01.Item("SEL") = "2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 1, i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        M_SPREAD.setData(vS1, 0, i, "")
                        M_SPREAD.setData(vS1, 1, i, " ")

                        M_SPREAD.setData(vS1, 2, i, M_G_FILE.WORDCONV_LAN("소 계"))

                    ElseIf DR01.Item("SEL") = "4" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT10_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 1, i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        M_SPREAD.setData(vS1, 0, i, "  ")
                        M_SPREAD.setData(vS1, 1, i, "   ")
                        M_SPREAD.setData(vS1, 2, i, M_G_FILE.WORDCONV_LAN("합 계"))

                    End If
                Else
                    If DR01.Item("SEL") = "2" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT1_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 1, i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        M_SPREAD.setData(vS1, 0, i, "")
                        M_SPREAD.setData(vS1, 1, i, " ")
                        M_SPREAD.setData(vS1, 2, i, "   ")
                        M_SPREAD.setData(vS1, 3, i, "    ")
                        M_SPREAD.setData(vS1, 4, i, M_G_FILE.WORDCONV_LAN("소 계"))
                    ElseIf DR01.Item("SEL") = "4" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 0, i, vS1.ActiveSheet.ColumnCount - 1).BackColor = M_CTR.cRPTETOT10_TMS
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, 1, i, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                        M_SPREAD.setData(vS1, 0, i, "   ")
                        M_SPREAD.setData(vS1, 1, i, "    ")
                        M_SPREAD.setData(vS1, 2, i, "     ")
                        M_SPREAD.setData(vS1, 3, i, "      ")
                        M_SPREAD.setData(vS1, 4, i, M_G_FILE.WORDCONV_LAN("합 계"))
                    End If

                End If

                ' h_GNAME keeps this row's key for the next row's numbering test and is read from
                ' the same offset that the test uses.
                If OBJREPORT.SelectIndex = 1 Then
                    h_GNAME = DR01.Item(SEL_COL + 3)
                Else
                    h_GNAME = DR01.Item(SEL_COL + 1)

                End If

                ' At every 50th row counted from pROW, and at the last result row, the block of
                ' rows since iR is closed. Even-numbered blocks get a space appended to columns 0
                ' and 1, while odd blocks are rewritten unchanged, so equal values on either side
                ' of a block edge no longer compare equal in the merge below. Example: rows pROW
                ' to pROW + 49 form the first block and get the space. A single-row result closes
                ' no block, because i > pROW is false.
                If i > pROW And ((i - pROW + 1) Mod 50 = 0 Or i - pROW + 1 = DS01.Tables(0).Rows.Count) Then
                    Dim xSpace As String = ""
                    If cnt_1 Mod 2 = 0 Then

                        xSpace = " "

                        For iI = iR To i
                            M_SPREAD.setData(vS1, 0, iI, M_SPREAD.getData(vS1, 0, iI) & xSpace)
                            M_SPREAD.setData(vS1, 1, iI, M_SPREAD.getData(vS1, 1, iI) & xSpace)
                        Next iI

                    Else
                        For iI = iR To i
                            M_SPREAD.setData(vS1, 0, iI, M_SPREAD.getData(vS1, 0, iI))
                            M_SPREAD.setData(vS1, 1, iI, M_SPREAD.getData(vS1, 1, iI))
                        Next iI

                    End If
                    iR = i + 1
                    cnt_1 += 1
                End If

                i = i + 1
            Next
            iCol = 0
            LAST_ROW = 0
            FIRST_ROW = 0
            iCol = 0
            LAST_ROW = 0
            ' Merges runs of equal text vertically, column 1 first and then column 0, for every
            ' report type except the process report. LAST_ROW counts how many rows the current run
            ' already spans, and each match adds the span again from the run's first row, one row
            ' longer. Example: equal values in rows 18, 19 and 20 give spans of 2 and then 3 rows
            ' anchored at 18; row 20 differs from row 21, so the count resets.
            If OBJREPORT.SelectIndex <> 1 Then
                ' Stops at NonEmptyRowCount - 2 so that FIRST_ROW + 1 is still a filled row.
                For FIRST_ROW = pROW To vS1.ActiveSheet.NonEmptyRowCount - 2
                    If CStr(M_SPREAD.getData(vS1, 1, FIRST_ROW)) = CStr(M_SPREAD.getData(vS1, 1, FIRST_ROW + 1)) Then
                        vS1.ActiveSheet.AddSpanCell(FIRST_ROW - LAST_ROW, 1, LAST_ROW + 2, 1)
                        LAST_ROW = LAST_ROW + 1
                    Else
                        LAST_ROW = 0
                    End If
                Next FIRST_ROW
                FIRST_ROW = 0
                LAST_ROW = 0
                For FIRST_ROW = pROW To vS1.ActiveSheet.NonEmptyRowCount - 2
                    If CStr(M_SPREAD.getData(vS1, 0, FIRST_ROW)) = CStr(M_SPREAD.getData(vS1, 0, FIRST_ROW + 1)) Then
                        vS1.ActiveSheet.AddSpanCell(FIRST_ROW - LAST_ROW, 0, LAST_ROW + 2, 1)
                        LAST_ROW = LAST_ROW + 1
                    Else
                        LAST_ROW = 0
                    End If
                Next FIRST_ROW
            End If
            ' Looks in heading row pROW - 2 for a column whose trimmed heading is 계, then moves
            ' that YD/KG column pair, from the heading row down, into the last two non-empty
            ' columns. The original pair is blanked except for its YD and KG unit labels.
            iCol = 0
            FIRST_ROW = pROW - 2
            LAST_ROW = 0
            For iCol = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                If Trim(M_SPREAD.getData(vS1, iCol, FIRST_ROW)) = "계" Then
                    For FIRST_ROW = pROW - 2 To vS1.ActiveSheet.NonEmptyRowCount - 2
                        M_SPREAD.setData(vS1, vS1.ActiveSheet.NonEmptyColumnCount - 2, FIRST_ROW, M_SPREAD.getData(vS1, iCol, FIRST_ROW))
                        M_SPREAD.setData(vS1, vS1.ActiveSheet.NonEmptyColumnCount - 1, FIRST_ROW, M_SPREAD.getData(vS1, iCol + 1, FIRST_ROW))
                        M_SPREAD.setData(vS1, iCol, FIRST_ROW, "")
                        M_SPREAD.setData(vS1, iCol + 1, FIRST_ROW, "")
                        M_SPREAD.setData(vS1, iCol, pROW - 1, "YD")
                        M_SPREAD.setData(vS1, iCol + 1, pROW - 1, "KG")

                    Next FIRST_ROW
                    ' The last filled row lies past the inner loop's range, so its pair is moved
                    ' separately.
                    M_SPREAD.setData(vS1, vS1.ActiveSheet.NonEmptyColumnCount - 2, vS1.ActiveSheet.NonEmptyRowCount - 1, M_SPREAD.getData(vS1, iCol, vS1.ActiveSheet.NonEmptyRowCount - 1))
                    M_SPREAD.setData(vS1, vS1.ActiveSheet.NonEmptyColumnCount - 1, vS1.ActiveSheet.NonEmptyRowCount - 1, M_SPREAD.getData(vS1, iCol + 1, vS1.ActiveSheet.NonEmptyRowCount - 1))
                    M_SPREAD.setData(vS1, iCol, vS1.ActiveSheet.NonEmptyRowCount - 1, "")
                    M_SPREAD.setData(vS1, iCol + 1, vS1.ActiveSheet.NonEmptyRowCount - 1, "")
                End If
            Next iCol
            ' Any column whose unit cell in row pROW - 1 is blank is emptied in every filled row,
            ' header rows included; HEADER_SETTING below then rewrites the left header and the
            ' title.
            iCol = 0
            FIRST_ROW = 0
            For FIRST_ROW = 0 To vS1.ActiveSheet.NonEmptyRowCount - 1
                For iCol = 0 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                    If M_SPREAD.getData(vS1, iCol, pROW - 1) = "" Then
                        M_SPREAD.setData(vS1, iCol, FIRST_ROW, "")
                    End If
                Next iCol
            Next FIRST_ROW


            ' i now points one row past the last data row, so this loop also sizes the row after
            ' it.
            For j = pROW To i
                vS1.ActiveSheet.SetRowHeight(j, rHEIGHT)
            Next j
            Call HEADER_SETTING()


            ProgressBar1.Visible = False
            PanelP11.Visible = False

            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True

            M_SPREAD.SPR_END(vS1)
            Return True
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Finds the title cell and, when FLAG is 0, writes the report title into it; with any other
    ''' FLAG the existing text stays and only the font and alignment are applied again.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional xTITLE As String = "", Optional FLAG As Integer = 0, Optional H_FLAG() As Integer = Nothing)

        Dim iCol As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim sTR As [String]
        Dim HEAD_GBN1 As String = ""
        Dim cnt_1 As Integer = 0

        Dim R_Head As String = ""

        Dim R_title As String = ""
        Dim R_head2 As String = ""
        Dim FIRST_ROW As Integer = 0
        Dim LAST_ROW As Integer = 0
        ' The title cell is the first non-blank cell found by scanning rows 8 to 14 (pROW - 4)
        ' and, in each row, columns 1 to ColumnCount - 2. If none is found, i and iCol stay 0 and
        ' cell (0, 0) is used.
        For FIRST_ROW = 8 To pROW - 4
            For LAST_ROW = 1 To vS1.ActiveSheet.ColumnCount - 2

                If Trim(M_SPREAD.getData(vS1, LAST_ROW, FIRST_ROW)) <> "" Then
                    iCol = LAST_ROW
                    i = FIRST_ROW
                    Exit For
                End If


            Next LAST_ROW
            ' LAST_ROW still holds the matching column after Exit For, so this test stops the row
            ' scan once a cell has been found.
            If Trim(M_SPREAD.getData(vS1, LAST_ROW, FIRST_ROW)) <> "" Then
                Exit For

            End If
        Next FIRST_ROW


        If FLAG = 0 Then
            LEFT_HEADER_SET()

            If xTITLE = "" Then
                xTITLE = STNO

            End If

            If objBSEL(1) = True Then
                HEAD_GBN1 = HEAD_GBN1 & M_G_FILE.WORDCONV_LAN(M_L_VAR.cPSEL_DTAIL2)
                cnt_1 = cnt_1 + 1
            End If
            If objBSEL(0) = True Then

                HEAD_GBN1 = HEAD_GBN1 & "." & M_G_FILE.WORDCONV_LAN(M_L_VAR.cPSEL_DTAIL1)
                cnt_1 = cnt_1 + 1
            End If
            If cnt_1 = 1 Then
                HEAD_GBN1 = Replace(HEAD_GBN1, ".", "")

            End If
            If cnt_1 = 2 And objBSEL(1) = True And objBSEL(2) = True Then
                HEAD_GBN1 = "샘플.반품"

            End If
            Dim HEAD_all As String = ""
            Dim R_GNAME As String = ""
            Dim R_GNAME2 As String = ""
            Dim R_BUYER_NAME As String = ""
            Dim R_CHULGO_GBN As String = ""
            Dim R_DEPT_NAME As String = ""
            Dim R_part_name As String = ""
            Dim R_team_name As String = ""

            ' sTR starts as Nothing, which VB string comparison treats as equal to an empty
            ' string, so the first part is added without a dot. With options 1 and 0 both ticked,
            ' sTR becomes cPSEL_DTAIL2, a dot, then cPSEL_DTAIL1.
            If objBSEL(1) = True Then
                If sTR = "" Then

                    sTR = sTR & M_L_VAR.cPSEL_DTAIL2
                Else

                    sTR = sTR & "." & M_L_VAR.cPSEL_DTAIL2

                End If

            End If

            If objBSEL(0) = True Then
                If sTR = "" Then

                    sTR = sTR & M_L_VAR.cPSEL_DTAIL1
                Else

                    sTR = sTR & "." & M_L_VAR.cPSEL_DTAIL1

                End If

            End If

            If objJBGU.SelectIndex = 1 Then
                R_title = M_L_VAR.cWSEL1
            ElseIf objJBGU.SelectIndex = 2 Then
                R_title = M_L_VAR.cWSEL2
            Else
                R_title = M_L_VAR.cWSEL3
            End If

            If OBJREPORT.SelectIndex = 1 Then
                R_Head = "공정별"

            ElseIf OBJREPORT.SelectIndex = 2 Then
                R_Head = "업체별"
            ElseIf OBJREPORT.SelectIndex = 3 Then
                R_Head = "바이어별"
            ElseIf OBJREPORT.SelectIndex = 4 Then
                R_Head = "부서별"
            ElseIf OBJREPORT.SelectIndex = 5 Then
                R_Head = "벤더별"
            End If

            If OBJWCHK.Enabled = True Then
                If OBJWCHK.SelectIndex = 1 Then
                    R_head2 = M_L_VAR.cWCHK1
                ElseIf OBJWCHK.SelectIndex = 2 Then
                    R_head2 = M_L_VAR.cWCHK2
                Else
                    R_head2 = M_L_VAR.cWCHK3
                End If
            End If

            ' xGNAME is a field, so the company-name part of the title stays available after this
            ' call.
            xGNAME = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")

            R_CHULGO_GBN = objPERSON.Data

            ' A combo without a data source gives no SelectedValue, and compared with an empty
            ' string it counts as empty, so that level adds nothing to the title.
            If objDEPT.cboText.SelectedValue <> "" Then
                R_DEPT_NAME = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")

            End If
            If objPART.cboText.SelectedValue <> "" Then
                R_part_name = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")

            End If
            If objTEAM.cboText.SelectedValue <> "" Then
                R_team_name = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")

            End If
            ' The title joins, in order, a fixed prefix, the company, department, part and team
            ' names, the person value, S# plus STNO when a style is entered, the report-type word
            ' and a fixed suffix. Each optional part brings its own leading space, so empty parts
            ' leave no double spaces.
            xTITLE = "편직부" & xGNAME & R_DEPT_NAME & R_part_name & R_team_name & IIf(R_CHULGO_GBN <> "", " " & R_CHULGO_GBN, "") & IIf(objSTYLE.Data <> "", " S#" & STNO, "") & " " & R_Head & " 실물재고 전체체크"
            M_SPREAD.setData(vS1, iCol, i, sTR & " " & xTITLE)
            ' The title cell spans 3 rows and 15 columns from its anchor.
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(i, iCol, 3, 15)

        End If
        M_L_CTRL.CTR_ENABLE(pnlTop, True)
        ' LEFT_HEADER_SET runs on every call, so a FLAG 1 call also refreshes the left header.
        LEFT_HEADER_SET()
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(i, iCol)

            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            .Font = New System.Drawing.Font("굴림", 11.0F, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))


        End With

    End Sub

    ''' <summary>
    ''' Writes the fifteen lines of the left header into column 0, rows 0 to 14, from the current
    ''' filter choices and M_L_VAR strings. It then greys rows 5, 7, 11 and 14 and applies a small
    ''' left-aligned font. It also copies the form's PRGTAG into M_L_VAR.cPRGTAG, which row 0
    ''' prints.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim HEAD_GBN1 As String = ""
        Dim cnt_1 As Integer = 0
        Dim R_head2 As String = ""
        Dim R_title As String = ""
        Dim rheader As String = ""
        If objBSEL(1) = True Then
            HEAD_GBN1 = HEAD_GBN1 & M_G_FILE.WORDCONV_LAN(M_L_VAR.cPSEL_DTAIL2)
            cnt_1 = cnt_1 + 1
        End If
        If objBSEL(0) = True Then

            HEAD_GBN1 = HEAD_GBN1 & "." & M_G_FILE.WORDCONV_LAN(M_L_VAR.cPsel1)
            cnt_1 = cnt_1 + 1
        End If
        If objBSEL(2) = True Then

            HEAD_GBN1 = HEAD_GBN1 & ".반품"
            cnt_1 = cnt_1 + 1
        End If
        If cnt_1 = 1 Then
            HEAD_GBN1 = Replace(HEAD_GBN1, ".", "")
        End If

        If OBJWCHK.Enabled = True Then
            If OBJWCHK.SelectIndex = 1 Then
                R_head2 = M_L_VAR.cWCHK1
            ElseIf OBJWCHK.SelectIndex = 2 Then
                R_head2 = M_L_VAR.cWCHK2
            Else
                R_head2 = M_L_VAR.cWCHK3
            End If
        End If

        If objJBGU.SelectIndex = 1 Then
            R_title = M_L_VAR.cWSEL1
        ElseIf objJBGU.SelectIndex = 2 Then
            R_title = M_L_VAR.cWSEL2
        Else
            R_title = M_L_VAR.cWSEL3
        End If

        If objPsel.SelectIndex = 1 Then
            rheader = M_L_VAR.cPsel1
        ElseIf objPsel.SelectIndex = 2 Then
            rheader = M_L_VAR.cPsel2
        Else
            rheader = M_L_VAR.cPsel3
        End If

        M_L_VAR.cPRGTAG = PRGTAG
        M_SPREAD.setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1 & " (" & M_L_VAR.cPRGTAG & ")")
        M_SPREAD.setData(vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(objDATE.SDATE))
        M_SPREAD.setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word))
        ' Users whose SAN equals M_L_VAR.cPEACESAN are shown as M_L_VAR.cADMIN instead of their
        ' own name.
        M_SPREAD.setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM))
        M_SPREAD.setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES1)
        M_SPREAD.setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : 해외")
        M_SPREAD.setData(vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & M_L_VAR.cJSEL4)
        M_SPREAD.setData(vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & M_L_VAR.cOSEL3)
        M_SPREAD.setData(vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_G_FILE.WORDCONV_LAN(rheader))
        M_SPREAD.setData(vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & M_G_FILE.WORDCONV_LAN(R_title))
        M_SPREAD.setData(vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & R_head2)
        M_SPREAD.setData(vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK2)
        M_SPREAD.setData(vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR3)
        M_SPREAD.setData(vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3)
        M_SPREAD.setData(vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : VIETNAM")


        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        ' Header lines get no top padding, and row 0 is bottom-aligned.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = CellVerticalAlignment.Bottom
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Splits the style input into STNO and PONO. If the split gives fewer than two parts,
    ''' M_L_CODE.OBJ_STYLE2 is asked to resolve the style and the input is split again; if that
    ''' fails, the user is told a PO number is needed and the search is cancelled. Empty input
    ''' clears both fields, and any exception is logged and returns False.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean

        Dim xStyle() As String = {"", ""}

        Try

            If objSTYLE.Data <> "" Then
                xStyle = M_G_STRING.GET_SPLIT_STYLE(objSTYLE.Data)
                If xStyle.Length >= 2 Then
                    ' The PO part is passed through M_G_STRING.REPLACE_SYMBOL2 before it is kept.
                    PONO = M_G_STRING.REPLACE_SYMBOL2(xStyle(1).ToString)


                Else
                    If M_L_CODE.OBJ_STYLE2(objSTYLE) = True Then
                        xStyle = M_G_STRING.GET_SPLIT_STYLE(objSTYLE.Data)
                        ' If the resolved value still splits into fewer than two parts, xStyle(1)
                        ' throws and the Catch returns False.
                        PONO = M_G_STRING.REPLACE_SYMBOL2(xStyle(1).ToString)

                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False

                    End If

                End If
                STNO = xStyle(0).ToString

            Else
                STNO = ""
                PONO = ""

            End If

            Return True
        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
            Return False
        End Try
    End Function

    Private Function FIND_PONO() As String
        Try

            Dim strSQL As String
            strSQL = " SELECT PO_NO AS PONO , STYLE_NO AS STNO "
            strSQL = strSQL & " INTO  #IMS_STNO "
            strSQL = strSQL & " FROM melnevan_viet.DBO.MK_JSTYLE "
            strSQL = strSQL & " WHERE STYLE_NO <> '샘플' "
            strSQL = strSQL & " UNION "
            strSQL = strSQL & " SELECT SMP_NO AS PONO , STYLE_NO AS STNO "
            strSQL = strSQL & " FROM melnevan_viet.DBO.SMP_MAIN "
            ' A null STNO is sent as an empty string, which the STNO <> '' test excludes.
            strSQL = strSQL & " SELECT * FROM  melnevan_viet.DBO.#IMS_STNO WHERE STNO <> '' AND STNO = @STNO"
            strSQL = strSQL & " DROP TABLE #IMS_STNO "
            Dim cmd As New SqlClient.SqlCommand(strSQL, M_L_VAR.cn)
            cmd.Parameters.AddWithValue("@STNO", If(STNO, ""))
            Using DR01 As SqlClient.SqlDataReader = cmd.ExecuteReader
            If DR01.HasRows = False Then

                Return False
            End If
            ' Only the first returned row is used when a style maps to several PO numbers.
            DR01.Read()

            PONO = Trim(DR01("PONO"))
            Return True
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, , "CHECK_STYLE")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks up the CODE whose KNAME equals the given name in TSL15 and returns the first match;
    ''' with no match, or after a logged exception, it returns Nothing.
    ''' </summary>
    Private Function SEARCH_GCODE_ELSE(GNAME As String) As String

        Try
            Dim strSQL As String
            strSQL = " SELECT KNAME, CODE "
            strSQL = strSQL & " FROM melnevan_viet.DBO.TSL15 "
            strSQL = strSQL & " WHERE KNAME = @GNAME "

            Dim cmd As New SqlClient.SqlCommand(strSQL, M_L_VAR.cn)
            cmd.Parameters.AddWithValue("@GNAME", If(GNAME, ""))
            Using DR01 As SqlClient.SqlDataReader = cmd.ExecuteReader
            If DR01.HasRows = False Then

                Exit Function
            End If
            DR01.Read()


            Dim sGCODE_ELSE As String = DR01("CODE")

            Return sGCODE_ELSE
            End Using

        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
        End Try
    End Function

    ''' <summary>
    ''' The print button sets up the print info and prints the active sheet; the other buttons
    ''' tested here do nothing.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim i As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then

        ElseIf btn.Equals(tsbMain5) Then '인쇄
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If
    End Sub

    ''' <summary>
    ''' Runs on Load and whenever the report type changes. It picks the template for the process
    ''' report or for the others, opens it into the grid and writes the headings. For non-process
    ''' reports, column 1 of row pROW - 2 gets the group label and headings start at column 5
    ''' instead of 3. The xREPORT_NAME chosen here is also the key that form_print_setting_VS1 uses.
    ''' </summary>
    Private Sub objREPORT_SelectedValueChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load, OBJREPORT.SelectIndexChange

        If OBJREPORT.SelectIndex = 1 Then
            xREPORT_NAME = "F_RPT_REALSTOCK_INVEST_COVER"
        Else
            xREPORT_NAME = "F_RPT_GONG_STOCK2_MODIFY2"
        End If
        If xREPORT_NAME = "" Then MsgBox("레포트 오류") : Exit Sub

        Dim filename As String = ""
        If IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\REPORT_XML\") = True Then
            filename = System.Windows.Forms.Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If filename = "" Then MsgBox("레포트가 없습니다.  확인 바랍니다.") : Exit Sub
            filename = filename & ".xml"
            OpenSpreadFile(filename)
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                vS1.ActiveSheet.AddRows(0, 6)
                vS1.ActiveSheet.CopyRange(4, 0, 0, 0, 6, 1, False)

            End If
            Dim i As Integer = 0
            vS1.ActiveSheet.SetRowHeight(0, 12)
            For i = 1 To pROW - 4
                vS1.ActiveSheet.SetRowHeight(i, 6)
            Next i

            mCOL_TEXT = {"편직원사창고", "제직대기생산", "검단대기생산", "", "", "", "", "", "", "", "", "합계"}
            mCOL_TEXT2 = {"YD", "KG", "YD", "KG", "YD", "KG"}
            If OBJREPORT.SelectIndex = "2" Then
                mCOL_TEXT3 = {"업체"}
            ElseIf OBJREPORT.SelectIndex = "3" Then
                mCOL_TEXT3 = {"바이어"}
            ElseIf OBJREPORT.SelectIndex = "4" Then
                mCOL_TEXT3 = {"부서"}
            ElseIf OBJREPORT.SelectIndex = "5" Then
                mCOL_TEXT3 = {"벤더"}
            End If
            If OBJREPORT.SelectIndex <> "1" Then
                M_SPREAD.setData(vS1, 1, pROW - 2, mCOL_TEXT3(0))
            End If

            ' Example: with NUMCOL 5, the twelve headings fall in columns 5, 7 and so on up to 27,
            ' and the six unit labels fill columns 5 to 10 of row pROW - 1.
            If OBJREPORT.SelectIndex = 1 Then
                NUMCOL = 3
            Else
                NUMCOL = 5
            End If


            For i = 0 To mCOL_TEXT.Length - 1
                M_SPREAD.setData(vS1, NUMCOL + (i * 2), pROW - 2, mCOL_TEXT(i))
            Next i
            For i = 0 To mCOL_TEXT2.Length - 1
                M_SPREAD.setData(vS1, NUMCOL + i, pROW - 1, mCOL_TEXT2(i))
            Next i

            ' HEADER_SETTING with default arguments rebuilds the title and left header on the
            ' newly opened sheet.
            HEADER_SETTING()
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Normal
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(System.Windows.Forms.Application.StartupPath & "/SIGN.png"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Normal
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads departments for the company code. When any come back, a row with an empty code is
    ''' added and the view is sorted by code; an empty code sorts ahead of non-empty codes, so index
    ''' 0 selects that entry. With no rows the combo is left as the caller set it. DS01 is shared
    ''' with DATA_SEARCH01, and the combo stays bound to this table object even after DS01 is
    ''' replaced.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try


            DS01 = M_G_DB.PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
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
            Call M_CTR.MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads parts for the company and the selected department, with the same empty-code first
    ''' entry as KEY_COUNT_DEPT.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try

            DS01 = M_G_DB.PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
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
            Call M_CTR.MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads teams for the company, department and part in the same way, again with an empty-code
    ''' first entry.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try

            DS01 = M_G_DB.PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", M_L_VAR.cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")

            If DS01.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow = DS01.Tables(0).NewRow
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
            Call M_CTR.MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is the empty-code entry added by KEY_COUNT_DEPT, so choosing it drops the part and
    ''' team lists; any other department reloads the parts.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged


        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing

        Else
            KEY_COUNT_PART()

        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the empty-code part entry, so choosing it drops the team list; any other part
    ''' reloads the teams.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged

        If objPART.cboText.SelectedIndex = 0 Then

            objTEAM.cboText.DataSource = Nothing

        Else
            KEY_COUNT_TEAM()

        End If

    End Sub


    ''' <summary>
    ''' Errors opening the template are shown in a message box and not rethrown, so callers go on to
    ''' format whichever sheet the grid still holds.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim File_Name As String = filename
        Try
            vS1.Open(File_Name)

        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the print-settings record for xREPORT_NAME through T_REPORT.SEARCH_REPORT and
    ''' builds pi from it. Top and bottom margins, the last repeated row, orientation and centering
    ''' come from that record; the other settings are fixed, with preview and the print dialog on.
    ''' When no record is found, the method returns before assigning pi, so the sheet keeps whatever
    ''' PrintInfo it had.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        ' Errors here are shown, and tlbMain_Click still prints.
        Try

            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then Exit Sub

            Dim smtpr As SmartPrintRulesCollection = New SmartPrintRulesCollection
            smtpr.Add(New ScaleRule(ResetOption.None, 1.0, 0.1, 0.01))
            smtpr.Add(New BestFitColumnRule(ResetOption.None))
            smtpr.Add(New LandscapeRule(ResetOption.None))

            pi.SmartPrintRules = smtpr
            With pi
                .ZoomFactor = 1
                .FirstPageNumber = 1
                .PrintType = PrintType.All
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
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' RepeatRowStart 0 together with the record's RepeatRowEnd repeats the top rows of
                ' the sheet on each printed page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = PdfWriteMode.[New]
                .PdfWriteTo = PdfWriteTo.File
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING
                .Margin.Right = 15
                ' In the footer, /r right-aligns the text, /fz"7" sets a 7-point font, /p is the
                ' page number and /pc the page count.
                .Footer = "/r /fz""7"" Page No : " & " /p of /pc"

                ' ShowPrintDialog is set to False above and to True here; the later value is the
                ' one used.
                .ShowPrintDialog = True
            End With
            ' Only the active sheet receives pi, which matches tlbMain_Click printing that same
            ' sheet.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi


        Catch ex As Exception
            Call M_CTR.MsgLogBox(ex)
        End Try

    End Sub

End Class
