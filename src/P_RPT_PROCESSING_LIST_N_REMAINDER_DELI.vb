' Builds a printable report grid from one stored-procedure result, in one of five modes (REM,
' SALE_PERSON, PROD_PERSON, PRC, PRC_COVER) chosen from text in the form title. Load sets the
' mode, the template name and pROW. FORM_INIT then opens the XML template into vS1 and prepares
' the header rows. DATA_INIT and the Shown handler fill the date and the delivery-range combo. A
' search first cuts the grid back to the single template row, then DATA_CHECK splits the style
' entry into STNO and PONO, and DATA_SEARCH01 grows the grid one result row at a time by copying
' that template row. pROW, xSUB_GUBUN and the shared DS01 dataset link all these steps, and the
' print button applies stored print settings before printing the active sheet.
Imports System.Data.SqlClient
Imports System.IO
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Math
''' <summary>
''' Load sets the mode fields once, and every later method branches on them. DS01 is shared with the
''' combo-refill methods, so refilling a combo replaces the last query result.
''' </summary>
Public Class P_RPT_PROCESSING_LIST_N_REMAINDER_DELI

    ''' <summary>
    ''' Holds the result row count plus one. Above 10000, DATA_SEARCH01 also starts the PRG_SET
    ''' progress display.
    ''' </summary>
    Private Dsu01 As Integer
    ''' <summary>
    ''' LEFT_HEADER_SET writes this back into the global cPRGTAG before printing it in header row 0.
    ''' </summary>
    Private PRGTAG As String = ""    '기준버젼에 대한 프로그램ID

    ''' <summary>
    ''' The same PrintInfo instance is refilled by form_print_setting_VS1 on each print and assigned
    ''' to the active sheet.
    ''' </summary>
    Dim pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Names both the template file under REPORT_XML and the REPORT_NAME key that
    ''' form_print_setting_VS1 looks up.
    ''' </summary>
    Private xREPORT_NAME As String = ""
    Private tSCOL As Object = 0
    Private tECOL As Object = 0
    ''' <summary>
    ''' Index of the template data row. It starts at 8, Load sets it to 18 for the person modes, and
    ''' FORM_INIT adds 7 for the other modes, giving 15. Every clear, copy, header offset (pROW - 1,
    ''' pROW - 2) and formula row number is relative to it.
    ''' </summary>
    Private pROW As Object = 8

    ''' <summary>
    ''' Compared both by equality and by InStr. InStr(xSUB_GUBUN, "PRC") matches both PRC and
    ''' PRC_COVER.
    ''' </summary>
    Private xSUB_GUBUN As Object = ""   'REM(잔량),PRC(공정)

    ''' <summary>
    ''' These 18-element arrays (indices 0 to 17) are replaced with zeroed arrays at the start of
    ''' each search.
    ''' </summary>
    Dim xQTY_1(17) As Double '조회월
    Dim xQTY_2(17) As Double '조회+1월
    Dim xQTY_3(17) As Double '조회+2월
    Dim xQTY_T(17) As Double    '전체 
    Dim xQTY_KR(17) As Double    '전체 
    Dim xQTY_VN(17) As Double    '전체 
    Dim xQTY_GT(17) As Double    '전체 

    ''' <summary>
    ''' Height given to every data row, both as rows are added and again in the final pass of
    ''' DATA_SEARCH01.
    ''' </summary>
    Dim rHEIGHT As Object = 12
    ''' <summary>
    ''' In REM mode this holds four quantity header labels. In the person modes DATA_SEARCH01 reuses
    ''' it for the single label written to column 13.
    ''' </summary>
    Private mCOL_TEXT() As String = {}
    ''' <summary>
    ''' First column whose header contains "량" in REM mode. The four REM labels are placed at this
    ''' column and every second column after it.
    ''' </summary>
    Private NUMCOL As Integer = 0
    ''' <summary>
    ''' Top position given to the signature shape each time its picture is set.
    ''' </summary>
    Private SignBoxTopMargin As Integer = 35

    Private PRCCD As String = "1" '공정코드 첫번째 '1' 넘어온다. 
    ''' <summary>
    ''' Set by DATA_CHECK from the style entry. PONO is passed to the procedure, and STNO goes into
    ''' the title text.
    ''' </summary>
    Private STNO As String = ""
    Private PONO As String = ""
    ''' <summary>
    ''' The mode must be fixed before FORM_INIT runs, because FORM_INIT reads xREPORT_NAME,
    ''' xSUB_GUBUN and pROW to pick and shape the template.
    ''' </summary>
    Private Sub P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '사용할 레포트 문서를 선택한다.  xREPORT_NAME 변수 사용할 변수
        If InStr(Me.Text, "잔량 납기") >= 1 Then
            xREPORT_NAME = "F_RPT_REMAINDER_COVER_DELI"
            xSUB_GUBUN = "REM"
        ElseIf InStr(Me.Text, "영업 작지정보") >= 1 Then
            xREPORT_NAME = "F_RPT_STNO_PROD_PERSON"
            xSUB_GUBUN = "SALE_PERSON"
            ' Person-mode templates have their data row at index 18, and no rows are inserted
            ' above it later.
            pROW = 18
        ElseIf InStr(Me.Text, "생산 작지정보") >= 1 Then
            xREPORT_NAME = "F_RPT_STNO_PROD_PERSON"
            xSUB_GUBUN = "PROD_PERSON"
            pROW = 18
        ElseIf (InStr(Me.Text, "생산 공정") >= 1) Then
            xREPORT_NAME = "F_RPT_PROCESSING_LIST"

            xSUB_GUBUN = "PRC"
        ElseIf InStr(Me.Text, "공정 납기 현황") >= 1 Then
            xREPORT_NAME = "F_RPT_PROCESSING_LIST"
            xSUB_GUBUN = "PRC_COVER"
        End If


        ' The person filter is hidden for PROD_PERSON and the PRC modes. DATA_SEARCH01 likewise
        ' passes objPERSON.Code only for the other modes.
        If xSUB_GUBUN = "PROD_PERSON" Or xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "PRC_COVER" Then
            objPERSON.Visible = False
            OBJWCHK.Visible = True
        Else
            objPERSON.Visible = True
            If xSUB_GUBUN = "SALE_PERSON" Then
                OBJWCHK.Visible = True
            Else
                OBJWCHK.Visible = False
            End If
        End If

        ' The form name is appended only after mode detection, so the InStr checks above see the
        ' original title. The Shown handler's check runs on the extended title.
        Me.Text = Me.Text & " [" & Me.Name & "]"
        PRGTAG = cPRGTAG   '기준버젼에 대한 프로그램ID
        ' Locked on here, so the user cannot switch off the delivery range that DATA_SEARCH01 and
        ' LEFT_HEADER_SET read from OBJDELI_COMBO.
        OBJNDATE_CHK.Checked = True : OBJNDATE_CHK.Enabled = False

        ' The person modes replace the delivery-basis selector with the week checkboxes and move
        ' the range combo into the freed space.
        If xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PROD_PERSON" Then

            OBJDELI_STAN.Visible = False
            OBJWEEK_CHK.Visible = True
            OBJWEEK_CHK_ALL.Visible = True
            OBJDELI_COMBO.Left = OBJWEEK_CHK_SUB.Left - 3
        End If
        ' FORM_INIT has to come first: HEADER_SETTING, called from DATA_INIT, searches the rows of
        ' the loaded template for the title cell.
        FORM_INIT()
        DATA_INIT()

    End Sub

    ''' <summary>
    ''' This runs once, when the form is first shown. Setting a week checkbox raises its own
    ''' CheckedChanged, so SEARCH_DELI can run more than once, refilling OBJDELI_COMBO.
    ''' </summary>
    Private Sub P_RPT_PROCESSING_LIST_N_REMAINDER_DELI_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        If InStr(Me.Text, "주체크") >= 1 Then
            OBJWEEK_CHK.Checked = True
            OBJWEEK_CHK_CheckedChanged(sender, e)
        Else
            OBJWEEK_CHK_ALL.Checked = True
            OBJWEEK_CHK_ALL_CheckedChanged(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Rejects index 3 with a message and moves the selection back to 1.
    ''' OBJDELI_STAN_SelectIndexChange is also wired to this event.
    ''' </summary>
    Private Sub objDELI_STAN_SelectedValueChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles OBJDELI_STAN.SelectIndexChange
        If OBJDELI_STAN.SelectIndex = "3" Then
            MsgBox("월별은 선택 할 수 없습니다.") : OBJDELI_STAN.SelectIndex = "1"
        End If
    End Sub

    ''' <summary>
    ''' Opens the mode's XML template into vS1 and cuts it down to the header plus one template data
    ''' row. For non-person modes it inserts seven top rows for the 15-line left header, adds the
    ''' PRC row formulas, writes mode-specific column labels, and fills the delivery-range combo.
    ''' </summary>
    Private Sub FORM_INIT()
        Dim xENABLED0() As Boolean = {True, True, True, True, True}
        Dim xVISIBLE0() As Boolean = {False, False, False, False, True}
        ' Passes five enable flags and five visibility flags. Only the last button starts out
        ' visible.
        Call TLS_SET(tlsMain, xENABLED0, xVISIBLE0, Nothing)
        Call grpCondHide(vS1)
        grpCond.Visible = False
        ' The option list is locked with item 0 checked. DATA_SEARCH01 turns items 0 and 1 into
        ' the PSEL and NSEL arguments.
        OBJPSEL.Enabled = False : OBJPSEL(0) = True

        Dim xRPTFILE As String = ""
        ' If the REPORT_XML folder is missing, no template is loaded and none of the header
        ' preparation below runs.
        If Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
            xRPTFILE = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
            If xRPTFILE = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
            Else
                ' For example, in PRC mode this gives "...\REPORT_XML\F_RPT_PROCESSING_LIST.xml".
                xRPTFILE = xRPTFILE & ".xml"
                OpenSpreadFile(xRPTFILE)
                '제목행 처리 : 임시로 한줄 클리어함
                vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True) : vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount - 2, False)
                ' Cuts the sheet off right after the template row, so each search starts from a
                ' single data row.
                vS1.ActiveSheet.RowCount = pROW + 1

                ' Only the non-person templates get seven extra top rows, which make room for the
                ' 15 left-header lines that LEFT_HEADER_SET writes into rows 0 to 14.
                If xSUB_GUBUN <> "PROD_PERSON" And xSUB_GUBUN <> "SALE_PERSON" Then
                    vS1.ActiveSheet.AddRows(0, 7)
                    vS1.ActiveSheet.CopyRange(7, 0, 0, 0, 7, 1, True)
                    vS1.ActiveSheet.ClearRange(0, 0, 7, 1, True) : vS1.ActiveSheet.SetRowHeight(0, 8) : vS1.ActiveSheet.SetRowHeight(1, 8) : vS1.ActiveSheet.SetRowHeight(2, 8) : vS1.ActiveSheet.SetRowHeight(3, 8) : vS1.ActiveSheet.SetRowHeight(4, 8) : vS1.ActiveSheet.SetRowHeight(5, 8) : vS1.ActiveSheet.SetRowHeight(6, 8) : vS1.ActiveSheet.SetRowHeight(7, 8)
                    vS1.ActiveSheet.SetRowHeight(8, 8) : vS1.ActiveSheet.SetRowHeight(9, 8) : vS1.ActiveSheet.SetRowHeight(10, 8) : vS1.ActiveSheet.SetRowHeight(11, 8)

                    ' The insert pushed the template row down by seven, so pROW moves with it. For
                    ' example, 8 becomes 15, and rows 0 to 14 then lie wholly above the data.
                    pROW = pROW + 6 + 1


                    ' Turns off the tab strip's insert-sheet tab.
                    vS1.TabStripInsertTab = False

                    '서명 IMAGE 
                    If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                        ' Nation code "3" selects SIGN_VIET.PNG. Any other code selects SIGN.PNG.
                        If Pub.NAT = "3" Then
                            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN_VIET.PNG")
                            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                        Else
                            CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                        End If

                    End If
                End If


                ' The person modes get no row formulas. PRC gets two COUNTA formulas in its last
                ' two columns, and PRC_COVER gets none.
                If InStr(xSUB_GUBUN, "PROD_PERSON") > 0 Or InStr(xSUB_GUBUN, "SALE_PERSON") > 0 Then

                ElseIf InStr(xSUB_GUBUN, "PRC") > 0 Then
                    If xSUB_GUBUN <> "PRC_COVER" Then
                        ' Formula rows are 1-based, hence pROW + 1. With pROW 15 this gives
                        ' "COUNTA(D16:Y16)". The PRC-specific clears stop two columns short, so
                        ' these formulas stay on the template row and travel with each copy.
                        vS1.ActiveSheet.Cells(pROW, vS1.ActiveSheet.ColumnCount - 2).Formula = "COUNTA(D" & (pROW + 1).ToString & ":Y" & (pROW + 1).ToString & ")"
                        vS1.ActiveSheet.Cells(pROW, vS1.ActiveSheet.ColumnCount - 1).Formula = "COUNTA(D" & (pROW + 1).ToString & ",E" & (pROW + 1).ToString & ",F" & (pROW + 1).ToString & ",G" & (pROW + 1).ToString & ",J" & (pROW + 1).ToString & ",K" & (pROW + 1).ToString & ",P" & (pROW + 1).ToString & ",Q" & (pROW + 1).ToString & ",R" & (pROW + 1).ToString & ",S" & (pROW + 1).ToString & ",T" & (pROW + 1).ToString & ",Y" & (pROW + 1).ToString & ")"

                    End If
                End If

                Dim intX As Integer

                ' The labels are written into header row pROW - 2. The search stops at the first
                ' column containing "량", and NUMCOL stays 0 if there is none.
                If xSUB_GUBUN = "REM" Then
                    mCOL_TEXT = {"작지량", "생산량", "작지 생산량", "잔량"}
                    Dim xCOUNT0 As Integer = 0
                    For intX = 0 To vS1.ActiveSheet.ColumnCount - 1
                        If InStr(getData(vS1, intX, pROW - 2), "량") > 0 Then
                            xCOUNT0 = xCOUNT0 + 1 : NUMCOL = intX
                            If xCOUNT0 > 0 Then
                                Exit For
                            End If
                        End If
                    Next
                    ' The labels go to every second column. For example, NUMCOL 5 puts the four
                    ' labels at columns 5, 7, 9 and 11.
                    For intX = 0 To mCOL_TEXT.Length - 1
                        setData(vS1, NUMCOL + (intX * 2), pROW - 2, mCOL_TEXT(intX), "", False)
                    Next

                ElseIf xSUB_GUBUN = "SALE_PERSON" Then
                    ' Labels for columns 0, 2, 3, 4 and 5. The two person-role labels in columns 4
                    ' and 5 are swapped between SALE_PERSON and PROD_PERSON.
                    setData(vS1, 0, pROW - 2, "전체" & vbCrLf & "순번", "", False)
                    setData(vS1, 2, pROW - 2, "주별" & vbCrLf & "순번", "", False)
                    setData(vS1, 3, pROW - 2, "영업" & vbCrLf & "순번", "", False)
                    setData(vS1, 4, pROW - 2, "영업담당", "", False)
                    setData(vS1, 5, pROW - 2, "생산담당", "", False)
                ElseIf xSUB_GUBUN = "PROD_PERSON" Then
                    setData(vS1, 0, pROW - 2, "전체" & vbCrLf & "순번", "", False)
                    setData(vS1, 2, pROW - 2, "주별" & vbCrLf & "순번", "", False)
                    setData(vS1, 3, pROW - 2, "영업" & vbCrLf & "순번", "", False)
                    setData(vS1, 4, pROW - 2, "생산담당", "", False)
                    setData(vS1, 5, pROW - 2, "영업담당", "", False)
                End If

                ' Index 4 is the "all" basis, matching the SEARCH_DELI("ALL") call that fills the
                ' range combo next.
                If OBJDELI_STAN.SelectIndex <> 4 Then
                    OBJDELI_STAN.SelectIndex = 4 '전체
                End If
                SEARCH_DELI("ALL")
                ' For nation code "3", widens the option list and sizes its column to the length
                ' of the label times 14.
                If Pub.NAT = "3" Then
                    OBJPSEL.Width = OBJPSEL.Width + 1000
                    OBJPSEL.ColumnWidth = "Đơn hàng thường đã duyệt".Length * 14
                End If

                ' Passes both header rows above the data through WORDCONV_LAN. Row pROW - 1 is
                ' converted only where the cell holds a value.
                For intX = 0 To vS1.ActiveSheet.ColumnCount - 1
                    If Not IsNothing(getData(vS1, intX, pROW - 1)) Then
                        setData(vS1, intX, pROW - 1, WORDCONV_LAN(getData(vS1, intX, pROW - 1)), "", False)
                    End If
                    setData(vS1, intX, pROW - 2, WORDCONV_LAN(getData(vS1, intX, pROW - 2)), "", False)
                Next

                '서명 IMAGE 
                If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
                    CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG")
                    CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' SEL is one of DAY, WEEK, MON or ALL. The combo values it produces are split on "~" into a
    ''' start and an end by DATA_SEARCH01 and LEFT_HEADER_SET.
    ''' </summary>
    Private Sub SEARCH_DELI(SEL As String)
        Call CALC_DELI(SEL, OBJDELI_COMBO) ' 월의 주(수) 콤보BOX에 Setting
    End Sub

    ''' <summary>
    ''' Sets the search date from Pub.DAT and writes the initial title and left header.
    ''' </summary>
    Private Sub DATA_INIT()
        Call JDATE_SET()
        objDATE.SDATE = Str2Date(Pub.DAT, "")

        Call HEADER_SETTING("")
    End Sub

    ''' <summary>
    ''' Cuts the grid back to the header plus the template row, validates the style entry, runs the
    ''' query, then sets the toolbar from the option list.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' The PRC modes clear two columns fewer, which keeps the COUNTA formulas that FORM_INIT
        ' placed in the last two columns.
        If InStr(xSUB_GUBUN, "PRC") > 0 Then
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount - 2, True) : vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount - 1, vS1.ActiveSheet.ColumnCount - 2, False)
        Else
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True) : vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        End If
        ' DATA_SEARCH01 expects exactly one data row at pROW and appends the rest itself.
        vS1.ActiveSheet.RowCount = pROW + 1
        ' DATA_CHECK must run first, because it sets the PONO that the query uses and the STNO
        ' that goes into the title.
        If DATA_CHECK() Then           '필수입력사항 확인
            Call DATA_SEARCH01()
        End If

        ' With both options checked, New Boolean(4) gives five False flags. Otherwise only the
        ' last of the five toolbar buttons is enabled.
        If OBJPSEL(0) = True And OBJPSEL(1) = True Then
            Call TLS_SET(tlsMain, , New Boolean(4) {}, Nothing)
        Else
            Call TLS_SET(tlsMain, , New Boolean(4) {False, False, False, False, True}, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' One handler for four lookup buttons, dispatched by comparing sender with each control's
    ''' button.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(sender As Object, e As EventArgs) Handles objGCODE.btnTitleClick, objPERSON.btnTitleClick, objSTYLE.btnTitleClick, objBUYER.btnTitleClick
        If sender.Equals(objGCODE.btnTitle) Then
            ' A new business-unit code invalidates the department, part and team combos.
            ' KEY_COUNT_DEPT then refills the department combo, and its index-0 selection clears
            ' part and team again.
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then : objDEPT.cboText.DataSource = Nothing : objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing : Call KEY_COUNT_DEPT()
            End If
        End If
        If sender.Equals(objPERSON.btnTitle) Then
            Call OBJ_SANO(objPERSON, Keys.F1, "1", "")
        End If
        If sender.Equals(objSTYLE.btnTitle) Then
            Call OBJ_STYLE(objSTYLE, "")
        End If
        If sender.Equals(objBUYER.btnTitle) Then
            Call OBJ_BUYER(objBUYER, "")
        End If

    End Sub
    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As EventArgs) Handles objGCODE.txtTextKeyDown, objPERSON.txtTextKeyDown, objSTYLE.txtTextKeyDown, objBUYER.txtTextKeyDown
        If sender.Equals(objGCODE.txtText) Then
            If OBJ_GCODE(objGCODE, Keys.F1, "A", "SELL") = True Then
                objDEPT.cboText.DataSource = Nothing
                objPART.cboText.DataSource = Nothing
                objTEAM.cboText.DataSource = Nothing : KEY_COUNT_DEPT()
            End If
        End If
        ' This runs for key-downs in any of the four text boxes. An empty business-unit code
        ' clears the dependent combos and the person entry.
        If objGCODE.Code = "" Then
            objDEPT.cboText.DataSource = Nothing
            objPART.cboText.DataSource = Nothing
            objTEAM.cboText.DataSource = Nothing
            objPERSON.Data = ""
        End If
        If sender.Equals(objPERSON.txtText) Then
            Call OBJ_SANO(objPERSON, Keys.F1, "1", "")
        End If

        If sender.Equals(objSTYLE.txtText) Then
            Call OBJ_STYLE(objSTYLE, "") '받는 버튼추가 컨트롤,  컬럼SEQ
        End If
        If sender.Equals(objBUYER.txtText) Then
            Call OBJ_BUYER(objBUYER, "")
        End If
    End Sub

    ''' <summary>
    ''' Grid key handling is delegated to the shared vS_KeyDown routine.
    ''' </summary>
    Private Sub vS1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        Call vS_KeyDown(vS1, sender, e)
    End Sub

    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

    End Sub

    ''' <summary>
    ''' While the grid has focus, the third and fifth toolbar buttons are enabled.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim FRow As Integer
        FRow = vS1.ActiveSheet.ActiveRow.Index
        Dim xENABLED0() As Boolean = {False, False, True, False, True}

        Call TLS_SET(tlsMain, , xENABLED0, Nothing)

    End Sub

    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xENABLED0() As Boolean = {False, False, False, False, True}
        Call TLS_SET(tlsMain, , xENABLED0, Nothing)
    End Sub
    ''' <summary>
    ''' Clears the filter controls, rewrites header rows 0 to 14 on the new active sheet, and sets
    ''' the signature picture by nation code.
    ''' </summary>
    Private Sub vS1_ActiveSheetChanged(sender As Object, e As EventArgs) Handles vS1.ActiveSheetChanged
        Call CTR_CLEAR(pnlTop) : Call CTR_CLEAR(grpCond)
        Call LEFT_HEADER_SET()
        If Not IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) Then
            If Pub.NAT = "3" Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN_VIET.PNG") : CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            Else
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = Image.FromFile(Application.StartupPath & "/SIGN.PNG") : CType(Me.vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queries the procedure and lays the result into the grid. Each result row after the first is
    ''' added by copying the template row's formatting. Values are colored by sign and mode, and
    ''' rows are numbered by key changes. Week boundaries get red bottom borders, and total rows get
    ''' labels and colors. The PRC modes get a COUNTA total row, and legend rows in PRC mode only.
    ''' Final passes shorten the date labels and adjust column 0 in the last 49-row block. Returns
    ''' True on success, and False on no data or on any exception.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Dim dr1 As DataRow = Nothing
        ' Running row number shown in column 0. It starts at 1 and rises as described at the key
        ' check below.
        Dim xIDX3 As Integer = 1
        Try
            Dim ROW As Integer = 0, xSHEET As Integer = 0
            vS1.Enabled = False : ProgressBar1.Visible = True : PanelP11.Visible = True
            Dim XNO As Integer = 0, BEF_NO As Integer = 0

            Dim cBEF_SANO As String = "", cEND_WEEK As String = ""
            Dim xSpace As String = "", i As Integer = 0
            Dim BorderLineColor As System.Drawing.Color = System.Drawing.Color.Gray
            ' ComplexBorder takes its sides in left, top, right, bottom order. xBorder1 and
            ' xBorder2 are thin gray on all sides, and xBorder7 (built below) has the 2-pixel red
            ' side at the bottom.
            Dim BorderLineStyle1 As New FarPoint.Win.ComplexBorderSide(BorderLineColor, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim BorderLineStyle0 As New FarPoint.Win.ComplexBorderSide(BorderLineColor, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim BorderLineStyle2 As New FarPoint.Win.ComplexBorderSide(BorderLineColor, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim BorderLineStyle3 As New FarPoint.Win.ComplexBorderSide(BorderLineColor, 1, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim BorderLineStyle4 As New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Red, 2, System.Drawing.Drawing2D.DashStyle.Solid)
            Dim xBorder1 As New FarPoint.Win.ComplexBorder(BorderLineStyle1, BorderLineStyle0, BorderLineStyle2, BorderLineStyle3)           '테두리 변수(마지막 Row)
            Dim xBorder2 As New FarPoint.Win.ComplexBorder(BorderLineStyle1, BorderLineStyle0, BorderLineStyle2, BorderLineStyle3)           '테두리 변수(Detail Row)

            tSCOL = 5 : tECOL = 14 '조회월 시작과 끝

            ' Zeroes all seven 18-element arrays on each search.
            xQTY_1 = New Double(17) {} : xQTY_2 = New Double(17) {} : xQTY_3 = New Double(17) {} : xQTY_T = New Double(17) {}  '전체
            xQTY_KR = New Double(17) {} : xQTY_VN = New Double(17) {} : xQTY_GT = New Double(17) {}  '전체
            ' The flags are passed as "1" or "0". ESEL is passed as "0" by this method.
            Dim N As Integer = 0, PSEL As String = "0", NSEL As String = "0", ESEL As String = "0"
            If OBJPSEL(0) = True Then PSEL = "1"
            If OBJPSEL(1) = True Then NSEL = "1"
            Dim xSTR_SPLIT() As String
            Dim sDELIDATE As String = "", eDELIDATE As String = ""

            ' A wrapping, read-only, non-focusable text type for columns 1 and 2 of the template
            ' row. Rows copied from that row with formatting carry it too.
            Dim cTextType As New FarPoint.Win.Spread.CellType.TextCellType
            cTextType.ShrinkToFit = True        '내용만큼 길어진다.
            cTextType.Static = True             'Focus안됨
            cTextType.ReadOnly = True           '수정불가
            cTextType.WordWrap = True           '자동 줄바꿈 :: 적용시 Row의 높이가 변경됨

            vS1.ActiveSheet.Cells(pROW, 0, pROW, 0).CellType = M_CTR.TextCellType1
            vS1.ActiveSheet.Cells(pROW, 3, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1
            vS1.ActiveSheet.Cells(pROW, 1, pROW, 2).CellType = cTextType

            vS1.Sheets(vS1.ActiveSheetIndex).Columns(0, vS1.ActiveSheet.ColumnCount - 1).CellPadding.Top = 1


            ' The selected combo value has the form "start~end". A value without "~" gives a
            ' one-element array, so index 1 throws and the Catch ends the search.
            If OBJNDATE_CHK.Checked = True Then
                xSTR_SPLIT = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
                sDELIDATE = xSTR_SPLIT(0)
                eDELIDATE = xSTR_SPLIT(1)
            Else
                sDELIDATE = "2001-01-01"
                eDELIDATE = "2100-12-31"
            End If

            ' In the person modes without the week check, the two date arguments become "" or,
            ' when OBJWEEK_CHK_SUB is checked, "Y".
            If xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PROD_PERSON" Then
                If OBJWEEK_CHK.Checked = False Then
                    If OBJWEEK_CHK_SUB.Checked = False Then
                        sDELIDATE = ""
                        eDELIDATE = ""
                    Else
                        sDELIDATE = "Y"
                        eDELIDATE = "Y"
                    End If
                End If
            End If
            Cursor = Cursors.WaitCursor

            ' The person code is sent only in SALE_PERSON and REM modes.
            Dim PERSON_SL1 As String = ""
            If xSUB_GUBUN <> "PROD_PERSON" And xSUB_GUBUN <> "PRC" And xSUB_GUBUN <> "PRC_COVER" Then
                PERSON_SL1 = objPERSON.Code
            End If
            ' Arguments are positional and must follow the procedure's parameter order. The search
            ' date is passed as both first and second argument. The person goes 16th, with "2" (a
            ' sales person) 28th.
            DS01 = PrcDS("[USP_RPT_PROCESSING_LIST_N_REMAINDER_DELI_1_VER8]", cn, _
                                                                         DATE2STR(objDATE.SDATE), _
                                                                         DATE2STR(objDATE.SDATE), _
                                                                         sDELIDATE, eDELIDATE, _
                                                                         PSEL, NSEL, ESEL, _
                                                                         OBJWCHK.SelectIndex, _
                                                                         objBUYER.Code, _
                                                                         objGCODE.Code, _
                                                                         objDEPT.cboText.SelectedValue, _
                                                                         objPART.cboText.SelectedValue, _
                                                                         objTEAM.cboText.SelectedValue, _
                                                                         PONO, "", PERSON_SL1, _
                                                                         "", "", "", "", "", "", "", "", "", "", "", "2")

            ' The person modes label column 13 with mCOL_TEXT(0) followed by "납기일".
            If xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PROD_PERSON" Then
                mCOL_TEXT = {"제직"}
                setData(vS1, 13, pROW - 2, mCOL_TEXT(0) & "납기일", "", False)
            End If


            ' With no rows, only the template row gets a border. A message is shown, the title is
            ' refreshed, and the method returns False.
            If DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False : PanelP11.Visible = False : SPR_END(vS1)
                ROW = pROW : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder1
                Cursor = Cursors.Arrow
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING("")
                Return False
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1
            ' The grid is hidden and its layout suspended while rows are built. Both the normal
            ' end and the Catch make it visible again and resume layout.
            vS1.Visible = False : vS1.SuspendLayout() : vS1.Enabled = True
            If Dsu01 > 10000 Then
                Call PRG_SET(prg, Me, Dsu01)
            End If
            ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1
            ' xSHEET is the result index of the SEL column. Grid column N then reads dr1(N +
            ' xSHEET): with SEL at index 0, grid column 4 reads result column 4, and with SEL at
            ' index 2 it reads column 6.
            ROW = pROW : BEF_NO = pROW : xSHEET = DS01.Tables(0).Columns.IndexOf("SEL")

            ' Clears the data of the template row before filling it. The PRC modes keep their last
            ' two formula columns.
            If InStr(xSUB_GUBUN, "PRC") > 0 Then
                vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount - 2, True)
            Else
                vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            End If
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))

            ' Always merges equal neighbouring cells in a column. Restricted merges only where the
            ' column to the left also merges, so the group columns nest under column 0 (or under
            ' column 1 in the person modes).
            If xSUB_GUBUN = "REM" Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(7, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(8, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(9, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(10, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(11, MergePolicy.Restricted)
            ElseIf xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PROD_PERSON" Then
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)

            Else
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
                vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
            End If

            vS1.Sheets(vS1.ActiveSheetIndex).Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder1
            ' The first result row fills the template row itself. Each later row inserts a new row
            ' at ROW and copies the template row into it.
            For Each dr1 In DS01.Tables(0).Rows

                ' PRG_VALUE gets the 1-based row position. ProgressBar1 is advanced only while ROW
                ' is below its maximum.
                PRG_VALUE(prg, ROW + 1)
                If ProgressBar1.Maximum > ROW Then ProgressBar1.Value = ROW + 1

                If ROW = pROW Then
                    setData(vS1, 0, ROW, xIDX3, "", False) : setCell(vS1, 0, ROW, dr1("sel"), "")
                End If
                ' XSEL is the distance from SEL to the grouping key column: 3 in the person modes,
                ' 4 in REM and 2 otherwise. With SEL at index 0 in REM mode, the key is result
                ' column 4.
                Dim XSEL As Integer = 0
                If xSUB_GUBUN = "PROD_PERSON" Or xSUB_GUBUN = "SALE_PERSON" Then
                    XSEL = 3
                ElseIf xSUB_GUBUN = "REM" Then
                    XSEL = 4
                Else
                    XSEL = 2
                End If
                ' The number rises when the key changes on a SEL 1 row, and on every row in the
                ' person modes. For example, keys A, A, B on SEL 1 rows give 1, 1, 2, and the
                ' Always merge then joins the two 1s.
                If (ROW > pROW) And Trim(dr1(xSHEET + XSEL)) <> cBEF_SANO And dr1("SEL") = 1 Then
                    xIDX3 = xIDX3 + 1
                ElseIf (ROW > pROW) And (xSUB_GUBUN = "PROD_PERSON" Or xSUB_GUBUN = "SALE_PERSON") Then
                    xIDX3 = xIDX3 + 1
                End If
                If ROW > pROW Then
                    ' Inserting copies the template row with formatting (dataOnly False), and the
                    ' clear that follows removes the copied values. New rows therefore look like
                    ' the template but start empty.
                    vS1.ActiveSheet.AddRows(ROW, 1) : vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT) : vS1.ActiveSheet.CopyRange(pROW, 0, ROW, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    If InStr(xSUB_GUBUN, "PRC") > 0 Then
                        vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount - 2, True)
                    Else
                        vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    End If
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder1
                    ' Column 0 gets the running number, and setCell stores the row's SEL value,
                    ' which the column 0 pass after the loop reads back with getCell.
                    setData(vS1, 0, ROW, xIDX3, "", False) : setCell(vS1, 0, ROW, dr1("sel"), "")
                End If

                vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).ForeColor = System.Drawing.Color.Black

                ' Fills columns 1 to ColumnCount - 2 only. Empty values are skipped and leave the
                ' cell blank.
                For N = 1 To vS1.ActiveSheet.ColumnCount - 2
                    ' Columns whose header in row pROW - 1 starts with "미" show a signed
                    ' difference: 5 becomes "+5" in blue, 0 stays black, and -3 is shown in red.
                    If Mid(getData(vS1, N, pROW - 1), 1, 1) = "미" Then
                        If Trim(dr1(N + xSHEET)) <> "" Then
                            If dr1(N + xSHEET) > 0 Then
                                setData(vS1, N, ROW, "+" & Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Blue
                            ElseIf dr1(N + xSHEET) = 0 Then
                                setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Black
                            ElseIf dr1(N + xSHEET) < 0 Then
                                setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Red
                            End If
                        End If
                    Else
                        If Trim(dr1(N + xSHEET)) <> "" Then
                            If IsNumeric(dr1(N + xSHEET)) = True Then
                                If xSUB_GUBUN = "REM" Then
                                    ' The COLOR result column is compared case-insensitively with
                                    ' "GRAY". A gray row keeps gray text in every numeric column,
                                    ' whatever the sign.
                                    If dr1("COLOR").ToUpper = "GRAY" Then
                                        setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Gray
                                    ElseIf dr1(N + xSHEET) < 0 Then
                                        setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Red
                                    Else
                                        setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Black
                                    End If

                                Else
                                    If dr1(N + xSHEET) < 0 Then
                                        setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Red
                                    Else
                                        setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Black
                                    End If
                                End If
                            Else
                                ' Non-numeric values are written as text without a color change.
                                setData(vS1, N, ROW, Trim(dr1(N + xSHEET)), "", False)
                            End If

                        End If
                    End If

                    ' In REM mode a gray row turns the whole row gray. Otherwise only the column
                    ' headed "처음납기" is grayed.
                    If xSUB_GUBUN = "REM" Then
                        If dr1("COLOR").ToUpper = "GRAY" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).ForeColor = Color.Gray
                        ElseIf getData(vS1, N, pROW - 1) = "처음납기" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, N, ROW, N).ForeColor = Color.Gray
                        End If
                    End If
                Next


                If xSUB_GUBUN = "REM" Then
                    Dim xBorder7 As New FarPoint.Win.ComplexBorder(BorderLineStyle1, BorderLineStyle0, BorderLineStyle2, BorderLineStyle4)           '테두리 변수(마지막 Row)
                    ' cEND_WEEK still holds the previous row's WEEKEND. A change arriving on a SEL
                    ' 1 row draws the red bottom border under the previous row, separating the
                    ' weeks.
                    If (ROW > pROW) And Trim(dr1("WEEKEND")) <> cEND_WEEK And dr1("SEL") = "1" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - 1, 0, ROW - 1, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder7 '테두리 변수(마지막 Row)
                    End If
                ElseIf xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PROD_PERSON" Then
                    Dim xBorder7 As New FarPoint.Win.ComplexBorder(BorderLineStyle1, BorderLineStyle0, BorderLineStyle2, BorderLineStyle4)           '테두리 변수(마지막 Row)


                    If (ROW > pROW) And dr1("SEL") = "1" And Trim(dr1("WEEKEND")) <> cEND_WEEK Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - 1, 0, ROW - 1, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder7 '테두리 변수(마지막 Row)
                    End If
                    '주차별 추가
                    If Trim(dr1("WEEKEND")) = cEND_WEEK And (ROW - pROW) Mod 49 = 0 Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - getData(vS1, 2, ROW - 1), 1, ROW - getData(vS1, 2, ROW - 1), 1).Border = xBorder2 '테두리 변수(마지막 Row)
                    End If
                    ' Covers a week that began in the previous block. For example, with pROW 18
                    ' and ROW 118, the offset is 100 and 100 Mod 49 is 2. With 5 in column 2 of
                    ' the row above and "1" in the current row, row 116, the first row of this
                    ' block, gets the red border in column 1.
                    If (ROW - pROW) Mod 49 < getData(vS1, 2, ROW - 1) And getData(vS1, 2, ROW) = "1" And (ROW - pROW) > 49 Then
                        If (ROW - pROW) Mod 49 = 0 Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - getData(vS1, 2, ROW - 1), 1, ROW - getData(vS1, 2, ROW - 1), 1).Border = xBorder7
                        Else
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - ((ROW - pROW) Mod 49), 1, ROW - ((ROW - pROW) Mod 49), 1).Border = xBorder7
                        End If
                    Else
                        ' When WEEKSEQ is "1", the value in column 2 of the row above counts back
                        ' to the first row of the previous week group. For example, with ROW 30
                        ' and 4, row 26 gets the red border in column 1.
                        If Trim(dr1("WEEKSEQ")) = "1" Then
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - getData(vS1, 2, ROW - 1), 1, ROW - getData(vS1, 2, ROW - 1), 1).Border = xBorder7 '테두리 변수(마지막 Row)
                        End If
                    End If
                Else
                    Dim xBorder7 As New FarPoint.Win.ComplexBorder(BorderLineStyle1, BorderLineStyle0, BorderLineStyle2, BorderLineStyle4)           '테두리 변수(마지막 Row)
                    If ROW > pROW And Trim(dr1("WEEKEND")) <> cEND_WEEK And dr1("SEL") = "1" Then
                        vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - 1, 0, ROW - 1, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder7 '테두리 변수(마지막 Row)
                    End If
                End If

                ' SEL values 2, 3 and 4 mark total rows, each with its own background color and
                ' label. Column 0 is blanked with spaces on the subtotal and grand-total rows.
                If Trim(dr1("SEL")) = "2" Then
                    setData(vS1, 3, ROW, "", "", False) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 2, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    ' Copying column 1 from the row above lets the total row merge into its group
                    ' in that column.
                    setData(vS1, 2, ROW, "계", "", False) : setData(vS1, 1, ROW, getData(vS1, 1, ROW - 1), "", False)
                ElseIf Trim(dr1("SEL")) = "3" Then

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT2_TMS
                    setData(vS1, 3, ROW, "", "", False) : setData(vS1, 2, ROW, "", "", False) : setData(vS1, 1, ROW, "소 계", "", False) : setData(vS1, 0, ROW, "      ", "", False)
                ElseIf Trim(dr1("SEL")) = "4" Then

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                    setData(vS1, 3, ROW, "", "", False) : setData(vS1, 2, ROW, "", "", False) : setData(vS1, 1, ROW, "합 계", "", False) : setData(vS1, 0, ROW, "    ", "", False)
                End If
                ' Saved only after every comparison in this pass, so the next row compares against
                ' this one.
                cBEF_SANO = Trim(dr1(xSHEET + XSEL))
                cEND_WEEK = Trim(dr1("WEEKEND"))
                ' This runs every 49 rows, and on the last data row. In even-numbered blocks,
                ' column 1 is rewritten as a space, the first 3 characters, a space, then
                ' characters 4 to 6; "ABCDEFG" becomes " ABC DEF". Equal values on either side of
                ' a block boundary then no longer match, so they do not merge across it. Odd
                ' blocks are written back unchanged. The last data row leaves BEF_NO and XNO on
                ' its block, for the column 0 pass after the loop.
                If (ROW > pROW) And ((ROW - pROW + 1) Mod 49 = 0 Or ROW - pROW + 1 = DS01.Tables(0).Rows.Count) Then

                    xSpace = "" : If XNO Mod 2 = 0 Then : xSpace = " " : For i = BEF_NO To ROW : setData(vS1, 1, i, xSpace & Mid(getData(vS1, 1, i), 1, 3) & " " & Mid(getData(vS1, 1, i), 4, 3), "", False) : Next : Else : For i = BEF_NO To ROW : setData(vS1, 1, i, getData(vS1, 1, i), "", False) : Next : End If
                    ' In a single-line If, both statements after Then depend on the condition. The
                    ' block start and the block counter therefore move on together, except at the
                    ' last row.
                    If ROW - pROW + 1 < DS01.Tables(0).Rows.Count Then BEF_NO = ROW + 1 : XNO = XNO + 1

                End If

                ' ROW ends one past the last data row, and the code after the loop relies on this.
                ROW = ROW + 1

            Next
            ' The PRC modes append a grand-total row below the data that counts the non-empty
            ' cells of columns D to Y.
            If ROW > pROW And InStr(xSUB_GUBUN, "PRC") > 0 Then
                vS1.ActiveSheet.AddRows(ROW, 1) : vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT) : vS1.ActiveSheet.CopyRange(pROW, 0, ROW, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                ' This clear covers the full width, removing the per-row COUNTA formulas that the
                ' copy brought from the template row.
                vS1.ActiveSheet.ClearRange(ROW, 0, 1, vS1.ActiveSheet.ColumnCount, True) : vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder1

                ' With pROW 15 and 20 data rows, ROW is 35, giving "COUNTA(D16:D35)" over 0-based
                ' rows 15 to 34. With 27 columns, ColumnCount - 24 is index 3, column D, so each
                ' count sits under the column it counts.
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 24).Formula = "COUNTA(D" & (pROW + 1).ToString & ":D" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 23).Formula = "COUNTA(E" & (pROW + 1).ToString & ":E" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 22).Formula = "COUNTA(F" & (pROW + 1).ToString & ":F" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 21).Formula = "COUNTA(G" & (pROW + 1).ToString & ":G" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 20).Formula = "COUNTA(H" & (pROW + 1).ToString & ":H" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 19).Formula = "COUNTA(I" & (pROW + 1).ToString & ":I" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 18).Formula = "COUNTA(J" & (pROW + 1).ToString & ":J" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 17).Formula = "COUNTA(K" & (pROW + 1).ToString & ":K" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 16).Formula = "COUNTA(L" & (pROW + 1).ToString & ":L" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 15).Formula = "COUNTA(M" & (pROW + 1).ToString & ":M" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 14).Formula = "COUNTA(N" & (pROW + 1).ToString & ":N" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 13).Formula = "COUNTA(O" & (pROW + 1).ToString & ":O" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 12).Formula = "COUNTA(P" & (pROW + 1).ToString & ":P" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 11).Formula = "COUNTA(Q" & (pROW + 1).ToString & ":Q" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 10).Formula = "COUNTA(R" & (pROW + 1).ToString & ":R" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 9).Formula = "COUNTA(S" & (pROW + 1).ToString & ":S" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 8).Formula = "COUNTA(T" & (pROW + 1).ToString & ":T" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 7).Formula = "COUNTA(U" & (pROW + 1).ToString & ":U" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 6).Formula = "COUNTA(V" & (pROW + 1).ToString & ":V" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 5).Formula = "COUNTA(W" & (pROW + 1).ToString & ":W" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 4).Formula = "COUNTA(X" & (pROW + 1).ToString & ":X" & ROW.ToString & ")"
                vS1.ActiveSheet.Cells(ROW, vS1.ActiveSheet.ColumnCount - 3).Formula = "COUNTA(Y" & (pROW + 1).ToString & ":Y" & ROW.ToString & ")"
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 1, ROW, 1).HorizontalAlignment = CellHorizontalAlignment.Center


                setData(vS1, 1, ROW, "합 계", "", False) : setData(vS1, 0, ROW, "   ", "", False)
                ' The last two columns get a space instead of a count on the total row.
                setData(vS1, vS1.ActiveSheet.ColumnCount - 1, ROW, " ", "", False) : setData(vS1, vS1.ActiveSheet.ColumnCount - 2, ROW, " ", "", False)
                ROW = ROW + 1
                ' PRC mode adds two legend rows pairing a symbol with a label. PRC_COVER stops at
                ' the total row.
                If Not xSUB_GUBUN = "PRC_COVER" Then
                    vS1.ActiveSheet.AddRows(ROW, 2) : vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT) : vS1.ActiveSheet.SetRowHeight(ROW + 1, rHEIGHT)
                    vS1.ActiveSheet.CopyRange(ROW - 1, 0, ROW, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    vS1.ActiveSheet.CopyRange(ROW - 1, 0, ROW + 1, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    ' The legend rows keep the copied formatting in their last two columns, while
                    ' the columns before them are cleared with their formatting. Both rows are
                    ' then set to a white background.
                    vS1.ActiveSheet.ClearRange(ROW, 0, 2, vS1.ActiveSheet.ColumnCount - 2, False)
                    vS1.ActiveSheet.ClearRange(ROW, vS1.ActiveSheet.ColumnCount - 2, 2, 2, True)
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW, 0, ROW, vS1.ActiveSheet.ColumnCount - 1).BackColor = System.Drawing.Color.White
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW + 1, 0, ROW + 1, vS1.ActiveSheet.ColumnCount - 1).BackColor = System.Drawing.Color.White
                    setData(vS1, vS1.ActiveSheet.ColumnCount - 2, ROW, "○", "", False) : setData(vS1, vS1.ActiveSheet.ColumnCount - 1, ROW, "전체공정", "", False)
                    setData(vS1, vS1.ActiveSheet.ColumnCount - 2, ROW + 1, "◎", "", False) : setData(vS1, vS1.ActiveSheet.ColumnCount - 1, ROW + 1, "TNA공정", "", False)
                End If
            End If
            Dim xIDX2 As Integer = 0
            Dim xDATE As String = ""
            ' Shortens the date label in column 1 wherever it matches neither neighbour, so it
            ' cannot merge with them. The last non-empty row is handled after the loop.
            For xIDX2 = 0 To vS1.ActiveSheet.NonEmptyRowCount - 2
                Dim xDATE_BEF As String = ""
                Dim xDATE_AFT As String = ""
                If xIDX2 > pROW - 1 Then

                    xDATE_BEF = getData(vS1, 1, xIDX2 - 1)
                    xDATE = getData(vS1, 1, xIDX2)
                    xDATE_AFT = getData(vS1, 1, xIDX2 + 1)

                    If xDATE <> xDATE_BEF And xDATE <> xDATE_AFT Then
                        ' IndexOf is 0-based and Mid is 1-based, so + 2 starts just after "년". If
                        ' "년" is at index 4, Mid starts at position 6. Without "년", IndexOf gives
                        ' -1, and the text is kept whole.
                        setData(vS1, 1, xIDX2, Mid(xDATE, xDATE.IndexOf("년") + 2), "", False)
                    End If
                End If
            Next xIDX2
            ' The last row has no row below it, so it is compared only with the row above.
            xDATE = getData(vS1, 1, vS1.ActiveSheet.NonEmptyRowCount - 1)
            If Trim(getData(vS1, 1, vS1.ActiveSheet.NonEmptyRowCount - 1)) <> Trim(getData(vS1, 1, vS1.ActiveSheet.NonEmptyRowCount - 2)) Then

                setData(vS1, 1, vS1.ActiveSheet.NonEmptyRowCount - 1, Mid(xDATE, xDATE.IndexOf("년") + 2), "", False)
            End If


            ' dr1 still holds the last result row from the loop, and cEND_WEEK holds its WEEKEND.
            If xSUB_GUBUN = "REM" Then
                Dim xBorder7 As New FarPoint.Win.ComplexBorder(BorderLineStyle1, BorderLineStyle0, BorderLineStyle2, BorderLineStyle4)           '테두리 변수(마지막 Row)
                If ROW > pROW And Trim(dr1("WEEKEND")) <> cEND_WEEK And dr1("SEL") = "1" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - 1, 0, ROW - 1, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder7 '테두리 변수(마지막 Row)
                End If
            Else
                Dim xBorder7 As New FarPoint.Win.ComplexBorder(BorderLineStyle1, BorderLineStyle0, BorderLineStyle2, BorderLineStyle4)           '테두리 변수(마지막 Row)
                If ROW > pROW And Trim(dr1("WEEKEND")) <> cEND_WEEK And dr1("SEL") <> "1" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - 1, 0, ROW - 1, vS1.ActiveSheet.ColumnCount - 1).Border = xBorder7 '테두리 변수(마지막 Row)
                End If
            End If

            ' Only rows from BEF_NO onward are reached here, the last block of the loop's passes.
            ' Column 0 keeps its number only where the stored SEL value is 1, or 1 or 2 on sheets
            ' before index 3.
            If ROW > pROW Then
                xSpace = ""
                ' In even-numbered blocks a trailing space is appended, so column 0 numbers there
                ' differ from equal numbers before the block boundary and the Always merge does
                ' not join across it.
                If XNO Mod 2 = 0 Then
                    xSpace = " "
                    For i = BEF_NO To ROW - 1
                        setData(vS1, 0, i, getData(vS1, 0, i) & xSpace, "", False)
                        If vS1.ActiveSheetIndex >= 3 Then
                            If getCell(vS1, 0, i) <> "1" Then
                                setData(vS1, 0, i, "", "", False)
                            End If
                        ElseIf getCell(vS1, 0, i) <> "1" And getCell(vS1, 0, i) <> "2" Then
                            setData(vS1, 0, i, "", "", False)
                        End If
                    Next
                Else
                    For i = BEF_NO To ROW - 1
                        setData(vS1, 0, i, getData(vS1, 0, i), "", False)
                        If vS1.ActiveSheetIndex >= 3 Then
                            If getCell(vS1, 0, i) <> "1" Then
                                setData(vS1, 0, i, "", "", False)
                            End If
                        ElseIf getCell(vS1, 0, i) <> "1" And getCell(vS1, 0, i) <> "2" Then
                            setData(vS1, 0, i, "", "", False)
                        End If
                    Next
                End If


            End If

            ' ROW is reused as the loop variable, so afterwards it equals NonEmptyRowCount and ROW
            ' - 1 is the last filled row.
            For ROW = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(ROW, rHEIGHT)
            Next
            If Not xSUB_GUBUN = "REM" Then
                ' Runs when the last two rows differ in column 2 and the filled rows equal the
                ' result rows plus pROW. In that case column 1 of the row found by counting back
                ' by the last row's column-2 value gets the plain border.
                If getData(vS1, 2, vS1.ActiveSheet.NonEmptyRowCount - 2) <> getData(vS1, 2, vS1.ActiveSheet.NonEmptyRowCount - 1) AndAlso vS1.ActiveSheet.NonEmptyRowCount = DS01.Tables(0).Rows.Count + pROW Then

                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(ROW - getData(vS1, 2, ROW - 1), 1, ROW - getData(vS1, 2, ROW - 1), 1).Border = xBorder2
                End If
            End If


            ' Restores the cursor, the grid and the progress controls, and refreshes the title and
            ' left header for the new criteria.
            Cursor = Cursors.Arrow : HEADER_SETTING("") : ProgressBar1.Visible = False : PanelP11.Visible = False : vS1.Enabled = True
            vS1.Visible = True : vS1.ResumeLayout(True) : SPR_END(vS1)
            DATA_SEARCH01 = True
        Catch ex As Exception
            ' Any failure, including a bad combo value or a missing result column, restores the UI
            ' the same way, logs the error and returns False.
            Cursor = Cursors.Arrow : ProgressBar1.Visible = False : PanelP11.Visible = False : vS1.Enabled = True
            vS1.Visible = True : vS1.ResumeLayout(True)
            MsgLogBox(ex) : DATA_SEARCH01 = False
        End Try
    End Function

    ''' <summary>
    ''' Writes STOT(0) to STOT(xROW2 - xROW1) into row j, starting at column xROW1, following
    ''' setData's column-then-row order used throughout this class.
    ''' </summary>
    Private Function STOT_DISPLAY01(j As Long, ByRef STOT As Object, xROW1 As Long, xROW2 As Long) As Boolean
        Dim i As Integer = 0
        For i = 0 To xROW2 - xROW1
            setData(vS1, xROW1 + i, j, STOT(i), "", False)
        Next
    End Function

    ''' <summary>
    ''' Finds the template's title cell, which is the first non-blank cell in rows 8 to pROW - 4
    ''' (columns 1 to ColumnCount - 2). It then builds the title from the filter names, the style
    ''' number and the option prefixes, writes it there with bold underlined formatting, and
    ''' rewrites the left header.
    ''' </summary>
    Private Sub HEADER_SETTING(Optional xTITLE As String = "")
        Dim xTITLE1 As String, xSEL As String
        Dim J As Integer = 0, i As Integer = 0, xSEL1 As String = "", xSEL2 As String = ""
        Dim xSEL3 As String = "", xSEL4 As String = "", xSEL5 As String = "", xSEL6 As String = "", XA As String = ""
        Dim sCOL As Integer, sROW As Integer

        ' With pROW 15 the search covers rows 8 to 11, and with pROW 18 it covers rows 8 to 14.
        For i = 8 To pROW - 4
            For J = 1 To vS1.ActiveSheet.ColumnCount - 2

                If Trim(getData(vS1, J, i)) <> "" Then
                    sCOL = J : sROW = i
                    Exit For
                End If
            Next

            If Trim(getData(vS1, J, i)) <> "" Then
                Exit For
            End If
        Next

        If OBJWEEK_CHK.Checked Then
            xSEL2 = "주"
        Else
            xSEL2 = "전체"
        End If
        ' Each filter name gets a leading space only when present, so empty filters add nothing to
        ' the joined text.
        xSEL3 = IIf(objGCODE.Code <> "", " " & objGCODE.Data, "")
        xSEL6 = objPERSON.Data

        ' SelectedItem is the bound row, so the name columns set up by the KEY_COUNT_* methods are
        ' read directly.
        If objDEPT.cboText.SelectedValue <> "" Then : xSEL4 = IIf(Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")) <> "", " " & Trim(objDEPT.cboText.SelectedItem("DEPT_NAME")), "")
        End If
        If objPART.cboText.SelectedValue <> "" Then : xSEL5 = IIf(Trim(objPART.cboText.SelectedItem("PART_NAME")) <> "", " " & Trim(objPART.cboText.SelectedItem("PART_NAME")), "")
        End If
        If objTEAM.cboText.SelectedValue <> "" Then : XA = IIf(Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")) <> "", " " & Trim(objTEAM.cboText.SelectedItem("TEAM_NAME")), "")
        End If

        xSEL1 = xSEL3 & xSEL4 & xSEL5 & XA & IIf(xSEL6 <> "", " " & xSEL6, "")

        ' With no filter names and no style entry, the title starts with cLeftHeader1. A style
        ' entry adds "S#" and STNO instead of "S/#".
        xTITLE1 = IIf(xSEL1 <> "" Or objSTYLE.Data <> "", WORDCONV_LAN(xSEL1), " " & WORDCONV_LAN(cLeftHeader1)) & " 제직 작지오더" & " 생산" & IIf(objSTYLE.Data <> "", "S#" & STNO, "S/#") & "작지정보" & IIf(xSEL2 <> "", " " & xSEL2 & "체크", "체크")
        ' The option prefixes are joined with ".": with both options checked, the prefix is
        ' cPSEL_DTAIL2, then ".", then cPSEL_DTAIL1.
        If OBJPSEL(1) = True Then
            If xSEL = "" Then
                xSEL = xSEL & cPSEL_DTAIL2
            Else
                xSEL = xSEL & "." & cPSEL_DTAIL2
            End If
        End If
        If OBJPSEL(0) = True Then
            If xSEL = "" Then
                xSEL = xSEL & cPSEL_DTAIL1
            Else
                xSEL = xSEL & "." & cPSEL_DTAIL1
            End If
        End If

        ' If no title cell was found, sCOL and sROW are still 0, so the title lands in cell (0,0),
        ' which LEFT_HEADER_SET overwrites right after.
        setData(vS1, sCOL, sROW, WORDCONV_LAN(xSEL) & WORDCONV_LAN(xTITLE1), "", False)
        Call LEFT_HEADER_SET()

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(sROW, sCOL)
            .HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center    '수평정렬 
            .VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            ' REPORT_HEADER_FONT_SIZE picks the font size from the length of the title text.
            .Font = New System.Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(vS1, sCOL, sROW))), FontStyle.Bold Or FontStyle.Underline)
        End With
    End Sub


    ''' <summary>
    ''' Writes the 15 header lines into column 0, rows 0 to 14: the site, the search date with the
    ''' delivery range, the creation time, the author, and several constant criteria. It then grays
    ''' four of the lines and sets a 4-point font. Any sheet switch or title refresh calls it again.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()
        Dim xOLD_WCHK As String = "", xWCHK As String = ""
        Dim xSEL As String = "전체"
        xOLD_WCHK = cPsel1
        If xSUB_GUBUN = "PROD_PERSON" Or xSUB_GUBUN = "PRC" Or xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PRC_COVER" Then
            ' xWCHK is filled only while OBJWCHK is enabled. Index 1 and index 2 pick their own
            ' constants, and any other index picks cWCHK3.
            If OBJWCHK.Enabled = True Then
                If OBJWCHK.SelectIndex = 1 Then
                    xWCHK = cWCHK1
                ElseIf OBJWCHK.SelectIndex = 2 Then
                    xWCHK = cWCHK2
                Else
                    xWCHK = cWCHK3
                End If
            End If
        Else
            If OBJWCHK.Enabled = True Then
                If OBJWCHK.SelectIndex = 1 Then
                    xWCHK = cWCHK1
                ElseIf OBJWCHK.SelectIndex = 2 Then
                    xWCHK = cWCHK2
                Else
                    xWCHK = cWCHK3
                End If
            End If
        End If
        Dim xNAT3 As String = "ALL", xSEL_DATE As String = ""
        If OBJNDATE_CHK.Checked = True Then

            Dim xSTR_SPLIT() As String
            xSTR_SPLIT = Split(OBJDELI_COMBO.cboText.SelectedValue, "~")
            ' Index 1 shows only the start date. Index 4 shows the "all" text. Any other index
            ' shows start, end and part of the selected item's text.
            If OBJDELI_STAN.SelectIndex = 1 Then
                xSEL_DATE = " " & "납기일:" & Str2Date_KOR(xSTR_SPLIT(0), "") & "(일일)"
            ElseIf OBJDELI_STAN.SelectIndex = 4 Then
                xSEL_DATE = "(전체)"
            Else
                ' Mid keeps the item text from its 6th character to the end: for a 10-character
                ' text, Mid(x, 6, 5) returns characters 6 to 10.
                xSEL_DATE = " " & "납기일:" & Str2Date_KOR(xSTR_SPLIT(0), "") & "~" & Str2Date_KOR(xSTR_SPLIT(1), "") & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"

            End If
            ' In the person modes, a checked week box shows the full range text whatever
            ' OBJDELI_STAN holds.
            If xSUB_GUBUN = "SALE_PERSON" Or xSUB_GUBUN = "PROD_PERSON" Then
                If OBJWEEK_CHK.Checked Then
                    xSEL_DATE = " " & "납기일:" & Str2Date_KOR(xSTR_SPLIT(0), "") & "~" & Str2Date_KOR(xSTR_SPLIT(1), "") & "(" & Mid(OBJDELI_COMBO.cboText.SelectedItem(0), 6, OBJDELI_COMBO.cboText.SelectedItem(0).Length - 6 + 1) & ")"

                End If
            End If
        Else
            xSEL_DATE = "(전체)"
        End If

        xNAT3 = cNATION3
        ' The form's saved tag is put back into the global before row 0 prints it, since other
        ' forms may have changed the global.
        cPRGTAG = PRGTAG
        setData(vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & cLeftHeader1 & " (" & cPRGTAG & ")", "", False)
        setData(vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & Date2STRINGDATE2(objDATE.SDATE, "") & WORDCONV_LAN(xSEL_DATE), "", False)
        setData(vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word()), "", False)
        ' When Pub.SAN equals cPEACESAN, cADMIN is shown instead of Pub.NAM.
        setData(vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = cPEACESAN, cADMIN, Pub.NAM), "", False)
        setData(vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & cSALES1, "", False)
        setData(vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & xNAT3, "", False)
        setData(vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & cJSEL4, "", False)
        setData(vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & cOSEL3, "", False)
        setData(vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(xOLD_WCHK), "", False)
        setData(vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & cWSEL3, "", False)
        setData(vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & xWCHK, "", False)
        setData(vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & cSCHK2, "", False)
        setData(vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & cOCCUR3, "", False)
        setData(vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & cDTL3, "", False)

        setData(vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & WORDCONV_LAN(xSEL), "", False)

        ' Rows 5, 7, 11 and 14 of column 0 are shown in light gray.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(5, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(7, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(11, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(14, 0).ForeColor = Color.LightGray

        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom    '세로정렬  
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left
    End Sub

    ''' <summary>
    ''' Splits the style entry on "^(" into STNO (first part) and PONO (second part, passed through
    ''' REPLACE_SYMBOL2). An empty entry clears both. Returns False when no PONO can be found.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Dim ORDER_ARR As String() = {"", ""}
        Try
            If objSTYLE.Data <> "" Then
                ORDER_ARR = GET_SPLIT_STYLE(objSTYLE.Data, "^(")

                ' With fewer than two parts, OBJ_STYLE2 gets a chance to complete the entry. The
                ' text is then split again before PONO is read.
                If ORDER_ARR.Length >= 2 Then
                    PONO = REPLACE_SYMBOL2(ORDER_ARR(1).ToString)
                Else
                    If OBJ_STYLE2(objSTYLE, "") = True Then
                        ORDER_ARR = GET_SPLIT_STYLE(objSTYLE.Data, "^(")
                        PONO = REPLACE_SYMBOL2(ORDER_ARR(1).ToString)
                    Else
                        MsgBox("PONO가 필요 합니다.")
                        Return False
                    End If
                End If

                ' STNO is set only after PONO was found. A False return leaves both fields as the
                ' previous search left them.
                STNO = ORDER_ARR(0).ToString
            Else
                STNO = "" : PONO = ""
            End If

            Return True
        Catch ex As Exception
            MsgLogBox(ex) : Return False
        End Try
    End Function


    ''' <summary>
    ''' Of the toolbar buttons handled here, only tsbMain5 acts: it applies the print settings and
    ''' then prints the active sheet.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(btn As ToolStripSplitButton)
        Dim FRow As Integer
        FRow = vS1.ActiveSheet.ActiveRow.Index
        If btn.Equals(tsbMain1) Then
        End If

        If btn.Equals(tsbMain2) Then
        End If

        If btn.Equals(tsbMain3) Then
        End If
        If btn.Equals(tsbMain5) Then
            Call form_print_setting_VS1()
            Call vS1.PrintSheet(vS1.ActiveSheetIndex)
        End If

    End Sub


    Public Overrides Sub cmsMenu_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Errors from opening the template are only shown as a message, and FORM_INIT then continues
    ''' with whatever the grid already holds.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim SpreadExcelFile As String = filename
        Try
            vS1.Open(SpreadExcelFile)
        Catch ex As System.Exception
            MsgBoxEx(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored settings for xREPORT_NAME into D_REPORT and builds pi from them and from
    ''' fixed values. It then assigns pi to the active sheet.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try

            ' On a False lookup the sheet keeps its earlier PrintInfo, and tlbMain_Click still
            ' prints with it.
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then Exit Sub

            Dim smartPrintRules As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' The rules are attached to pi, but UseSmartPrint is set to False below.
            Dim xScaleRule As New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F)
            Dim xBestColRule As New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None)
            Dim xLandRule As New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None)

            smartPrintRules.Add(xScaleRule)
            smartPrintRules.Add(xBestColRule)
            smartPrintRules.Add(xLandRule)

            pi.SmartPrintRules = smartPrintRules

            With pi
                .ZoomFactor = 1.0F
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
                .ShowColumnHeader = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowRowHeader = FarPoint.Win.Spread.PrintHeader.Hide
                .ShowColumnFooter = FarPoint.Win.Spread.PrintHeader.Inherit
                .ShowColumnFooterEachPage = True
                .ShowTitle = FarPoint.Win.Spread.PrintTitle.Inherit
                .ShowSubtitle = FarPoint.Win.Spread.PrintTitle.Inherit
                .ShowPrintDialog = False
                .UseMax = True
                .UseSmartPrint = False
                .Opacity = 255
                .PrintNotes = FarPoint.Win.Spread.PrintNotes.None
                .PrintShapes = True
                .RepeatColStart = -1
                .RepeatColEnd = -1
                ' Rows 0 to D_REPORT.REPEATROWEND repeat at the top of each printed page.
                .RepeatRowStart = 0 '반복 행 시작 위치
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1
                .FooterHeight = -1
                .PrintToPdf = False

                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.New
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.Default
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND '반복 행 끝 위치
                .Orientation = D_REPORT.ORIENTATION
                .Centering = D_REPORT.CENTERING
                ' Spread footer codes: /r aligns right, /fz sets the font size to "8", /p is the
                ' page number and /pc the page count.
                .Footer = "/r /fz" & """8""" & " Page /p of /pc"
                ' Overrides the False set above, so the print dialog is shown.
                .ShowPrintDialog = True
                vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi
            End With
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps index 1 to DAY, 2 to WEEK, 3 to MON and 4 to ALL. objDELI_STAN_SelectedValueChange
    ''' handles the same event and resets index 3 to 1.
    ''' </summary>
    Private Sub OBJDELI_STAN_SelectIndexChange(sender As Object, e As MouseEventArgs) Handles OBJDELI_STAN.SelectIndexChange
        If OBJDELI_STAN.SelectIndex = 1 Then : Call SEARCH_DELI("DAY")
        ElseIf OBJDELI_STAN.SelectIndex = 2 Then : Call SEARCH_DELI("WEEK")
        ElseIf OBJDELI_STAN.SelectIndex = 3 Then : Call SEARCH_DELI("MON")
        ElseIf OBJDELI_STAN.SelectIndex = 4 Then : Call SEARCH_DELI("ALL")
        End If
    End Sub

    ''' <summary>
    ''' Load locks OBJNDATE_CHK on, so these controls stay visible in normal use.
    ''' </summary>
    Private Sub OBJNDATE_CHK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OBJNDATE_CHK.CheckedChanged
        If OBJNDATE_CHK.Checked Then
            OBJDELI_STAN.Visible = True : OBJDELI_COMBO.Visible = True
        Else
            OBJDELI_STAN.Visible = False : OBJDELI_COMBO.Visible = False
        End If
    End Sub

    Private Sub OBJbtn_txtTextKeyDown(sender As Object, e As KeyEventArgs)

    End Sub
    ''' <summary>
    ''' The two week boxes hold opposite states. Checking this one unchecks OBJWEEK_CHK_ALL, whose
    ''' handler calls SEARCH_DELI("WEEK") before control returns here for a second
    ''' SEARCH_DELI("WEEK"), so the combo is filled twice.
    ''' </summary>
    Private Sub OBJWEEK_CHK_CheckedChanged(sender As Object, e As EventArgs) Handles OBJWEEK_CHK.CheckedChanged
        If OBJWEEK_CHK.Checked Then
            OBJWEEK_CHK_ALL.Checked = False
            Call SEARCH_DELI("WEEK")
        Else
            OBJWEEK_CHK_ALL.Checked = True
            Call SEARCH_DELI("ALL")
        End If
    End Sub
    Private Sub OBJWEEK_CHK_ALL_CheckedChanged(sender As Object, e As EventArgs) Handles OBJWEEK_CHK_ALL.CheckedChanged
        If OBJWEEK_CHK_ALL.Checked Then
            OBJWEEK_CHK.Checked = False
            Call SEARCH_DELI("ALL")
        Else
            OBJWEEK_CHK.Checked = True
            Call SEARCH_DELI("WEEK")
        End If
    End Sub

#Region "콤보박스 연동"
    ''' <summary>
    ''' Fills the department combo for the current business-unit code, with an added "all" row whose
    ''' code is empty. An empty result leaves the combo unchanged.
    ''' </summary>
    Private Sub KEY_COUNT_DEPT()
        Try
            DS01 = PrcDS("[SP_HLPTSL154A_SEARCH_1_NEW]", cn, objGCODE.Code, "", "", "", "", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim DR1 As DataRow = DS01.Tables(0).NewRow
                DR1("DEPT_NAME") = "사업부 전체"
                DR1("DEPT_CODE") = ""
                DS01.Tables(0).Rows.Add(DR1)
                ' Sorting by code ascending puts the empty-code "all" row first, and the combo
                ' binds through the table's DefaultView, so index 0 is that row.
                DS01.Tables(0).DefaultView.Sort = "DEPT_CODE ASC"
                objDEPT.cboText.DataSource = DS01.Tables(0)
                objDEPT.cboText.DisplayMember = "DEPT_NAME" : objDEPT.cboText.ValueMember = "DEPT_CODE"
                ' Selecting index 0 raises objDEPT_cboTextSelectedIndexChanged, which clears the
                ' part and team combos.
                objDEPT.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as KEY_COUNT_DEPT, filtered by business unit and department. Its "all" row
    ''' sorts to index 0.
    ''' </summary>
    Private Sub KEY_COUNT_PART()
        Try
            DS01 = PrcDS("[SP_HLPTSL155A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, "", "", "", "", "")
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim DR1 As DataRow = DS01.Tables(0).NewRow
                DR1("PART_NAME") = "부서 전체"
                DR1("PART_CODE") = ""
                DS01.Tables(0).Rows.Add(DR1)
                DS01.Tables(0).DefaultView.Sort = "PART_CODE ASC"
                objPART.cboText.DataSource = DS01.Tables(0)
                objPART.cboText.DisplayMember = "PART_NAME" : objPART.cboText.ValueMember = "PART_CODE"
                objPART.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern, filtered by business unit, department and part. DS01 is replaced here as well.
    ''' </summary>
    Private Sub KEY_COUNT_TEAM()
        Try
            DS01 = PrcDS("[SP_HLPTSL157A_SEARCH_1_NEW]", cn, objGCODE.Code, objDEPT.cboText.SelectedValue, objPART.cboText.SelectedValue, "", "", "", "", "") 'XA 팀코드
            If DS01.Tables(0).Rows.Count > 0 Then
                Dim DR1 As DataRow = DS01.Tables(0).NewRow
                DR1("TEAM_NAME") = "팀 전체"
                DR1("TEAM_CODE") = ""
                DS01.Tables(0).Rows.Add(DR1)
                DS01.Tables(0).DefaultView.Sort = "TEAM_CODE ASC"
                objTEAM.cboText.DataSource = DS01.Tables(0)
                objTEAM.cboText.DisplayMember = "TEAM_NAME" : objTEAM.cboText.ValueMember = "TEAM_CODE"
                objTEAM.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 is the "all" row, so choosing it clears part and team. Any other department reloads
    ''' the parts.
    ''' </summary>
    Private Sub objDEPT_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
        If objDEPT.cboText.SelectedIndex = 0 Then
            objPART.cboText.DataSource = Nothing : objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_PART()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the "all" part, which clears the team combo. Any other part reloads the teams.
    ''' </summary>
    Private Sub objPART_cboTextSelectedIndexChanged(sender As Object, e As EventArgs) Handles objPART.cboTextSelectedIndexChanged
        If objPART.cboText.SelectedIndex = 0 Then
            objTEAM.cboText.DataSource = Nothing
        Else
            Call KEY_COUNT_TEAM()
        End If
    End Sub


#End Region

End Class
