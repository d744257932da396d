' Builds a sales-side or purchase-side invoice status report on the vS1 FarPoint Spread sheet,
' starting from an XML layout template, and prints it. At load, keywords in the form caption
' preselect the option combos. XML_SET then opens the template, COL_SET renames column captions,
' and HEADER_SETTING with LEFT_HEADER_SET writes the title and the criteria block at the top left.
' A search runs DATA_CHECK, then DATA_SEARCH01 turns the option combos into flag strings for one
' stored-procedure call and copies the returned rows beneath template row pROW, colouring subtotal
' rows by their SEL code. The company, division, department and team combos cascade through the
' KEY_COUNT_* lookups, and the fields STNO, PONO, mPRCCD and xRGCD_CODE carry values from one
' search into the next.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
''' <summary>
''' DS01 is overwritten by each combo lookup and by DATA_SEARCH01, so at any moment it holds the
''' result of whichever of them ran last.
''' </summary>
Public Class P_RPT_SALES_BUYING_INVOICE
    Inherits Calvenex.B_PFP1
    Private Dsu01 As Integer
    ''' <summary>
    ''' Copied from cPRGTAG at load and written back to cPRGTAG by LEFT_HEADER_SET just before the
    ''' program tag is printed in row 0.
    ''' </summary>
    Dim PRGTAG As String = ""
    ''' <summary>
    ''' A single PrintInfo reused for every print; form_print_setting_VS1 refills its settings and
    ''' assigns it to the active sheet each time.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Template name shared by XML_SET, which opens REPORT_XML\&lt;name&gt;.xml under the startup
    ''' folder, and by form_print_setting_VS1, which looks up print settings by the same
    ''' REPORT_NAME. OBJGUBUN_SelectedIndexChanged stops before reloading when it is empty.
    ''' </summary>
    Dim xREPORT_NAME As String = ""

    '엑셀출력용
    Dim pROW = 18 '/// 포맷 시트에서의 행카운터
    Dim NUMCOL As Integer = 0
    ''' <summary>
    ''' Row height given to each added data row and, after loading, to every row from pROW down to
    ''' the last non-empty row.
    ''' </summary>
    Dim rHEIGHT = 10
    Dim dsT As DataTable
    Dim COL() As Integer = New Integer() {}
    Dim mCOL_TEXT() As String = New String() {}

    ''' <summary>
    ''' Procedure that DATA_SEARCH01 calls through PrcDS. The arguments are matched by position, so
    ''' inserting or moving one there must be mirrored in the procedure's parameter order.
    ''' </summary>
    Private tCallProcedure As String = ""
    Private title As String = ""
    ''' <summary>
    ''' Sent as the procedure's report selector. DATA_SEARCH01 sets it to "SB" before each call, so
    ''' the initial "SB_AMT" is never the value sent.
    ''' </summary>
    Private xR_SEL As String = "SB_AMT"
    ''' <summary>
    ''' Code filter chosen per department in DATA_SEARCH01: "" for knitting, "001" for dyeing, "002"
    ''' for printing, "ALL" for processing, inspection and production, and the OBJPRCCD choice for
    ''' finishing. Because it is a field, it keeps the previous search's value when no branch
    ''' assigns it, as with finishing and OBJPRCCD outside 1 to 3.
    ''' </summary>
    Private xRGCD_CODE As String = ""
    ''' <summary>
    ''' Process name set by DATA_SEARCH01 from objGUBUN4 and sent to the procedure. DATA_CHECK reads
    ''' it before DATA_SEARCH01 runs, so that check sees the value left by the previous search, or
    ''' Nothing before the first one.
    ''' </summary>
    Private mPRCCD As String
    ''' <summary>
    ''' STNO and PONO are split out of objSTYLE by DATA_CHECK and passed to the procedure; both are
    ''' reset to "" when the style box is empty. A non-empty STNO also drops the division,
    ''' department, team and person parts from the title in HEADER_SETTING.
    ''' </summary>
    Private STNO As String = ""
    Private PONO As String = ""
    ''' <summary>
    ''' Set to "KNITTING" when department option 1 is selected and to "ELSE" otherwise, on every
    ''' option change.
    ''' </summary>
    Private FLAG01 As String = "KNITTING"
    Dim H_FLAG(15) As Integer
    ''' <summary>
    ''' Preselects the report options from the caption, then loads and prepares the sheet. XML_SET
    ''' must come before COL_SET and DATA_INIT, because both write into the sheet that XML_SET
    ''' opens.
    ''' </summary>
    Private Sub P_RPT_SALES_BUYING_INVOICE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form name is appended before the keyword scans below, so those scans search the
        ' caption plus that name.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG
        tCallProcedure = "USP_PRT_ORDER_REPORT_2024_VER2"
        xREPORT_NAME = "F_RPT_SALES_BUYING_INVOICE"
        ' Grouping option fixed at 6 on load; DATA_SEARCH01 sends it as PRTGUBN "6".
        objGUBUN2.SelectIndex = 6

        ' A caption containing 매출 (sales) selects the sales side (1), and anything else selects
        ' the purchase side (2). The same keyword decides below whether objGUBUN5 or objGUBUN5_1
        ' receives the list selection.
        If InStr(Me.Text, "매출") <> 0 Then
            objGUBUN1.SelectIndex = 1
        Else
            objGUBUN1.SelectIndex = 2
        End If
        ' 현황 picks the summary view (1) and 내역 the detail view (2); with neither word, objGUBUN3
        ' keeps its designer value.
        If InStr(Me.Text, "현황") <> 0 Then
            objGUBUN3.SelectIndex = 1
        ElseIf InStr(Me.Text, "내역") <> 0 Then
            objGUBUN3.SelectIndex = 2
        End If
        ' Maps a department keyword to objGUBUN4 index 1 to 7, and the first matching keyword
        ' wins. That index drives the process mapping in DATA_SEARCH01 and the department name in
        ' the title.
        If InStr(Me.Text, "편직부") <> 0 Then
            objGUBUN4.SelectIndex = 1
        ElseIf InStr(Me.Text, "염색부") <> 0 Then
            objGUBUN4.SelectIndex = 2
        ElseIf InStr(Me.Text, "날염부") <> 0 Then
            objGUBUN4.SelectIndex = 3
        ElseIf InStr(Me.Text, "가공부") <> 0 Then
            objGUBUN4.SelectIndex = 4
        ElseIf InStr(Me.Text, "검사부") <> 0 Then
            objGUBUN4.SelectIndex = 5
        ElseIf InStr(Me.Text, "완성부") <> 0 Then
            objGUBUN4.SelectIndex = 6
        ElseIf InStr(Me.Text, "생산부") <> 0 Then
            objGUBUN4.SelectIndex = 7
        End If
        ' InStr matches substrings, so each negated word must be tested before its stem: 미출고
        ' contains 출고, 미청구 contains 청구 and 미처리 contains 처리. A caption with 미출고 therefore gets 6,
        ' while one with only 출고 gets 5; 생산 is tested last.
        If InStr(Me.Text, "매출") <> 0 Then
            If InStr(Me.Text, "오더") <> 0 Then
                objGUBUN5.SelectIndex = 1
            ElseIf InStr(Me.Text, "필요") <> 0 Then
                objGUBUN5.SelectIndex = 2
            ElseIf InStr(Me.Text, "입고") <> 0 Then
                objGUBUN5.SelectIndex = 3
            ElseIf InStr(Me.Text, "재고") <> 0 Then
                objGUBUN5.SelectIndex = 7
            ElseIf InStr(Me.Text, "미출고") <> 0 Then
                objGUBUN5.SelectIndex = 6
            ElseIf InStr(Me.Text, "출고") <> 0 Then
                objGUBUN5.SelectIndex = 5
            ElseIf InStr(Me.Text, "미청구") <> 0 Then
                objGUBUN5.SelectIndex = 9
            ElseIf InStr(Me.Text, "청구") <> 0 Then
                objGUBUN5.SelectIndex = 8
            ElseIf InStr(Me.Text, "미입금") <> 0 Then
                objGUBUN5.SelectIndex = 11
            ElseIf InStr(Me.Text, "결제") <> 0 Then
                objGUBUN5.SelectIndex = 10
            ElseIf InStr(Me.Text, "미처리") <> 0 Then
                objGUBUN5.SelectIndex = 13
            ElseIf InStr(Me.Text, "처리") <> 0 Then
                objGUBUN5.SelectIndex = 12
            ElseIf InStr(Me.Text, "생산") <> 0 Then
                objGUBUN5.SelectIndex = 4
            End If
        Else
            ' The purchase side fills objGUBUN5_1 with the same index layout as objGUBUN5, except
            ' that 작업 지시서 selects 1 and 미지급 selects 11.
            If InStr(Me.Text, "작업 지시서") <> 0 Then
                objGUBUN5_1.SelectIndex = 1
            ElseIf InStr(Me.Text, "필요") <> 0 Then
                objGUBUN5_1.SelectIndex = 2
            ElseIf InStr(Me.Text, "입고") <> 0 Then
                objGUBUN5_1.SelectIndex = 3
            ElseIf InStr(Me.Text, "재고") <> 0 Then
                objGUBUN5_1.SelectIndex = 7
            ElseIf InStr(Me.Text, "미출고") <> 0 Then
                objGUBUN5_1.SelectIndex = 6
            ElseIf InStr(Me.Text, "출고") <> 0 Then
                objGUBUN5_1.SelectIndex = 5
            ElseIf InStr(Me.Text, "미청구") <> 0 Then
                objGUBUN5_1.SelectIndex = 9
            ElseIf InStr(Me.Text, "청구") <> 0 Then
                objGUBUN5_1.SelectIndex = 8
            ElseIf InStr(Me.Text, "미지급") <> 0 Then
                objGUBUN5_1.SelectIndex = 11
            ElseIf InStr(Me.Text, "결제") <> 0 Then
                objGUBUN5_1.SelectIndex = 10
            ElseIf InStr(Me.Text, "미처리") <> 0 Then
                objGUBUN5_1.SelectIndex = 13
            ElseIf InStr(Me.Text, "처리") <> 0 Then
                objGUBUN5_1.SelectIndex = 12
            ElseIf InStr(Me.Text, "생산") <> 0 Then
                objGUBUN5_1.SelectIndex = 4
            End If
        End If
        ' 구분6 셋팅
        If InStr(Me.Text, "원사팀") <> 0 Then
            ' Maps a team keyword to objGUBUN6 index 1 to 7. DATA_SEARCH01 reads teams 4 and 5 to
            ' choose the dyeing and printing processes, and HEADER_SETTING turns the index back
            ' into a team name.
            objGUBUN6.SelectIndex = 1
        ElseIf InStr(Me.Text, "제직팀") <> 0 Then
            objGUBUN6.SelectIndex = 2
        ElseIf InStr(Me.Text, "검단출고팀") <> 0 Then
            objGUBUN6.SelectIndex = 3
        ElseIf InStr(Me.Text, "생산팀") <> 0 Then
            objGUBUN6.SelectIndex = 4
        ElseIf InStr(Me.Text, "준비팀") <> 0 Then
            objGUBUN6.SelectIndex = 5
        ElseIf InStr(Me.Text, "검사팀") <> 0 Then
            objGUBUN6.SelectIndex = 6
        ElseIf InStr(Me.Text, "완성팀") <> 0 Then
            objGUBUN6.SelectIndex = 7
        End If

        ' Template first, then caption renaming, then toolbar and filter setup, and finally the
        ' default dates and the header text.
        Call XML_SET()
        Call COL_SET()
        Call FORM_INIT()
        Call DATA_INIT()
    End Sub
    Private Sub FORM_INIT()
        Call TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True})
        Call grpCondHide(vS1)
        ' The two detail labels joined with ";" become objPSEL's options. Option 0 starts checked,
        ' so unless the user changes it a search sends PRT_BFGUBN "1" and PRT_SAMPLEGUBN "0".
        objPSEL.Data = WORDCONV_LAN(cPSEL_DTAIL1) & ";" & WORDCONV_LAN(cPSEL_DTAIL2)
        objPSEL(0) = True
    End Sub
    Private Sub DATA_INIT()
        Call JDATE_SET()
        ' TextCellType1 is shared: DATA_SEARCH01 assigns it to the template row and HEADER_SETTING
        ' to the title cell, so the ShrinkToFit set here applies to both.
        CType(TextCellType1, EditBaseCellType).ShrinkToFit = True
        ' The default range is the month ending on Pub.DAT. DateAdd steps back one calendar month
        ' and, when the earlier month is shorter, clamps the day to that month's last day.
        objDATE.SDATE = DateAdd(DateInterval.Month, -1, STR2DATE(Pub.DAT, ""))
        objDATE.EDATE = STR2DATE(Pub.DAT, "")

        ' Fills the title and criteria block before any search, using the option values chosen at
        ' load.
        HEADER_SETTING()
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Row pROW (18) is the template row for data. This clears its values but keeps its
        ' formatting, clears every row below completely, and trims the sheet to pROW + 1 rows so
        ' DATA_SEARCH01 can grow it again by copying that row.
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        vS1.ActiveSheet.RowCount = pROW + 1
        ' DATA_CHECK also sets STNO and PONO from the style box, so it must run before the search.
        ' HEADER_SETTING then runs after any outcome of DATA_SEARCH01.
        If DATA_CHECK() = True Then
            Call DATA_SEARCH01()
            Call HEADER_SETTING()
        End If
    End Sub
    ''' <summary>
    ''' Each title button opens the lookup for its own box. A company chosen through the "SELL"
    ''' lookup clears the division, department and team combos and reloads only the division list,
    ''' because each lower list is loaded when the level above it changes.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick, objPERSON.btnTitleClick, objSTYLE.btnTitleClick, objOGcode.btnTitleClick, objPROCESSING.btnTitleClick, objBUYER.btnTitleClick, objOUTGCODE.btnTitleClick
        If sender.Equals(objGCODE.btnTitle) = True Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                Call KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objPERSON.btnTitle) = True Then
            OBJ_SANO(objPERSON, Keys.F1, "1")
        End If
        If sender.Equals(objOGcode.btnTitle) = True Then
            OBJ_GCODE(objOGcode, Keys.F1, "A")
        End If
        If sender.Equals(objSTYLE.btnTitle) = True Then
            If OBJ_STYLE(objSTYLE) = True Then
            End If
        End If
        If sender.Equals(objBUYER.btnTitle) = True Then
            OBJ_BUYER(objBUYER)
        End If
        If sender.Equals(objOUTGCODE.btnTitle) = True Then
            OBJ_GCODE(objOUTGCODE, Keys.F1, "A", "SUB")
        End If
        If sender.Equals(objPROCESSING.btnTitle) = True Then
            OBJ_PROCESSING(objPROCESSING, True)
        End If
    End Sub
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.txtTextKeyDown, objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown, objOGcode.txtTextKeyDown, objPROCESSING.txtTextKeyDown, objBUYER.txtTextKeyDown
        If sender.Equals(objGCODE.txtText) = True Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing
                Call KEY_COUNT_DEPT()
            End If
        End If
        ' This block runs on every key event from any listed box, not only the company box. Once
        ' the company code is empty, the division, department and team lists are unbound and the
        ' person text is cleared, so those filters go out empty on the next search.
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If
        If sender.Equals(objPERSON.txtText) = True Then
            OBJ_SANO(objPERSON, Keys.F1, "1")
        End If
        If sender.Equals(objOGcode.txtText) = True Then
            OBJ_GCODE(objOGcode, Keys.F1, "A")
        End If
        If sender.Equals(objSTYLE.txtText) = True Then
            If OBJ_STYLE(objSTYLE) = True Then
            End If
        End If
        If sender.Equals(objBUYER.txtText) = True Then
            OBJ_BUYER(objBUYER)
        End If
        If sender.Equals(objOUTGCODE.txtText) = True Then
            OBJ_GCODE(objOUTGCODE, Keys.F1, "A", "SUB")
        End If
        If sender.Equals(objPROCESSING.txtText) = True Then
            OBJ_PROCESSING(objPROCESSING, True)
        End If
    End Sub


    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Spreadsheet key handling is delegated to the shared vS_KeyDown helper.
        vS_KeyDown(vS1, sender, e)
    End Sub
    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        Dim r As Integer = e.Row
        Dim c As Integer = e.Column
        If sender.Equals(vS1) Then
            Dim iButton As Integer = e.Button
        End If
    End Sub
    Private clickCount As Integer = 0
    Private Sub grpCond_Click(sender As Object, e As MouseEventArgs) Handles grpCond.MouseDown
        ' The menu item that shows the CALVENEX-only criteria is offered only to the CALVENEX account.
        If Pub.SAN = cPEACESAN Then
            If e.Button = MouseButtons.Right Then
                CMS_SET(cmsMain, grpCond, "CALVENEX 검색조건")
            End If
        End If
    End Sub

    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ROW = vS1.ActiveSheet.ActiveRow.Index
        ' The two focus handlers pass TLS_SET enable patterns that differ only in the third entry,
        ' which is True while the sheet has focus.
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, True, False, True})
    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call TLS_SET(tlsMain, Nothing, New Boolean() {False, False, False, False, True})
    End Sub
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        ' Switching the sheet tab does not reopen the file. XML_SET("1") only reapplies the tab,
        ' font and signature-shape settings to the newly active sheet. COL_SET then renames its
        ' captions, which takes effect only if that sheet still holds the template words.
        Call XML_SET("1")
        Call COL_SET()
    End Sub
    ''' <summary>
    ''' Converts the option combos into the flag strings the procedure expects, calls it once, and
    ''' lays the rows out below the template row. Returns False when nothing matches or an exception
    ''' is caught, and True after the sheet is filled and shown.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        ' mPRCCD01, PRTGUBN and mXRGUBUN are assigned only in some branches below; when no branch
        ' matches, the procedure receives Nothing for them.
        Dim mPRCCD01 As String
        Dim PRTGUBN As String
        Dim mXRGUBUN As String
        Try
            Dim i As Integer = 0
            Dim drN As DataRow = Nothing
            Dim r As Integer = 0, c As Integer = 0
            r = pROW
            Dim mET As Integer = pROW
            Dim k As Integer = 0
            Dim PRT_BFGUBN As String = "0"
            Dim PRT_SAMPLEGUBN As String = "0"
            Dim mJBGUBN As String = ""
            Dim mJill As String = ""
            Dim mOCCURGUBN As String = "0"
            Dim mPRI2 As String = ""
            Dim M_PROCESSING As String = ""
            Dim PRTSEQ As String = ""
            Dim PRT_DTLGUBN As String = ""
            Dim PRT_NUGUBN As String = ""
            Dim PRTMLGUBN As String = ""
            Dim PRTMONGUBN As String = ""
            Dim PRT_SDGUBN As String = ""
            Dim GRGUBN As String = ""
            Dim PROCESSING As String = ""
            Dim mRDGUBN As String = ""
            Dim GCODE As String = ""
            Dim OUTGCODE As String = ""
            Dim Cnt As Integer = 0
            ' Always "3" here, whatever objJBGU shows; objJBGU's own index is sent as a separate
            ' argument.
            mJBGUBN = "3"

            ' Each objPSEL option becomes its own "1"/"0" flag, so both, one or neither can be
            ' requested; DATA_CHECK rejects both only on sheet 7.
            If objPSEL(0) = True Then
                PRT_BFGUBN = "1"
            Else
                PRT_BFGUBN = "0"
            End If
            If objPSEL(1) = True Then
                PRT_SAMPLEGUBN = "1"
            Else
                PRT_SAMPLEGUBN = "0"
            End If

            xR_SEL = "SB"
            GCODE = objGCODE.Code
            OUTGCODE = objOUTGCODE.Code
            ' Occurrence index 2 sends "1" and anything else sends "0". For objPRI, index 2 sends
            ' "" and every other index sends "1".
            If objOccur.SelectIndex = 2 Then
                mOCCURGUBN = "1"
            Else
                mOCCURGUBN = "0"
            End If
            If objPRI.SelectIndex = 2 Then
                mPRI2 = ""
            Else
                mPRI2 = "1"
            End If
            ' Each department sets the process name mPRCCD, the class mPRCCD01 and the xRGCD_CODE
            ' filter. Only knitting (1) and production (7) set PRTSEQ to "5"; the others send "".
            ' mPRCCD01 is a String, so numeric assignments such as 1 arrive as "1".
            If objGUBUN4.SelectIndex = 1 Then
                PRTSEQ = "5"
                mPRCCD01 = ""
                mPRCCD = "편직"
                xRGCD_CODE = ""
            ElseIf objGUBUN4.SelectIndex = 2 Then
                ' For dyeing (2) and printing (3), the team picks the processes. Team 4 sends the
                ' department's own process with class "1", team 5 sends BATCHING with class "2",
                ' and 8 sends both names comma-joined with class "2". Any other team leaves
                ' M_PROCESSING "" and mPRCCD01 Nothing.
                If objGUBUN6.SelectIndex = 4 Then
                    M_PROCESSING = "DYEING"
                    mPRCCD01 = 1
                ElseIf objGUBUN6.SelectIndex = 5 Then
                    M_PROCESSING = "BATCHING"
                    mPRCCD01 = 2
                ElseIf objGUBUN6.SelectIndex = 8 Then
                    M_PROCESSING = "BATCHING,DYEING"
                    mPRCCD01 = 2
                End If
                mPRCCD = "염색"
                xRGCD_CODE = "001"
            ElseIf objGUBUN4.SelectIndex = 3 Then
                If objGUBUN6.SelectIndex = 4 Then
                    M_PROCESSING = "PRINT"
                    mPRCCD01 = 1
                ElseIf objGUBUN6.SelectIndex = 5 Then
                    M_PROCESSING = "BATCHING"
                    mPRCCD01 = 2
                ElseIf objGUBUN6.SelectIndex = 8 Then
                    M_PROCESSING = "BATCHING,PRINT"
                    mPRCCD01 = 2
                End If
                mPRCCD = "나염"
                xRGCD_CODE = "002"
            ElseIf objGUBUN4.SelectIndex = 4 Then
                M_PROCESSING = "가공"
                mPRCCD01 = 3
                mPRCCD = "가공"
                xRGCD_CODE = "ALL"
            ElseIf objGUBUN4.SelectIndex = 5 Then
                M_PROCESSING = ""
                mPRCCD01 = 4
                mPRCCD = "검사"
                xRGCD_CODE = "ALL"
            ElseIf objGUBUN4.SelectIndex = 6 Then
                M_PROCESSING = ""
                mPRCCD01 = 6
                mPRCCD = "완성"
                ' Finishing takes its code filter from OBJPRCCD: 1 gives "001", 2 gives "002" and
                ' 3 gives "ALL". Other values leave the previous xRGCD_CODE in place.
                If OBJPRCCD.SelectIndex = "1" Then
                    xRGCD_CODE = "001"
                ElseIf OBJPRCCD.SelectIndex = "2" Then
                    xRGCD_CODE = "002"
                ElseIf OBJPRCCD.SelectIndex = "3" Then
                    xRGCD_CODE = "ALL"
                End If
            ElseIf objGUBUN4.SelectIndex = 7 Then
                M_PROCESSING = ""
                PRTSEQ = "5"
                mPRCCD01 = 6
                mPRCCD = "업무"
                xRGCD_CODE = "ALL"
            End If


            ' Grouping index 1 to 6 is sent as the same digit; outside that range PRTGUBN is
            ' Nothing.
            If objGUBUN2.SelectIndex = 1 Then
                PRTGUBN = "1"
            ElseIf objGUBUN2.SelectIndex = 2 Then
                PRTGUBN = "2"
            ElseIf objGUBUN2.SelectIndex = 3 Then
                PRTGUBN = "3"
            ElseIf objGUBUN2.SelectIndex = 4 Then
                PRTGUBN = "4"
            ElseIf objGUBUN2.SelectIndex = 5 Then
                PRTGUBN = "5"
            ElseIf objGUBUN2.SelectIndex = 6 Then
                PRTGUBN = "6"
            End If

            ' Builds a quoted list from the comma-separated processing text, with four single
            ' quotes on each side of every item. For example "DYEING,PRINT" becomes
            ' ''''DYEING'''',''''PRINT''''. Spaces after commas stay inside the quotes, and an
            ' empty box sends "".
            If Trim(objPROCESSING.Data) <> "" Then
                PROCESSING = "''''" & Replace(Trim(objPROCESSING.Data), ",", "''''" & "," & "''''") & "''''"
            End If

            ' The equal radio sends "1", the except radio sends "2", and neither sends "".
            If objRdEqual.Checked Then
                mRDGUBN = "1"
            ElseIf objRdExcept.Checked Then
                mRDGUBN = "2"
            Else
                mRDGUBN = ""
            End If

            ' mXRGUBUN names the dataset, and the six flags say which column groups the procedure
            ' fills. Where a branch exists, selections 1 and 2 set only PRT_DTLGUBN, selections 3
            ' to 7 set PRT_DTLGUBN and PRT_NUGUBN, and 8 to 13 set all six. Example: sales side,
            ' summary view and objGUBUN5 = 8 send "CUNGGU" with every flag "1".
            If objGUBUN1.SelectIndex = 1 Then
                ' The summary view has no branch for 6, 9 or 11; with those selections mXRGUBUN
                ' stays Nothing and the flags stay "".
                If (objGUBUN3.SelectIndex = 1) Then
                    If objGUBUN5.SelectIndex = 1 Then
                        mXRGUBUN = "ORDER"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 2 Then
                        mXRGUBUN = "NEED"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 3 Then
                        mXRGUBUN = "In"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 4 Then
                        mXRGUBUN = "PROD"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 5 Then
                        mXRGUBUN = "OUT"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 7 Then
                        mXRGUBUN = "STOCK"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 8 Then
                        mXRGUBUN = "CUNGGU"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                        GRGUBN = "1"
                    ElseIf objGUBUN5.SelectIndex = 10 Then
                        mXRGUBUN = "PAY"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                        GRGUBN = "1"

                    ElseIf objGUBUN5.SelectIndex = 12 Then
                        mXRGUBUN = "TOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5.SelectIndex = 13 Then
                        mXRGUBUN = "NOTTOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    End If
                ElseIf (objGUBUN3.SelectIndex = 2) Then
                    If objGUBUN5.SelectIndex = 1 Then
                        mXRGUBUN = "ORDER"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 2 Then
                        mXRGUBUN = "NEED"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        GRGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 3 Then
                        mXRGUBUN = "NOTIN"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 4 Then
                        mXRGUBUN = "NOTPROD"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 5 Then
                        mXRGUBUN = "NOTOUT"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 6 Then
                        mXRGUBUN = "NOTOUTFAIL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 7 Then
                        mXRGUBUN = "STOCK"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5.SelectIndex = 8 Then
                        mXRGUBUN = "NOTCUNGGU"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5.SelectIndex = 9 Then
                        mXRGUBUN = "NOTCUNGGUFAIL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5.SelectIndex = 10 Then
                        mXRGUBUN = "NOTIPGUM"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5.SelectIndex = 11 Then
                        mXRGUBUN = "NOTIPGUMFAIL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5.SelectIndex = 12 Then
                        mXRGUBUN = "TOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5.SelectIndex = 13 Then
                        mXRGUBUN = "NOTTOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    End If
                End If
            ElseIf objGUBUN1.SelectIndex = 2 Then
                If (objGUBUN3.SelectIndex = 1) Then
                    If objGUBUN5_1.SelectIndex = 1 Then
                        mXRGUBUN = "ORDER"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 2 Then
                        mXRGUBUN = "NEED"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 3 Then
                        mXRGUBUN = "In"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 4 Then
                        mXRGUBUN = "PROD"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 5 Then
                        mXRGUBUN = "OUT"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 7 Then
                        mXRGUBUN = "STOCK"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                        GRGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 8 Then
                        mXRGUBUN = "CUNGGU"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                        GRGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 10 Then
                        mXRGUBUN = "PAY"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                        GRGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 12 Then
                        mXRGUBUN = "TOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 13 Then
                        mXRGUBUN = "NOTTOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    End If
                ElseIf (objGUBUN3.SelectIndex = 2) Then
                    If objGUBUN5_1.SelectIndex = 1 Then
                        mXRGUBUN = "ORDER"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 2 Then
                        mXRGUBUN = "NEED"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "0"
                        PRTMLGUBN = "0"
                        GRGUBN = "0"
                        PRTMONGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 3 Then
                        mXRGUBUN = "NOTIN"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 4 Then
                        mXRGUBUN = "NOTPROD"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 5 Then
                        mXRGUBUN = "NOTOUT"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 6 Then
                        mXRGUBUN = "NOTOUTFAIL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 7 Then
                        mXRGUBUN = "STOCK"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "0"
                        PRTMONGUBN = "0"
                        GRGUBN = "0"
                        PRT_SDGUBN = "0"
                    ElseIf objGUBUN5_1.SelectIndex = 8 Then
                        mXRGUBUN = "NOTCUNGGU"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 9 Then
                        mXRGUBUN = "NOTCUNGGUFAIL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 10 Then
                        mXRGUBUN = "NOTIPGUM"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 11 Then
                        mXRGUBUN = "NOTIPGUMFAIL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        PRTMONGUBN = "1"
                        GRGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 12 Then
                        mXRGUBUN = "TOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    ElseIf objGUBUN5_1.SelectIndex = 13 Then
                        mXRGUBUN = "NOTTOTAL"
                        PRT_DTLGUBN = "1"
                        PRT_NUGUBN = "1"
                        PRTMLGUBN = "1"
                        GRGUBN = "1"
                        PRTMONGUBN = "1"
                        PRT_SDGUBN = "1"
                    End If
                End If
            End If

            ' One procedure call returns the whole report. Besides the combos, it sends the dates
            ' as DATE2STR strings, the STNO and PONO fields set by DATA_CHECK, the active sheet
            ' index, objGUBUN3's index, and the fixed values "2" and "3" at their positions.
            DS01 = PrcDS(tCallProcedure, cn, objWCHK.SelectIndex, PRT_BFGUBN, PRT_SAMPLEGUBN, "0",
                        objJBGU.SelectIndex, mJBGUBN, GCODE, "",
                        objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue,
                        objTEAM.cboText.SelectedValue, mJill, objPERSON.Data, objPERSON.Code,
                        STNO, PONO, DATE2STR(objDATE.SDATE),
                        DATE2STR(objDATE.EDATE), xR_SEL, xRGCD_CODE, objBUYER.Code,
                        objBUYER.Data, mOCCURGUBN, mPRI2, "", "",
                        "2", mPRCCD, M_PROCESSING, PRTSEQ, mPRCCD01,
                        PRT_DTLGUBN, PRT_NUGUBN, PRTMLGUBN, PRTMONGUBN, PRT_SDGUBN, GRGUBN,
                        PRTGUBN, "3", vS1.ActiveSheetIndex, mXRGUBUN, objGUBUN3.SelectIndex,
                        PROCESSING, mRDGUBN, objOGcode.Code, objNU.SelectIndex, "", objGUBUN1.SelectIndex, OUTGCODE, OBJVAT.SelectIndex)
            ' With no rows, the progress UI is hidden, the sheet is finished through SPR_END, the
            ' user is told, and the header is refreshed. The sheet keeps only the cleared template
            ' row left by btnSearch.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                SPR_END(vS1)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                Call HEADER_SETTING()
                Return False
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1
            ' Hides the sheet and suspends layout while rows are written; both are restored at the
            ' end and in the Catch block.
            vS1.Visible = False
            vS1.Enabled = True
            vS1.SuspendLayout()

            ' The bar is driven by the sheet row r, which starts at 18, not by a row counter. With
            ' 100 result rows (Maximum 101), it moves from 19 to 101 over the first 83 rows; with
            ' fewer than 18 rows, it does not move.
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            r = pROW
            ' The template row gets a white background and the shared text cell type. Row pROW
            ' receives the first result row, and every later row is copied from it.
            vS1.ActiveSheet.ClearRange(r, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 0, r, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            ' Data columns after SEL map onto sheet columns: sheet column i shows drN(i + c). When
            ' SEL is result column 0, c = 1 and sheet column 0 shows result column 1. If SEL is
            ' missing, IndexOf returns -1 and c becomes 0.
            c = DS01.Tables(0).Columns.IndexOf("SEL") + 1


            ' Column 0 merges whenever neighbouring rows hold equal text. Columns 1 to 13 are
            ' Restricted, so they merge only where the column to their left is also merged.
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
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(12, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(13, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            ' The small font is set on the template row before the loop so that every copied row
            ' inherits it.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Font = New Font("굴림", 5.5)
            For Each drN In DS01.Tables(0).Rows
                If ProgressBar1.Maximum > r Then
                    ProgressBar1.Value = r + 1
                End If
                mJill = Trim(drN(c + 1))
                ' Each row after the first is inserted at r and copied from the template row with
                ' its formatting. The copied values are then cleared, leaving only the formatting
                ' for the loop below to fill.
                If r > pROW Then
                    vS1.ActiveSheet.AddRows(r, 1)
                    vS1.ActiveSheet.SetRowHeight(r, rHEIGHT)
                    vS1.ActiveSheet.CopyRange((pROW), 0, r, 0, 1, (vS1.ActiveSheet.ColumnCount), False)
                    vS1.ActiveSheet.ClearRange(r, 0, 1, vS1.ActiveSheet.ColumnCount, True)

                End If
                ' Blank values become a single space, and text is trimmed. Numbers are written
                ' only in columns whose unit row (pROW - 1) is not white; COL_SET whitens that row
                ' for hidden amount columns and backslash-marked columns, so those columns get no
                ' numbers.
                For i = 0 To vS1.ActiveSheet.ColumnCount - 1
                    If Trim(CStr(drN(i + c))) = "" Then
                        setData(vS1, i, r, " ")
                    ElseIf IsNumeric(drN(i + c)) = True Then
                        If vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, i).ForeColor <> Color.White Then
                            ' Columns whose unit row mentions YD are rounded to whole numbers with
                            ' thousands separators. For example, 1234.56 shows as "1,235", and
                            ' -12.3 shows as "-12" in red.
                            If InStr(CType(getData(vS1, i, pROW - 1), String), "YD") >= 1 Then
                                If CDbl(Format(CDec(drN(i + c)), "#,##0")) < 0 Then
                                    setData(vS1, i, r, Trim(Format(CDec(drN(i + c)), "#,##0")))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, i, r, i).ForeColor = Color.Red
                                ElseIf Not (CDbl(Format(CDec(drN(i + c)), "#,##0")) = 0 And drN("SEL") = 1) Then
                                    setData(vS1, i, r, Trim(Format(CDec(drN(i + c)), "#,##0")))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, i, r, i).ForeColor = Color.Black
                                End If
                            Else
                                ' Other numeric columns keep the raw value, red when negative and
                                ' black otherwise, again skipping zeros on SEL = 1 rows.
                                If drN(i + c) < 0 Then
                                    setData(vS1, i, r, drN(i + c))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, i, r, i).ForeColor = Color.Red
                                ElseIf Not (drN(i + c) = 0 And drN("SEL") = 1) Then
                                    setData(vS1, i, r, drN(i + c))
                                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, i, r, i).ForeColor = Color.Black
                                End If
                            End If
                        End If
                    Else
                        setData(vS1, i, r, Trim(CStr(drN(i + c))))
                    End If
                Next i
                ' SEL marks the row kind. Rows with SEL 2 are left plain. Total rows 3, 4, 6, 11
                ' and 12 get a coloured band and a label in the column where the band starts
                ' (column 2, 1, 0, 0 and 0 respectively). SEL 8 and any other value keep the plain
                ' formatting.
                If Trim(drN("SEL")) <> "2" Then
                    If Trim(drN("SEL")) = "3" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 2, r, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT4
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 2, r, 2).HorizontalAlignment = 2
                        setData(vS1, 2, r, "계", "")
                    ElseIf Trim(drN("SEL")) = "4" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 1, r, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 1, r, 1).HorizontalAlignment = 2
                        setData(vS1, 1, r, "소 계", "")
                    ElseIf Trim(drN("SEL")) = "6" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 0, r, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 0, r, 0).HorizontalAlignment = 2
                        setData(vS1, 0, r, "일 계", "")
                    ElseIf Trim(drN("SEL")) = "8" Then
                        '業務 合計
                    ElseIf Trim(drN("SEL")) = "11" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 0, r, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 0, r, 0).HorizontalAlignment = 2
                        setData(vS1, 0, r, "월 계", "")
                    ElseIf Trim(drN("SEL")) = "12" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 0, r, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(r, 0, r, 0).HorizontalAlignment = 2
                        setData(vS1, 0, r, "년 계", "")
                    End If
                End If

                Dim FF As String = Trim(drN(c + 1))
                ' Rows are grouped in blocks of 60 counted from pROW, so the first block is rows
                ' 18 to 77, where 77 - 18 + 1 = 60. Blocks with even k get a trailing space
                ' appended to column 0, and odd blocks are rewritten unchanged. Equal column-0
                ' text in adjacent blocks therefore differs, and the Always merge breaks at block
                ' edges.
                If r > pROW And ((r - pROW + 1) Mod 60) = 0 Then
                    Dim xSpace As String = ""
                    If k Mod 2 = 0 Then
                        xSpace = " " : For Cnt = mET To r
                            setData(vS1, 0, Cnt, getData(vS1, 0, Cnt) & xSpace, "")
                        Next
                    Else
                        For Cnt = mET To r
                            setData(vS1, 0, Cnt, getData(vS1, 0, Cnt))
                        Next
                    End If
                    mET = (r + 1) : k = k + 1
                End If

                r = r + 1

            Next
            ' The last, partial block is treated the same way, continuing the even/odd
            ' alternation.
            If r > pROW Then
                Dim xSpace As String = ""
                If k Mod 2 = 0 Then : xSpace = " "
                    For Cnt = mET To (r - 1)
                        setData(vS1, 0, Cnt, getData(vS1, 0, Cnt) & xSpace, "")
                    Next
                Else
                    For Cnt = mET To (r - 1)
                        setData(vS1, 0, Cnt, getData(vS1, 0, Cnt))
                    Next
                End If

                mET = (r + 1) : k = k + 1

            End If

            ' Row heights are reapplied from pROW to the last non-empty row. This range includes
            ' the template row itself, which the loop's SetRowHeight did not size.
            For i = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(i, rHEIGHT)
            Next i
            Call HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Enabled = True
            vS1.Visible = True
            SPR_END(vS1)

            Return True
        Catch ex As Exception
            ' On failure, layout is resumed and the sheet shown again, the error goes to
            ' MsgLogBox, and False is returned. Rows already written stay on the sheet.
            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)
            vS1.Visible = True
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Composes the title from the current options, writes it into the template's title cell, and
    ''' then refreshes the left-hand criteria block.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "", Optional ByVal FLAG As Integer = 0, Optional ByVal H_FLAG() As Integer = Nothing)
        Dim STITLE As String = ""
        Dim S3TITLE As String = ""
        Dim S0TITLE As String = ""
        Dim S1TITLE As String = ""
        Dim POS As String = ""
        Dim PSY As String = ""
        Dim mPONO As String = ""
        Dim mOrder As String = ""
        Dim mTYPE As String = ""
        Dim mDEPT_NAME As String = ""
        Dim mPART_NAME As String = ""
        Dim mTEAM_NAME As String = ""
        Dim mSAN_NAME As String = ""
        Dim C_COL As Integer
        Dim C_ROW As Integer
        Dim i As Integer = 0, k As Integer = 0
        Dim gTitle As String = ""
        Dim oGUBUN As String = ""
        ' The title cell is the first non-empty cell found while scanning rows 8 to pROW - 4 (14)
        ' and columns 1 to ColumnCount - 2. Because the title stays in that cell, later calls find
        ' it again. If nothing is found, C_COL and C_ROW stay 0, so the title lands in cell (0,
        ' 0), which LEFT_HEADER_SET then overwrites.
        For i = 8 To pROW - 4
            For k = 1 To vS1.ActiveSheet.ColumnCount - 2
                If Trim(getData(vS1, k, i)) <> "" Then
                    C_COL = k : C_ROW = i : Exit For
                End If
            Next k
            If Trim(getData(vS1, k, i)) <> "" Then
                Exit For
            End If
        Next i
        ' Option 1's label is placed before option 0's, joined by "." when both are set.
        If objPSEL(1) = True Then
            If STITLE = "" Then
                STITLE = STITLE & cPSEL_DTAIL2
            Else
                STITLE = STITLE & "." & cPSEL_DTAIL2
            End If
        End If
        If objPSEL(0) = True Then
            If STITLE = "" Then
                STITLE = STITLE & cPSEL_DTAIL1
            Else
                STITLE = STITLE & "." & cPSEL_DTAIL1
            End If
        End If
        ' The department index becomes its name, and the team index becomes a team name only where
        ' it belongs to that department. Knitting takes teams 1 to 3, dyeing and printing 4 and 5,
        ' processing 4, inspection 6, finishing 7, and production none.
        If objGUBUN4.SelectIndex = 1 Then
            oGUBUN = "편직부"
            If objGUBUN6.SelectIndex = 1 Then
                POS = "원사팀"
            ElseIf objGUBUN6.SelectIndex = 2 Then
                POS = "제직팀"
            ElseIf objGUBUN6.SelectIndex = 3 Then
                POS = "검단출고팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 2 Then
            oGUBUN = "염색부"
            If objGUBUN6.SelectIndex = 4 Then
                POS = "생산팀"
            ElseIf objGUBUN6.SelectIndex = 5 Then
                POS = "준비팀"
            End If

        ElseIf objGUBUN4.SelectIndex = 3 Then
            oGUBUN = "날염부"
            If objGUBUN6.SelectIndex = 4 Then
                POS = "생산팀"
            ElseIf objGUBUN6.SelectIndex = 5 Then
                POS = "준비팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 4 Then
            oGUBUN = "가공부"
            If objGUBUN6.SelectIndex = 4 Then
                POS = "생산팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 5 Then
            oGUBUN = "검사부"
            If objGUBUN6.SelectIndex = 6 Then
                POS = "검사팀"
            End If
        ElseIf objGUBUN4.SelectIndex = 6 Then
            oGUBUN = "완성부"
            If objGUBUN6.SelectIndex = 7 Then
                POS = "완성팀"
            End If

        ElseIf objGUBUN4.SelectIndex = 7 Then
            oGUBUN = "생산부"
        End If
        ' The list selection becomes the report-kind word. For 8 to 11, the sales side uses 입금
        ' words and the purchase side 지급 words.
        If objGUBUN1.SelectIndex = 1 Then
            If objGUBUN5.SelectIndex = 1 Then
                S1TITLE = "오더수주"
            ElseIf objGUBUN5.SelectIndex = 2 Then
                S1TITLE = "필요"
            ElseIf objGUBUN5.SelectIndex = 3 Then
                S1TITLE = "입고"
            ElseIf objGUBUN5.SelectIndex = 4 Then
                S1TITLE = "생산"
            ElseIf objGUBUN5.SelectIndex = 5 Then
                S1TITLE = "출고"
            ElseIf objGUBUN5.SelectIndex = 6 Then
                S1TITLE = "미출고"
            ElseIf objGUBUN5.SelectIndex = 7 Then
                S1TITLE = "재고"
            ElseIf objGUBUN5.SelectIndex = 8 Then
                S1TITLE = "입금청구"
            ElseIf objGUBUN5.SelectIndex = 9 Then
                S1TITLE = "입금미청구"
            ElseIf objGUBUN5.SelectIndex = 10 Then
                S1TITLE = "입금결제"
            ElseIf objGUBUN5.SelectIndex = 11 Then
                S1TITLE = "입금미입금"
            ElseIf objGUBUN5.SelectIndex = 12 Then
                S1TITLE = "처리종합"
            ElseIf objGUBUN5.SelectIndex = 13 Then
                S1TITLE = "미처리종합"
            End If
        Else
            If objGUBUN5_1.SelectIndex = 1 Then
                S1TITLE = "작업지시서"
            ElseIf objGUBUN5_1.SelectIndex = 2 Then
                S1TITLE = "필요"
            ElseIf objGUBUN5_1.SelectIndex = 3 Then
                S1TITLE = "입고"
            ElseIf objGUBUN5_1.SelectIndex = 4 Then
                S1TITLE = "생산"
            ElseIf objGUBUN5_1.SelectIndex = 5 Then
                S1TITLE = "출고"
            ElseIf objGUBUN5_1.SelectIndex = 6 Then
                S1TITLE = "미출고"
            ElseIf objGUBUN5_1.SelectIndex = 7 Then
                S1TITLE = "재고"
            ElseIf objGUBUN5_1.SelectIndex = 8 Then
                S1TITLE = "지급청구"
            ElseIf objGUBUN5_1.SelectIndex = 9 Then
                S1TITLE = "지급미청구"
            ElseIf objGUBUN5_1.SelectIndex = 10 Then
                S1TITLE = "지급결제"
            ElseIf objGUBUN5_1.SelectIndex = 11 Then
                S1TITLE = "지급미지급"
            ElseIf objGUBUN5_1.SelectIndex = 12 Then
                S1TITLE = "처리종합"
            ElseIf objGUBUN5_1.SelectIndex = 13 Then
                S1TITLE = "미처리종합"
            End If
        End If
        S3TITLE = "송장관리"
        If objGUBUN1.SelectIndex = "1" Then
            S0TITLE = " 매출업체별"
        ElseIf objGUBUN1.SelectIndex = "2" Then
            S0TITLE = " 매입업체별"
        End If
        ' 매입 매출
        mTYPE = IIf(objGCODE.Code <> "", objGCODE.Data, "전업체")
        ' An outsourcing company name is added only when objOUTGCODE has a code. mTYPE falls back
        ' to 전업체 when no company is chosen.
        mOrder = IIf(objOUTGCODE.Code <> "", objOUTGCODE.Data, "")
        ' A division is named only when one is selected. One specific company code, "000015", gets
        ' the label KR사업부; every other company gets 사업부.
        If Trim(objDEPT.cboText.SelectedValue) <> "" Then
            If objGCODE.Code = "000015" Then
                mDEPT_NAME = "KR사업부"
            Else
                mDEPT_NAME = "사업부"
            End If
        End If
        If objPART.cboText.SelectedValue <> "" Then
            ' SelectedItem is the bound row, so the name is read from the lookup's PART_NAME
            ' column, and below from its TEAM_NAME column.
            mPART_NAME = IIf(Trim(objPART.cboText.SelectedItem.Item("PART_NAME")) <> "", Trim(objPART.cboText.SelectedItem.Item("PART_NAME")), "")
        End If
        If objTEAM.cboText.SelectedValue <> "" Then
            mTEAM_NAME = IIf(Trim(objTEAM.cboText.SelectedItem.Item("TEAM_NAME")) <> "", Trim(objTEAM.cboText.SelectedItem.Item("TEAM_NAME")), "")
        End If
        mSAN_NAME = IIf(objPERSON.Data <> "", objPERSON.Data, "")
        mPONO = IIf(STNO <> "", "S/#" & STNO, "")

        ' Each non-empty part gets a leading space, so the concatenation below reads as
        ' space-separated words.
        If oGUBUN <> "" Then
            oGUBUN = " " & oGUBUN
        End If
        If POS <> "" Then
            POS = " " & POS
        End If

        If mTYPE <> "" Then
            mTYPE = " " & mTYPE
        End If

        ' The division label is shown only when no department is chosen; with a department, the
        ' department name takes its place.
        If mDEPT_NAME <> "" And mPART_NAME = "" Then
            mDEPT_NAME = " " & mDEPT_NAME
        Else
            mDEPT_NAME = ""
        End If
        If mPART_NAME <> "" Then
            mPART_NAME = " " & mPART_NAME
        End If
        If mTEAM_NAME <> "" Then
            mTEAM_NAME = " " & mTEAM_NAME
        End If

        ' Sheets whose name contains 과, 담당 or 스타일 add the fixed text " 1과" to the title.
        If InStr(vS1.ActiveSheet.SheetName, "과") >= 1 Or InStr(vS1.ActiveSheet.SheetName, "담당") >= 1 Or InStr(vS1.ActiveSheet.SheetName, "스타일") >= 1 Then
            PSY = " 1" & "과"
        End If
        If mSAN_NAME <> "" Then
            mSAN_NAME = " " & mSAN_NAME
        End If
        ' With a style number, the title shows S/# and the style instead of the organisation
        ' parts, which are blanked here.
        If mPONO <> "" Then
            mPONO = " " & mPONO
            mDEPT_NAME = "" : mPART_NAME = "" : mTEAM_NAME = "" : PSY = "" : mSAN_NAME = ""
        End If
        If mOrder <> "" Then
            mOrder = " " & mOrder
        End If
        ' Example: option 0 only, knitting, team 1, no company, sales side, list selection 1, and
        ' a sheet without those name words. The result is the option-0 label followed by " 편직부 원사팀
        ' 전업체 매출업체별 오더수주 송장관리".
        gTitle = STITLE & oGUBUN & POS & mTYPE & mDEPT_NAME & mPART_NAME & mTEAM_NAME & PSY & mSAN_NAME & mPONO & S0TITLE & mOrder & " " & S1TITLE & " " & S3TITLE
        setData(vS1, C_COL, C_ROW, gTitle)

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(C_ROW, C_COL)
            .HorizontalAlignment = 2
            .VerticalAlignment = 3
            ' The bold underlined title takes a font size that REPORT_HEADER_FONT_SIZE picks from
            ' the title's length.
            .Font = New Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, C_COL, C_ROW))), FontStyle.Bold Or FontStyle.Underline)
        End With
        CType(TextCellType1, EditBaseCellType).ShrinkToFit = True
        CType(TextCellType1, EditBaseCellType).WordWrap = False
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(C_ROW, C_COL).CellType = TextCellType1
        LEFT_HEADER_SET()
    End Sub

    ''' <summary>
    ''' Writes the criteria block into column 0, rows 0 to 14. Each row holds a localised label, " :
    ''' " and a value, and the rows are spanned so the text runs over neighbouring columns.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim sTITLE1 As String = ""
        Dim sTITLE2 As String = ""
        Dim sTITLE3 As String = ""
        Dim sTITLE4 As String = ""
        Dim sTITLE5 As String = ""
        Dim sTITLE6 As String = ""
        Dim sTITLE7 As String = ""
        Dim sTITLE8 As String = ""
        Dim sTITLE9 As String = ""


        ' The objNU wording (cNU1 for index 1, cNU2 otherwise) is appended to the date line only
        ' for the total views 12 and 13.
        If objGUBUN5.SelectIndex = 12 Or objGUBUN5.SelectIndex = 13 Or objGUBUN5_1.SelectIndex = 12 Or objGUBUN5_1.SelectIndex = 13 Then
            If objNU.SelectIndex = "1" Then
                sTITLE1 = " (" & cNU1 & ")"
            Else
                sTITLE1 = " (" & cNU2 & ")"
            End If
        End If
        If objGUBUN1.SelectIndex = 1 Then
            sTITLE2 = " " & cSALES1
        ElseIf objGUBUN1.SelectIndex = 2 Then
            sTITLE2 = " " & cSALES2
        End If
        sTITLE3 = cJSEL3
        ' sTITLE4 starts empty, so it becomes cPsel1 when either option is set and stays empty
        ' otherwise.
        If objPSEL(0) = True Or objPSEL(1) = True Then
            If sTITLE4 = "" Then
                sTITLE4 = sTITLE4 & cPsel1
            Else
                sTITLE4 = sTITLE4 & "." & cPsel1
            End If
        End If

        If objJBGU.SelectIndex = 1 Then
            sTITLE5 = cWSEL1
        ElseIf objJBGU.SelectIndex = 2 Then
            sTITLE5 = cWSEL2
        ElseIf objJBGU.SelectIndex = 3 Then
            sTITLE5 = cWSEL3
        End If
        If objWCHK.SelectIndex = 1 Then
            sTITLE6 = cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            sTITLE6 = cWCHK2
        ElseIf objWCHK.SelectIndex = 3 Then
            sTITLE6 = cWCHK3
        End If

        If objOccur.SelectIndex = 1 Then
            sTITLE7 = cOCCUR1
        ElseIf objOccur.SelectIndex = 2 Then
            sTITLE7 = cOCCUR3
        End If
        If objPRI.SelectIndex = 1 Then
            sTITLE8 = cDTL1
        ElseIf objPRI.SelectIndex = 2 Then
            sTITLE8 = cDTL3
        End If

        ' The VAT wording is added to 기준① only for selections 8 to 11, the same selections that
        ' make OBJVAT visible.
        If objGUBUN5.SelectIndex = "8" Or objGUBUN5.SelectIndex = "9" Or objGUBUN5.SelectIndex = "10" Or objGUBUN5.SelectIndex = "11" Or objGUBUN5_1.SelectIndex = "8" Or objGUBUN5_1.SelectIndex = "9" Or objGUBUN5_1.SelectIndex = "10" Or objGUBUN5_1.SelectIndex = "11" Then
            If OBJVAT.SelectIndex = 1 Then
                sTITLE9 = " " & cVAT1
            Else
                sTITLE9 = " " & cVAT2
            End If
        End If

        ' cPRGTAG is reset from the value saved at load, replacing whatever it held since, before
        ' row 0 is written.
        cPRGTAG = PRGTAG
        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")")
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(objDATE.SDATE) & " ~ " & DATE2STRINGDATE2(objDATE.EDATE) & sTITLE1)
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") + " : " & WORDCONV_LAN(SQLServer_Now_Word()))
        ' The creator line shows cADMIN instead of the user's name when the signed-in account is
        ' cPEACESAN, the same check that unlocks the extra search-panel menu.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") + " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM))

        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & sTITLE2 & cQTYAMT3 & sTITLE9)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & cNATION3)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & sTITLE4)
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & sTITLE5)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & sTITLE6)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & sTITLE7)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & sTITLE8)
        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & "전체")

        ' Rows 5, 7, 11 and 14, whose values are fixed constants rather than option choices, are
        ' drawn in light grey.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4.0)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = 1


        ' Rows 0 to 7 span five columns, and rows 8 to 14 span two.
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(0, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(1, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(2, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(3, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(4, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(5, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(6, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(7, 0, 1, 5)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(8, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(9, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(10, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(11, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(14, 0, 1, 2)
    End Sub
    ''' <summary>
    ''' Validates the options for the active sheet and prepares STNO and PONO. Returns False after
    ''' telling the user and focusing the control to fix, and True when the search may run.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Dim STYLE_SPLIT() As String = New String() {"", ""}
        Try
            If objSTYLE.Data <> "" Then
                ' For knitting (1) and production (7), the style text carries a PO number after
                ' "^(". The part after it, cleaned by REPLACE_SYMBOL2, becomes PONO, and the part
                ' before it becomes STNO. Without that separator, OBJ_STYLE2 is asked to resolve
                ' the style first.
                If objGUBUN4.SelectIndex = 1 Or objGUBUN4.SelectIndex = 7 Then
                    STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                    If STYLE_SPLIT.Length >= 2 Then
                        PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                    Else
                        If OBJ_STYLE2(objSTYLE, "KNITTING") Then
                            STYLE_SPLIT = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                            PONO = REPLACE_SYMBOL2(STYLE_SPLIT(1).ToString)
                        Else
                            ' Without a resolvable PO, only the 업무 process accepts the text as a
                            ' bare style, with PONO 없음. mPRCCD is set by DATA_SEARCH01, so this
                            ' tests the department of the previous search.
                            If mPRCCD = "업무" Then
                                STYLE_SPLIT(0) = objSTYLE.Data.ToString
                                PONO = "없음"
                            Else
                                MsgBox("PONO가 필요 합니다.")
                                Return False
                            End If
                        End If
                    End If
                    STNO = STYLE_SPLIT(0).ToString

                Else
                    ' Other departments use the whole text as the style number and leave PONO as
                    ' it was.
                    STNO = objSTYLE.Data.ToString
                End If
            Else
                STNO = ""
                PONO = ""
            End If
            ' Each sheet index requires the organisation levels it groups by. Sheet 1 needs a
            ' company; 2 adds the division; 3 adds the department; 4 and 5 add the team; 6 adds
            ' the person. Sheet 7 needs a style and at most one objPSEL option, and other sheets
            ' need nothing.
            Select Case vS1.ActiveSheetIndex
                Case 1
                    If objGCODE.Code = "" Then
                        Call MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                        objGCODE.Focus()
                        Return False
                    End If
                Case 2  '사업부
                    If objGCODE.Code = "" Then
                        Call MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                        objGCODE.Focus()
                        Return False
                    End If
                    If Trim(objDEPT.cboText.SelectedValue) = "" Then
                        Call MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        objDEPT.Focus()
                        Return False
                    End If
                Case 3  '부서
                    If objGCODE.Code = "" Then
                        Call MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                        objGCODE.Focus()
                        Return False
                    End If
                    If Trim(objDEPT.cboText.SelectedValue) = "" Then
                        Call MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        objDEPT.Focus()
                        Return False
                    End If
                    If objPART.cboText.SelectedValue = "" Then
                        Call MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        objPART.Focus()
                        Return False
                    End If
                Case 4  '팀
                    If objGCODE.Code = "" Then
                        Call MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                        objGCODE.Focus()
                        Return False
                    End If
                    If Trim(objDEPT.cboText.SelectedValue) = "" Then
                        Call MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        objDEPT.Focus()
                        Return False
                    End If
                    If objPART.cboText.SelectedValue = "" Then
                        Call MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        objPART.Focus()
                        Return False
                    End If
                    If objTEAM.cboText.SelectedValue = "" Then
                        Call MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        objTEAM.Focus()
                        Return False
                    End If
                Case 5  '팀
                    If objGCODE.Code = "" Then
                        Call MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                        objGCODE.Focus()
                        Return False
                    End If
                    If Trim(objDEPT.cboText.SelectedValue) = "" Then
                        Call MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        objDEPT.Focus()
                        Return False
                    End If
                    If objPART.cboText.SelectedValue = "" Then
                        Call MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        objPART.Focus()
                        Return False
                    End If
                    If objTEAM.cboText.SelectedValue = "" Then
                        Call MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        objTEAM.Focus()
                        Return False
                    End If
                Case 6  '담당자
                    If objGCODE.Code = "" Then
                        Call MsgBoxEx("[업체]를 [선택]하여 주십시오.")
                        objGCODE.Focus()
                        Return False
                    End If
                    If Trim(objDEPT.cboText.SelectedValue) = "" Then
                        Call MsgBoxEx("[사업부]를 [선택]하여 주십시오.")
                        objDEPT.Focus()
                        Return False
                    End If
                    If objPART.cboText.SelectedValue = "" Then
                        Call MsgBoxEx("[부서]를 [선택]하여 주십시오.")
                        objPART.Focus()
                        Return False
                    End If
                    If objTEAM.cboText.SelectedValue = "" Then
                        Call MsgBoxEx("[팀]을 [선택]하여 주십시오.")
                        objTEAM.Focus()
                        Return False
                    End If
                    If objPERSON.Data = "" Then
                        Call MsgBoxEx("[담당]을 [선택]하여 주십시오.")
                        objPERSON.Focus()
                        Return False
                    End If
                Case 7  '스타일
                    If STNO = "" Then
                        Call MsgBoxEx("[스타일]을 [입력]하여 주십시오.")
                        Return False
                    End If

                    If objPSEL(0) = True And objPSEL(1) = True Then
                        Call MsgBoxEx("[작업구분]을 본작업,샘플 중 한개만 선택하여 주십시오. ")
                        objPSEL.Focus()
                        Return False
                    End If
            End Select

            ' Stock views (7) need an end date that REALSTOCK_DATE_CHECK accepts.
            If objGUBUN5.SelectIndex = 7 Or objGUBUN5_1.SelectIndex = 7 Then
                If REALSTOCK_DATE_CHECK(DATE2STR(objDATE.EDATE)) = False Then
                    MsgBoxEx("실물재고 조사일이 아닙니다.날짜를 확인해주세요.")
                    objDATE.Focus()
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Call MsgLogBox(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs on load and on every change of the main options. It hides the optional filters, shows
    ''' the ones the new selection uses, and fixes some dependent combos. It then reloads the
    ''' template so that captions and header are rebuilt from a clean copy.
    ''' </summary>
    Private Sub OBJGUBUN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGUBUN1.SelectIndexChange, objGUBUN2.SelectIndexChange, objGUBUN3.SelectIndexChange, objGUBUN4.SelectIndexChange, objGUBUN5.SelectIndexChange, objGUBUN5_1.SelectIndexChange, Me.Load
        objPERIOD.Visible = False
        TIMER_PANEL.Visible = False
        objAMTSEL.Visible = False
        OBJPRCCD.Visible = False
        objPROCESSING.Visible = False
        objPRCCD2.Visible = False
        OBJVAT.Visible = False
        If objGUBUN4.SelectIndex = 1 Then
            FLAG01 = "KNITTING"
        Else
            FLAG01 = "ELSE"
        End If
        ' The VAT choice is shown only for selections 8 to 11 on either side.
        If objGUBUN5.SelectIndex = "8" Or objGUBUN5.SelectIndex = "9" Or objGUBUN5.SelectIndex = "10" Or objGUBUN5.SelectIndex = "11" Or objGUBUN5_1.SelectIndex = "8" Or objGUBUN5_1.SelectIndex = "9" Or objGUBUN5_1.SelectIndex = "10" Or objGUBUN5_1.SelectIndex = "11" Then
            OBJVAT.Visible = True
        End If
        ' Grouping 1 hides the sub panel and the buyer box, 2 shows both, and 3 to 6 show the
        ' panel without the buyer. The outsourcing box stays visible for all six.
        If objGUBUN2.SelectIndex = 1 Then
            grpCond_SUB_Panel2.Visible = False
            objBUYER.Visible = False
            objOUTGCODE.Visible = True
        ElseIf objGUBUN2.SelectIndex = 2 Then
            grpCond_SUB_Panel2.Visible = True
            objBUYER.Visible = True
            objOUTGCODE.Visible = True
        ElseIf objGUBUN2.SelectIndex = 3 Then
            grpCond_SUB_Panel2.Visible = True
            objBUYER.Visible = False
            objOUTGCODE.Visible = True
        ElseIf objGUBUN2.SelectIndex = 4 Then
            grpCond_SUB_Panel2.Visible = True
            objBUYER.Visible = False
            objOUTGCODE.Visible = True
        ElseIf objGUBUN2.SelectIndex = 5 Then
            grpCond_SUB_Panel2.Visible = True
            objBUYER.Visible = False
            objOUTGCODE.Visible = True
        ElseIf objGUBUN2.SelectIndex = 6 Then
            grpCond_SUB_Panel2.Visible = True
            objBUYER.Visible = False
            objOUTGCODE.Visible = True
        End If
        ' The objNU choice is shown only for the total views 12 and 13, the only views whose
        ' header uses it.
        If objGUBUN5.SelectIndex = 12 Or objGUBUN5.SelectIndex = 13 Or objGUBUN5_1.SelectIndex = 12 Or objGUBUN5_1.SelectIndex = 13 Then
            objNU.Visible = True
        Else
            objNU.Visible = False
        End If
        ' In the detail view, selections 6, 9 and 11 force objOccur to 1 and hide it, so those
        ' searches send mOCCURGUBN "0".
        If objGUBUN3.SelectIndex = 2 And (objGUBUN5.SelectIndex = 6 Or objGUBUN5.SelectIndex = 9 Or objGUBUN5.SelectIndex = 11 Or objGUBUN5_1.SelectIndex = 6 Or objGUBUN5_1.SelectIndex = 9 Or objGUBUN5_1.SelectIndex = 11) Then
            objOccur.Visible = False
            objOccur.SelectIndex = 1
        End If
        '매출일 경우에 자체 외주 보이기.
        If objGUBUN1.SelectIndex = 1 Then
            ' The sales side shows objJBGU and resets it to 3, while the purchase side hides it at
            ' 2; either index is sent to the procedure.
            objJBGU.Visible = True
            objJBGU.SelectIndex = 3
        ElseIf objGUBUN1.SelectIndex = 2 Then
            objJBGU.Visible = False
            objJBGU.SelectIndex = 2
        End If
        ' The processing filter appears only for departments 2 to 6.
        If objGUBUN4.SelectIndex = 2 Or objGUBUN4.SelectIndex = 3 Or objGUBUN4.SelectIndex = 4 Or objGUBUN4.SelectIndex = 5 Or objGUBUN4.SelectIndex = 6 Then
            objPROCESSING.Visible = True
        End If

        ' Without a template name, nothing is reloaded.
        If xREPORT_NAME = "" Then
            MsgBoxEx("해당 레포트는 없습니다.")
            Exit Sub
        End If
        ' Reloading discards the rows of any previous search, since XML_SET reopens the file and
        ' clears from pROW down.
        Call XML_SET()
        Call COL_SET()
        HEADER_SETTING()
    End Sub
    ''' <summary>
    ''' Loads the division list for the chosen company. An extra row with an empty code is added and
    ''' the view is sorted by code, so that row sorts first and index 0 means all divisions. The
    ''' combo binds to the table's DefaultView, which carries that sort.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, objGCODE.Code, "", "", "", "", "")
            Dim drN As DataRow
            ' With no rows, the combo is left as the caller set it.
            If DS01.Tables(0).Rows.Count > 0 Then

                drN = DS01.Tables(0).NewRow()
                drN("DEPT_NAME") = "사업부 전체"
                drN("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(drN)
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME"
                objDEPT.cboText.ValueMember = "DEPT_CODE"
                objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the departments within the chosen division.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")
            Dim drN As DataRow
            If DS01.Tables(0).Rows.Count > 0 Then

                drN = DS01.Tables(0).NewRow()
                drN("PART_NAME") = "부서 전체"
                drN("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(drN)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME"
                objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for the teams within the chosen division and department.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try

            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "")
            Dim drN As DataRow
            If DS01.Tables(0).Rows.Count > 0 Then

                drN = DS01.Tables(0).NewRow()
                drN("TEAM_NAME") = "팀 전체"
                drN("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(drN)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME"
                objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
    Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        ' Index 0 is the all-divisions row, so choosing it clears the lower lists instead of
        ' loading them.
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_PART() : Exit Sub
        End If
    End Sub
    Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged
        ' Same rule one level down: the all-departments row clears the team list, and any other
        ' choice loads it.
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM() : Exit Sub
        End If
    End Sub

    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)

        Dim iROW As Integer = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then
        ElseIf btn.Equals(tsbMain2) Then
        ElseIf btn.Equals(tsbMain3) Then
        ElseIf btn.Equals(tsbMain5) Then
            ' Only button 5 acts here: print settings are refreshed, then the active sheet is
            ' printed. If form_print_setting_VS1 exits early, PrintSheet still runs with whatever
            ' PrintInfo the sheet already has.
            form_print_setting_VS1()
            vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If
    End Sub
    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)
        Dim cMName As String = CMS_CHK(sender)
        If cMName = "CALVENEX 검색조건" Then
            clickCount += 1
            ' Each click on the menu item toggles the CALVENEX-only panel. An odd count shows it.
            If (clickCount Mod 2) = 1 Then
                CALVENEX_PANEL.Visible = True
            Else
                CALVENEX_PANEL.Visible = False
            End If
        End If
    End Sub

    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim strPath As String = filename
        Dim errMessage As String = ""
        Try
            ' Loads the file into vS1, replacing its sheets; a failure is reported in a message
            ' box instead of being thrown.
            Call vS1.Open(strPath)
        Catch ex As Exception
            errMessage = ex.Message
            MsgBoxEx(errMessage).ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the template and applies sheet settings. With a non-empty argument, the file step is
    ''' skipped and only the settings are reapplied, which is how the sheet-change handler uses it.
    ''' </summary>
    Private Sub XML_SET(Optional ByVal NonXML As String = "")
        Dim strPath As String = ""
        If NonXML = "" Then
            ' If REPORT_XML does not exist, Exit Sub leaves before the settings below, so nothing
            ' is loaded or adjusted.
            If IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
                strPath = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
                If strPath = "" Then
                    MsgBox("레포트가 없습니다.  확인 바랍니다.")
                    Exit Sub
                End If
                strPath = strPath & ".xml"
                OpenSpreadFile(strPath)
                ' A fresh template is cleared from pROW down in the same way btnSearch clears it.
                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            Else
                Exit Sub
            End If
        End If
        vS1.TabStripInsertTab = False
        ' When the template has a shape named rectangle1, SIGN.PNG from the startup folder is
        ' tiled into it.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath + "/SIGN.PNG"))
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Tile
        End If

        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.0)
        ' Like the block above, these lines run only when the template has a shape named
        ' rectangle1.
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Width = 276
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Height = 63
            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Location = New Point(851, 26)
        End If
    End Sub
    ''' <summary>
    ''' Rewrites column captions in row pROW - 2 to fit the selected list and side, and whitens
    ''' cells that should not show. The replacements look for the template's original words, so they
    ''' take effect only on a sheet not renamed since it was loaded.
    ''' </summary>
    Private Sub COL_SET()
        Dim i As Integer = 0
        Dim stxR As String = ""
        Dim stxW As String = ""
        Dim stxY As String = ""
        Dim stxR2 As String = ""
        Dim stxW2 As String = ""
        Dim stxY2 As String = ""
        stxR = "수주량" : stxW = "수주금"
        ' stxR2 and stxW2 replace 수주량 and 수주금. The sales order list keeps them, purchase work
        ' orders use 작지량 and 작지금, and selections 3, 5, 7, 8 and 10 use their own words. Any other
        ' selection leaves both empty, so Replace deletes the words; selection 2, for instance,
        ' yields captions without 수주량.
        If objGUBUN1.SelectIndex = 1 And objGUBUN5.SelectIndex = 1 Then
            stxR2 = "수주량" : stxW2 = "수주금"
        ElseIf objGUBUN1.SelectIndex = 2 And objGUBUN5_1.SelectIndex = 1 Then
            stxR2 = "작지량" : stxW2 = "작지금"
        ElseIf objGUBUN5.SelectIndex = 3 Or objGUBUN5_1.SelectIndex = 3 Then
            stxR2 = "입고량" : stxW2 = "입고금"
        ElseIf objGUBUN5.SelectIndex = 5 Or objGUBUN5_1.SelectIndex = 5 Then
            stxR2 = "출고량" : stxW2 = "출고금"
        ElseIf objGUBUN5.SelectIndex = 7 Or objGUBUN5_1.SelectIndex = 7 Then
            stxR2 = "재고량" : stxW2 = "재고금"
        ElseIf objGUBUN5.SelectIndex = 8 Or objGUBUN5_1.SelectIndex = 8 Then
            stxR2 = "청구량" : stxW2 = "청구금"
        ElseIf objGUBUN5.SelectIndex = 10 Then
            stxR2 = "입금량" : stxW2 = "입금"
        ElseIf objGUBUN5_1.SelectIndex = 10 Then
            stxR2 = "지급량" : stxW2 = "지급금"
        End If
        stxY = "매출업체"
        If objGUBUN1.SelectIndex = "1" Then
            stxY2 = "매출업체"
        ElseIf objGUBUN1.SelectIndex = "2" Then
            stxY2 = "매입업체"
        End If
        ' Starts at column 1, so column 0 captions are never renamed.
        For i = 1 To (vS1.ActiveSheet.ColumnCount - 1)
            If InStr(getData(vS1, i, pROW - 2), stxR) >= 1 Then
                setData(vS1, i, pROW - 2, Replace(getData(vS1, i, pROW - 2), stxR, stxR2), "")
            End If
            If InStr(getData(vS1, i, pROW - 2), stxW) >= 1 Then
                setData(vS1, i, pROW - 2, Replace(getData(vS1, i, pROW - 2), stxW, stxW2), "")
            End If
            ' For 입금량 or 지급량 columns, the caption, that column's unit cell and the next column's
            ' unit cell are turned white. DATA_SEARCH01 writes no numbers under white unit cells.
            If InStr(getData(vS1, i, pROW - 2), "입금량") >= 1 Or InStr(getData(vS1, i, pROW - 2), "지급량") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 2, i).ForeColor = Color.White
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, i).ForeColor = Color.White
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, i + 1).ForeColor = Color.White
            End If
            ' Unit cells containing a backslash are whitened too, with the same effect on the data
            ' below.
            If InStr(getData(vS1, i, pROW - 1), "\") >= 1 Then
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW - 1, i).ForeColor = Color.White
            End If
            ' The 매출업체 caption becomes 매입업체 on the purchase side.
            If InStr(getData(vS1, i, pROW - 2), stxY) >= 1 Then
                setData(vS1, i, pROW - 2, Replace(getData(vS1, i, pROW - 2), stxY, stxY2), "")
            End If
        Next i
        stxR = stxR2
    End Sub
    ''' <summary>
    ''' Refreshes the shared PrintInfo from the report's stored print settings and attaches it to
    ''' the active sheet; errors go to MsgLogBox.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try
            ' If SEARCH_REPORT finds no settings for this report name, the PrintInfo is left
            ' unchanged.
            If Not SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") Then Exit Sub
            Dim rules As SmartPrintRulesCollection
            rules = New SmartPrintRulesCollection()
            ' The ScaleRule arguments are the start scale 1.0, the end scale 0.1 and the step
            ' 0.01.
            rules.Add(New ScaleRule(ResetOption.None, 1.0F, 0.1F, 0.01F))
            rules.Add(New BestFitColumnRule(ResetOption.None))
            rules.Add(New LandscapeRule(ResetOption.None))
            pi.SmartPrintRules = rules

            With pi
                .ZoomFactor = 1
                .FirstPageNumber = 1
                .PrintType = 1
                .PageOrder = 2
                .BestFitCols = False
                .BestFitRows = False
                .PageStart = -1
                .PageEnd = -1
                .Preview = True
                .ShowBorder = False
                .ShowGrid = False
                .ShowColor = True

                .ShowShadows = True
                .ShowColumnHeader = 2
                .ShowRowHeader = 2
                .ShowColumnFooter = 0
                .ShowColumnFooterEachPage = True
                .ShowTitle = 0
                .ShowSubtitle = 0
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = 0
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 100
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = 0
                .PdfWriteTo = 0

                ' Margins, the last repeated row, orientation and centering come from D_REPORT,
                ' read after SEARCH_REPORT succeeds. Rows 0 to REPEATROWEND repeat at the top of
                ' each page.
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND

                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING

                .Margin.Right = 15
                .Margin.Left = 15

                ' In FarPoint footer codes, /r aligns right, /fz "7" sets the font size and /p
                ' inserts the page number.
                .Footer = "/r /fz" & """7""" & " Page No : /p"


                ' This later assignment wins over the False above, so the print dialog is shown.
                .ShowPrintDialog = True
            End With
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            Call MsgLogBox(ex)
        End Try
    End Sub
End Class
