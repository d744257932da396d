' Sets up and drives a stock report screen that is built on a spreadsheet template. FORM_INIT
' loads the report XML layout from the REPORT_XML folder beside the executable. It then fixes the
' header rows, spans and sign box, and fills the filter combos from database queries. DATA_INIT
' fills the department list and the date, then runs the location and header setup. btnSearch_Click
' checks the filters, clears everything below row pROW and passes pROW to DATA_SEARCH01, while the
' lookup and selection handlers route each control to its helper and cascade the department, part
' and team lists.
Imports System.IO
Partial Public Class P_RPT_REALSTOCK_NEW
  Inherits B_PFP1

  Private Sub FORM_INIT()
    ' In the second flag array only the fifth toolbar flag is on; btnSearch_Click and the grid
    ' focus handlers later change these same flags.
    TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}, Nothing)
    '---------------------------------------------------------------------
    '조건부 스프레드 초기화 
    grpCondHide(vS1)
    grpCond.Visible = False
    objSTATUS.Hide()
    Dim kST As String = ""
    ' All later setup, including combo loading, runs only when the REPORT_XML folder exists.
    If Directory.Exists(Application.StartupPath & "\REPORT_XML\") Then
      kST = System.Windows.Forms.Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME
      ' An empty report name shows a message and leaves the sub before any file is opened.
      If xREPORT_NAME = "" Then MsgBox("레포트가 없습니다.  확인 바랍니다.") : Exit Sub
      kST = kST & ".xml"
      Call OpenSpreadFile(kST)
      ' Row pROW loses only its values, while every row below it is cleared of values and
      ' formatting. Both calls use pROW as it stands before the assignment that follows.
      vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
      vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
      pROW = 18
      ' With pROW at 18, a template of fewer than 19 rows gets 11 rows inserted at the top. Column
      ' 0 values of the 11 rows starting at row 1 are then copied into rows from 0 on.
      If vS1.ActiveSheet.RowCount < pROW + 1 Then
        vS1.ActiveSheet.AddRows(0, 11)
        vS1.ActiveSheet.CopyRange(1, 0, 0, 0, 11, 1, True)
      End If
      Dim ii As Integer = 0
      vS1.ActiveSheet.SetRowHeight(0, 14)
      ' Row 0 is 14 high and rows 1 through 14 (pROW - 4) are 6 high.
      For ii = 1 To pROW - 4
        vS1.ActiveSheet.SetRowHeight(ii, 6)
      Next

      ' Titles containing 공정 span the labels over two columns and put the block at column 2, 8
      ' columns wide. Other titles use three-column labels and a block at column 3 that is 9
      ' columns wide.
      If InStr(Me.Text, "공정") >= 1 Then
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(14, 0, 1, 2)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 3, 1, 1)
        ' Copies the single cell at row 13, column 3 into row 9, column 2, with its formatting.
        vS1.ActiveSheet.CopyRange(13, 3, 9, 2, 1, 1, False)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 2, 3, 8)
        ' The sign box is set here and below only when the template has a shape named "rectangle1".
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
      Else
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 0, 1, 3)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 0, 1, 3)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(14, 0, 1, 3)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(13, 5, 1, 1)
        vS1.ActiveSheet.CopyRange(13, 5, 9, 3, 1, 1, False)
        vS1.Sheets(vS1.ActiveSheetIndex).AddSpanCell(12, 3, 3, 9)
        If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
      End If
      vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 13, 0).Font = New System.Drawing.Font("굴림", 4)

      ' The sign box Top is set again whichever branch ran. Nothing happens when the template has
      ' no rectangle1 shape.
      If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = SignBoxTopMargin
      ' H_FLAG gets seven slots, indexes 0 to 6, and its earlier contents are dropped.
      ReDim H_FLAG(6)
      If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
        ' sign.png is read from the executable folder and stretched over the sign box.
        DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(System.Drawing.Image.FromFile(Application.StartupPath & "/sign.png"))
        DirectCast(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
      End If

      ' The UNION adds a 전체 entry with an empty code alongside the ksel 022 codes.
      SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
      SQL &= "SELECT kcode AS kcode, kname FROM LANDENIX.JWTD.DBO.t_basic "
      SQL &= " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "
      DS01 = M_G_DB.SqlDS(SQL, cn)
      objSJGU.DataSource = DS01.Tables(0)
      ' The display column name passes through WORDCONV_LAN, while the value column name is used
      ' as is.
      objSJGU.DisplayMember = WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString())
      objSJGU.ValueMember = DS01.Tables(0).Columns(0).ToString()

      COL_SET()

      objBu_combo.DataSource = Nothing
      objBu_combo.Items.Clear()

      ' DEPT1 codes 01 and 02 get display names and any other code an empty name. DISTINCT leaves
      ' one row per code.
      SQL = "SELECT  DISTINCT CASE WHEN ISNULL(DEPT1,'') = '01' THEN 'KR PRILARIX' "
      SQL &= "  WHEN ISNULL(DEPT1,'') = '02' THEN 'VN PRILARIX' "
      SQL &= "  ELSE '' END DEPT1_NAME "
      SQL &= " , ISNULL(DEPT1,'')	AS DEPT1 "
      SQL &= " FROM JWDB_VIET.DBO.BUSEO2 "

      DS01 = M_G_DB.SqlDS(SQL, cn)
      ' A KR.VN row with code 00 is added locally. The DefaultView sort on DEPT1 orders the bound
      ' list, so 00 comes before 01 and 02.
      Dim TMP_ROW As DataRow = DS01.Tables(0).NewRow
      TMP_ROW("DEPT1_NAME") = "KR.VN"
      TMP_ROW("DEPT1") = "00"
      DS01.Tables(0).Rows.Add(TMP_ROW)
      DS01.Tables(0).DefaultView.Sort = "DEPT1 ASC"
      objBu_combo.DataSource = DS01.Tables(0)
      objBu_combo.DisplayMember = DS01.Tables(0).Columns(0).ToString()
      objBu_combo.ValueMember = DS01.Tables(0).Columns(1).ToString()
      objTEAM_combo.Items.Clear()
      ' The trailing comments give each entry's index. Selecting 전체 makes index 0 the default.
      objTEAM_combo.Items.Add("전체")   '0
      objTEAM_combo.Items.Add("1팀")   '1
      objTEAM_combo.Items.Add("2팀")   '2
      objTEAM_combo.SelectedItem = "전체"
      OBJSALESDIVISION_COMBO.Items.Clear()
      OBJSALESDIVISION_COMBO.Items.Add("전체")   '0
      OBJSALESDIVISION_COMBO.Items.Add("1과")   '1
      OBJSALESDIVISION_COMBO.Items.Add("2과")   '2
      OBJSALESDIVISION_COMBO.SelectedItem = "전체"
    End If

  End Sub

  Private Sub DATA_INIT()
    JDATE_SET()
    ' Only department codes flagged ORDER with XCHK 1 are loaded.
    SQL = " SELECT KCODE,KNAME FROM LANDENIX.JWTD.DBO.T_BASIC WHERE SJCODE= '000000' AND KSEL = '101' AND KCHK1 = 'ORDER' AND XCHK  ='1'"
    DS01 = M_G_DB.SqlDS(SQL, cn)
    Dim TMP_ROW As DataRow = DS01.Tables(0).NewRow
    TMP_ROW("KNAME") = WORDCONV_LAN("부서") & " " & WORDCONV_LAN("전체")
    ' The added --- row is the all-departments entry. SelectedIndex 0 below takes whichever row
    ' comes first in the KCODE-sorted view.
    TMP_ROW("KCODE") = "---"
    DS01.Tables(0).Rows.Add(TMP_ROW)
    DS01.Tables(0).DefaultView.Sort = "KCODE ASC"

    OBJTMS_PART.cboText.DataSource = DS01.Tables(0)
    OBJTMS_PART.cboText.DisplayMember = "KNAME"
    OBJTMS_PART.cboText.ValueMember = "KCODE"
    OBJTMS_PART.cboText.SelectedIndex = 0
    objDATE.SDATE = STR2DATE(Pub.DAT, "")

    ' Both calls run only after the department combo and the date are set.
    SEARCH_LOC("") : HEADER_SETTING("", 0, Nothing)

  End Sub

  Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click


    ' With both objBSEL options on, the fifth toolbar flag is turned off; otherwise it stays on,
    ' as FORM_INIT left it.
    If objBSEL(0) = True And objBSEL(1) = True Then
      TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, False}, Nothing)
    Else

      TLS_SET(tlsMain, {True, True, True, True, True}, {False, False, False, False, True}, Nothing)
    End If

    If DATA_CHECK() = True Then
      ' For location 003 on the second sheet, the cell at row 10, column pROW - 2 (16) gets 원사
      ' only when rack option 1 is the sole one checked, and 원단 otherwise.
      If objLOC.cboText.SelectedValue = "003" And vS1.ActiveSheetIndex = 1 Then
        If objRACK_CHK(1) = True And objRACK_CHK(0) = False And objRACK_CHK(2) = False And objRACK_CHK(3) = False Then
          setData(vS1, 1 + 9, pROW - 2, "원사", "", False)
        Else
          setData(vS1, 1 + 9, pROW - 2, "원단", "", False)
        End If
        SET_XML(False)
      End If
      ' Clears the same way as FORM_INIT, then cuts RowCount to pROW + 1 (19 rows, 0 to 18).
      ' DATA_SEARCH01 therefore starts from the bare template header.
      vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)
      vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)
      vS1.ActiveSheet.RowCount = pROW + 1
      DATA_SEARCH01(pROW)
    End If

  End Sub

  Private Sub btnCond_CLICK(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCond.Click
    ' "000" converts to 0, so the condition panel opens only when a location other than the first
    ' entry is selected.
    If objLOC.cboText.SelectedIndex = "000" Then
      MsgBoxEx("위치를 먼저 선택해주세요", 0, Nothing, Nothing, Nothing, "", "", "")
      grpCond.Visible = False
      Exit Sub
    Else
      grpCond.Visible = True
    End If

  End Sub

  Private Sub OBJbtn_btnTitleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objGCODE.btnTitleClick, objFCODE.btnTitleClick, objSTNO.btnTitleClick, objNO.btnTitleClick, objYCODE.btnTitleClick, objSTOCK_GONGJUNG.btnTitleClick, OBJTMS_YCODE.btnTitleClick, OBJTMS_STYLE.btnTitleClick, OBJTMS_NO.btnTitleClick, OBJTMS_GCODE.btnTitleClick, objPERSON.btnTitleClick, OBJBUSEO.btnTitleClick
    ' Each If tests the sender against one control's title button, and every test runs rather than
    ' stopping at the first match.
    If sender.Equals(OBJTMS_STYLE.btnTitle) Then OBJ_STYLE(OBJTMS_STYLE, "APP")
    If sender.Equals(OBJTMS_YCODE.btnTitle) Then OBJ_YCODE(OBJTMS_YCODE, "112", "APP")
    If sender.Equals(OBJTMS_NO.btnTitle) Then OBJ_NO(OBJTMS_NO, "", "", "APP")
    If sender.Equals(objPERSON.btnTitle) Then OBJ_SANO_GARRORIX(objPERSON, Keys.F1, "3", "") '생관
    If sender.Equals(OBJTMS_GCODE.btnTitle) Then OBJ_GCODE(OBJTMS_GCODE, Keys.F1, "APP", "")

    If sender.Equals(objSTNO.btnTitle) Then OBJ_STYLE(objSTNO, "ELSE")
    If sender.Equals(objFCODE.btnTitle) = True Then
      ' Location values 001, 002 and 003 switch the fabric lookup to KNITTING; any other location
      ' uses ELSE.
      If objLOC.cboText.SelectedValue = "001" Or objLOC.cboText.SelectedValue = "002" Or objLOC.cboText.SelectedValue = "003" Then
        OBJ_FCODE(objFCODE, "KNITTING")
      Else
        OBJ_FCODE(objFCODE, "ELSE")
      End If
    End If

    If sender.Equals(objYCODE.btnTitle) Then OBJ_YCODE(objYCODE, "ELSE", "")

    If sender.Equals(objGCODE.btnTitle) Then
      ' Only when the lookup returns True are the department, part and team lists unbound and
      ' rebuilt through KEY_COUNT_DEPT.
      If OBJ_GCODE(objGCODE, Keys.F1, "A", "") = True Then
        objDEPT.cboText.DataSource = Nothing
        objPART.cboText.DataSource = Nothing
        objTEAM.cboText.DataSource = Nothing
        KEY_COUNT_DEPT()
      End If
    End If

    If sender.Equals(OBJBUSEO.btnTitle) Then
      ' Passes the selected DEPT1 code as the filter, for example 00 for KR.VN.
      OBJ_BUSEO(OBJBUSEO, "ELSE", objBu_combo.SelectedValue.ToString())
    End If

    Dim objBUSEO_combo As String = Nothing
    If sender.Equals(objSTOCK_GONGJUNG.btnTitle) Then
      If IsNothing(objBUSEO_combo) = True Then
        OBJ_CALDANOR7171(objSTOCK_GONGJUNG, "009", "실물재고", "")
      End If
    End If

    If sender.Equals(objNO.btnTitle) Then
      Dim STATUS_Value As String = ""
      Dim STOCK_POSITION_VALUE As String = ""
      ' Rack options are tested in order 0 to 3, and the first checked one sets the position code.
      ' Only option 3 also passes 호기, and with none checked both values stay empty.
      If objRACK_CHK(0) = True Then
        STOCK_POSITION_VALUE = "001" '광목100단척비닐바닥
      ElseIf objRACK_CHK(1) = True Then
        STOCK_POSITION_VALUE = "002" '광목50장바닥
      ElseIf objRACK_CHK(2) = True Then
        STOCK_POSITION_VALUE = "003" '광목50장1단
      ElseIf objRACK_CHK(3) = True Then
        STOCK_POSITION_VALUE = "004" '경편편직기
        STATUS_Value = "호기"
      End If
      OBJ_NO_SEL(objNO, STATUS_Value, STOCK_POSITION_VALUE, "NO_SEL")
    End If

  End Sub

  Private Sub OBJbtn_txtTextKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles objGCODE.txtTextKeyDown, objFCODE.txtTextKeyDown, objSTNO.txtTextKeyDown, objNO.txtTextKeyDown, objYCODE.txtTextKeyDown

    ' Unlike the title-button path, this fabric lookup always uses ELSE, whatever the location.
    If sender.Equals(objFCODE.txtText) Then OBJ_FCODE(objFCODE, "ELSE")
    If sender.Equals(objYCODE.txtText) Then OBJ_YCODE(objYCODE, "ELSE", "")

    If sender.Equals(objGCODE.txtText) Then
      If OBJ_GCODE(objGCODE, Keys.F1, "A", "") = True Then
        objDEPT.cboText.DataSource = Nothing
        objPART.cboText.DataSource = Nothing
        objTEAM.cboText.DataSource = Nothing
        KEY_COUNT_DEPT()
      End If
    End If

    ' Uses the same rack mapping as the title-button handler, so a change to one must be made in
    ' both.
    If sender.Equals(objNO.txtText) Then
      Dim STATUS_Value As String = ""
      Dim STOCK_POSITION_VALUE As String = ""
      If objRACK_CHK(0) = True Then
        STOCK_POSITION_VALUE = "001" '광목100단척비닐바닥
      ElseIf objRACK_CHK(1) = True Then
        STOCK_POSITION_VALUE = "002" '광목50장바닥
      ElseIf objRACK_CHK(2) = True Then
        STOCK_POSITION_VALUE = "003" '광목50장1단
      ElseIf objRACK_CHK(3) = True Then
        STOCK_POSITION_VALUE = "004" '경편편직기
        STATUS_Value = "호기"
      End If
      OBJ_NO_SEL(objNO, STATUS_Value, STOCK_POSITION_VALUE, "NO_SEL")
    End If

  End Sub

  Private Sub objDEPT_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objDEPT.cboTextSelectedIndexChanged
    ' Index 0 unbinds the part and team lists; any other department rebuilds the part list through
    ' KEY_COUNT_PART.
    If objDEPT.cboText.SelectedIndex = 0 Then
      objPART.cboText.DataSource = Nothing
      objTEAM.cboText.DataSource = Nothing
    Else
      KEY_COUNT_PART()
    End If
  End Sub

  Private Sub objPART_cboTextSelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles objPART.cboTextSelectedIndexChanged, OBJTMS_PART.cboTextSelectedIndexChanged

    ' "001" is turned into the integer 1, so this compares against the second entry, as
    ' KEY_COUNT_TEAM does.
    If objLOC.cboText.SelectedIndex = "001" Then
      ' Under that location the OBJTMS_PART selection decides the team list; otherwise objPART
      ' decides, even when OBJTMS_PART raised the event.
      If OBJTMS_PART.cboText.SelectedIndex = 0 Then
        objTEAM.cboText.DataSource = Nothing
      Else
        KEY_COUNT_TEAM()
      End If
    Else
      If objPART.cboText.SelectedIndex = 0 Then
        objTEAM.cboText.DataSource = Nothing
      Else
        KEY_COUNT_TEAM()
      End If
    End If
  End Sub

  Private Sub vS1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    Dim vRow As Integer = vS1.ActiveSheet.ActiveRow.Index

    ' Grid focus turns on the third flag of the second array along with the fifth; Nothing is
    ' passed for the first array.
    TLS_SET(tlsMain, Nothing, {False, False, True, False, True}, Nothing)


  End Sub

  Private Sub vS1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    ' Losing focus turns the third flag off again, which restores the FORM_INIT state where only
    ' the fifth flag is on.
    TLS_SET(tlsMain, Nothing, {False, False, False, False, True}, Nothing)


  End Sub

End Class
