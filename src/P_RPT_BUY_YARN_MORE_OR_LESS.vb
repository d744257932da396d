' Loads a spreadsheet report template from an XML file, fills the filter combo boxes from lookup
' queries, and on search runs a stored procedure and writes its rows into the active sheet below a
' fixed header band. Load sets the procedure and report names first. FORM_INIT then opens the
' template and binds the lookups, and DATA_INIT sets the dates and writes the headers.
' btnSearch_Click trims the sheet back to the template row and calls DATA_SEARCH01, which copies
' that row's formatting for each result row, colors total rows by their SEL level and rewrites the
' headers through HEADER_SETTING and LEFT_HEADER_SET. Printing loads page settings keyed by the
' same report name into the shared pi before printing the active sheet.
Option Explicit On
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType

Imports FarPoint.Win.Spread.DrawingSpace
Imports System.Drawing.Drawing2D
''' <summary>
''' Overrides the base form's toolbar handler, tlbMain_Click, for printing. Everything else hangs
''' off Load, the search button and the sheet and filter events.
''' </summary>
Public Class P_RPT_BUY_YARN_MORE_OR_LESS
    Inherits Calvenex.B_PFP1

    ''' <summary>
    ''' Set to the result row count plus one. Above 10000 it is handed to PRG_SET to size the
    ''' progress display.
    ''' </summary>
    Private Dsu01 As Integer

    ''' <summary>
    ''' One PrintInfo is reused for every print. form_print_setting_VS1 overwrites its settings each
    ''' time and attaches it to the active sheet.
    ''' </summary>
    Private pi As FarPoint.Win.Spread.PrintInfo = New FarPoint.Win.Spread.PrintInfo()

    ''' <summary>
    ''' Used both as the template file name under REPORT_XML and as the key for the T_REPORT
    ''' page-setup lookup. It is set in Load before FORM_INIT reads it.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Row 17 is the first data row and the template row whose formatting every result row copies.
    ''' The column captions sit three rows above it, at row 14. It is declared as Object, so sums
    ''' such as pROW + 1 and comparisons with CObj(J) are resolved at run time.
    ''' </summary>
    Dim pROW As Object = 17

    ''' <summary>
    ''' Set to the one-based index of the active sheet at the start of each search.
    ''' </summary>
    Dim xSUB_GUBUN As Object = ""
    ''' <summary>
    ''' FORM_INIT looks for "YARN" in this value. When found, it locks the summary/detail selector
    ''' and hides the outbound filter; otherwise it hides the approval-code filter.
    ''' </summary>
    Dim REPORT_GUBN As String = ""
    Dim xGNAME As String
    ''' <summary>
    ''' Height applied to every data row, both when the row is inserted and again after the sheet is
    ''' filled.
    ''' </summary>
    Dim RHEIGHT As Object = 10

    ''' <summary>
    ''' Name of the stored procedure that DATA_SEARCH01 runs, assigned in Load.
    ''' </summary>
    Dim XPROCEDURE As String


    '*** 항목변경_START
    Dim arrCOL() As String = {"구분", "업체", "국가", "S/#" & vbCrLf & "개수", "업체", "국가", "사종", "구분", "업체", "부서", "S/#" & vbCrLf & "개수", "업체", "부서", "사종", "구분", "업체", "팀", "S/#" & vbCrLf & "개수", "업체", "팀", "사종", "구분", "업체", "담당자", "사종", "업체", "담당자", "사종", "구분", "업체", "S#", "사종", "업체", "S#", "사종", "구분", "업체", "ORD#", "사종", "ORD#", "S#", "구분", "업체", "사종"}
    ''' <summary>
    ''' Both arrays have 44 entries in the same order. They differ only where arrCOL has the group
    ''' heading 구분, which this array replaces with BUYER.
    ''' </summary>
    Dim arrCOL_BUYER() As String = {"BUYER", "업체", "국가", "S/#" & vbCrLf & "개수", "업체", "국가", "사종", "BUYER", "업체", "부서", "S/#" & vbCrLf & "개수", "업체", "부서", "사종", "BUYER", "업체", "팀", "S/#" & vbCrLf & "개수", "업체", "팀", "사종", "BUYER", "업체", "담당자", "사종", "업체", "담당자", "사종", "BUYER", "업체", "S#", "사종", "업체", "S#", "사종", "BUYER", "업체", "ORD#", "사종", "ORD#", "S#", "BUYER", "업체", "사종"}
    '*** 항목변경_END

    Private Sub P_RPT_BUY_YARN_MORE_OR_LESS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both names must be set before FORM_INIT runs, because the template path and the print
        ' lookup are built from xREPORT_NAME.
        XPROCEDURE = "[USP_RPT_BUY_YARN_MORE_OR_LESS_VER1]"

        '***** 기본            *****************
        xREPORT_NAME = "F_RPT_BUY_YARN_MORE_OR_LESS"

        ' Appends the form's own Name in brackets to the caption, for example "Caption
        ' [P_RPT_BUY_YARN_MORE_OR_LESS]".
        Me.Text = Me.Text & " [" & Me.Name & "]"
        ' FORM_INIT must come first. DATA_INIT ends in HEADER_SETTING, which reads objCO, objJSEL
        ' and cboYSNAME, and those are bound here.
        FORM_INIT()
        DATA_INIT()

    End Sub

    ''' <summary>
    ''' Prepares the toolbar and condition panel, opens the template, sets option defaults and binds
    ''' every lookup combo. Apart from the toolbar and panel steps, all of this runs only when the
    ''' REPORT_XML folder exists.
    ''' </summary>
    Private Sub FORM_INIT()


        M_L_CTRL.TLS_SET(Me.tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True})
        grpCondHide(New System.Windows.Forms.Control() {vS1})
        grpCond.Visible = False
        '***** 기본            *****************

        Dim TxtPATH As String = ""
        ' Without this folder the template is not opened and none of the combos below are bound,
        ' so later header code sees unbound or empty selectors.
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then

            TxtPATH = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If TxtPATH = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            Else
                ' Gives a path such as <startup>\REPORT_XML\F_RPT_BUY_YARN_MORE_OR_LESS.xml. If
                ' opening fails, OpenSpreadFile shows the error and returns, and FORM_INIT carries
                ' on with the defaults below.
                TxtPATH = TxtPATH & ".xml"
                OpenSpreadFile(TxtPATH)
            End If

            '***** 총괄/상세(상세)  *****************
            objSCHK.cboText.SelectedIndex = 0     '***** 총괄/상세(상세)  *****************
            ' Sets the default work-type and origin flags. With both objORIGIN flags True,
            ' DATA_SEARCH01 leaves its LCO argument empty.
            objPSEL(0) = True               '***** 0단계데이터선택(정) *****************
            objORIGIN(0) = True
            objORIGIN(1) = True

            '***** 빈줄삭제 *****************
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            ' The ClearRange just above passes True, so it removes only data and row pROW keeps
            ' its formatting as the copy source. This call passes False and wipes every row below
            ' it completely.
            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
            '***** 빈줄삭제 *****************

            vS1.TabStripInsertTab = False

            ' If the template contains a shape named rectangle1, it gets SIGN.PNG from the startup
            ' folder as its background picture, with Style 1.
            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/" & "SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = 1
            End If

            ' Shrinks the font of column 0 in rows 0–10, where the filter summary lines go.
            ' LEFT_HEADER_SET later sets rows 0–14 to size 4.
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New Font("굴림", 4.5)

            '기간선택
            objWCHK.SelectIndex = 3

            ' Items are cleared before binding, because a combo box cannot take a DataSource while
            ' it still holds its own Items.
            objJSEL.Items.Clear()

            ' When Pub.POS is "1" or "2", t_basic is read through the four-part linked-server
            ' prefix; otherwise it is read from the local database. Either way a '' / 전체 row is
            ' added by UNION. UNION also drops duplicate rows, and ORDER BY kcode sorts the empty
            ' code ahead of the others.
            If M_L_VAR.Pub.POS = "1" Or M_L_VAR.Pub.POS = "2" Then
                M_L_VAR.SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
                M_L_VAR.SQL = M_L_VAR.SQL & "SELECT kcode AS kcode, kname FROM JWVINA.JWTD.DBO.t_basic "
                M_L_VAR.SQL = M_L_VAR.SQL & " where sjcode = '000000' and ksel = '022' " & " ORDER BY kcode "
            Else
                M_L_VAR.SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
                M_L_VAR.SQL = M_L_VAR.SQL & "SELECT kcode AS kcode, kname FROM JWTD.DBO.t_basic "
                M_L_VAR.SQL = M_L_VAR.SQL & " where sjcode = '000000' and ksel = '022' " & " ORDER BY kcode "
            End If
            ' Binds the ksel '022' list to objJSEL, showing column 1 (kname) and returning column
            ' 0 (kcode). Choosing 전체 yields an empty value, which DATA_SEARCH01 passes through as
            ' XXX.
            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
            objJSEL.DataSource = M_L_VAR.DS01.Tables(0)
            objJSEL.DisplayMember = M_L_VAR.DS01.Tables(0).Columns(1).ToString
            objJSEL.ValueMember = M_L_VAR.DS01.Tables(0).Columns(0).ToString

            ' Builds the same two-source query for ksel '502' and binds it to cboYSNAME.
            ' DATA_SEARCH01 builds its yarn-kind argument from this combo's selected index, not
            ' from its value.
            If M_L_VAR.Pub.POS = "1" Or M_L_VAR.Pub.POS = "2" Then
                M_L_VAR.SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
                M_L_VAR.SQL = M_L_VAR.SQL & "SELECT kcode AS kcode, kname FROM JWVINA.JWTD.DBO.t_basic "
                M_L_VAR.SQL = M_L_VAR.SQL & " where sjcode = '000000' and ksel = '502' " & " ORDER BY kcode "
            Else
                M_L_VAR.SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
                M_L_VAR.SQL = M_L_VAR.SQL & "SELECT kcode AS kcode, kname FROM JWTD.DBO.t_basic "
                M_L_VAR.SQL = M_L_VAR.SQL & " where sjcode = '000000' and ksel = '502' " & " ORDER BY kcode "
            End If
            M_L_VAR.DS02 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
            cboYSNAME.DataSource = M_L_VAR.DS02.Tables(0)
            cboYSNAME.DisplayMember = M_L_VAR.DS02.Tables(0).Columns(1).ToString
            cboYSNAME.ValueMember = M_L_VAR.DS02.Tables(0).Columns(0).ToString


            ' Builds five fixed code/name pairs, '1' to '5', inline in SQL. The chosen code goes
            ' to the procedure as OBJ_OH.SelectedValue, and the displayed text can appear in the
            ' report title.
            M_L_VAR.SQL = "SELECT '1' AS CODE,'KR 사업부'  AS NAME UNION ALL "
            M_L_VAR.SQL = M_L_VAR.SQL & "SELECT '2' AS CODE,'GT 사업부'  AS NAME UNION ALL "
            M_L_VAR.SQL = M_L_VAR.SQL & "SELECT '3' AS CODE,'KR.GT 사업부'  AS NAME UNION ALL "
            M_L_VAR.SQL = M_L_VAR.SQL & "SELECT '4' AS CODE,'VN 사업부'  AS NAME UNION ALL "
            M_L_VAR.SQL = M_L_VAR.SQL & "SELECT '5' AS CODE,'KR.VN 사업부'  AS NAME  "

            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
            OBJ_OH.DataSource = M_L_VAR.DS01.Tables(0)
            OBJ_OH.DisplayMember = M_G_FILE.WORDCONV_LAN(M_L_VAR.DS01.Tables(0).Columns(1).ToString)
            OBJ_OH.ValueMember = M_L_VAR.DS01.Tables(0).Columns(0).ToString

            ' Fills objCO, the origin filter, after the other lookups. Failures there are logged
            ' and do not stop the form from loading.
            SEARCH_CO()

            ' InStr returns 0 when "YARN" is absent, so only a REPORT_GUBN containing that text
            ' takes this branch.
            If InStr(REPORT_GUBN, "YARN") <> 0 Then

                objSCHK.cboText.SelectedIndex = 2
                objSCHK.Enabled = False
                objOutbound_Sel.SelectIndex = 2
                objOutbound_Sel.Visible = False
            Else
                objAPPCD_CHK.Visible = False
            End If
            ' These defaults are applied on both branches. In the YARN branch objOutbound_Sel has
            ' already been set to the same index 2.
            objOutbound_Sel.SelectIndex = 2
            objAPPCD_CHK.cboText.SelectedIndex = 0
            objBSEL_INCLUDE.SelectIndex = 2

            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/" & "SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = 1
            End If

        End If

    End Sub


    ''' <summary>
    ''' Reads the active company rows (ksel '010', XCHK '1') and adds a synthetic 전체 row with KCODE
    ''' '---' before binding the table to objCO. DATA_SEARCH01 maps '---' back to an empty string
    ''' for the procedure. LEFT_HEADER_SET treats index 0 as "all" and labels it 전체 itself.
    ''' </summary>
    Private Sub SEARCH_CO()
        '회사읽기
        '-----------------------------------------------------------------------------------------------------
        Try

            If M_L_VAR.Pub.POS = "1" Or M_L_VAR.Pub.POS = "2" Then
                M_L_VAR.SQL = " SELECT * FROM JWVINA.JWTD.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1' "
            Else
                M_L_VAR.SQL = " SELECT * FROM JWTD.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1' "
            End If
            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
            ' With no company rows, objCO stays unbound. LEFT_HEADER_SET then sees a null
            ' DataSource and prints an empty origin.
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                row = M_L_VAR.DS01.Tables(0).NewRow()
                row.Item("KNAME") = "전체"
                row.Item("KCODE") = "---"
                M_L_VAR.DS01.Tables(0).Rows.Add(row)
                ' Only the DefaultView is sorted, and the combo binds to the table, so the display
                ' order comes from that view.
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "KCODE ASC"
                objCO.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objCO.cboText.DisplayMember = "KNAME"
                objCO.cboText.ValueMember = "KCODE"
                objCO.cboText.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' Any query or binding error is shown through MsgLogBox, and loading continues without
            ' the company list.
            MsgLogBox(ex)
        End Try
        '-----------------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Sets the start and end dates to the same day, taken from Pub.DAT, and then draws the header
    ''' band once before any search.
    ''' </summary>
    Private Sub DATA_INIT()

        objDATE.SDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, "")
        objDATE.EDATE = M_G_CONV.STR2DATE(M_L_VAR.Pub.DAT, "")

        HEADER_SETTING()
    End Sub
    ''' <summary>
    ''' Resets the data area, runs the search, then sets the toolbar state from the work-type flags.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        '***** 빈줄삭제 *****************
        vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
        ' Shrinking RowCount to pROW + 1 (18 rows, indices 0–17) leaves the template row as the
        ' last row. DATA_SEARCH01 then inserts each further row after it.
        vS1.ActiveSheet.RowCount = pROW + 1
        '***** 빈줄삭제 *****************
        If DATA_CHECK() = True Then
            DATA_SEARCH01()
        End If

        ' When the sample flag objPSEL(1) is on together with objPSEL(0) or objPSEL(2), all five
        ' toolbar flags are turned off; otherwise only the fifth stays on.
        If (objPSEL(0) = True Or objPSEL(2) = True) And objPSEL(1) = True Then
            M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, False, False, False})
        Else
            M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, False, False, True})
        End If

    End Sub
    ''' <summary>
    ''' One handler serves several lookup buttons. It finds the source by comparing sender with each
    ''' control's btnTitle, so each If is independent and at most one matches.
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objFILENO.btnTitleClick, objTEAM.btnTitleClick, objPOTCD.btnTitleClick, objPERSON.btnTitleClick, objAREA.btnTitleClick, objSGCODE.btnSelectClick, objPRCCD.btnSelectClick, objBUYER_MULTI.btnSelectClick
        '< 공 통 사 항 >-------------------------------------------------------------------'

        If sender.Equals(objPOTCD.btnTitle) = True Then
            '***** 부서 *****************************
            M_L_CODE.OBJ_KCODE_GARRORIX(objPOTCD, System.Windows.Forms.Keys.F1, M_L_VAR.cPOTCD, "", "RPT2", objAREA.Code, "")

        End If

        If sender.Equals(objTEAM.btnTitle) = True Then
            '***** 팀 *****************************
            M_L_CODE.OBJ_KCODE_GARRORIX(objTEAM, System.Windows.Forms.Keys.F1, M_L_VAR.cTEAM, "", "RPT2", "", "")


        End If


        If sender.Equals(objPERSON.btnTitle) = True Then
            '***** 담당자 *****************************
            M_L_CODE.OBJ_SANO_GARRORIX(objPERSON, System.Windows.Forms.Keys.F1, "3", "")

        End If


        If sender.Equals(objAREA.btnTitle) = True Then
            '***** 영업구분 *****************************
            M_L_CODE.OBJ_KCODE_GARRORIX(objAREA, System.Windows.Forms.Keys.F1, M_L_VAR.cAREA, "", "RPT2", "", "")

        End If


        ' Only after a successful FILENO selection does INFO_FILENO fill objSTNO. DATA_SEARCH01
        ' passes objSTNO.Data to the procedure, and HEADER_SETTING prints it after "S#".
        If sender.Equals(objFILENO.btnTitle) = True Then
            '***** FILENO *****************************
            If M_L_CODE.OBJ_FILENO(objFILENO, System.Windows.Forms.Keys.Enter, "4", True, objAREA.Code) = True Then
                M_L_CODE.INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If

        '< 공 통 사 항 >-------------------------------------------------------------------'
    End Sub

    ''' <summary>
    ''' Runs the same lookups as the click handler, with the same sender comparisons against each
    ''' btnTitle, for key-down events in the text boxes.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objFILENO.txtTextKeyDown, objTEAM.txtTextKeyDown, objPOTCD.txtTextKeyDown, objPERSON.txtTextKeyDown, objAREA.txtTextKeyDown
        '< 공 통 사 항 >-------------------------------------------------------------------'

        If sender.Equals(objPOTCD.btnTitle) = True Then
            '***** 부서 *****************************
            M_L_CODE.OBJ_KCODE_GARRORIX(objPOTCD, System.Windows.Forms.Keys.F1, M_L_VAR.cPOTCD, "", "RPT2", objAREA.Code, "")

        End If

        If sender.Equals(objTEAM.btnTitle) = True Then
            '***** 팀 *****************************
            M_L_CODE.OBJ_KCODE_GARRORIX(objTEAM, System.Windows.Forms.Keys.F1, M_L_VAR.cTEAM, "", "RPT2", "", "")

        End If


        If sender.Equals(objPERSON.btnTitle) = True Then
            '***** 담당자 *****************************
            M_L_CODE.OBJ_SANO_GARRORIX(objPERSON, System.Windows.Forms.Keys.F1, "3", "")

        End If


        If sender.Equals(objAREA.btnTitle) = True Then
            '***** 영업구분 *****************************
            M_L_CODE.OBJ_KCODE_GARRORIX(objAREA, System.Windows.Forms.Keys.F1, M_L_VAR.cAREA, "", "RPT2", "", "")

        End If


        If sender.Equals(objFILENO.btnTitle) = True Then
            '***** FILENO *****************************

            If M_L_CODE.OBJ_FILENO(objFILENO, System.Windows.Forms.Keys.Enter, "4", True, objAREA.Code) = True Then
                M_L_CODE.INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If

        End If

        '< 공 통 사 항 >-------------------------------------------------------------------'
    End Sub
    ''' <summary>
    ''' All key handling for the spread is delegated to M_SPREAD.vS_KeyDown, with the grid passed in
    ''' explicitly.
    ''' </summary>
    Private Sub vS1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        '< 공 통 사 항 >-------------------------------------------------------------------'
        M_SPREAD.vS_KeyDown(Me.vS1, sender, e)
        '< 공 통 사 항 >-------------------------------------------------------------------'


    End Sub

    ''' <summary>
    ''' Reads the clicked row, column and mouse button but takes no further action with them.
    ''' </summary>
    Private Sub vS1_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
        '< 공 통 사 항 >-------------------------------------------------------------------'

        Dim NROW As Integer = e.Row
        Dim NCOL As Integer = e.Column

        If sender.Equals(Me.vS1) = True Then
            Dim NBUTTON As Integer = e.Button

        End If


    End Sub

    ''' <summary>
    ''' While the grid has focus the third and fifth toolbar flags are on; vS1_LostFocus turns the
    ''' third one off again.
    ''' </summary>
    Private Sub vS1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '< 공 통 사 항 >-------------------------------------------------------------------'

        Dim ROW_POINT As Integer = vS1.ActiveSheet.ActiveRow.Index
        M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, True, False, True})

    End Sub

    Private Sub vS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '< 공 통 사 항 >--------------------------------------------------------------------------
        M_L_CTRL.TLS_SET(Me.tlsMain, , New Boolean() {False, False, False, False, True})

    End Sub

    Private Sub vS1_ActiveSheetChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged

        ' ActiveSheetIndex is an integer, so VB converts it to compare with "2". On the third
        ' sheet the yarn-kind combo and its text box are hidden; on any other sheet they are
        ' shown.
        If vS1.ActiveSheetIndex = "2" Then '재고조사현황
            cboYSNAME.Visible = False
            txtYSNAME.Visible = False
        Else
            cboYSNAME.Visible = True
            txtYSNAME.Visible = True
        End If


    End Sub

    ''' <summary>
    ''' Turns the form's filters into procedure arguments, runs XPROCEDURE and writes one sheet row
    ''' per result row, starting at pROW. It returns False on an empty result or an error, and True
    ''' otherwise. Layout is suspended during the fill and resumed on every exit path.
    ''' </summary>
    Private Function DATA_SEARCH01() As Boolean
        Try

            Dim DR01 As DataRow = Nothing
            Dim J As Integer = 0    'VIEW-ROW
            Dim I As Integer = 0
            Dim Y As Integer = 0
            Dim NR As Integer = 0
            Dim SEQ As String

            Dim NC As Integer = 0
            Dim TNC As Integer = 0
            Dim TL As Integer = 0
            Dim ZR As FarPoint.Win.Spread.Row
            Dim L_Send As String

            vS1.SuspendLayout()
            ProgressBar1.Visible = True
            PanelP11.Visible = True

            ' ROW_SEQ is the running number shown in column 0. PAGE_ROW is the first row of the
            ' current 60-row block used for the column-0 spacing further down.
            Dim ROW_SEQ As Integer = 1
            Dim PAGE_ROW As Integer = pROW

            Dim SAMSAI As String
            Dim GAJAKSAI As String
            Dim L_SREHEAD As String = ""
            Dim L_SREDCD As String = ""
            Dim L_BUYER As String = ""
            Dim L_MDCD As String = ""


            L_MDCD = ""


            Dim LARYM As String

            Dim ZDATE As String
            Dim XXX As String


            Dim WTOTAL_YN As String


            xSUB_GUBUN = vS1.ActiveSheetIndex + 1
            ZDATE = ""

            ' Each work-type flag becomes "1" or "0": objPSEL(0) gives SAMSAI, objPSEL(1) gives
            ' GAJAKSAI and objPSEL(2) gives WTOTAL_YN.
            If objPSEL(0) = True Then '본작업정
                SAMSAI = "1"
            Else
                SAMSAI = "0"
            End If

            If objPSEL(1) = True Then  '샘플
                GAJAKSAI = "1"
            Else
                GAJAKSAI = "0"
            End If

            If objPSEL(2) = True Then '본작업가
                WTOTAL_YN = "1"
            Else
                WTOTAL_YN = "0"
            End If
            '사업부
            Dim LCO As String = ""

            ' LCO is "1" when only the first origin flag is set, "2" when only the second is set,
            ' and empty when both or neither are set.
            If objORIGIN(0) = True And objORIGIN(1) = False Then
                LCO = "1"
            ElseIf objORIGIN(0) = False And objORIGIN(1) = True Then
                LCO = "2"
            End If

            Dim ZORDERNO As String = ""


            ' Index 1 gives "001", 2 gives "002" and 3 gives an empty string. Any other index
            ' shows the prompt, but the search still runs with an empty ZORDERNO.
            If objOrdChk.SelectIndex = 1 Then
                ZORDERNO = "001"
            ElseIf objOrdChk.SelectIndex = 2 Then
                ZORDERNO = "002"
            ElseIf objOrdChk.SelectIndex = 3 Then
                ZORDERNO = ""
            Else
                MsgBox("[구분]을 체크하여 주십시오")
            End If


            If objJSEL.SelectedIndex >= 0 Then
                XXX = objJSEL.SelectedValue.ToString
            End If


            ' The code is "00" plus the selected index, so index 3 gives "003" and index 12 gives
            ' "0012". Index 0, the 전체 row, gives an empty string.
            Dim L_SAM As String = "00" & cboYSNAME.SelectedIndex
            If cboYSNAME.SelectedIndex = 0 Then L_SAM = ""


            ' Looks along the caption row pROW - 3 for captions that read "S/#개수" once line breaks
            ' are removed, as in arrCOL's "S/#" & vbCrLf & "개수". The matching template cells are
            ' right-aligned, so every copied row inherits that alignment.
            For J = 0 To vS1.ActiveSheet.ColumnCount - 1
                If Replace(Replace(M_SPREAD.getData(vS1, J, pROW - 3), vbCrLf, ""), vbLf, "") = "S/#개수" Then
                    vS1.ActiveSheet.Cells(pROW, J).HorizontalAlignment = CellHorizontalAlignment.Right
                End If
            Next

            Dim L_APPCD As String
            ' Index 0 means no approval filter. The item "미정" is sent as an empty string, and any
            ' other item is sent as its text.
            If objAPPCD_CHK.cboText.SelectedIndex > 0 Then
                L_APPCD = IIf(objAPPCD_CHK.cboText.SelectedItem = "미정", "", objAPPCD_CHK.cboText.SelectedItem)
            End If
            ' The template row is set to the text cell type before it is copied, so the cells
            ' below show values as written rather than reformatting them.
            vS1.ActiveSheet.Cells(pROW, 0, pROW, vS1.ActiveSheet.ColumnCount - 1).CellType = TextCellType1

            L_SAM = "00" & cboYSNAME.SelectedIndex
            If cboYSNAME.SelectedIndex = 0 Then L_SAM = ""

            ' Row 16, just above the data, holds captions in columns 10 and 11. They are drawn in
            ' white when objPSEL(2) is set and in black otherwise.
            If objPSEL(2) Then
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(16, 10).ForeColor = Color.White
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(16, 11).ForeColor = Color.White
            Else
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(16, 10).ForeColor = Color.Black
                vS1.Sheets(vS1.ActiveSheetIndex).Cells(16, 11).ForeColor = Color.Black
            End If

            ' Arguments are positional and must stay in the procedure's parameter order. The SQL
            ' fragments from the multi-select filters have each single quote doubled before being
            ' sent. The company value '---' is replaced with an empty string.
            M_L_VAR.DS01 = M_G_DB.PrcDS(XPROCEDURE, M_L_VAR.TMS_cn3 _
                                        , M_G_CONV.DATE2STR(objDATE.SDATE) _
                                        , M_G_CONV.DATE2STR(objDATE.SDATE) _
                                        , objAREA.Code _
                                        , objPOTCD.Code _
                                        , objTEAM.Code _
                                        , objPERSON.Code _
                                        , objFILENO.Code _
                                        , objSTNO.Data _
                                        , SAMSAI _
                                        , GAJAKSAI _
                                        , WTOTAL_YN _
                                        , objWCHK.SelectIndex _
                                        , objPRCCD.Checked _
                                        , Replace(objPRCCD.SQL, "'", "''") _
                                        , objSGCODE.Checked _
                                        , Replace(objSGCODE.SQL, "'", "''") _
                                        , "" _
                                        , "" _
                                        , objBUYER_MULTI.Checked _
                                        , Replace(objBUYER_MULTI.SQL, "'", "''") _
                                        , L_SAM _
                                        , objSCHK.cboText.SelectedIndex _
                                        , LCO _
                                        , XXX _
                                        , objOutbound_Sel.SelectIndex _
                                        , objBSEL_INCLUDE.SelectIndex _
                                        , "1" _
                                        , ZORDERNO _
                                        , objWDCD.Code _
                                        , L_APPCD _
                                        , objOccur.SelectIndex _
                                        , Pub.SAJ _
                                        , OBJ_OH.SelectedValue _
                                        , Replace(objCO.cboText.SelectedValue, "---", "") _
                                        , "")

            ' With no rows, the progress display is hidden, layout is resumed, the user is told
            ' and the header band is still refreshed before returning False.
            If M_L_VAR.DS01.Tables(0).Rows.Count = 0 Then
                ProgressBar1.Visible = False
                PanelP11.Visible = False
                vS1.ResumeLayout(True)
                M_CTR.MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")

                HEADER_SETTING()

                Return False
            Else

                ' The progress bar maximum is one more than the row count, so the last value of J
                ' + 1 still fits within it.
                Dsu01 = M_L_VAR.DS01.Tables(0).Rows.Count + 1
                If Dsu01 > 10000 Then M_L_CTRL.PRG_SET(prg, Me, Dsu01)
                ProgressBar1.Maximum = M_L_VAR.DS01.Tables(0).Rows.Count + 1
            End If

            J = pROW
            NC = M_L_VAR.DS01.Tables(0).Columns.IndexOf("SEL") 'CODE


            '***** 빈줄삭제 *****************
            vS1.ActiveSheet.ClearRange(J, 0, 1, vS1.ActiveSheet.ColumnCount, True)
            '***** 전체화면색깔(흰색) *****************
            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = Color.FromArgb(255, 255, 255)

            '1열 번호 병합
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(0, MergePolicy.Always)
            '구분계 ~ 항목
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(1, MergePolicy.Restricted)
            ' Column 0 merges any equal neighbours. Columns 1–6 use Restricted merging, so a cell
            ' merges only where the column to its left is merged too, which keeps groups nested.
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(2, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(3, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(4, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(5, MergePolicy.Restricted)
            vS1.Sheets(vS1.ActiveSheetIndex).SetColumnMerge(6, MergePolicy.Restricted)


            For Each DR01 In M_L_VAR.DS01.Tables(0).Rows

                ' The progress value is guarded by the Maximum check so it never exceeds the bar's
                ' limit.
                M_L_CTRL.PRG_VALUE(prg, J + 1)
                If ProgressBar1.Maximum > J Then ProgressBar1.Value = J + 1


                '***** 순번 *****************
                If CObj(J) = pROW Then
                    ' The first result row reuses the template row itself and gets number 1.
                    M_SPREAD.setData(vS1, 0, J, ROW_SEQ)
                End If
                ' The number advances only on SEL 1 detail rows whose grouping key differs from
                ' the previous row's key. For example, keys A, A, B on detail rows number as 1, 1,
                ' 2, while total rows keep the current number.
                If CObj(J) > pROW And SEQ <> Trim(DR01(NC + 1)) And DR01.Item("SEL") = 1 Then
                    ROW_SEQ += 1
                End If
                If CObj(J) > pROW Then
                    ' Each later row is inserted at J and gets a copy of the template row,
                    ' including its data. A data-only clear then removes the copied values but
                    ' keeps the formatting and alignment.
                    vS1.ActiveSheet.AddRows(J, 1)
                    vS1.ActiveSheet.SetRowHeight(J, RHEIGHT)

                    '1줄복사하여 붙여넣기 
                    vS1.ActiveSheet.CopyRange(pROW, 0, J, 0, 1, vS1.ActiveSheet.ColumnCount, False)
                    '중간계,소계,전체범위전체지우기
                    vS1.ActiveSheet.ClearRange(J, 0, 1, vS1.ActiveSheet.ColumnCount, True)
                    M_SPREAD.setData(vS1, 0, J, ROW_SEQ)
                End If

                For I = 1 To vS1.ActiveSheet.ColumnCount - 1
                    ' Blank values are written as a single space. Negative numbers are written in
                    ' red. A zero is left out on SEL 1 detail rows but written on total rows, so 0
                    ' on a SEL 2 row shows "0". Other numbers are written in black, and text is
                    ' written trimmed.
                    If Trim(DR01(I + NC)) = "" Then
                        M_SPREAD.setData(vS1, I, J, " ")
                    ElseIf IsNumeric(DR01(I + NC)) Then
                        If DR01(I + NC) < 0 Then
                            M_SPREAD.setData(vS1, I, J, Trim(DR01(I + NC)))
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Red
                        Else
                            If Not (DR01(I + NC) = 0 And DR01.Item("SEL") = 1) Then
                                M_SPREAD.setData(vS1, I, J, Trim(DR01(I + NC)))
                            End If
                            vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, I, J, I).ForeColor = Color.Black
                        End If
                    Else
                        M_SPREAD.setData(vS1, I, J, Trim(DR01(I + NC)))
                    End If
                Next

                '구분계 색상 적용
                If Trim(DR01("SEL")) = "2" Then
                    ' Each higher SEL level, from 2 up to 8, starts its fill color and label one
                    ' column further left: level 2 puts "계" in column 6, and level 8 puts "전체합계"
                    ' in column 1. Each level blanks the label columns between its label and
                    ' column 6, so lower-level text does not remain.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 6, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 6, J, 6).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, 6, J, "계")
                ElseIf Trim(DR01("SEL")) = "3" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 5, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 5, J, 5).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, 5, J, "소 계")
                    M_SPREAD.setData(vS1, 6, J, "")
                ElseIf Trim(DR01("SEL")) = "4" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 4, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT8_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 4, J, 4).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, 4, J, "분류계")
                    M_SPREAD.setData(vS1, 5, J, "")
                    M_SPREAD.setData(vS1, 6, J, "")
                ElseIf Trim(DR01("SEL")) = "5" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 3, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT10_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 3, J, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, 3, J, "사종계")
                    M_SPREAD.setData(vS1, 4, J, "")
                    M_SPREAD.setData(vS1, 5, J, "")
                    M_SPREAD.setData(vS1, 6, J, "")
                ElseIf Trim(DR01("SEL")) = "6" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 2, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 2, J, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, 2, J, "구분계")
                    M_SPREAD.setData(vS1, 3, J, "")
                    M_SPREAD.setData(vS1, 4, J, "")
                    M_SPREAD.setData(vS1, 5, J, "")
                    M_SPREAD.setData(vS1, 6, J, "")
                ElseIf Trim(DR01("SEL")) = "7" Then
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 1, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT6_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 1, J, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, 1, J, "번수계")
                    M_SPREAD.setData(vS1, 2, J, "")
                    M_SPREAD.setData(vS1, 3, J, "")
                    M_SPREAD.setData(vS1, 4, J, "")
                    M_SPREAD.setData(vS1, 5, J, "")
                    M_SPREAD.setData(vS1, 6, J, "")
                ElseIf Trim(DR01("SEL")) = "8" Then
                    ' The grand total also clears column 0, so it carries no running number.
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                    vS1.Sheets(vS1.ActiveSheetIndex).Cells(J, 0, J, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    M_SPREAD.setData(vS1, 0, J, "")
                    M_SPREAD.setData(vS1, 1, J, "전체합계")
                    M_SPREAD.setData(vS1, 2, J, "")
                    M_SPREAD.setData(vS1, 3, J, "")
                    M_SPREAD.setData(vS1, 4, J, "")
                    M_SPREAD.setData(vS1, 5, J, "")
                    M_SPREAD.setData(vS1, 6, J, "")
                End If


                '***** 부합계(JOB_SELECT) *****************
                SEQ = Trim(DR01(NC + 1))

                '********************************************************************************************

                If J > pROW And ((J - pROW + 1) Mod 60 = 0) Then

                    ' A block closes each time J - pROW + 1 reaches a multiple of 60; with pROW
                    ' 17, the first block is rows 17–76. In even-numbered blocks (NR 0, 2, …) a
                    ' space is appended to column 0. Adjacent blocks then never hold equal values,
                    ' and the Always merge in column 0 cannot join across the boundary.
                    Dim xSpace As String = ""

                    If NR Mod 2 = 0 Then
                        xSpace = " "
                        For Y = PAGE_ROW To J
                            M_SPREAD.setData(vS1, 0, Y, M_SPREAD.getData(vS1, 0, Y) & xSpace)
                        Next
                    Else

                        For Y = PAGE_ROW To J
                            M_SPREAD.setData(vS1, 0, Y, M_SPREAD.getData(vS1, 0, Y))
                        Next
                    End If

                    PAGE_ROW = J + 1
                    NR = NR + 1
                End If


                '< 공 통 사 항 >-------------------------------------------------------------------'

                J = J + 1
                '< 공 통 사 항 >-------------------------------------------------------------------'

            Next

            ' Applies the same even/odd spacing to the last, partial block, from PAGE_ROW to the
            ' last written row, J - 1.
            If J > pROW Then    '20101101 끝이 빈줄로 끝날 때 6페이지 60줄

                Dim xSpace As String = ""

                If NR Mod 2 = 0 Then
                    xSpace = " "
                    For Y = PAGE_ROW To J - 1
                        M_SPREAD.setData(vS1, 0, Y, M_SPREAD.getData(vS1, 0, Y) & xSpace)
                    Next
                Else
                    For Y = PAGE_ROW To J - 1
                        M_SPREAD.setData(vS1, 0, Y, M_SPREAD.getData(vS1, 0, Y))
                    Next
                End If

                PAGE_ROW = J + 1
                NR = NR + 1

            End If

            ' Reapplies RHEIGHT to every filled data row after the copies and merges are done.
            For J = pROW To vS1.ActiveSheet.NonEmptyRowCount - 1
                vS1.ActiveSheet.SetRowHeight(J, RHEIGHT)
            Next

            ' Headers are rebuilt after the fill so the title and summary lines match the filters
            ' just used.
            HEADER_SETTING()

            ProgressBar1.Visible = False
            PanelP11.Visible = False
            vS1.ResumeLayout(True)     '2018-04-12
            M_SPREAD.SPR_END(vS1)



            Return True

        Catch ex As Exception
            ' Hides the progress display and resumes layout on failure, so the grid is not left
            ' suspended, then logs the error and returns False.
            ProgressBar1.Visible = False : PanelP11.Visible = False
            vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' 상단인쇄부분 해더 설정
    ''' </summary>
    ''' <param name="xTITLE">복사본일 경우 '복사본' 문자 입력</param>
    ''' <remarks></remarks>
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")

        ' Builds the report title from the work type, the organisation filters, the yarn kind and
        ' a fixed caption. It first calls LEFT_HEADER_SET for the left summary column, then writes
        ' and styles the title cell.
        Dim XFNO As String = objSTNO.Data

        Dim ZTITLE As String = "입고 현황"

        ' XSAMSAI starts as Nothing. In VB, Nothing compares equal to "" and joins as an empty
        ' string, so the first label added has no leading dot. With both flags set, the result is
        ' cPSEL_DTAIL2 & "." & cPSEL_DTAIL1.
        Dim XSAMSAI As String
        If objPSEL(1) = True Then
            If XSAMSAI = "" Then
                XSAMSAI = XSAMSAI & M_L_VAR.cPSEL_DTAIL2
            Else
                XSAMSAI = XSAMSAI & "." & M_L_VAR.cPSEL_DTAIL2
            End If
        End If

        If objPSEL(0) = True Or objPSEL(2) = True Then
            If XSAMSAI = "" Then
                XSAMSAI = XSAMSAI & M_L_VAR.cPSEL_DTAIL1
            Else
                XSAMSAI = XSAMSAI & "." & M_L_VAR.cPSEL_DTAIL1
            End If
        End If

        LEFT_HEADER_SET()

        ' setData takes the column before the row, so despite the names the title goes to column 3
        ' of row 12, the same cell that Cells(XCOL, XROW) formats below.
        Dim XROW As Integer = 3
        Dim XCOL As Integer = 12

        Dim XVALUE As String = ""
        Dim XVALUE2 As String = ""

        XVALUE = objPERSON.Data
        ' When a department is chosen it replaces the business-unit text; team, person and S# are
        ' added only when filled. For example, with no department, team T and person P the result
        ' is " <unit> T P".
        XVALUE2 = IIf((objPOTCD.Data <> ""), "", " " & OBJ_OH.Text) & _
                    IIf((objPOTCD.Data <> ""), " " & objPOTCD.Data, "") & _
                    IIf((objTEAM.Code <> ""), " " & objTEAM.Data, "") & _
                    IIf((XVALUE <> ""), " " & XVALUE, "") & _
                    IIf((objFILENO.Data <> ""), " S#" & XFNO, "")

        ZTITLE = "원사 과부족 전체체크"

        ' An all-kinds yarn selection adds " 사종별"; otherwise the chosen kind's text is added,
        ' followed by the fixed caption.
        M_SPREAD.setData(vS1, XROW, XCOL, XSAMSAI & IIf(XVALUE2 <> "", M_G_FILE.WORDCONV_LAN(XVALUE2), "") & IIf(cboYSNAME.Text = "전체", " 사종별", " " & cboYSNAME.Text) & " " & ZTITLE)

        With vS1.Sheets(vS1.ActiveSheetIndex).Cells(XCOL, XROW)
            .HorizontalAlignment = CellHorizontalAlignment.Center
            .VerticalAlignment = CellVerticalAlignment.Bottom
            ' The font size is chosen by REPORT_HEADER_FONT_SIZE from the title's length, so
            ' longer titles can get a different size.
            .Font = New Font("굴림", M_L_CTRL.REPORT_HEADER_FONT_SIZE(Len(M_SPREAD.getData(vS1, XROW, XCOL))), FontStyle.Bold Or FontStyle.Underline)
        End With


    End Sub

    ''' <summary>
    ''' Writes 15 "label : value" lines into column 0, rows 0–14, describing the active filters,
    ''' then shrinks them to fit the header band.
    ''' </summary>
    Private Sub LEFT_HEADER_SET()

        Dim ZWORDER As String = ""
        Dim ZWYARD As String = ""
        Dim ZNATION As String = ""
        Dim ZMODE As String = ""
        Dim ZJOB As String = ""


        vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Left

        Dim ZWCHK As String
        ' Indexes 1 and 2 map to their own captions. Any other index, including the default 3 set
        ' in FORM_INIT, shows cWCHK3.
        If objWCHK.SelectIndex = 1 Then
            ZWCHK = M_L_VAR.cWCHK1
        ElseIf objWCHK.SelectIndex = 2 Then
            ZWCHK = M_L_VAR.cWCHK2
        Else
            ZWCHK = M_L_VAR.cWCHK3
        End If


        '***** 본작업 정 *****************
        If objPSEL(0) = True Then
            ' ZWORDER lists cPsel1 and/or cPsel2, joined with "." when both apply, and is empty
            ' when neither flag is set.
            If ZWORDER = "" Then
                ZWORDER = ZWORDER & M_L_VAR.cPsel1
            Else
                ZWORDER = ZWORDER & "." & M_L_VAR.cPsel1
            End If
        End If

        '***** 본작업 가 *****************
        If objPSEL(2) = True Then
            If ZWORDER = "" Then
                ZWORDER = ZWORDER & M_L_VAR.cPsel2
            Else
                ZWORDER = ZWORDER & "." & M_L_VAR.cPsel2
            End If
        End If


        ' Index 1 gives cNATION1, any higher index gives cNATION2, and index 0 or no selection
        ' gives cNATION3.
        If objCO.cboText.SelectedIndex = 1 Then
            ZNATION = M_L_VAR.cNATION1
        ElseIf objCO.cboText.SelectedIndex > 1 Then
            ZNATION = M_L_VAR.cNATION2
        Else
            ZNATION = M_L_VAR.cNATION3
        End If

        '***** 작업입력 *****************
        If objOrdChk.SelectIndex = 1 Then
            ' Mirrors the ZORDERNO mapping in DATA_SEARCH01, but shows captions instead of codes.
            ZMODE = M_L_VAR.cOSEL1
        ElseIf objOrdChk.SelectIndex = 2 Then
            ZMODE = M_L_VAR.cOSEL2
        ElseIf objOrdChk.SelectIndex = 3 Then
            ZMODE = M_L_VAR.cOSEL3
        Else
            MsgBox("[구분]을 체크하여 주십시오")
        End If

        '*** <원산지 표기 추가>
        Dim CO As String = ""
        ' Unbound gives an empty origin. Index 0 shows 전체. Otherwise kname is read from the
        ' selected row view.
        If Not IsNothing(objCO.cboText.DataSource) Then
            CO = IIf(objCO.cboText.SelectedIndex > 0, objCO.cboText.SelectedItem("kname"), "전체")
        End If

        M_SPREAD.setData(vS1, 0, 0, M_G_FILE.WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1)
        M_SPREAD.setData(vS1, 0, 1, M_G_FILE.WORDCONV_LAN("조회일") & " : " & M_G_CONV.DATE2STRINGDATE2(objDATE.SDATE))
        M_SPREAD.setData(vS1, 0, 2, M_G_FILE.WORDCONV_LAN("작성일") & " : " & M_G_FILE.WORDCONV_LAN(M_G_DB.SQLServer_Now_Word))
        ' The author line shows cADMIN when the signed-in user's SAN equals cPEACESAN, and Pub.NAM
        ' otherwise.
        M_SPREAD.setData(vS1, 0, 3, M_G_FILE.WORDCONV_LAN("작성자") & " : " & IIf(Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, Pub.NAM))
        M_SPREAD.setData(vS1, 0, 4, M_G_FILE.WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES2)
        M_SPREAD.setData(vS1, 0, 5, M_G_FILE.WORDCONV_LAN("기준②") & " : " & ZNATION)
        M_SPREAD.setData(vS1, 0, 6, M_G_FILE.WORDCONV_LAN("기준③") & " : " & IIf(Convert.ToString(objJSEL.SelectedValue) <> "", " " & M_G_FILE.WORDCONV_LAN(objJSEL.Text), M_L_VAR.cJSEL3))
        M_SPREAD.setData(vS1, 0, 7, M_G_FILE.WORDCONV_LAN("기준④") & " : " & ZMODE)

        M_SPREAD.setData(vS1, 0, 8, M_G_FILE.WORDCONV_LAN("구분①") & " : " & M_G_FILE.WORDCONV_LAN(ZWORDER))
        M_SPREAD.setData(vS1, 0, 9, M_G_FILE.WORDCONV_LAN("구분②") & " : " & M_L_VAR.cWSEL3)
        M_SPREAD.setData(vS1, 0, 10, M_G_FILE.WORDCONV_LAN("구분③") & " : " & ZWCHK)
        M_SPREAD.setData(vS1, 0, 11, M_G_FILE.WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK1)
        M_SPREAD.setData(vS1, 0, 12, M_G_FILE.WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR3)
        M_SPREAD.setData(vS1, 0, 13, M_G_FILE.WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3)
        M_SPREAD.setData(vS1, 0, 14, M_G_FILE.WORDCONV_LAN("원산지") & " : " & CO)

        ' Rows 9 and 13 always show fixed constants (cWSEL3 and cDTL3) and are greyed to set them
        ' apart from the lines that follow the filters.
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(9, 0).ForeColor = Color.LightGray
        vS1.Sheets(vS1.ActiveSheetIndex).Cells(13, 0).ForeColor = Color.LightGray

        '*** <폰트 작게 및 셀패딩 0으로 해서 글자 위로 당겨 올림>
        vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        ' Top padding 0 and size 4 override the 4.5 set in FORM_INIT, so all 15 lines fit above
        ' the data.
        vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New Font("굴림", 4)
        vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = CellHorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Currently always returns True, so btnSearch_Click always proceeds to DATA_SEARCH01.
    ''' </summary>
    Private Function DATA_CHECK() As Boolean
        Try
            Return True

        Catch ex As Exception
            MsgLogBox(ex)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only tsbMain5 is handled here: page setup is applied first, then the active sheet is
    ''' printed.
    ''' </summary>
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        '< 공 통 사 항 >-------------------------------------------------------------------'
        Dim ROW_POINT As Integer = vS1.ActiveSheet.ActiveRow.Index

        If btn.Equals(Me.tsbMain5) = True Then
            '인쇄


            form_print_setting_VS1()
            ' Prints with the PrintInfo that form_print_setting_VS1 just attached. If that setup
            ' returned early, the sheet's existing PrintInfo is used.
            vS1.PrintSheet(vS1.ActiveSheetIndex)

        End If
        '< 공 통 사 항 >-------------------------------------------------------------------'
    End Sub
    ''' <summary>
    ''' Replaces the whole workbook in vS1 with the file's contents. On failure the message text is
    ''' shown and the grid keeps what it had.
    ''' </summary>
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim TEMPNAME As String = filename

        Try
            vS1.Open(TEMPNAME)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
            Exit Sub

        End Try

    End Sub


    ''' <summary>
    ''' Looks up this report's page settings by xREPORT_NAME, combines them with fixed smart-print
    ''' rules and preview options in pi, and attaches pi to the active sheet.
    ''' </summary>
    Private Sub form_print_setting_VS1()
        Try

            ' If no report record is found, pi is left untouched and not attached.
            If T_REPORT.SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then Exit Sub
            Dim smartrules As New FarPoint.Win.Spread.SmartPrintRulesCollection()
            ' The scale rule tries factors from 1 down to 0.1 in steps of 0.01. Best-fit-column
            ' and landscape rules are added too, and UseSmartPrint below makes the printer apply
            ' them.
            smartrules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1, 0.1, 0.01))
            smartrules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            smartrules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            pi.SmartPrintRules = smartrules
            With pi
                .ZoomFactor = 1
                .FirstPageNumber = 1
                .PrintType = PrintType.All

                .PageOrder = FarPoint.Win.Spread.PrintPageOrder.OverThenDown

                .BestFitCols = False
                .BestFitRows = False
                ' -1 for both the start and the end page means every page is printed.
                .PageStart = -1 '첫 램값
                .PageEnd = -1 '마지막 램값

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
                .UseSmartPrint = True

                .Opacity = 255
                .PrintNotes = PrintNotes.None
                .PrintShapes = True

                .RepeatColStart = -1
                .RepeatColEnd = -1

                ' Rows 0 to RepeatRowEnd, which comes from the report record, are repeated at the
                ' top of each page, so the header band prints on every page.
                .RepeatRowStart = 0

                ' At most one page wide and up to 500 pages tall, so smart printing scales to fit
                ' the width and lets the length run on.
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1
                .HeaderHeight = -1

                .FooterHeight = 10
                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.[New]
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.[Default]

                ' Margins, repeat-row end, orientation and centering come from the record loaded
                ' by SEARCH_REPORT above.
                .Margin.Top = T_REPORT.D_REPORT.MARGIN_TOP
                .Margin.Bottom = T_REPORT.D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = T_REPORT.D_REPORT.REPEATROWEND
                .Orientation = T_REPORT.D_REPORT.ORIENTATION
                .Centering = T_REPORT.D_REPORT.CENTERING
                ' Footer codes: /r aligns right and /fz"8" sets size 8 before the page text. /p
                ' and /pc are the page number and page count, giving for example "Page 2 of 5".
                .Footer = "/r /fz" & Chr(34) & "8" & Chr(34) & " Page /p of /pc"

                ' This later assignment overrides the False set above, so the print dialog is
                ' shown.
                .ShowPrintDialog = True

            End With
            ' Attaches the configured pi to the active sheet, which tlbMain_Click then prints.
            vS1.Sheets(vS1.ActiveSheetIndex).PrintInfo = pi


        Catch ex As Exception
            MsgLogBox(ex)
        End Try

    End Sub

End Class
