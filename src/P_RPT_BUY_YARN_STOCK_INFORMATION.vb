''' <summary>
''' Builds and prints a yarn stock report on a FarPoint Spread sheet whose layout comes from an XML
''' template, with one report variant per sheet tab. On load the form opens the template, fills the
''' filter combos and writes the header block. A search first trims the active sheet back to its
''' template width. It then calls a stored procedure with the filter values, and DATA_SEARCH01 lays
''' each returned row under template row pROW, styling subtotal rows by their SEL code.
''' HEADER_SETTING and LEFT_HEADER_SET rewrite the title and the left-hand criteria block from the
''' current filters on load and after each search, while switching tabs resets the filters and the
''' print button applies stored page settings before printing.
''' </summary>
Public Class P_RPT_BUY_YARN_STOCK_INFORMATION

    ''' <summary>
    ''' Set to the returned row count plus one on each search and used only to decide whether the
    ''' extra progress display through PRG_SET is started.
    ''' </summary>
    Private Dsu01 As Integer
    ''' <summary>
    ''' Print settings object kept for the form's lifetime; form_print_setting_VS1 fills it and
    ''' assigns it to the active sheet, so a print that finds no stored settings reuses whatever an
    ''' earlier print left here.
    ''' </summary>
    Private pi As New FarPoint.Win.Spread.PrintInfo
    ''' <summary>
    ''' Template file name without the .xml extension under REPORT_XML, and also the key used to
    ''' look up stored print settings.
    ''' </summary>
    Dim xREPORT_NAME As String = ""
    ''' <summary>
    ''' Zero-based index of the first data row in the template: rows above it hold the criteria
    ''' block and title, row pROW-1 holds column captions and row pROW-3 is scanned for a caption
    ''' label. Every later data row copies this row's formatting, so clears on it are data-only.
    ''' </summary>
    Private pROW = 17
    ''' <summary>
    ''' Set to the active sheet index plus one at the start of each search.
    ''' </summary>
    Private xSUB_GUBUN = ""
    Private REPORT_GUBN As String = ""
    Private xGNAME As String
    ''' <summary>
    ''' Row height given to each data row added or filled by a search.
    ''' </summary>
    Private RHEIGHT = 10
    ''' <summary>
    ''' Stored procedure name, assigned on load and passed to PrcDS in DATA_SEARCH01.
    ''' </summary>
    Private XPROCEDURE As String

    Private Sub P_RPT_BUY_YARN_STOCK_INFORMATION_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both names must be set before FORM_INIT, which opens the template named by xREPORT_NAME;
        ' DATA_INIT runs afterwards so its header text lands on the opened template.
        XPROCEDURE = "[USP_RPT_BUY_YARNSTOCK_VER1]"

        xREPORT_NAME = "F_RPT_BUY_YARN_STOCK_INFORMATION"
        Me.Text = Me.Text & " [" & Me.Name & "]"

        FORM_INIT()
        DATA_INIT()
    End Sub
    Private Sub FORM_INIT()
        M_L_CTRL.TLS_SET(Me.tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)
        grpCondHide(New Control() {Me.vS1}) : grpCond.Visible = False

        Dim REPORT_NAME_XML As String = ""
        ' When the REPORT_XML folder is absent the method returns here, so no template is opened
        ' and none of the combos below are filled.
        If System.IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then
            REPORT_NAME_XML = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
        Else
            Exit Sub
        End If
        If REPORT_NAME_XML = "" Then MsgBox("레포트가 없습니다.  확인 바랍니다.") : Exit Sub

        REPORT_NAME_XML = REPORT_NAME_XML & ".xml"
        ' Loads the template from StartupPath\REPORT_XML\F_RPT_BUY_YARN_STOCK_INFORMATION.xml into
        ' vS1.
        OpenSpreadFile(REPORT_NAME_XML)

        CType(Me.objSCHK.cboText, ComboBox).SelectedIndex = 0

        Me.objPSEL.Checked(0) = True
        Me.objORIGIN.Checked(0) = True
        Me.objORIGIN.Checked(1) = True

        ' The first clear is data-only, so the template row keeps its formats for later copying;
        ' the second also removes formatting from every row below it, so nothing saved in the
        ' template under that row shows up.
        vS1.ActiveSheet.ClearRange(Me.pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
        vS1.ActiveSheet.ClearRange(Me.pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

        'SPREAD TAB 안보이게 하려면 (새로 만들었을 경우에는 보이게 한다... 주의 할 것)
        Me.vS1.TabStripInsertTab = False

        ''그림sheet안에 사인
        If Not IsNothing(Me.vS1.ActiveSheet.GetShape("rectangle1")) Then
            ' Puts SIGN.PNG stretched into the sheet's rectangle1 shape; sheets without that shape
            ' are left as they are.
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"),  _
                  FarPoint.Win.ElementWindowless).BackgroundImage = _
                  New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            ' Put picture scaled in the background
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"),  _
                  FarPoint.Win.ElementWindowless).BackgroundImage.Style =  _
                  FarPoint.Win.RenderStyle.Stretch
        End If
        ' Shrinks column 0 on rows 0 to 10; LEFT_HEADER_SET later sets rows 0 to 14 of that column
        ' to size 4 when it writes the criteria text.
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(0, 0, 10, 0).Font = New System.Drawing.Font("굴림", 4.5!)
        Me.objWCHK.SelectIndex = 3
        objJSEL.Items.Clear()
        ' The blank-coded row unioned in front becomes the first item once sorted by kcode, and
        ' LEFT_HEADER_SET treats a blank selected value as no filter and prints cJSEL3 instead of
        ' a name.
        M_L_VAR.SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
        M_L_VAR.SQL &= "SELECT kcode AS kcode, kname FROM JWVINA.JWTD.DBO.t_basic "
        M_L_VAR.SQL &= " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "
        M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
        Me.objJSEL.DataSource = M_L_VAR.DS01.Tables(0)
        Me.objJSEL.DisplayMember = M_L_VAR.DS01.Tables(0).Columns(1).ToString
        Me.objJSEL.ValueMember = M_L_VAR.DS01.Tables(0).Columns(0).ToString

        ' Up to seven codes plus a fixed '007' row; UNION removes an exact duplicate pair. The
        ' procedure later receives a code built from the selected position rather than this value.
        M_L_VAR.SQL = "SELECT TOP 7  KCHK1 AS kcode, kSname FROM JWVINA.JWTD.DBO.t_basic "
        M_L_VAR.SQL &= " where sjcode = '000000' and ksel = '506' "
        M_L_VAR.SQL &= " UNION SELECT '007' AS kcode, '기타' AS kname ORDER BY kcode "
        M_L_VAR.DS02 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
        Me.cboYSNAME.DataSource = M_L_VAR.DS02.Tables(0)
        Me.cboYSNAME.DisplayMember = M_L_VAR.DS02.Tables(0).Columns(1).ToString
        Me.cboYSNAME.ValueMember = M_L_VAR.DS02.Tables(0).Columns(0).ToString

        '사업부
        M_L_VAR.SQL = "SELECT '1' AS CODE,'KR 사업부'  AS NAME UNION ALL "
        ' Fixed list of five business units with codes 1 to 5; the selected code goes to the
        ' stored procedure and narrows the objPOTCD lookup.
        M_L_VAR.SQL &= "SELECT '2' AS CODE,'GT 사업부'  AS NAME UNION ALL "
        M_L_VAR.SQL &= "SELECT '3' AS CODE,'KR.GT 사업부'  AS NAME UNION ALL "
        M_L_VAR.SQL &= "SELECT '4' AS CODE,'VN 사업부'  AS NAME UNION ALL "
        M_L_VAR.SQL &= "SELECT '5' AS CODE,'KR.VN 사업부'  AS NAME  "
        M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
        Me.OBJ_OH.DataSource = M_L_VAR.DS01.Tables(0)
        ' The display column name is passed through WORDCONV_LAN before being used as
        ' DisplayMember.
        Me.OBJ_OH.DisplayMember = M_G_FILE.WORDCONV_LAN(M_L_VAR.DS01.Tables(0).Columns(1).ToString)
        Me.OBJ_OH.ValueMember = M_L_VAR.DS01.Tables(0).Columns(0).ToString

        Call SEARCH_CO()

        ' A REPORT_GUBN containing "YARN" fixes the check combo at index 2, locks it and hides the
        ' outbound selector; otherwise the APPCD filter is hidden.
        If InStr(Me.REPORT_GUBN, "YARN") <> 0 Then
            CType(Me.objSCHK.cboText, ComboBox).SelectedIndex = 2
            Me.objSCHK.Enabled = False

            Me.objOutbound_Sel.SelectIndex = 2
            Me.objOutbound_Sel.Visible = False
        Else
            Me.objAPPCD_CHK.Visible = False
        End If

        Me.objOutbound_Sel.SelectIndex = 2
        ' Index 0 on the APPCD combo means DATA_SEARCH01 chooses no APPCD value.
        CType(Me.objAPPCD_CHK.cboText, ComboBox).SelectedIndex = 0
        Me.objBSEL_INCLUDE.SelectIndex = 2

        ''그림sheet안에 사인
        If Not IsNothing(Me.vS1.ActiveSheet.GetShape("rectangle1")) Then
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"),  _
                  FarPoint.Win.ElementWindowless).BackgroundImage = _
                  New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
            ' Put picture scaled in the background
            CType(Me.vS1.ActiveSheet.GetShape("rectangle1"),  _
                  FarPoint.Win.ElementWindowless).BackgroundImage.Style =  _
                  FarPoint.Win.RenderStyle.Stretch
        End If

    End Sub
    Private Sub SEARCH_CO()
        Try
            ' Reads the codes flagged XCHK = '1' for the origin combo objCO.
            M_L_VAR.SQL = " SELECT * FROM JWVINA.JWTD.DBO.T_BASIC WHERE KSEL = '010' AND XCHK  ='1' "
            M_L_VAR.DS01 = M_G_DB.SqlDS(M_L_VAR.SQL, M_L_VAR.cn)
            ' With no rows the combo stays unbound, and LEFT_HEADER_SET then leaves the origin
            ' line empty because it checks DataSource for Nothing.
            If M_L_VAR.DS01.Tables(0).Rows.Count > 0 Then
                ' The added "---" row stands for all origins; DATA_SEARCH01 replaces "---" with an
                ' empty string before passing the value to the procedure.
                Dim dRow As DataRow : dRow = M_L_VAR.DS01.Tables(0).NewRow
                dRow("KNAME") = "전체"
                dRow("KCODE") = "---"
                M_L_VAR.DS01.Tables(0).Rows.Add(dRow)
                ' Binding a DataTable shows its DefaultView, so the combo lists items in KCODE
                ' order.
                M_L_VAR.DS01.Tables(0).DefaultView.Sort = "KCODE ASC"
                objCO.cboText.DataSource = M_L_VAR.DS01.Tables(0)
                objCO.cboText.DisplayMember = "KNAME"
                objCO.cboText.ValueMember = "KCODE"
                ' LEFT_HEADER_SET maps index 0 of this list to cNATION3, index 1 to cNATION1 and
                ' any higher index to cNATION2.
                objCO.cboText.SelectedIndex = 0

            End If
        Catch ex As Exception
            ' Errors are logged and the combo is left in whatever state it reached.
            MsgLogBox(ex)
        End Try
    End Sub
    Private Sub DATA_INIT()
        ' Both ends of the date range default to M_L_VAR.Pub.DAT after JDATE_SET runs;
        ' HEADER_SETTING then writes criteria and title for these defaults.
        JDATE_SET()
        Me.objDATE.SDATE = STR2DATE(M_L_VAR.Pub.DAT)
        Me.objDATE.EDATE = STR2DATE(M_L_VAR.Pub.DAT)

        HEADER_SETTING()
    End Sub
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' A search on sheets 2 or 3 adds detail columns, so ColumnCount is reset to the template
        ' width (13, 14, 20, 21, else 20) to drop them first. The string comparisons rely on VB
        ' converting "0" and the others to numbers.
        If Me.vS1.ActiveSheetIndex = "0" Then
            Me.vS1.ActiveSheet.ColumnCount = 13
        ElseIf Me.vS1.ActiveSheetIndex = "1" Then
            Me.vS1.ActiveSheet.ColumnCount = 14
        ElseIf Me.vS1.ActiveSheetIndex = "2" Then
            Me.vS1.ActiveSheet.ColumnCount = 20
        ElseIf Me.vS1.ActiveSheetIndex = "3" Then
            Me.vS1.ActiveSheet.ColumnCount = 21
        Else
            Me.vS1.ActiveSheet.ColumnCount = 20
        End If


        ' Same two-step clear as in FORM_INIT: template row data only, rows below including
        ' formatting.
        Me.vS1.ActiveSheet.ClearRange(Me.pROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
        Me.vS1.ActiveSheet.ClearRange(Me.pROW + 1, 0, Me.vS1.ActiveSheet.RowCount, Me.vS1.ActiveSheet.ColumnCount, False)

        ' With pROW 17 this keeps rows 0 to 17, the header block plus the template row;
        ' DATA_SEARCH01 adds one row per record after the first.
        Me.vS1.ActiveSheet.RowCount = Me.pROW + 1


        ' The Try in DATA_CHECK only sets True, so the search runs unless that assignment throws.
        If DATA_CHECK() Then DATA_SEARCH01()

        ' The fifth toolbar flag is cleared when option 1 is checked together with option 0 or 2,
        ' and set in every other case.
        If (Me.objPSEL.Checked(0) = True Or Me.objPSEL.Checked(2) = True) And Me.objPSEL.Checked(1) = True Then
            M_L_CTRL.TLS_SET(Me.tlsMain, Nothing, New Boolean() {False, False, False, False, False}, Nothing)
        Else
            M_L_CTRL.TLS_SET(Me.tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)
        End If

    End Sub
    ''' <summary>
    ''' One handler serves several lookup buttons; each branch compares the sender with a control's
    ''' btnTitle, so a sender matching none of them does nothing. The POTCD lookup is narrowed by
    ''' the business unit, the FILENO lookup by the area code, and a successful FILENO lookup fills
    ''' objSTNO, which HEADER_SETTING shows after "S#".
    ''' </summary>
    Private Sub OBJbtn_btnTitleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPOTCD.btnTitleClick, _
            objTEAM.btnTitleClick, objPERSON.btnTitleClick, objAREA.btnTitleClick, objFILENO.btnTitleClick, _
            objPRCCD.btnSelectClick, objSGCODE.btnSelectClick, objBUYER_MULTI.btnSelectClick

        If sender.Equals(objPOTCD.btnTitle) Then
            OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, cPOTCD, "", "RPT3", , Me.OBJ_OH.SelectedValue)
        End If

        If sender.Equals(objTEAM.btnTitle) Then
            OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, cTEAM, "", "RPT2")
        End If

        If sender.Equals(objPERSON.btnTitle) Then
            OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3")
        End If

        If sender.Equals(objAREA.btnTitle) Then
            OBJ_KCODE_GARRORIX(objAREA, Keys.F1, cAREA, "", "RPT2")
        End If

        If sender.Equals(objFILENO.btnTitle) Then
            If OBJ_FILENO(objFILENO, Keys.Return, "4", True, objAREA.Code) Then
                INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same dispatch as the click handler, keyed on the same btnTitle comparisons for key-down
    ''' events from the five text boxes.
    ''' </summary>
    Private Sub OBJbtn_txtTextKeyDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles objPOTCD.txtTextKeyDown, _
            objTEAM.txtTextKeyDown, objPERSON.txtTextKeyDown, objAREA.txtTextKeyDown, objFILENO.txtTextKeyDown

        If sender.Equals(objPOTCD.btnTitle) Then
            OBJ_KCODE_GARRORIX(objPOTCD, Keys.F1, cPOTCD, "", "RPT3", , Me.OBJ_OH.SelectedValue)
        End If

        If sender.Equals(objTEAM.btnTitle) Then
            OBJ_KCODE_GARRORIX(objTEAM, Keys.F1, cTEAM, "", "RPT2")
        End If

        If sender.Equals(objPERSON.btnTitle) Then
            OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3")
        End If

        If sender.Equals(objAREA.btnTitle) Then
            OBJ_KCODE_GARRORIX(objAREA, Keys.F1, cAREA, "", "RPT2")
        End If

        If sender.Equals(objFILENO.btnTitle) Then
            If OBJ_FILENO(objFILENO, Keys.Return, "4", True, objAREA.Code) Then
                INFO_FILENO(objFILENO.Code, Nothing, Nothing, Nothing, Nothing, objSTNO)
            End If
        End If
    End Sub
    Private Sub vS1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vS1.KeyDown
        ' Grid key handling is delegated to the shared M_SPREAD routine.
        M_SPREAD.vS_KeyDown(Me.vS1, sender, e)
    End Sub
    Private Sub vS1_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs)

        Dim xRow As Integer = e.Row
        Dim xCol As Integer = e.Column

        If sender.Equals(Me.vS1) Then
            Select Case e.Button

            End Select
        End If
    End Sub
    Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim xROW As Integer = Me.vS1.ActiveSheet.ActiveRow.Index
        ' While the grid has focus the third and fifth toolbar flags are set; on leaving it only
        ' the fifth stays set.
        M_L_CTRL.TLS_SET(Me.tlsMain, Nothing, New Boolean() {False, False, True, False, True}, Nothing)
    End Sub
    Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        M_L_CTRL.TLS_SET(Me.tlsMain, Nothing, New Boolean() {False, False, False, False, True}, Nothing)
    End Sub
    Private Sub vS1_ActiveSheetChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vS1.ActiveSheetChanged
        ' Clears every filter in both panels, then the lines below restore the same defaults
        ' FORM_INIT sets, so each tab starts from one known state.
        Call M_L_CTRL.CTR_CLEAR(Me.pnlTop)

        Call M_L_CTRL.CTR_CLEAR(Me.grpCond)

        Me.cboYSNAME.SelectedIndex = 0

        ' Sheets 1 and 3 are the ones whose SEL 8 rows get the 사종계 label; hiding the yarn kind
        ' combo there makes DATA_SEARCH01 send an empty YSNAME and HEADER_SETTING write " 사종별" in
        ' the title.
        If Me.vS1.ActiveSheetIndex = "1" Or Me.vS1.ActiveSheetIndex = "3" Then
            Me.txtYSNAME.Visible = False
            Me.cboYSNAME.Visible = False
        Else
            Me.txtYSNAME.Visible = True
            Me.cboYSNAME.Visible = True
        End If

        ''그림sheet안에 사인
        CType(Me.vS1.ActiveSheet.GetShape("rectangle1"),  _
              FarPoint.Win.Spread.DrawingSpace.PSObject).Picture = System.Drawing.Image.FromFile(Application.StartupPath & "/SIGN.PNG")

        Me.objSCHK.cboText.SelectedIndex = 0

        Me.objPSEL.Checked(0) = True
        Me.objORIGIN.Checked(0) = True
        Me.objORIGIN.Checked(1) = True

        Me.objWCHK.SelectIndex = 3
    End Sub
    Private Function DATA_SEARCH01() As Boolean
        Dim rowData As DataRow = Nothing
        Dim iROW As Integer = 0
        Dim sGROUP_PRE As String
        Dim xSpace As String = ""
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim K As Integer = 0
        Dim LCNT As Integer = 0
        Dim ICNT0 As Integer = 0
        Dim xROW As Integer = Me.pROW
        Dim xPRDT_S As Integer = 0

        Try
            ' Layout is suspended for the whole fill; the no-data exit, the normal end and the
            ' error handler each resume it.
            Me.vS1.SuspendLayout()

            Me.ProgressBar1.Visible = True
            Me.PanelP11.Visible = True

            'DataSet
            LCNT = 1
            I = 0 : J = 0
            ICNT0 = 0

            Dim PREGB As String = "0"
            Dim BASEGB As String = "0"
            Dim SAMPLEGB As String = "0"
            Dim ORIGINGB As String = ""
            Dim YSNAME As String = ""
            Me.xSUB_GUBUN = Me.vS1.ActiveSheetIndex + 1

            ' Each of the three objPSEL checkboxes becomes a "1" or "0" flag for the procedure.
            If Me.objPSEL.Checked(0) = True Then
                PREGB = "1"
            Else
                PREGB = "0"
            End If
            If Me.objPSEL.Checked(1) = True Then
                BASEGB = "1"
            Else
                BASEGB = "0"
            End If
            If Me.objPSEL.Checked(2) = True Then
                SAMPLEGB = "1"
            Else
                SAMPLEGB = "0"
            End If


            ' ORIGINGB is "1" when only the first origin box is checked, "2" when only the second
            ' is, and empty when both or neither are checked.
            If Me.objORIGIN.Checked(0) = True And Me.objORIGIN.Checked(1) = False Then
                ORIGINGB = "1"
            End If

            If Me.objORIGIN.Checked(0) = False And Me.objORIGIN.Checked(1) = True Then
                ORIGINGB = "2"
            End If

            Dim ORDGUBUN As String = ""
            ' Index 1 sends "001", 2 sends "002", 3 sends an empty code; any other index shows the
            ' message but the search still runs with an empty code.
            If Me.objOrdChk.SelectIndex = 1 Then
                ORDGUBUN = "001"
            ElseIf Me.objOrdChk.SelectIndex = 2 Then
                ORDGUBUN = "002"
            ElseIf Me.objOrdChk.SelectIndex = 3 Then
                ORDGUBUN = ""
            Else
                MsgBox("[구분]을 체크하여 주십시오")
            End If
            Dim JSEL As String
            If Me.objJSEL.SelectedIndex >= 0 Then JSEL = Me.objJSEL.SelectedValue.ToString

            YSNAME = CStr(Me.cboYSNAME.SelectedValue)
            If Me.cboYSNAME.Visible = False Then YSNAME = ""

            For I = 0 To Me.vS1.ActiveSheet.ColumnCount - 1
                ' A column whose caption at row pROW-3 reads "S/#개수" once line breaks are removed
                ' gets right alignment on the template row, which every later row copies.
                If Replace(Replace(CStr(getData(vS1, I, Me.pROW - 3)), vbCrLf, ""), vbLf, "") = "S/#개수" Then
                    Me.vS1.ActiveSheet.Cells(Me.pROW, I).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                End If
            Next

            Dim APPCD_GUBN As String
            If Me.objAPPCD_CHK.cboText.SelectedIndex > 0 Then
                ' The selected item text is sent as is, except "미정", which is sent as an empty
                ' string.
                APPCD_GUBN = IIf(Me.objAPPCD_CHK.cboText.SelectedItem = "미정", "", Me.objAPPCD_CHK.cboText.SelectedItem)
            End If

            ' Template row cells become text cells so values are shown as the procedure returns
            ' them; added rows copy this type.
            Me.vS1.ActiveSheet.Cells(Me.pROW, 0, Me.pROW, Me.vS1.ActiveSheet.ColumnCount - 1).CellType = M_CTR.TextCellType1

            ' The code sent is built from the position, so index 0 gives "001" and index 6 gives
            ' "007", replacing the value read earlier; it is empty on sheets where the combo is
            ' hidden.
            YSNAME = "00" & CStr(Me.cboYSNAME.SelectedIndex + 1)
            If Me.cboYSNAME.Visible = False Then YSNAME = ""

            ' Single quotes in the multi-select SQL fragments are doubled before being passed, the
            ' origin "---" becomes empty, and the sheet index plus one tells the procedure which
            ' report variant to return.
            DS01 = M_G_DB.PrcDS(XPROCEDURE, TMS_cn3, _
                                               DATE2STR(Me.objDATE.SDATE), DATE2STR(Me.objDATE.SDATE), _
                                               Me.objAREA.Code, Me.objPOTCD.Code, Me.objTEAM.Code, Me.objPERSON.Code, _
                                               Me.objFILENO.Code, Me.objSTNO.Data, PREGB, BASEGB, SAMPLEGB, Me.objWCHK.SelectIndex, _
                                               Me.objPRCCD.Checked, Replace(Me.objPRCCD.SQL, "'", "''"), _
                                               Me.objSGCODE.Checked, Replace(Me.objSGCODE.SQL, "'", "''"), "", "", _
                                               Me.objBUYER_MULTI.Checked, Replace(Me.objBUYER_MULTI.SQL, "'", "''"), _
                                               YSNAME, Me.objSCHK.cboText.SelectedIndex, ORIGINGB, JSEL, "", "", _
                                               Me.vS1.ActiveSheetIndex + 1, ORDGUBUN, Me.objWDCD.Code, APPCD_GUBN, Me.objOccur.SelectIndex, M_L_VAR.Pub.SAJ, _
                                               Me.OBJ_OH.SelectedValue, Replace(CStr(Me.objCO.cboText.SelectedValue), "---", ""), "")


            ' With no rows the progress UI is hidden, layout resumed and the header rewritten
            ' before leaving; the function then returns its default False, which btnSearch does
            ' not check.
            If DS01.Tables(0).Rows.Count = 0 Then
                Me.ProgressBar1.Visible = False
                Me.PanelP11.Visible = False

                Me.vS1.ResumeLayout(True)
                MsgBoxEx("[조건]을 만족하는 [자료]가 없습니다.")
                HEADER_SETTING()
                Exit Function
            End If

            Dsu01 = DS01.Tables(0).Rows.Count + 1
            If Dsu01 > 10000 Then Call M_L_CTRL.PRG_SET(prg, Me, Dsu01)

            Me.ProgressBar1.Maximum = DS01.Tables(0).Rows.Count + 1

            iROW = Me.pROW

            J = DS01.Tables(0).Columns.IndexOf("SEL")

            ' Removes leftover template row values and paints it white, since the first record is
            ' written into this row directly.
            Me.vS1.ActiveSheet.ClearRange(iROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 0, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = _
                                                System.Drawing.Color.FromArgb(255, 255, 255)

            ' Column 0 merges any equal adjacent values; columns 1 to 9 use Restricted, merging
            ' only where the column to their left is merged too, so a label merges only inside its
            ' parent group.
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(0, FarPoint.Win.Spread.Model.MergePolicy.Always)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(1, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(2, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(3, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(4, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(5, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(6, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(7, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(8, FarPoint.Win.Spread.Model.MergePolicy.Restricted)
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).SetColumnMerge(9, FarPoint.Win.Spread.Model.MergePolicy.Restricted)

            ' A second table carries captions for extra detail columns, starting at column 20 on
            ' sheet 2 and 21 on sheet 3; q stays 0 on other sheets.
            If DS01.Tables.Count > 1 Then
                Dim q As Integer = 0
                If Me.vS1.ActiveSheetIndex = "2" Then
                    q = 20
                ElseIf Me.vS1.ActiveSheetIndex = "3" Then
                    q = 21
                End If

                For Each rowData In DS01.Tables(1).Rows
                    '디자인 부분 COPY
                    If DS01.Tables(1).Columns.Count > 8 Then
                        ' Columns are added in blocks of 22 for every field beyond the first 8:
                        ' with 30 fields (30-8)/22 rounds up to 1, adding 22 columns; with 31
                        ' fields it rounds up to 2, adding 44. This runs once per row of the
                        ' second table.
                        Me.vS1.ActiveSheet.AddColumns(q, CInt(Math.Ceiling((DS01.Tables(1).Columns.Count - 8) / 22) * 22))
                        For I = q To CInt(Math.Ceiling((DS01.Tables(1).Columns.Count - 8) / 22) * 22 - 1 + q)
                            ' Each new column copies the two rows starting at pROW-1 from column
                            ' q-1, caption and template data row, then has its caption cleared and
                            ' its width set to 51.
                            Me.vS1.ActiveSheet.CopyRange(Me.pROW - 1, q - 1, Me.pROW - 1, I, 2, 1, False)
                            Me.vS1.ActiveSheet.ClearRange(Me.pROW - 1, I, 1, 1, True)
                            Me.vS1.ActiveSheet.SetColumnWidth(I, 51)
                        Next I
                    End If
                    For I = 1 To DS01.Tables(1).Columns.Count
                        setData(vS1, I + (q - 9), Me.pROW - 1, rowData(I - 1))
                    Next


                Next

            End If

            For Each rowData In DS01.Tables(0).Rows
                ' Progress is reported against the grid row being filled, so it starts at pROW+1
                ' rather than 1.
                PRG_VALUE(prg, iROW + 1)

                If ProgressBar1.Maximum > iROW Then ProgressBar1.Value = iROW + 1

                If iROW = Me.pROW Then
                    ' The first record always gets number 1 in column 0.
                    setData(vS1, 0, iROW, LCNT)
                End If
                ' The number rises only on a detail row (SEL 1) whose group key differs from the
                ' previous row's: keys A, A, B on SEL 1 rows give 1, 1, 2, and subtotal rows keep
                ' the current number.
                If iROW > Me.pROW And sGROUP_PRE <> Trim(CStr(rowData(J + 1))) And rowData.Item("SEL") = 1 Then LCNT += 1
                If iROW > Me.pROW Then
                    ' Copy the spacing formating from the prior cell and insert   
                    Me.vS1.ActiveSheet.AddRows(iROW, 1)
                    Me.vS1.ActiveSheet.SetRowHeight(iROW, Me.RHEIGHT)
                    Me.vS1.ActiveSheet.CopyRange(Me.pROW, 0, iROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, False)
                    Me.vS1.ActiveSheet.ClearRange(iROW, 0, 1, Me.vS1.ActiveSheet.ColumnCount, True)

                    setData(vS1, 0, iROW, LCNT)

                End If

                ' Sheets 2 and 3 read as many fields as the template width plus the detail
                ' captions: with 30 caption fields, sheet 2 reads 41 and sheet 3 reads 42; other
                ' sheets read one per column after column 0.
                If vS1.ActiveSheetIndex = "2" Then
                    K = 11 + DS01.Tables(1).Columns.Count
                ElseIf vS1.ActiveSheetIndex = "3" Then
                    K = 12 + DS01.Tables(1).Columns.Count
                Else
                    K = Me.vS1.ActiveSheet.ColumnCount - 1
                End If

                For I = 1 To K
                    ' Blank fields are written as a single space rather than left empty.
                    If Trim(CStr(rowData(I + J))) = "" Then
                        setData(Me.vS1, I, iROW, " ")
                    ElseIf IsNumeric(rowData(I + J)) = True Then
                        ' Negative values are written as text and turned red only for fields past
                        ' position 14 in the row.
                        If rowData(I + J) < 0 Then
                            setData(vS1, I, iROW, Trim(CStr(rowData(I + J))))
                            If I + J > 14 Then
                                Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, I, iROW, I).ForeColor = Color.Red
                            End If
                        Else
                            ' A zero on a detail row (SEL 1) is left unwritten so the cell stays
                            ' blank; totals rows still show 0, and all non-negative numbers are
                            ' drawn black.
                            If rowData(I + J) = 0 And rowData.Item("SEL") = 1 Then
                            Else
                                setData(vS1, I, iROW, Trim(CStr(rowData(I + J))))
                            End If
                            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, I, iROW, I).ForeColor = Color.Black
                        End If

                    Else
                        setData(vS1, I, iROW, Trim(CStr(rowData(I + J))))
                    End If
                Next

                xPRDT_S = 0
                ' Sheets 1 and 3 have one extra leading label column, so every subtotal label
                ' moves right by one there.
                If vS1.ActiveSheetIndex = "1" Or vS1.ActiveSheetIndex = "3" Then
                    xPRDT_S = 1
                End If

                ' SEL 2 to 7 are rising total levels whose label moves one column left per level,
                ' from column 6 for SEL 2 to column 1 for SEL 7, plus the sheet offset. The label
                ' is centred, cells between it and column 6 (plus offset) are blanked, and the row
                ' is coloured from the label to the last column; for example SEL 5 on sheet 3 puts
                ' "분류①계" in column 4 and blanks 5 to 7.
                Select Case Trim(CStr(rowData("SEL")))
                    Case "2"
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 6 + xPRDT_S, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT1_TMS
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 6 + xPRDT_S, iROW, 6 + xPRDT_S).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 6 + xPRDT_S, iROW, "계")
                    Case "3"
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 5 + xPRDT_S, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT9_TMS
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 5 + xPRDT_S, iROW, 5 + xPRDT_S).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 5 + xPRDT_S, iROW, "소 계")
                        setData(vS1, 6 + xPRDT_S, iROW, "")
                    Case "4"
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 4 + xPRDT_S, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT8_TMS
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 4 + xPRDT_S, iROW, 4 + xPRDT_S).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 4 + xPRDT_S, iROW, "분류②계")
                        setData(vS1, 5 + xPRDT_S, iROW, "")
                        setData(vS1, 6 + xPRDT_S, iROW, "")
                    Case "5"
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 3 + xPRDT_S, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT10_TMS
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 3 + xPRDT_S, iROW, 3 + xPRDT_S).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 3 + xPRDT_S, iROW, "분류①계")
                        setData(vS1, 4 + xPRDT_S, iROW, "")
                        setData(vS1, 5 + xPRDT_S, iROW, "")
                        setData(vS1, 6 + xPRDT_S, iROW, "")
                    Case "6"
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 2 + xPRDT_S, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT3_TMS
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 2 + xPRDT_S, iROW, 2 + xPRDT_S).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 2 + xPRDT_S, iROW, "구분계")
                        setData(vS1, 3 + xPRDT_S, iROW, "")
                        setData(vS1, 4 + xPRDT_S, iROW, "")
                        setData(vS1, 5 + xPRDT_S, iROW, "")
                        setData(vS1, 6 + xPRDT_S, iROW, "")
                    Case "7"
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 1 + xPRDT_S, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT6_TMS
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 1 + xPRDT_S, iROW, 1 + xPRDT_S).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 1 + xPRDT_S, iROW, "번수계")
                        setData(vS1, 2 + xPRDT_S, iROW, "")
                        setData(vS1, 3 + xPRDT_S, iROW, "")
                        setData(vS1, 4 + xPRDT_S, iROW, "")
                        setData(vS1, 5 + xPRDT_S, iROW, "")
                        setData(vS1, 6 + xPRDT_S, iROW, "")
                End Select

                If vS1.ActiveSheetIndex = "1" Or vS1.ActiveSheetIndex = "3" Then
                    ' SEL 8 rows are labelled only on sheets 1 and 3, in column 1, with columns 2
                    ' to 7 blanked and the whole row from column 1 coloured.
                    If Trim(CStr(rowData("SEL"))) = "8" Then
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 1, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 1, iROW, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        setData(vS1, 1, iROW, "사종계")
                        setData(vS1, 2, iROW, "")
                        setData(vS1, 3, iROW, "")
                        setData(vS1, 4, iROW, "")
                        setData(vS1, 5, iROW, "")
                        setData(vS1, 6, iROW, "")
                        setData(vS1, 7, iROW, "")
                    End If
                End If

                ' SEL 9 is the grand total: its row number is removed, the label goes in column 1,
                ' and every label column up to 6 (7 on sheets 1 and 3) is blanked.
                If Trim(CStr(rowData("SEL"))) = "9" Then
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 0, iROW, Me.vS1.ActiveSheet.ColumnCount - 1).BackColor = cRPTETOT7_TMS
                    Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(iROW, 0, iROW, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    setData(vS1, 0, iROW, "")
                    setData(vS1, 1, iROW, "전체합계")
                    setData(vS1, 2, iROW, "")
                    setData(vS1, 3, iROW, "")
                    setData(vS1, 4, iROW, "")
                    setData(vS1, 5, iROW, "")
                    setData(vS1, 6, iROW, "")

                    If vS1.ActiveSheetIndex = "1" Or vS1.ActiveSheetIndex = "3" Then
                        setData(vS1, 7, iROW, "")
                    End If
                End If


                ' The key is stored after every row, subtotals included, for the next row's
                ' comparison.
                sGROUP_PRE = Trim(CStr(rowData(J + 1)))

                ' Rows are taken in blocks of 60 and every other block gets a space appended to
                ' its numbers; with pROW 17 the first block ends at row 76 and is padded, rows 77
                ' to 136 are not, and so on. Equal numbers on either side of a boundary then
                ' differ, so column 0's Always merge breaks at each boundary.
                If iROW > Me.pROW Then
                    If (CInt(iROW - Me.pROW) + 1) Mod 60 = 0 Then
                        xSpace = ""
                        If ICNT0 Mod 2 = 0 Then
                            xSpace = " "

                            For I = xROW To iROW
                                setData(vS1, 0, I, getData(vS1, 0, I) & xSpace)
                            Next
                        Else
                            For I = xROW To iROW
                                setData(vS1, 0, I, getData(vS1, 0, I))
                            Next
                        End If
                        xROW = iROW + 1
                        ICNT0 += 1
                    End If
                End If

                iROW += 1
            Next
            ' Closes the last partial block the same way; iROW is already one past the last filled
            ' row, so the loop stops at iROW - 1.
            If iROW > Me.pROW Then
                xSpace = ""
                If ICNT0 Mod 2 = 0 Then
                    xSpace = " "

                    For I = xROW To iROW - 1
                        setData(vS1, 0, I, getData(vS1, 0, I) & xSpace)
                    Next
                Else
                    For I = xROW To iROW - 1
                        setData(vS1, 0, I, getData(vS1, 0, I))
                    Next
                End If
                xROW = iROW + 1
                ICNT0 += 1
            End If
            ' Applies the standard height to every filled row from pROW down, including the first
            ' one, which was not added by AddRows.
            For iROW = Me.pROW To Me.vS1.ActiveSheet.NonEmptyRowCount - 1
                Me.vS1.ActiveSheet.SetRowHeight(iROW, RHEIGHT)
            Next

            '조회기간
            HEADER_SETTING()

            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False

            Me.vS1.ResumeLayout(True)

            ' SPR_END finishes the grid after the fill.
            SPR_END(vS1)
            Return True
        Catch ex As Exception
            ' On any error the progress UI is hidden, layout is resumed and the exception is
            ' logged, returning False.
            Me.ProgressBar1.Visible = False
            Me.PanelP11.Visible = False
            Me.vS1.ResumeLayout(True)
            MsgLogBox(ex)
            Return False
        End Try

    End Function
    Private Sub HEADER_SETTING(Optional ByVal xTITLE As String = "")
        ' Builds the report title at row 12, column 4, from the checked options, the sales
        ' filters, the yarn kind and a fixed title.
        Dim CONO As String = Me.objSTNO.Data
        Dim xTITLE01 As String = "입고 현황"

        Dim P_SEL As String = ""
        ' Option 1's text comes first and option 0 or 2 adds its text after a dot, so checking all
        ' three gives cPSEL_DTAIL2.cPSEL_DTAIL1.
        If Me.objPSEL.Checked(1) = True Then
            If P_SEL = "" Then
                P_SEL &= M_L_VAR.cPSEL_DTAIL2
            Else
                P_SEL &= "." & M_L_VAR.cPSEL_DTAIL2
            End If
        End If

        If Me.objPSEL.Checked(0) = True Or Me.objPSEL.Checked(2) = True Then
            If P_SEL = "" Then
                P_SEL &= M_L_VAR.cPSEL_DTAIL1
            Else
                P_SEL &= "." & M_L_VAR.cPSEL_DTAIL1
            End If
        End If

        '국내외

        If Me.objORIGIN.Checked(0) = True And Me.objORIGIN.Checked(1) = False Then
            Dim cNATION1 As String = M_L_VAR.cNATION1

        End If

        If Me.objORIGIN.Checked(0) = False And Me.objORIGIN.Checked(1) = True Then
            Dim cNATION2 As String = M_L_VAR.cNATION2

        End If

        If Me.objORIGIN.Checked(0) = True And Me.objORIGIN.Checked(1) = True Then
            Dim cNATION3 As String = M_L_VAR.cNATION3

        End If

        ' The left criteria block in column 0 is rewritten before the title.
        Call LEFT_HEADER_SET()
        '타이틀
        Dim COL_S As Integer = 4
        Dim ROW_S As Integer = 12
        Dim PERSON As String = ""
        Dim SALES_AREA_DATA As String = ""

        PERSON = objPERSON.Data
        ' The business unit name is used only when no objPOTCD value is set; each filled filter
        ' adds a leading space, so a POTCD and a person give " <POTCD> <PERSON>", and a file
        ' number adds " S#" and the objSTNO value.
        SALES_AREA_DATA = IIf(objPOTCD.Data <> "", "", " " & OBJ_OH.Text) &
                          IIf(objPOTCD.Data <> "", " " & objPOTCD.Data, "") &
                          IIf(objTEAM.Code <> "", " " & objTEAM.Data, "") &
                          IIf(PERSON <> "", " " & PERSON, "") &
                          IIf(objFILENO.Data <> "", " S#" & CONO, "")
        xTITLE01 = "원사 재고정보"


        ' Sheets 2 and 3 add " 전체체크" to the title.
        If vS1.ActiveSheetIndex = "2" Or vS1.ActiveSheetIndex = "3" Then
            xTITLE01 &= " 전체체크"
        End If

        ' Hidden yarn kind combo gives " 사종별"; otherwise the selected yarn kind text is inserted
        ' before the title.
        setData(vS1, COL_S, ROW_S, P_SEL & IIf(SALES_AREA_DATA <> "", WORDCONV_LAN(SALES_AREA_DATA), "") & IIf(Me.cboYSNAME.Visible = False, " 사종별", " " & Me.cboYSNAME.Text) & " " & xTITLE01, "")

        Dim cell As FarPoint.Win.Spread.Cell

        cell = Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(ROW_S, COL_S)
        cell.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center				'좌우 가운데
        cell.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom

        ' Font size comes from REPORT_HEADER_FONT_SIZE applied to the title's length, so the size
        ' tracks how long the composed text is.
        cell.Font = New System.Drawing.Font("굴림", REPORT_HEADER_FONT_SIZE(Len(getData(Me.vS1, COL_S, ROW_S))), System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline)
    End Sub
    Private Sub LEFT_HEADER_SET()
        Dim xSUB_SEL As String = ""
        Dim FTITLE, WCHK As String
        Dim xNATION_DATA As String = ""

        ' Left-aligns rows 0 to 4 first; rows 0 to 14 are all left-aligned again at the end.
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(0, 0, 4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

        If Me.objOccur.SelectIndex = 1 Then
        ElseIf Me.objOccur.SelectIndex = 2 Then
        End If

        ' Indexes 1 and 2 pick their own text; any other index, including the default 3, gives
        ' cWCHK3.
        If Me.objWCHK.SelectIndex = 1 Then
            WCHK = M_L_VAR.cWCHK1
        ElseIf Me.objWCHK.SelectIndex = 2 Then
            WCHK = M_L_VAR.cWCHK2
        Else
            WCHK = M_L_VAR.cWCHK3
        End If


        'PSEL
        If Me.objPSEL.Checked(0) = True Then
            ' FTITLE starts as Nothing, which VB treats as equal to "", so the first checked
            ' option is added without a leading dot.
            If FTITLE = "" Then
                FTITLE &= M_L_VAR.cPsel1
            Else
                FTITLE &= "." & M_L_VAR.cPsel1
            End If
        End If
        If Me.objPSEL.Checked(2) = True Then
            If FTITLE = "" Then
                FTITLE &= M_L_VAR.cPsel2
            Else
                FTITLE &= "." & M_L_VAR.cPsel2
            End If
        End If

        ' Same mapping SEARCH_CO sets up: index 1 gives cNATION1, any higher index cNATION2, index
        ' 0 (all) cNATION3.
        If Me.objCO.cboText.SelectedIndex = 1 Then
            xNATION_DATA = M_L_VAR.cNATION1
        ElseIf Me.objCO.cboText.SelectedIndex > 1 Then
            xNATION_DATA = M_L_VAR.cNATION2
        Else
            xNATION_DATA = M_L_VAR.cNATION3
        End If

        ' Same index mapping DATA_SEARCH01 uses for ORDGUBUN, with the same message when nothing
        ' valid is selected.
        If Me.objOrdChk.SelectIndex = 1 Then
            xSUB_SEL = M_L_VAR.cOSEL1
        ElseIf Me.objOrdChk.SelectIndex = 2 Then
            xSUB_SEL = M_L_VAR.cOSEL2
        ElseIf Me.objOrdChk.SelectIndex = 3 Then
            xSUB_SEL = M_L_VAR.cOSEL3
        Else
            MsgBox("[구분]을 체크하여 주십시오")
        End If

        Dim xORGIN As String = ""

        ' Shows the chosen origin's kname, or "전체" at index 0; the line stays empty when SEARCH_CO
        ' left the combo unbound.
        If Not IsNothing(Me.objCO.cboText.DataSource) Then
            xORGIN = CStr(IIf(Me.objCO.cboText.SelectedIndex > 0, Me.objCO.cboText.SelectedItem("kname"), "전체"))
        End If

        ' Rows 0 to 14 of column 0 each get one label, run through WORDCONV_LAN, followed by its
        ' current value.
        M_SPREAD.setData(Me.vS1, 0, 0, WORDCONV_LAN("사업장") & " : " & M_L_VAR.cLeftHeader1)
        M_SPREAD.setData(Me.vS1, 0, 1, WORDCONV_LAN("조회일") & " : " & DATE2STRINGDATE2(Me.objDATE.SDATE))
        M_SPREAD.setData(Me.vS1, 0, 2, WORDCONV_LAN("작성일") & " : " & WORDCONV_LAN(SQLServer_Now_Word))
        ' The author shows cADMIN when the user's number equals cPEACESAN, and the user's name
        ' otherwise.
        M_SPREAD.setData(Me.vS1, 0, 3, WORDCONV_LAN("작성자") & " : " & IIf(M_L_VAR.Pub.SAN = M_L_VAR.cPEACESAN, M_L_VAR.cADMIN, M_L_VAR.Pub.NAM))
        M_SPREAD.setData(Me.vS1, 0, 4, WORDCONV_LAN("기준①") & " : " & M_L_VAR.cSALES2)
        M_SPREAD.setData(Me.vS1, 0, 5, WORDCONV_LAN("기준②") & " : " & (xNATION_DATA))
        M_SPREAD.setData(Me.vS1, 0, 6, WORDCONV_LAN("기준③") & " : " & IIf(CStr(Me.objJSEL.SelectedValue) <> "", " " & WORDCONV_LAN(Me.objJSEL.Text), M_L_VAR.cJSEL3))
        M_SPREAD.setData(Me.vS1, 0, 7, WORDCONV_LAN("기준④") & " : " & xSUB_SEL)
        M_SPREAD.setData(Me.vS1, 0, 8, WORDCONV_LAN("구분①") & " : " & WORDCONV_LAN(FTITLE))
        M_SPREAD.setData(Me.vS1, 0, 9, WORDCONV_LAN("구분②") & " : " & M_L_VAR.cWSEL3)
        M_SPREAD.setData(Me.vS1, 0, 10, WORDCONV_LAN("구분③") & " : " & WCHK)
        M_SPREAD.setData(Me.vS1, 0, 11, WORDCONV_LAN("구분④") & " : " & M_L_VAR.cSCHK1)
        M_SPREAD.setData(Me.vS1, 0, 12, WORDCONV_LAN("세부①") & " : " & M_L_VAR.cOCCUR3)
        M_SPREAD.setData(Me.vS1, 0, 13, WORDCONV_LAN("세부②") & " : " & M_L_VAR.cDTL3)
        M_SPREAD.setData(Me.vS1, 0, 14, WORDCONV_LAN("원산지") & " : " & xORGIN)

        ' Rows 9 and 13 hold fixed values and are greyed out.
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(9, 0).ForeColor = Color.LightGray
        Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).Cells(13, 0).ForeColor = Color.LightGray

        ' All fifteen criteria rows get zero top padding and a size 4 font so the block fits above
        ' the title.
        Me.vS1.ActiveSheet.Cells(0, 0, 14, 0).CellPadding.Top = 0
        Me.vS1.ActiveSheet.Cells(0, 0, 14, 0).Font = New System.Drawing.Font("굴림", 4)
        Me.vS1.ActiveSheet.Cells(0, 0, 14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

    End Sub
    Private Function DATA_CHECK() As Boolean
        Try
            ' The whole check currently consists of returning True, with a catch that logs and
            ' returns False.
            DATA_CHECK = True
        Catch ex As Exception
            MsgLogBox(ex)
            DATA_CHECK = False
        End Try
    End Function
    Public Overrides Sub tlbMain_Click(ByVal btn As System.Windows.Forms.ToolStripSplitButton)
        Dim xROW As Integer = Me.vS1.ActiveSheet.ActiveRow.Index
        ''''SPLIT BUTTON
        If btn.Equals(tsbMain1) Then
        End If

        If btn.Equals(tsbMain2) Then
        End If

        If btn.Equals(tsbMain3) Then
        End If

        ' Settings are applied first so PrintSheet prints the active sheet with the refreshed
        ' PrintInfo; the other split buttons do nothing here.
        If btn.Equals(tsbMain5) Then
            form_print_setting_VS1()
            Me.vS1.PrintSheet(Me.vS1.ActiveSheetIndex)
        End If

    End Sub
    Private Sub OpenSpreadFile(ByVal filename As String)
        Dim xFileName As String = filename

        Try
            ' A failed open only shows the message, leaving vS1 as it was.
            Me.vS1.Open(xFileName)
        Catch ex As Exception
            MsgBoxEx(ex.Message).ToString()
        End Try
    End Sub
    Private Sub form_print_setting_VS1()
        Try
            ' Printing continues with the previous PrintInfo when no settings row exists for this
            ' report. Errors below are shown.
            If SEARCH_REPORT(True, " WHERE REPORT_NAME = '" & xREPORT_NAME & "' ") = False Then Exit Sub

            Dim newRules As New FarPoint.Win.Spread.SmartPrintRulesCollection
            newRules.Add(New FarPoint.Win.Spread.ScaleRule(FarPoint.Win.Spread.ResetOption.None, 1.0F, 0.1F, 0.01F))
            newRules.Add(New FarPoint.Win.Spread.BestFitColumnRule(FarPoint.Win.Spread.ResetOption.None))
            newRules.Add(New FarPoint.Win.Spread.LandscapeRule(FarPoint.Win.Spread.ResetOption.None))
            pi.SmartPrintRules = newRules

            With pi
                .ZoomFactor = 1.0F
                .FirstPageNumber = 1
                ' Prints the cell range on every page, with PageStart and PageEnd -1 meaning no
                ' page limits.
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
                ' Rows from 0 to D_REPORT.REPEATROWEND repeat at the top of each page so the
                ' header block shows on every sheet.
                .RepeatRowStart = 0
                .SmartPrintPagesTall = 500
                .SmartPrintPagesWide = 1

                .HeaderHeight = -1
                .FooterHeight = -1

                .PrintToPdf = False
                .PdfWriteMode = FarPoint.Win.Spread.PdfWriteMode.New
                .PdfWriteTo = FarPoint.Win.Spread.PdfWriteTo.File

                ' Margins, repeated rows, orientation and centring come from the settings row
                ' SEARCH_REPORT loaded for this report.
                .Margin.Top = D_REPORT.MARGIN_TOP
                .Margin.Bottom = D_REPORT.MARGIN_BOTTON
                .RepeatRowEnd = D_REPORT.REPEATROWEND
                .Orientation = D_REPORT.ORIENTATION
6:              .Centering = D_REPORT.CENTERING

                ' Spread footer codes: /r aligns right, /fz"8" sets size 8, /p is the current page
                ' and /pc the page count.
                .Footer = "/r /fz""8"" Page /p of /pc"

                ' This later assignment wins, so the print dialog is shown even though it was set
                ' False above.
                .ShowPrintDialog = True

            End With

            ' Only the active sheet receives these settings.
            Me.vS1.Sheets(Me.vS1.ActiveSheetIndex).PrintInfo = pi

        Catch ex As Exception
            MsgLogBox(ex)
        End Try
    End Sub

End Class
