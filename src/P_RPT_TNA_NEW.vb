' Builds a printable planning report on a FarPoint Spread control (vS1) from an XML layout under
' REPORT_XML and from two result tables returned by one stored procedure. Load fixes the report to
' KNIT mode. FORM_INIT opens the layout and finds the title columns, and DATA_INIT writes the
' header block. A search runs DATA_CHECK, which sets STNO and PONO, and then DATA_SEARCH01 draws
' and colours the rows and calls HEADER_SETTING again. HEADER_SETTING repeats the title, the left
' header and the signature box on every 24-column horizontal page, and printing applies one shared
' PrintInfo to the active sheet. The fields pROW, NUMCOL, xPRCCD and the shared DS01 dataset link
' these steps, so load must come before search, and search before print.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win
Imports System.IO

Public Class P_RPT_TNA_NEW
    ''' <summary>
    ''' Holds the row count of the first result table plus one; above 10000 it switches on PRG_SET.
    ''' </summary>
    Dim Dsu01 As Integer
    ''' <summary>
    ''' Holds the value of the global cPRGTAG taken at load. LEFT_HEADER_SET writes it back to
    ''' cPRGTAG before printing it in header row 0.
    ''' </summary>
    Dim PRGTAG As String = ""
    Dim Dsu02 As Integer
    ''' <summary>
    ''' One PrintInfo lives as long as the form. form_print_setting_VS1 overwrites its rules and
    ''' settings before each print and assigns it to the active sheet.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo()

    Dim xREPORT_NAME As String = ""
    Dim tSCOL = 0     '출력시작COL
    Dim tECOL = 0      '출력 END COL
    ''' <summary>
    ''' Rows 0 to 14 hold the left header lines. Row pROW - 2 (16) holds the column titles searched
    ''' for "오더잔량" and "사종.조직 및 원단명". Row pROW - 1 (17) is a second title row, and a first character
    ''' of "미" there selects sign formatting. Data starts at row 18, which is also the template row
    ''' that new data rows copy.
    ''' </summary>
    Dim pROW = 18   'Header 종료 row
    Dim xSUB_GUBUN = "" '합계쪽 table명
    Dim xREPORT_GUBUN = ""
    Dim xPRCCD = ""
    Dim CLEARCNT = 0
    ''' <summary>
    ''' Each of these arrays has 18 elements (indices 0 to 17), and DATA_SEARCH01 reallocates all of
    ''' them empty at the start of every search.
    ''' </summary>
    Dim xQTY_1(17) As Double
    Dim xQTY_2(17) As Double
    Dim xQTY_3(17) As Double
    Dim xQTY_T(17) As Double
    Dim xQTY_KR(17) As Double
    Dim xQTY_VN(17) As Double
    Dim xQTY_GT(17) As Double

    ''' <summary>
    ''' Height given to every data row that DATA_SEARCH01 inserts or resizes.
    ''' </summary>
    Dim rHEIGHT = 10
    Dim mCOL_TEXT() As String = {} '타이틀 칼럼명 배열 
    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Top offset for the shape rectangle1 and for each copy made by Sign_Copy, so that all
    ''' signature boxes sit on one level.
    ''' </summary>
    Dim SignBoxTopMargin As Integer = 39

    Dim PRCCD As String = "1"

    Dim STNO As String = ""
    Dim PONO As String = ""

    ''' <summary>
    ''' Fixes this form to the "F_RPT_TNA_NEW_KNIT" layout with xPRCCD "2" and sets the query date.
    ''' It then runs FORM_INIT before DATA_INIT, because the header that DATA_INIT writes lands in
    ''' the layout that FORM_INIT opens.
    ''' </summary>
    Private Sub P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        xSUB_GUBUN = "TNA"
        xREPORT_NAME = "F_RPT_TNA_NEW_KNIT"
        xREPORT_GUBUN = "KNIT"
        xPRCCD = "2"
        Me.Text = Me.Text + " [" + Me.Name + "]"
        PRGTAG = cPRGTAG

        ' The box is checked and disabled, so the user cannot clear it, and DATA_SEARCH01 and
        ' LEFT_HEADER_SET read the delivery range from OBJDELI_COMBO.
        OBJNDATE_CHK.Checked = True
        OBJNDATE_CHK.Enabled = False
        '납기여부
        objDATE.SDATE = STR2DATE(Pub.DAT) '현재일자

        '항상 초기실행
        FORM_INIT()
        DATA_INIT()
    End Sub

    ''' <summary>
    ''' Opens the XML layout, pads a short sheet to header height, finds NUMCOL and SlipCol in the
    ''' title row, loads the full delivery list, sets the signature picture and runs both title rows
    ''' through WORDCONV_LAN. If the REPORT_XML folder is missing, nothing is done and NUMCOL stays
    ''' 0.
    ''' </summary>
    Private Sub FORM_INIT()
        Dim BtnEnable() As Boolean = {True, True, True, True, True}
        Dim BtnFalse() As Boolean = {False, False, False, False, True}
        TLS_SET(tlsMain, BtnEnable, BtnFalse)

        grpCondHide(vS1)
        grpCond.Visible = False
        OBJPSEL.Enabled = False
        OBJPSEL(0) = True  '본작업
        '*********************************************************************************************

        Dim fix_xmlPath As String = ""
        Dim REPORT_XMLPATH As String = Application.StartupPath + "\REPORT_XML\"

        If Directory.Exists(REPORT_XMLPATH) = True Then
            '레포트파일 선택 

            fix_xmlPath = Application.StartupPath + "\REPORT_XML\" + xREPORT_NAME
            If fix_xmlPath = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            fix_xmlPath = fix_xmlPath + ".xml"

            OpenSpreadFile(fix_xmlPath)

            ' A sheet with fewer than pROW + 1 rows gets 10 rows inserted at the top. Column 0 of
            ' rows 9 to 18 is then copied (data only) into rows 0 to 9. Row 0 is set 14 high and
            ' rows 1 to 14 are set 6 high, which gives the left header block its fixed shape.
            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                Dim i1 As Integer = 0
                vS1.ActiveSheet.AddRows(0, 10)   '//빈로우(0) 10줄(1) 추가됨.
                vS1.ActiveSheet.CopyRange(9, 0, 0, 0, 10, 1, True)
                vS1.ActiveSheet.SetRowHeight(0, 14)

                For i1 = 1 To (pROW - 4)
                    vS1.ActiveSheet.SetRowHeight(i1, 6)
                Next
            End If

            Dim i As Integer = 0, DCNT As Integer = 0, CNT As Integer = 0, SlipCol As Integer = 0
            '//////////////////////////////////////////////////////////////////////////////////

            DCNT = vS1.ActiveSheet.ColumnCount - 1
            ' NUMCOL becomes one past the first column whose title contains "오더잔량". For example,
            ' with that title in column 15, NUMCOL is 16 and numeric data starts in column 15. If
            ' no title matches, NUMCOL keeps its previous value.
            For i = 0 To DCNT '콜럼위치 찾기
                If InStr(getData(vS1, i, pROW - 2), "오더잔량") > 0 Then
                    CNT += 1
                    NUMCOL = i + 1
                    If CNT > 0 Then Exit For
                End If
            Next
            i = 0 : CNT = 0

            ' Forces delivery standard index 2 and fills OBJDELI_COMBO with the full list through
            ' SEARCH_DELI before both controls are hidden. Searches still read the combo's
            ' selected range even though it is not shown.
            If OBJDELI_STAN.SelectIndex <> 2 Then OBJDELI_STAN.SelectIndex = 2
            SEARCH_DELI("ALL")
            OBJDELI_STAN.Visible = False
            OBJDELI_COMBO.Visible = False
            '타이틀 제목 옮기기

            DCNT = vS1.ActiveSheet.ColumnCount - 1
            ' SlipCol is the first column titled "사종.조직 및 원단명", or 0 when none matches. On sheet
            ' index 1, the first data row gets a span one row high and two columns wide starting
            ' at that column.
            For i = 0 To DCNT
                If InStr(Trim(getData(vS1, i, pROW - 2)), "사종.조직 및 원단명") > 0 Then
                    CNT += 1
                    SlipCol = i
                    If CNT > 0 Then Exit For
                End If
            Next

            If vS1.ActiveSheetIndex = 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(pROW, SlipCol, 1, 2)
            End If

            vS1.TabStripInsertTab = False

            ' The shape rectangle1 holds the signature image: SIGN_VIET.PNG when Pub.NAT is "3",
            ' SIGN.PNG otherwise, placed SignBoxTopMargin from the top. A layout without that
            ' shape skips this step.
            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                If Pub.NAT = "3" Then '베트남 조회
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN_VIET.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                Else
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If
            End If

            ' Row pROW - 1 is passed through WORDCONV_LAN only where getData returns something.
            ' Row pROW - 2 is passed through for every column.
            DCNT = vS1.ActiveSheet.ColumnCount - 1
            For i = 0 To DCNT
                If Not IsNothing(getData(vS1, i, pROW - 1)) Then
                    setData(vS1, i, pROW - 1, WORDCONV_LAN(getData(vS1, i, pROW - 1))) '아래선긋는 row
                End If
                setData(vS1, i, pROW - 2, WORDCONV_LAN(getData(vS1, i, pROW - 2)))
            Next

            ' Hides the second sheet, leaving sheet 0 as the visible report.
            vS1.Sheets(1).Visible = False '본후가 안보이게.

        End If

    End Sub

    ''' <summary>
    ''' Fills OBJDELI_COMBO through CALC_DELI; this form passes either "ALL" or "WEEK".
    ''' </summary>
    Private Sub SEARCH_DELI(ByVal SEL As String) '납기 가져오기
        '납기콤보
        CALC_DELI(SEL, OBJDELI_COMBO)
    End Sub

    ''' <summary>
    ''' Resets the time fields through JDATE_SET, then writes the title and the header block through
    ''' HEADER_SETTING.
    ''' </summary>
    Private Sub DATA_INIT()
        '시간초기화
        JDATE_SET()

        HEADER_SETTING()

    End Sub

    ''' <summary>
    ''' Cuts the sheet back to the header plus template row pROW and clears that row from column
    ''' tSCOL onward. It then resets the width to 16 columns, so the columns that DATA_SEARCH01
    ''' added last time are removed before it adds new ones. The search runs only when DATA_CHECK
    ''' accepts the style entry.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        vS1.ActiveSheet.RowCount = pROW + 1
        vS1.ActiveSheet.ClearRange(pROW, tSCOL, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ColumnCount = 16
        If DATA_CHECK() = True Then
            Call DATA_SEARCH01()
        End If
        ' When both work types are selected, the toolbar array passed to TLS_SET is all False;
        ' otherwise only its fifth entry is True.
        If OBJPSEL(0) = True And OBJPSEL(1) = True Then
            Dim BtnEnable() As Boolean = {False, False, False, False, False}
            TLS_SET(Me.tlsMain, , BtnEnable)
        Else
            Dim BtnEnable() As Boolean = {False, False, False, False, True}
            TLS_SET(Me.tlsMain, , BtnEnable)
        End If
    End Sub

    ''' <summary>
    ''' A title click on objGCODE opens its lookup. When that lookup returns True, the department,
    ''' part and team lists are dropped and the departments are reloaded for the new code. A click
    ''' on objPERSON opens the person lookup, and a click on objSTYLE opens the style lookup with an
    ''' empty search text.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles _
        objGCODE.btnTitleClick, _
        objPERSON.btnTitleClick, _
        objSTYLE.btnTitleClick

        If sender.Equals(objGCODE.btnTitle) = True Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then

                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()

            End If
        End If
        If sender.Equals(objPERSON.btnTitle) = True Then
            OBJ_SANO(objPERSON, Keys.F1, "1")
        End If
        If sender.Equals(objSTYLE.btnTitle) = True Then
            Dim xseacrh As String = ""
            OBJ_STYLE(objSTYLE, xseacrh)

        End If
    End Sub

    ''' <summary>
    ''' Runs the same lookups on key-down. A key-down in any of the three boxes also checks
    ''' objGCODE: an empty code clears the department, part and team lists and the person text, so
    ''' no narrower filter stays set under a blank parent.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles _
       objGCODE.txtTextKeyDown, _
       objPERSON.txtTextKeyDown, _
       objSTYLE.txtTextKeyDown

        If sender.Equals(objGCODE.txtText) = True Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                KEY_COUNT_DEPT()
            End If
        End If
        If objGCODE.Code = "" Then  '업체공란 
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If

        If sender.Equals(objPERSON.txtText) = True Then
            OBJ_SANO(objPERSON, Keys.F1, "1")
        End If
        If sender.Equals(objSTYLE.txtText) = True Then
            Dim xseacrh As String = ""
            OBJ_STYLE(objSTYLE, xseacrh)

        End If
    End Sub

    ''' <summary>
    ''' Passes keys on to the shared vS_KeyDown handler.
    ''' </summary>
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        vS_KeyDown(vS1, sender, e)
    End Sub

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim r As Integer = e.Row
        Dim C As Integer = e.Column

        If sender.Equals(vS1) = True Then
            Dim BUTTON = e.Button
        End If
    End Sub

    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim r As Integer = vS1.ActiveSheet.ActiveRow.Index

        Dim BtnFalse() As Boolean = {False, False, True, False, True}
        TLS_SET(Me.tlsMain, , BtnFalse)
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim BtnFalse() As Boolean = {False, False, False, False, True}
        TLS_SET(Me.tlsMain, , BtnFalse)
    End Sub

    ''' <summary>
    ''' Switching sheets repeats the layout preparation of FORM_INIT on the new active sheet: it
    ''' clears the condition panels, pads a short sheet, writes the left header in column 0, finds
    ''' NUMCOL and SlipCol again, converts the title rows and resets the signature picture. NUMCOL
    ''' is shared, so a later search uses the value found on the sheet activated last.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        Dim i As Integer = 0, CNT As Integer = 0, SlipCol As Integer = 0

        CTR_CLEAR(pnlTop)
        CTR_CLEAR(grpCond)

        i = 0 : CNT = 0 : SlipCol = 0

        ' Pads a short sheet as FORM_INIT does, except that the column-0 copy starts from row 10
        ' instead of row 9.
        If vS1.ActiveSheet.RowCount < pROW + 1 Then
            Dim i1 As Integer = 0
            vS1.ActiveSheet.AddRows(0, 10)   '//빈로우(0) 10줄(1) 추가됨.
            vS1.ActiveSheet.CopyRange(10, 0, 0, 0, 10, 1, True)
            vS1.ActiveSheet.SetRowHeight(0, 14)

            For i1 = 1 To (pROW - 4)
                vS1.ActiveSheet.SetRowHeight(i1, 6)
            Next
        End If

        LEFT_HEADER_SET(0)

        For i = 0 To vS1.ActiveSheet.ColumnCount - 1 '콜럼위치 찾기
            If InStr(getData(vS1, i, pROW - 2), "오더잔량") > 0 Then
                CNT += 1
                NUMCOL = i + 1
                If CNT > 0 Then Exit For
            End If
        Next
        i = 0 : CNT = 0

        For i = 0 To vS1.ActiveSheet.ColumnCount - 1 '타이틀 제목 옮기
            If InStr(Trim(getData(vS1, i, pROW - 2)), "사종.조직 및 원단명") > 0 Then
                CNT += 1
                SlipCol = i
                If CNT > 0 Then Exit For
            End If
        Next

        If vS1.ActiveSheetIndex = 1 Then
            vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(pROW, SlipCol, 1, 2)
        End If

        For i = 0 To vS1.ActiveSheet.ColumnCount - 1
            If Not IsNothing(getData(vS1, i, pROW - 1)) Then
                setData(vS1, i, pROW - 1, WORDCONV_LAN(getData(vS1, i, pROW - 1)))
            End If
            setData(vS1, i, pROW - 2, WORDCONV_LAN(getData(vS1, i, pROW - 2)))
        Next

        '//////////////////////////////////////////////////////////////////////////////
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            If Pub.NAT = "3" Then '베트남 조회
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN_VIET.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            Else
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If
        End If
    End Sub

    ''' <summary>
    ''' Calls the report procedure with the screen conditions. It writes result table 0 into the
    ''' title area from NUMCOL and table 1 as one sheet row per data row from pROW, and adds
    ''' 24-column blocks when table 0 is wide. It then labels and colours total rows by their SEL
    ''' code, breaks column-0 merges every 60 rows, spans repeated values on sheet 1 and recolours
    ''' every value column. Returns True on success, False when either table is empty or any step
    ''' throws.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Dim Dr01 As DataRow = Nothing
        Dim xTEMP2 As String = ""

        Try

            Dim j As Integer = 0
            Dim COL_COUNT As Integer = 0
            Dim COLMAX_NUM As Integer

            vS1.Enabled = False '화면 ENABLED False
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            Dim DR_ROW As Integer = 1
            Dim SEQ As Integer = 1 '순번
            Dim I As Integer = 0
            Dim K As Integer = 0
            Dim M As Integer = 0

            ' S marks the first row of the current 60-row block, and T walks the rows of that
            ' block in the spacing loops.
            Dim S As Integer = CInt(pROW)
            Dim T As Integer = 0

            Dim BROW As Integer = 0
            Dim CHK_MIN As String = "0" : Dim CHK_MAX As String = "0" : Dim CHK_SAM As String = "0"

            Dim S_DELI_DATE1 As String = "" : Dim S_DELI_DATE2 As String = ""

            Dim xSpace As String = ""

            '//////////////////////////////////////////////////////////////////////////////////////////
            '화면 그리기
            tSCOL = 5 '칼럼 시작위치
            ' tSCOL 5 is also the column from which btnSearch clears the template row on the next
            ' search.
            tECOL = 14

            XQTY_1 = New Double(17) {} : XQTY_2 = New Double(17) {} : XQTY_3 = New Double(17) {} : XQTY_T = New Double(17) {}
            XQTY_KR = New Double(17) {} : XQTY_VN = New Double(17) {} : XQTY_GT = New Double(17) {}

            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
            If OBJPSEL(0) = True Then CHK_MIN = "1"            '본작업
            If OBJPSEL(1) = True Then CHK_MAX = "1"            '샘플작업
            xPRCCD = "2"
            ' Gives every column a top padding of 1 before any rows are added, so inserted rows
            ' that copy row pROW keep it.
            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1

            '//////////////////////////////////////////////////////////////////////////////////////////////////////////
            If OBJNDATE_CHK.Checked = True Then '납기조건 체크
                '구분자 ~로 사용
                S_DELI_DATE1 = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(0)
                ' Both ends come from the combo value split on "~". A value without "~" makes
                ' index (1) throw, and the search ends in the Catch.
                S_DELI_DATE2 = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")(1)
            Else
                S_DELI_DATE1 = "2001-01-01"
                S_DELI_DATE2 = "2100-12-31"
            End If

            Me.Cursor = Cursors.WaitCursor
            ' Row pROW gets TextCellType1 in every column, and each row inserted later copies it.
            ' The procedure that follows receives the query date twice, the delivery range, the
            ' work-type flags, the objGCODE, department, part, team and person codes, PONO, and
            ' "0" for delivery standard 1 or "1" otherwise.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            '//////////////////////////////////////////////////////////////////////////////////
            DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_NEW6_1_VER3]", cn, _
                         {DATE2STR(objDATE.SDATE), DATE2STR(objDATE.SDATE), S_DELI_DATE1, S_DELI_DATE2, CHK_MIN, CHK_MAX, CHK_SAM, "1", "", objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, _
                          objTEAM.cboText.SelectedValue, objPERSON.Code, PONO, IIf(OBJDELI_STAN.SelectIndex = 1, "0", "1")})
            Me.Cursor = Cursors.Arrow
            '//////////////////////////////////////////////////////////////////////////////////  
            If DS01.Tables(0).Rows.Count = 0 Then
                ' An empty first table restores the controls, shows the no-data message, redraws
                ' the header and returns False.
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                SPR_END(vS1)

                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING() : Return False
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1   '//VS1 DataSource 칼럼수 - 칼럼위치(0,1..) 
            vS1.Visible = False
            vS1.SuspendLayout()
            vS1.Enabled = True     '화면 ENABLED True

            If Dsu01 > 10000 Then PRG_SET(prg, Me, Dsu01)
            ' The maximum is the row count plus one because the loop sets Value to DR_ROW + 1 with
            ' DR_ROW running from 1 to n, so the top value n + 1 stays in range.
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            '//////////////////////////////////////////////////////////////////////////////////

            COLMAX_NUM = (DS01.Tables(0).Columns.Count - 1) \ 8

            ' Table 0 columns are counted in groups of 8. Example: 41 columns gives (40 \ 8) = 5,
            ' so COL_COUNT is 4 and CopyColCount is 4 \ 3 + 1 = 2. That adds 48 columns to the
            ' right.
            COL_COUNT = IIf(COLMAX_NUM <> 0, COLMAX_NUM - 1, 0)

            Dim CopyColIdx As Integer = 24
            Dim CopyColCount As Integer = (COL_COUNT \ 3) + IIf(COL_COUNT Mod 3 > 0, 1, 0)
            If CopyColCount <> 0 Then
                vS1.ActiveSheet.AddColumns(vS1.ActiveSheet.ColumnCount, CopyColIdx * CopyColCount)
                For I = 0 To CopyColCount - 1
                    ' Each block copies the three title rows pROW - 2 to pROW of the 8 columns
                    ' starting at NUMCOL - 1, with format and values. The copies land 8, 16 and 24
                    ' columns further right, plus I * 24. Block I = 0 therefore repeats the first
                    ' group three times beside it.
                    vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL - 1, pROW - 2, NUMCOL + 8 + I * 24 - 1, 3, 8, False)
                    vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL - 1, pROW - 2, NUMCOL + 16 + I * 24 - 1, 3, 8, False)
                    vS1.ActiveSheet.CopyRange(pROW - 2, NUMCOL - 1, pROW - 2, NUMCOL + 24 + I * 24 - 1, 3, 8, False)
                    ' In each 8-column group, the first and last columns are set 54 wide and the
                    ' six inner columns 45 wide.
                    For J = 0 To 7
                        If (J = 0 Or J = 7) Then
                            vS1.ActiveSheet.SetColumnWidth(NUMCOL + J + 8 + I * 24 - 1, 54)
                            vS1.ActiveSheet.SetColumnWidth(NUMCOL + J + 16 + I * 24 - 1, 54)
                            vS1.ActiveSheet.SetColumnWidth(NUMCOL + J + 24 + I * 24 - 1, 54)
                        Else
                            vS1.ActiveSheet.SetColumnWidth(NUMCOL + J + 8 + I * 24 - 1, 45)
                            vS1.ActiveSheet.SetColumnWidth(NUMCOL + J + 16 + I * 24 - 1, 45)
                            vS1.ActiveSheet.SetColumnWidth(NUMCOL + J + 24 + I * 24 - 1, 45)
                        End If
                    Next
                Next
            End If


            Me.Cursor = Cursors.AppStarting
            For Each Dr01 In DS01.Tables(0).Rows

                ProgressBar1.Value = DR_ROW + 1

                For K = 0 To DS01.Tables(0).Columns.Count - 1 'Column

                    If (K - 1) = DS01.Tables(0).Columns.Count Then Exit For ' - 2이면 Column소계 데이터 Length + 1 , Column합계 데이터 Length + 2

                    ' Each table-0 row goes one sheet row lower, starting at pROW - 1, and its
                    ' column K lands in NUMCOL - 1 + K. With NUMCOL 16, the first row's column 0
                    ' goes to row 17, column 15.
                    setData(vS1, NUMCOL + K - 1, (pROW - 2) + DR_ROW, WORDCONV_LAN(Dr01(K)))

                Next K
                K = 0
                DR_ROW += 1

            Next

            ' A last column whose title contains the converted "소계" is widened to 54, like the
            ' group edges.
            If InStr(Trim(getData(vS1, vS1.ActiveSheet.ColumnCount - 1, pROW - 2)), WORDCONV_LAN("소계")) >= 1 Then vS1.ActiveSheet.SetColumnWidth(vS1.ActiveSheet.ColumnCount - 1, 54)
            J = 0 : K = 0

            ' An empty second table ends the search in the same way as an empty first table, after
            ' the table-0 values have already been written.
            If DS01.Tables(1).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                SPR_END(vS1)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING() : Return False
            End If

            Dsu02 = DS01.Tables(1).Rows.Count + 1   '//VS1 DataSource 칼럼수 - 칼럼위치(0,1..) 

            vS1.Visible = False
            vS1.SuspendLayout()
            vS1.Enabled = True     '화면 ENABLED True

            If Dsu02 > 10000 Then PRG_SET(prg, Me, Dsu02)
            ProgressBar1.Maximum = DS01.Tables(1).Rows.Count + 1
            ' J is the sheet row being written; it starts at the template row pROW.
            J = CInt(pROW)
            S = CInt(pROW)

            '///////////////////////////////////////////////////////////////////////////////////////////s/e
            Dim TXTCNT As Integer

            ' TXTCNT is 1 on either sheet, so the value loop starts at column 1 and leaves column
            ' 0 for the sequence number.
            If vS1.ActiveSheetIndex = 1 Then TXTCNT = 1 Else TXTCNT = 1

            ' M is the index of column SEL, and sheet column K shows table column K + M. Columns
            ' before SEL are not drawn, column M + 1 is the key the sequence counts by, and the
            ' loop bound Columns.Count - 2 - M also leaves the last table column undrawn. Example:
            ' with SEL at index 2 in a 30-column table, sheet columns 1 to 26 show table columns 3
            ' to 28.
            M = DS01.Tables(1).Columns.IndexOf("SEL")


            '스프레드 머지 (영업팀)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
            ' Column 0 merges equal neighbours without condition. Columns 1 to 7 use Restricted,
            ' which merges a cell only within the merged span of the column to its left.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Restricted)

            For Each Dr01 In DS01.Tables(1).Rows

                ' The first data row writes sequence 1 into column 0 and passes that row's SEL
                ' value to setCell.
                If J = CInt(pROW) Then
                    setData(vS1, 0, J, SEQ)    '순번
                    setCell(vS1, 0, J, Dr01("SEL"), )

                End If

                ' SEQ goes up when a detail row (SEL 1) has a key in column M + 1 that differs
                ' from the previous row's key. Total rows keep the current number. Example: keys
                ' A, A, B on detail rows give 1, 1, 2.
                If J > CInt(pROW) And Trim(Dr01(M + 1)) <> xTEMP2 And Dr01("SEL") = 1 Then

                    SEQ = SEQ + 1 '순번

                End If
                ' Each later row is inserted at J and set to rHEIGHT. It copies every column of
                ' row pROW, data and format, before it gets its own sequence number.
                If J > CInt(pROW) Then
                    vS1.ActiveSheet.AddRows(J, 1)
                    vS1.ActiveSheet.SetRowHeight(J, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(pROW, 0, J, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    setData(vS1, 0, J, SEQ, , False)

                End If

                ' The whole row is reset to black first, so only the cells coloured below differ.
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Black
                For K = TXTCNT To (DS01.Tables(1).Columns.Count - 2) - M

                    ' Columns whose row pROW - 1 title starts with "미" get sign formatting. For
                    ' example, 0.5 shows as "+0.5" in blue, -0.01 stays black because it is above
                    ' -0.0109, and -0.02 shows red.
                    If Mid(getData(vS1, K, pROW - 1), 1, 1) = "미" Then

                        If Trim(Dr01(K + M)) <> "" Then
                            '  * +값-값이 + 이면 파란색
                            '  * 0~-일경우 검은색(-로 표시 하지 않음. 0으로 표시 되어야 함.)
                            '  * -일 경우 빨간색으로 -로 표시
                            If Dr01(K + M) > 0 Then
                                setData(vS1, K, J, "+" + Trim(Dr01(K + M)), , False)
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, K, J, K).ForeColor = Color.Blue
                            ElseIf Dr01(K + M) > -0.0109 Then 'Case "-0", "0"
                                setData(vS1, K, J, Trim(Dr01(K + M)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, K, J, K).ForeColor = Color.Black
                            ElseIf Dr01(K + M) <= -0.0109 Then 'Case Is < -0.0109
                                setData(vS1, K, J, Trim(Dr01(K + M)))
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, K, J, K).ForeColor = Color.Red
                            End If
                        Else
                            ' A blank clears the value the row copied from row pROW.
                            setData(vS1, K, J, "")
                        End If

                    ElseIf (Trim(Dr01(K + M)) = "" Or Trim(Dr01(K + M)) = "0" Or Trim(Dr01(K + M)) = "0.00") And Trim(Dr01("SEL")) = 1 Then

                        ' In a detail row, a blank or zero value prints 0 in value columns (K at
                        ' or past NUMCOL - 1) and a space in text columns. With NUMCOL 16, column
                        ' 15 gets 0 and column 14 a space.
                        If (NUMCOL - 1 <= K) Then
                            setData(vS1, K, J, 0, , False)
                        Else
                            setData(vS1, K, J, " ", , )
                        End If
                        '------------
                    ElseIf IsNumeric(Dr01(K + M)) Then

                        setData(vS1, K, J, Dr01(K + M), , False)
                        ' The red threshold here is -0.009: -0.01 turns red, and -0.005 stays
                        ' black.
                        If Dr01(K + M) <= -0.009 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, K, J, K).ForeColor = Color.Red
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, K, J, K).ForeColor = Color.Black
                        End If
                    Else
                        ' Non-numeric values are written trimmed with setData's default options.
                        setData(vS1, K, J, Trim(Dr01(K + M)))

                    End If
                Next K


                ' SEL codes 2, 3, 5, 7 and 9 mark total rows. Each code writes a label, sets a
                ' back colour, and clears the text columns between the label and the first value
                ' column NUMCOL - 1. Every assignment of xPRCCD in the class sets "2", so the Else
                ' branches are the ones taken.
                If Trim(Dr01("SEL")) = "2" Then
                    If xPRCCD = "0" Then
                        setData(vS1, 6, J, "계")
                        setData(vS1, 7, J, "")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 6, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        ' Clears columns 7 to NUMCOL - 2; with NUMCOL 16 that is 8 columns, 7 to
                        ' 14.
                        vS1.ActiveSheet.ClearRange(J, 7, 1, NUMCOL - 8, True)
                    Else
                        setData(vS1, 5, J, "계")
                        setData(vS1, 6, J, "")
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 5, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        vS1.ActiveSheet.ClearRange(J, 7, 1, NUMCOL - 8, True)
                    End If

                    '/////////////////////////////////////////////////////////////////////////////////////////////
                Else
                    If Trim(Dr01("SEL")) = "3" Then
                        If xPRCCD = "0" Then
                            If vS1.ActiveSheetIndex = "0" Then
                                setData(vS1, 5, J, "소 계")
                                setData(vS1, 6, J, " ")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 5, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                            Else
                                setData(vS1, 4, J, "계")
                                setData(vS1, 5, J, " ")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 4, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                            End If
                        Else
                            setData(vS1, 4, J, "소 계")
                            setData(vS1, 5, J, " ")
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 4, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                        End If
                        ' Clears columns 6 to NUMCOL - 2; with NUMCOL 16 that is 9 columns.
                        vS1.ActiveSheet.ClearRange(J, 6, 1, NUMCOL - 7, True)
                    Else
                        If Trim(Dr01("SEL")) = "5" Then
                            If xPRCCD = "0" Then
                                setData(vS1, 4, J, "합계")
                                setData(vS1, 5, J, "  ")
                                vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 4, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                            End If
                            ' With xPRCCD "2", a SEL 5 row gets no label and no colour, only this
                            ' clear.
                            vS1.ActiveSheet.ClearRange(J, 6, 1, NUMCOL - 7, True)
                        Else
                            ' A SEL 7 row blanks columns 0 to 2, gets "합계" in column 3, is
                            ' coloured across its full width, and has columns 5 to NUMCOL - 2
                            ' cleared.
                            If Trim(Dr01("SEL")) = "7" Then
                                setData(vS1, 0, J, "    ")
                                setData(vS1, 1, J, "    ")
                                setData(vS1, 2, J, "    ")
                                If xPRCCD = "0" Then
                                    setData(vS1, 3, J, "S/#계")
                                    setData(vS1, 4, J, " ")
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT6_TMS
                                Else
                                    setData(vS1, 3, J, "합계")
                                    setData(vS1, 4, J, "    ")
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                                End If

                                vS1.ActiveSheet.ClearRange(J, 5, 1, NUMCOL - 6, True)
                            Else
                                ' A SEL 9 row blanks columns 0 to 2 and 4, is coloured with
                                ' cRPTETOT7_TMS across its full width, and has columns 5 to NUMCOL
                                ' - 2 cleared.
                                If Trim(Dr01("SEL")) = "9" Then
                                    If xPRCCD = "0" Then
                                        setData(vS1, 4, J, "      ")
                                    Else
                                        setData(vS1, 4, J, "      ")
                                    End If
                                    setData(vS1, 0, J, " ")
                                    setData(vS1, 1, J, " ")
                                    setData(vS1, 2, J, " ")
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS

                                    vS1.ActiveSheet.ClearRange(J, 5, 1, NUMCOL - 6, True)
                                End If
                            End If
                        End If
                    End If
                End If

                ' The key is stored only after the row is finished, so the next row's sequence
                ' test compares with this row.
                xTEMP2 = Trim(Dr01(M + 1))
                ' A block closes when J is the 60th row counted from pROW, that is J = pROW + 59,
                ' pROW + 119, and so on. Blocks 0, 2, 4 and so on get a trailing space on every
                ' column-0 value, and odd blocks are rewritten unchanged. Equal sequence numbers
                ' on either side of a boundary then differ by that space, so the column-0 merge
                ' breaks at each 60-row boundary.
                If J > CInt(pROW) And ((J - CInt(pROW) + 1) Mod 60) = 0 Then
                    xSpace = ""
                    If BROW Mod 2 = 0 Then
                        xSpace = " "
                        For T = S To J
                            setData(vS1, 0, T, getData(vS1, 0, T) & xSpace, , False)
                        Next
                    Else
                        For T = S To J
                            setData(vS1, 0, T, getData(vS1, 0, T), , False)
                        Next
                    End If
                    ' The next block starts on the row after the one that closed this block.
                    S = J + 1
                    BROW = BROW + 1
                End If
                J = J + 1
            Next
            ' After the loop, the unfinished last block gets the same treatment over rows S to J -
            ' 1, since J has already moved one past the last row written.
            If J > CInt(pROW) Then

                xSpace = ""
                If BROW Mod 2 = 0 Then
                    xSpace = " "
                    For T = S To J - 1
                        setData(vS1, 0, T, getData(vS1, 0, T) & xSpace, , False)
                    Next
                Else
                    For T = S To J - 1
                        setData(vS1, 0, T, getData(vS1, 0, T), , False)
                    Next
                End If
                S = J + 1
                BROW = BROW + 1
            End If

            Dim TEMP01 As String = ""
            Dim SEL As Integer = 0

            S = CInt(pROW)
            ' Walks every filled row from pROW, setting its height and, on sheet index 1, building
            ' spans.
            For T = CInt(pROW) To vS1.ActiveSheet.NonEmptyRowCount - 1

                vS1.ActiveSheet.SetRowHeight(T, rHEIGHT)


                If vS1.ActiveSheetIndex = 1 Then
                    ' On sheet index 1, column 4 is spanned two columns wide over runs of equal
                    ' values. Example: "A" in rows 18 and 19 and "B" in row 20 means that at T =
                    ' 20 the value differs, rows 18 to 19 become one two-by-two span, and the next
                    ' run starts at 20. A blank that follows a blank moves the run start past it.
                    If T > CInt(pROW) And Trim(getData(vS1, IIf(xPRCCD <> "0", 4, 5), T)) = "" And TEMP01 = "" Then
                        S = T + 1
                    ElseIf T > CInt(pROW) And TEMP01 <> getData(vS1, IIf(xPRCCD <> "0", 4, 5), T) Then
                        ' The IIf keeps the span at least one row high when a run is a single row.
                        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(S, IIf(xPRCCD <> "0", 4, 5), IIf(T - S = 0, 1, T - S), 2)
                        S = T
                    End If
                    TEMP01 = Trim(getData(vS1, IIf(xPRCCD <> "0", 4, 5), T))
                End If

            Next

            SEL = 0
            K = 0

            ' Second colour pass over every value column from NUMCOL - 1, on values rounded to 2
            ' places: -0.004 rounds to 0 and shows black. Positive values get "+" and blue only in
            ' columns whose title contains "오더". A blank cell counts as 0; other text that CDbl cannot
            ' convert ends in the Catch.
            For SEL = NUMCOL - 1 To vS1.ActiveSheet.NonEmptyColumnCount - 1
                For K = CInt(pROW) To vS1.ActiveSheet.NonEmptyRowCount - 1

                    If Math.Round(CDbl(IIf(Trim(getData(vS1, SEL, K)) = "", 0, getData(vS1, SEL, K))), 2) < 0 Then '문자열로 "-" 를 표시하지 않기때문에 수정.
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(K, SEL, K, SEL).ForeColor = Color.Red
                    ElseIf Math.Round(CDbl(IIf(Trim(getData(vS1, SEL, K)) = "", 0, getData(vS1, SEL, K))), 2) > 0 Then


                        ' The "+" sign and blue colour apply only to columns whose row pROW - 2
                        ' title contains "오더". Positive values in other columns keep the colour
                        ' set earlier.
                        If InStr(getData(vS1, SEL, pROW - 2), "오더") >= 1 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(K, SEL, K, SEL).ForeColor = Color.Blue
                            setData(vS1, SEL, K, "+" + getData(vS1, SEL, K))
                        End If
                    Else
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(K, SEL, K, SEL).ForeColor = Color.Black
                    End If
                Next K
            Next SEL
            SEL = 0 : K = 0

            Me.Cursor = Cursors.Arrow
            ' The header is redrawn after the data because the column count has changed, and
            ' HEADER_SETTING_HorizontalPages derives its page copies from ColumnCount.
            Call HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.Enabled = True     '화면 ENABLED True
            vS1.Visible = True
            vS1.ResumeLayout(True)

            SPR_END(vS1)

            DATA_SEARCH01 = True

        Catch ex As Exception
            ' On any exception, restores the cursor, progress panel and grid, redraws the header,
            ' logs the error, and returns False.
            Me.Cursor = Cursors.Arrow
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.Enabled = True
            vS1.Visible = True
            vS1.ResumeLayout(True)
            HEADER_SETTING()
            MsgLogBox(ex)
            DATA_SEARCH01 = False
        End Try
    End Function

    ''' <summary>
    ''' Writes STOT(0), STOT(1) and so on into row j, one per column from xROW1 to xROW2, because
    ''' setData takes the column before the row. No return value is assigned, so it returns False.
    ''' </summary>
    Private Function STOT_DISPLAY01(ByVal j As Long, ByRef STOT As Object, ByVal xROW1 As Long, ByVal xROW2 As Long) As Boolean

        Dim i As Integer = 0

        For i = 0 To xROW2 - xROW1 ' ROW
            setData(vS1, xROW1 + i, j, STOT(i), , False)
        Next
    End Function

    ''' <summary>
    ''' Builds the report title in row 12 (column 3, or 4 on sheet index 1) from the work-type
    ''' names, filter names, style and delivery text. It sets the title's alignment and font, then
    ''' repeats it on each horizontal page. xTITLE is not read.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        Dim UPTITLE As String, FNTITLE As String, DOWNTITLE As String, OTTITLE As String, ETCTITLE As String, SEATITLE1 As String
        Dim S_DELI_DATE1 As String = ""

        Dim titleRow As Integer
        Dim titleCol As Integer

        Dim BuyerName_ As String = ""

        UPTITLE = "" : FNTITLE = "" : SEATITLE1 = "" : OTTITLE = "" : ETCTITLE = "" : S_DELI_DATE1 = ""
        Dim titlename As String = ""

        ' The delivery suffix is the converted " 전체" for standard index 1 or 2, and empty when the
        ' box is unchecked.
        If OBJNDATE_CHK.Checked = False Then
            S_DELI_DATE1 = ""
        Else
            If OBJDELI_STAN.SelectIndex = 1 Then
                S_DELI_DATE1 = " " & WORDCONV_LAN("전체")
            ElseIf OBJDELI_STAN.SelectIndex = 2 Then
                S_DELI_DATE1 = " " & WORDCONV_LAN("전체")
            End If
        End If


        If xPRCCD = "0" Then
            titleRow = 12
            titleCol = 3
        Else
            titleRow = 12
            If vS1.ActiveSheetIndex = 1 Then
                titleCol = 4
            Else
                titleCol = 3
            End If

        End If


        ' The sample-work name comes first and the main-work name second, joined by "." when both
        ' are selected.
        If OBJPSEL(1) = True Then
            If FNTITLE = "" Then
                FNTITLE = FNTITLE + cPSEL_DTAIL2
            Else
                FNTITLE = FNTITLE + "." & cPSEL_DTAIL2
            End If
        End If
        If OBJPSEL(0) = True Then
            If FNTITLE = "" Then
                FNTITLE = FNTITLE + cPSEL_DTAIL1
            Else
                FNTITLE = FNTITLE + "." & cPSEL_DTAIL1
            End If
        End If

        ' Rewrites the column-0 left header before the title, so the page copies made below copy
        ' current text.
        Call LEFT_HEADER_SET(0)


        UPTITLE = objPERSON.Data

        BuyerName_ = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")


        ' Each filter adds a leading space plus its name, but only when a code is selected and the
        ' name is not blank.
        If objDEPT.cboText.SelectedValue <> "" Then '사업부
            DOWNTITLE = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
        End If
        If objPART.cboText.SelectedValue <> "" Then '부서
            ETCTITLE = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        End If
        If objTEAM.cboText.SelectedValue <> "" Then '팀
            OTTITLE = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        End If

        ' Example: department "X" and person "Y" give " X Y", and the extra leading space makes it
        ' "  X Y".
        titlename = DOWNTITLE & BuyerName_ & ETCTITLE & OTTITLE & IIf(UPTITLE <> "", " " & UPTITLE, "")
        If titlename <> "" Then titlename = " " & titlename


        ' "제직" is added only when titlename is not empty. " S#" with STNO appears only when the
        ' style text is not empty. The title always ends in "체크".
        SEATITLE1 = "제직"
        setData(vS1, titleCol, titleRow, WORDCONV_LAN(FNTITLE) & IIf(titlename <> "", WORDCONV_LAN(titlename) & IIf(SEATITLE1 <> "", " " & WORDCONV_LAN(SEATITLE1), ""), "") & _
                " " & WORDCONV_LAN("작지오더") & IIf(objSTYLE.Data <> "", " S#" & STNO, "") & WORDCONV_LAN(" 진행계획세부") & IIf(S_DELI_DATE1 <> "", WORDCONV_LAN(S_DELI_DATE1), "") & "체크")

        '//////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(titleRow, titleCol)   '문자 사이즈 조절 
            .HorizontalAlignment = 1 'FarPoint.Win.Spread.CellHorizontalAlignment.Left

            .VerticalAlignment = 3 'FarPoint.Win.Spread.CellVerticalAlignment.Bottom

            ' The font size comes from REPORT_HEADER_FONT_SIZE applied to the title's length, so a
            ' longer title gets the size that function returns for it.
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, titleCol, titleRow))), FontStyle.Bold Or FontStyle.Underline)

        End With
        ' Copies the finished title, left header and signature onto every horizontal page.
        HEADER_SETTING_HorizontalPages(titleCol, titleRow)

    End Sub
    ''''''''''''''''''''''''''''''''''''''''
    Private Sub HEADER_SETTING_HorizontalPages(ByVal Tcol As Integer, ByVal Trow As Integer)

        ' Treats the columns from 16 onward as pages 24 columns wide. For each page it clears and
        ' copies a 3-row by 6-column title area, spans it 3 rows by 16 columns, and writes the
        ' left header at the page's first column. It then adds one signature copy per page.
        Dim xCount As Integer = 0
        Dim upperR As Integer = 24
        Dim starCol As Integer = 16
        ' Example: 64 columns gives 48 \ 24 = 2 pages with remainder 0; 66 columns adds one more
        ' page because the remainder 2 is above 1, while 65 does not. At the base width of 16, the
        ' count is 0, nothing is copied, and Sign_Copy adds no shapes.
        Dim xCountMax As Integer = (vS1.ActiveSheet.ColumnCount - starCol) \ upperR + IIf((vS1.ActiveSheet.ColumnCount - starCol) Mod upperR > 1, 1, 0)
        Dim selEcol As Integer = Tcol - 1
        Dim _row As Integer = 3
        Dim _column As Integer = 6
        Dim _SpanRow As Integer = 3
        Dim _SpanCol As Integer = 16


        Dim CopyRange As FarPoint.Win.Spread.Model.CellRange = New FarPoint.Win.Spread.Model.CellRange(Trow, Tcol, _column, _row)
        ' Pages paste at column starCol + Tcol - 1 plus i * 24. With Tcol 3 that is column 18 for
        ' the first page and 42 for the second.
        Dim pasteRange As FarPoint.Win.Spread.Model.CellRange = New FarPoint.Win.Spread.Model.CellRange(Trow, starCol + selEcol, _column, _row)

        For i As Integer = 0 To xCountMax - 1

            vS1.ActiveSheet.ClearRange(pasteRange.Row, pasteRange.Column + i * upperR, _row, _column, False)
            vS1.ActiveSheet.CopyRange(CopyRange.Row, CopyRange.Column, pasteRange.Row, pasteRange.Column + i * upperR, _row, _column, False)
            vS1.ActiveSheet.AddSpanCell(pasteRange.Row, pasteRange.Column + i * upperR, _SpanRow, _SpanCol)
            ' The left header for page i goes to column 16 + i * 24, that is 16, 40 and so on.
            LEFT_HEADER_SET(starCol + i * upperR)
        Next
        ' One signature copy is made per page, and earlier copies with the same names are
        ' replaced.
        Sign_Copy(xCountMax)

    End Sub
    '''''''''''''''''''''''''
    Private Sub LEFT_HEADER_SET(ByVal COL As Integer)
        ' Writes 15 header lines into rows 0 to 14 of column COL: site and program tag, query date
        ' with delivery text, creation time, author, four criteria, four categories, two details
        ' and origin. It sets font size 4, left alignment and top padding 0, and greys rows 5, 7,
        ' 11 and 14. It is called for column 0 and for each horizontal page.
        Dim DELI_DATE1 As String = ""
        Dim WONSanji As String = "전체"
        If OBJNDATE_CHK.Checked = True Then '납기조건 체크
            '구분자 ~로 사용
            Dim S_DELI_DATE1 As String() = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            ' Standard index 2 gives "(전체)". Otherwise the text is the split range plus the first
            ' item's text from its sixth character to the end; for "ABCDE12", Mid returns "12".
            ' The combo value must contain "~".
            If OBJDELI_STAN.SelectIndex = 2 Then DELI_DATE1 = "(전체)" Else DELI_DATE1 = " 납기일:" & STR2DATE_KOR(S_DELI_DATE1(0)) & "~" & STR2DATE_KOR(S_DELI_DATE1(1)) & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"

        Else
            DELI_DATE1 = "(전체)"
        End If

        Dim WCHK2__ As String = cWCHK3 '구분4
        Dim WCHK3__ As String = cPsel1    '구분5
        Dim WSGBN__ As String = cWSEL3
        Dim GUKGA As String = cNATION3

        cPRGTAG = PRGTAG

        setData(vS1, COL, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " " & "(" & cPRGTAG & ")")
        setData(vS1, COL, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE) & WORDCONV_LAN(DELI_DATE1))
        setData(vS1, COL, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()))
        ' The author line shows cADMIN when Pub.SAN equals cPEACESAN, and Pub.NAM otherwise.
        setData(vS1, COL, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))

        setData(vS1, COL, 4, WORDCONV_LAN("기준①") & " : " & cSALES1)
        setData(vS1, COL, 5, WORDCONV_LAN("기준②") & " : " & GUKGA)
        setData(vS1, COL, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
        setData(vS1, COL, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)
        setData(vS1, COL, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(WCHK3__))
        setData(vS1, COL, 9, WORDCONV_LAN("구분②") & " : " & WORDCONV_LAN(WSGBN__))
        setData(vS1, COL, 10, WORDCONV_LAN("구분③") & " : " & cWCHK1)
        setData(vS1, COL, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)
        setData(vS1, COL, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3)
        setData(vS1, COL, 13, WORDCONV_LAN("세부②") & " : " & cDTL3)
        setData(vS1, COL, 14, WORDCONV_LAN("원산지") & " : " & WORDCONV_LAN(WONSanji))

        ' Greys the header lines in rows 5, 7, 11 and 14 of this column.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, COL).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, COL).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, COL).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, COL).ForeColor = Color.LightGray


        vS1.ActiveSheet.Cells(0, COL, 14, COL).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, COL, 14, COL).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, COL, 0, COL).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
        vS1.ActiveSheet.Cells(0, COL, 14, COL).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Splits the style entry into STNO and PONO for the search. It returns False, and the search
    ''' does not run, when no PONO can be found or the split throws.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean

        Dim STYLE_SPLIT As String() = New String(1) {"", ""}

        Try

            If objSTYLE.Data <> "" Then

                STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data)

                ' With at least two parts, PONO is the second part after REPLACE_SYMBOL2.
                ' Otherwise OBJ_STYLE2 resolves the entry again and it is split again; if that
                ' lookup fails, the search stops with a message.
                If STYLE_SPLIT.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                Else
                    If OBJ_STYLE2(objSTYLE, "") = True Then
                        STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data)
                        PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.", MsgBoxStyle.OkOnly, Nothing)
                        Return False
                    End If
                End If

                STNO = STYLE_SPLIT(0).ToString

            Else
                ' An empty style clears both values, so the previous search's PONO is not sent
                ' again.
                STNO = "" : PONO = ""
            End If

            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Among the toolbar buttons, only tsbMain5 does anything here: it prints the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)

        Dim i As Integer = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then               '조회

        ElseIf btn.Equals(tsbMain2) Then           '신규


        ElseIf btn.Equals(tsbMain3) Then           '변경


        ElseIf btn.Equals(tsbMain5) Then           '출력

            ' Print settings are applied before PrintSheet, so each print uses the current
            ' D_REPORT values.
            form_print_setting_VS1()
            Call vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If

    End Sub
    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim REPORT_XMLPATH As String = filename
        Try
            ' If opening fails, a message is shown and the control keeps whatever layout it held
            ' before.
            vS1.Open(REPORT_XMLPATH)

        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub

    Private Sub form_print_setting_VS1() '출력전 형식 설정 함수 

        Try


            ' Stops without changing print settings when SEARCH_REPORT returns False. Otherwise
            ' the margins, last repeated row and orientation set below come from D_REPORT.
            Dim RPT_DATA_SEARCH As Boolean = T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ")
            If RPT_DATA_SEARCH = False Then Exit Sub

            ' A new rules collection replaces the previous one in pi on each print.
            Dim rules As SmartPrintRulesCollection = New SmartPrintRulesCollection()
            rules.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
            rules.Add(New BestFitColumnRule(ResetOption.None))
            rules.Add(New FarPoint.Win.Spread.LandscapeRule(ResetOption.None))
            pi.SmartPrintRules = rules

            With pi

                .ZoomFactor = 1.0F
                .FirstPageNumber = 1
                .PrintType = CType(1, FarPoint.Win.Spread.PrintType)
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

                .ShowColumnHeader = CType(2, FarPoint.Win.Spread.PrintHeader)
                .ShowRowHeader = CType(2, FarPoint.Win.Spread.PrintHeader)
                .ShowColumnFooter = CType(0, FarPoint.Win.Spread.PrintHeader)
                .ShowColumnFooterEachPage = True

                .ShowTitle = CType(0, FarPoint.Win.Spread.PrintTitle)

                .ShowSubtitle = CType(0, FarPoint.Win.Spread.PrintTitle)
                .ShowPrintDialog = False

                .UseMax = True

                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None

                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Repeating from row 0 to D_REPORT's end row puts the header block on every
                ' printed page.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1
                .PrintToPdf = False
                .PdfWriteMode = Nothing
                .PdfWriteTo = Nothing

                .Margin.Top = D_REPORT.MARGIN_TOP   '조절
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON   '조절
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
                .Centering = FarPoint.Win.Spread.Centering.None
                .Margin.Left = 17
                ' The footer uses Spread print codes for a right-aligned 8-point "Page n of m".
                .Footer = "/r /fz" & Chr(34) & "8" & Chr(34) & " Page /p of /pc"
                ' This second assignment leaves ShowPrintDialog True, overriding the False set
                ' above.
                .ShowPrintDialog = True
            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Reapplies the KNIT settings, reopens the layout, and repeats FORM_INIT's steps without
    ''' SEARCH_DELI or hiding the delivery controls. It then runs DATA_INIT to write the header.
    ''' </summary>
    Private Sub OBJPRCCD_SelectIndexChange(sender As Object, e As MouseEventArgs)

        PRCCD = "2"
        xREPORT_NAME = "F_RPT_TNA_NEW_KNIT"
        xREPORT_GUBUN = "KNIT"
        xPRCCD = "2"


        Dim fix_xmlPath As String = ""
        Dim REPORT_XMLPATH As String = Application.StartupPath + "\REPORT_XML\"

        If Directory.Exists(REPORT_XMLPATH) = True Then
            '레포트파일 선택 

            fix_xmlPath = Application.StartupPath + "\REPORT_XML\" + xREPORT_NAME
            If fix_xmlPath = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If
            fix_xmlPath = fix_xmlPath + ".xml"

            OpenSpreadFile(fix_xmlPath)


            Dim i As Integer = 0, DCNT As Integer = 0, CNT As Integer = 0, SlipCol As Integer = 0
            '//////////////////////////////////////////////////////////////////////////////////

            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                Dim i1 As Integer = 0
                vS1.ActiveSheet.AddRows(0, 10)   '//빈로우(0) 10줄(1) 추가됨.
                vS1.ActiveSheet.CopyRange(9, 0, 0, 0, 10, 1, True)
                vS1.ActiveSheet.SetRowHeight(0, 14)

                For i1 = 1 To (pROW - 4)
                    vS1.ActiveSheet.SetRowHeight(i1, 6)
                Next
            End If


            '//////////////////////////////////////////////////////////////////////////////

            i = 0 : DCNT = 0 : CNT = 0
            DCNT = vS1.ActiveSheet.ColumnCount - 1
            For i = 0 To DCNT '콜럼위치 찾기
                If InStr(getData(vS1, i, pROW - 2), "오더잔량") > 0 Then
                    CNT += 1
                    NUMCOL = i + 1
                    If CNT > 0 Then Exit For
                End If
            Next

            i = 0 : CNT = 0


            If OBJDELI_STAN.SelectIndex <> 2 Then OBJDELI_STAN.SelectIndex = 2
            '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////
            '타이틀 제목 옮기기
            DCNT = vS1.ActiveSheet.ColumnCount - 1
            For i = 0 To DCNT
                If InStr(Trim(getData(vS1, i, pROW - 2)), "사종.조직 및 원단명") > 0 Then
                    CNT += 1
                    SlipCol = i
                    If CNT > 0 Then Exit For
                End If
            Next
            If vS1.ActiveSheetIndex = 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(pROW, SlipCol, 1, 2)
            End If


            If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                If Pub.NAT = "3" Then '베트남 조회
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN_VIET.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                Else
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If
            End If


            DCNT = vS1.ActiveSheet.ColumnCount - 1
            For i = 0 To DCNT
                If Not IsNothing(getData(vS1, i, pROW - 1)) Then

                    setData(vS1, i, pROW - 1, WORDCONV_LAN(getData(vS1, i, pROW - 1))) '아래선긋는 row

                End If
                setData(vS1, i, pROW - 2, WORDCONV_LAN(getData(vS1, i, pROW - 2)))
            Next


            ' Hides the second sheet, as FORM_INIT does.
            vS1.Sheets(1).Visible = False '본후가 안보이게.

            DATA_INIT()

        End If
    End Sub

    ''' <summary>
    ''' Reloads the delivery combo for the chosen standard: index 1 by week, index 2 for all. Other
    ''' indexes leave it as it is.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndexChange(sender As Object, e As MouseEventArgs) Handles OBJDELI_STAN.SelectIndexChange
        If OBJDELI_STAN.SelectIndex = 1 Then
            SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then
            SEARCH_DELI("ALL")
        End If
    End Sub

    ''' <summary>
    ''' The delivery standard and range controls are shown only while the date check is on.
    ''' </summary>
    Private Sub OBJNDATE_CHK_CheckedChanged(sender As Object, e As EventArgs) Handles OBJNDATE_CHK.CheckedChanged
        If OBJNDATE_CHK.Checked = True Then
            OBJDELI_STAN.Visible = True
            OBJDELI_COMBO.Visible = True
        Else
            OBJDELI_STAN.Visible = False
            OBJDELI_COMBO.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Loads the departments for the objGCODE code, adds an "all" entry with an empty code, and
    ''' binds them to objDEPT. If the procedure returns no rows, the combo keeps its previous
    ''' source.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Dim Dr01 As DataRow = Nothing

        Try

            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, _
                         {objGCODE.Code, "", "", "", "", ""})

            If DS01.Tables(0).Rows.Count > 0 Then

                With DS01

                    Dr01 = .Tables(0).NewRow()

                    Dr01("DEPT_NAME") = "사업부 전체"
                    Dr01("DEPT_CODE") = ""

                    .Tables(0).Rows.Add(Dr01)

                    ' An ascending sort places the empty code first in DefaultView, which the
                    ' bound combo displays, so index 0 is the "all" entry.
                    .Tables(0).DefaultView.Sort = "DEPT_CODE ASC"

                End With

                ' The combo keeps this table, so the next search that replaces DS01 does not
                ' detach it.
                objDEPT.cboText.DataSource = DS01.Tables(0) '//콤보박스에서 보여지는 값
                objDEPT.cboText.DisplayMember = "DEPT_NAME" '콤보박스에서 보여지는 값이 나타나는 열을 설정
                objDEPT.cboText.ValueMember = "DEPT_CODE" '콤보박스에서 선택한 항목의 값을 사용하기위해 사용하는 값
                objDEPT.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try


    End Sub
    ''' <summary>
    ''' Loads the parts for the current objGCODE and department, adds an "all" entry with an empty
    ''' code sorted first, and binds them to objPART.
    ''' </summary>
    Private Sub KEY_COUNT_PART()

        Dim Dr01 As DataRow = Nothing

        Try

            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, _
                         {objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", ""})
            If DS01.Tables(0).Rows.Count > 0 Then

                With DS01

                    Dr01 = .Tables(0).NewRow()

                    Dr01("PART_NAME") = "부서 전체"
                    Dr01("PART_CODE") = ""

                    .Tables(0).Rows.Add(Dr01)

                    .Tables(0).DefaultView.Sort = "PART_CODE ASC"

                End With

                objPART.cboText.DataSource = DS01.Tables(0) '//콤보박스에서 보여지는 값
                objPART.cboText.DisplayMember = "PART_NAME" '콤보박스에서 보여지는 값이 나타나는 열을 설정
                objPART.cboText.ValueMember = "PART_CODE" '콤보박스에서 선택한 항목의 값을 사용하기위해 사용하는 값
                objPART.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try


    End Sub
    ''' <summary>
    ''' Loads the teams for the current objGCODE, department and part, adds an "all" entry with an
    ''' empty code sorted first, and binds them to objTEAM.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()

        Dim Dr01 As DataRow = Nothing

        Try

            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, _
                         {objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", ""})
            If DS01.Tables(0).Rows.Count > 0 Then

                With DS01

                    Dr01 = .Tables(0).NewRow()

                    Dr01("TEAM_NAME") = "팀 전체"
                    Dr01("TEAM_CODE") = ""

                    .Tables(0).Rows.Add(Dr01)

                    .Tables(0).DefaultView.Sort = "TEAM_CODE ASC"

                End With

                objTEAM.cboText.DataSource = DS01.Tables(0) '//콤보박스에서 보여지는 값
                objTEAM.cboText.DisplayMember = "TEAM_NAME" '콤보박스에서 보여지는 값이 나타나는 열을 설정
                objTEAM.cboText.ValueMember = "TEAM_CODE" '콤보박스에서 선택한 항목의 값을 사용하기위해 사용하는 값
                objTEAM.cboText.SelectedIndex = 0
            End If

        Catch ex As Exception
            MsgLogBox(ex)
        End Try


    End Sub
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged


        ' Index 0 is the "all" department, so the part and team lists are dropped instead of
        ' loaded.
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_PART()

        End If

    End Sub

    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged

        ' Index 0 is the "all" part, so the team list is dropped instead of loaded.
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            KEY_COUNT_TEAM()
        End If

    End Sub
    ''' <summary>
    ''' Adds one signature rectangle per horizontal page. Each copy has the size of rectangle1,
    ''' shows SIGN.PNG stretched with a transparent outline, and is placed in a row beside the
    ''' original.
    ''' </summary>
    Private Sub Sign_Copy(ByVal COUNT As Integer)
        Dim vShape As FarPoint.Win.Spread.DrawingSpace.RectangleShape = vS1.ActiveSheet.GetShape("rectangle1")
        Dim cntSHEET As Integer = COUNT
        Dim Ispace As Integer = 1134
        Try
            For i As Integer = 1 To cntSHEET


                Dim rectname As String = String.Format("rectangle1_copy_{0}", i)
                ' Removes any earlier copy with the same name, so redrawing the header does not
                ' stack shapes.
                If vS1.ActiveSheet.GetShape(rectname) IsNot Nothing Then vS1.ActiveSheet.RemoveShape(rectname)
                Dim RSShape As FarPoint.Win.Spread.DrawingSpace.RectangleShape = New FarPoint.Win.Spread.DrawingSpace.RectangleShape
                RSShape.Name = String.Format("rectangle1_copy_{0}", i)
                ' Takes its size from rectangle1; if the layout has no such shape, this line
                ' throws and the Catch shows the message.
                RSShape.Width = vShape.Width
                RSShape.Height = vShape.Height
                RSShape.BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                RSShape.BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
                RSShape.ShapeOutlineColor = Color.Transparent
                vS1.ActiveSheet.AddShape(RSShape)
                ' Copy i is placed at x = 848 + i * 1134, so copy 1 sits at 1982 and copy 2 at
                ' 3116.
                Dim location As Integer = 848 + (i * Ispace)
                CType(vS1.ActiveSheet.GetShape(RSShape.Name), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New Point(location, SignBoxTopMargin)

            Next


        Catch ex As Exception
            Dim strMsg As String = ex.Message
            MsgBoxEx(strMsg).ToString()
        End Try

    End Sub

End Class
