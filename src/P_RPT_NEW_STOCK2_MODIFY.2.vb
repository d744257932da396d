' Picks a report layout and a process label from keywords in the window title, then builds the
' form: toolbar, filter controls, a spreadsheet loaded from an XML layout in the startup folder,
' and combo boxes filled from database queries. The load handler must set xREPORT_NAME, mPRCCD and
' sometimes pROW before FORM_INIT runs, because FORM_INIT uses them to find the XML file and to
' decide which rows to clear. DATA_INIT runs only after FORM_INIT returns. If the title matches no
' keyword, load stops before either init runs.
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports System.Data

Partial Public Class P_RPT_NEW_STOCK2_MODIFY
    Inherits B_PFP1

    Public WithEvents Button4 As System.Windows.Forms.Button

    Private Sub P_RPT_NEW_STOCK2_MODIFY_Load(sender As Object, e As EventArgs) Handles MyBase.Load
#Region " 보고서 명 세팅 (폼 열리기 전 세팅) "

        ' Only the first matching keyword is used, so the order of these branches decides the
        ' report. Only the knitting branch sets FLAG01, and only the process branch sets pROW, to
        ' 9.
        If InStr(Me.Text, "편직") >= 1 Then
            xREPORT_NAME = "F_RPT_KNIT_STOCK2_MODIFY"
            mPRCCD = "편직"
            FLAG01 = "KNITTING"
        ElseIf InStr(Me.Text, "염색") >= 1 Then
            xREPORT_NAME = "F_RPT_DYE_STOCK2_MODIFY"
            mPRCCD = "염색"
        ElseIf InStr(Me.Text, "나염") >= 1 Then
            xREPORT_NAME = "F_RPT_COMPLETE_STOCK2_MODIFY"
            mPRCCD = "나염"
        ElseIf InStr(Me.Text, "가공") >= 1 Then
            xREPORT_NAME = "F_RPT_PROCESS_STOCK2_MODIFY"
            mPRCCD = "가공"
        ElseIf InStr(Me.Text, "검사") >= 1 Then
            xREPORT_NAME = "F_RPT_PROCESS_STOCK2_MODIFY"
            mPRCCD = "검사"
        ElseIf InStr(Me.Text, "완성") >= 1 Then
            xREPORT_NAME = "F_RPT_COMPLETE_STOCK2_MODIFY"
            mPRCCD = "완성"
        ElseIf InStr(Me.Text, "공정") >= 1 Then
            mPRCCD = "업무"
            pROW = 9
            xREPORT_NAME = "F_RPT_GONG_STOCK2_MODIFY"
        ElseIf InStr(Me.Text, "구매") >= 1 Then
            xREPORT_NAME = "F_RPT_PURCHASE_STOCK2_MODIFY"
            mPRCCD = "구매"
        Else
        End If

        ' The form name is appended after matching, so the later title checks in FORM_INIT test
        ' this longer text.
        Me.Text = Me.Text & " [" & Me.Name & "]"

        ' When no branch matched, xREPORT_NAME keeps whatever value it had before. If that value
        ' is empty, FORM_INIT and DATA_INIT are both skipped.
        If xREPORT_NAME = "" Then
            MsgBox("레포트 오류")
            Exit Sub
        End If


#End Region

        FORM_INIT()

        DATA_INIT()
    End Sub


    Private Sub FORM_INIT()
#Region " TOOLBAR "
        TLS_SET(tlsMain, New Boolean() {True, True, True, True, True}, New Boolean() {False, False, False, False, True}, Nothing)
#End Region

#Region " 조회조건부 컨트롤 세팅 "

        grpCondHide(vS1)
        grpCond.Visible = False

#End Region

#Region "비표준 호출"

        objGCODE.Visible = False
        objDEPT.Visible = False
        objPART.Visible = False
        objTEAM.Visible = False

        objAMTSEL.Visible = False


        objVATSEL.Visible = False

        objPRCCD2.Visible = False

        objBUYER.Visible = False


#End Region

#Region "공정"

        ' The process selector is hidden with index 4 for dyeing, printing, processing and
        ' inspection. It is shown with index 3 for completion. Every other title, including
        ' knitting, purchase and process, falls to the hidden, index 4 case.
        If InStr(Me.Text, "염색") >= 1 _
            Or InStr(Me.Text, "나염") >= 1 _
            Or InStr(Me.Text, "가공") >= 1 _
            Or InStr(Me.Text, "검사") >= 1 Then

            objPROCESSING.Visible = True

            OBJPRCCD.Visible = False  '염색,나염,가공 시, 공정 라디오버튼 false
            OBJPRCCD.SelectIndex = 4

        ElseIf InStr(Me.Text, "완성") >= 1 Then
            objPROCESSING.Visible = True

            OBJPRCCD.Visible = True
            OBJPRCCD.SelectIndex = 3
        Else
            objPROCESSING.Visible = False

            OBJPRCCD.Visible = False
            OBJPRCCD.SelectIndex = 4

        End If

#End Region

#Region "사업부"
        ' All five division and team controls follow the same objBUSEO_FLAG value.
        Button2.Visible = objBUSEO_FLAG
        objBu_combo.Visible = objBUSEO_FLAG
        OBJBUSEO.Visible = objBUSEO_FLAG

        Button3.Visible = objBUSEO_FLAG
        objTEAM_combo.Visible = objBUSEO_FLAG

#End Region


#Region " 콤보박스 세팅 "

        objBSEL.Data = WORDCONV_LAN(cPSEL_DTAIL1) & ";" & WORDCONV_LAN(cPSEL_DTAIL2)
        If pub.NAT = 3 Then objBSEL.clbText.ColumnWidth = 85
        ' The first checked-list item starts selected.
        objBSEL(0) = True


#End Region

#Region " Spread XML 세팅 "

        Dim xXML As String
        xXML = ""

        ' Everything from here to the end of the method runs only when the REPORT_XML folder
        ' exists. Without it, the spreadsheet, the combo boxes and GRPCOND_CTR_SET are all left
        ' unset.
        If IO.Directory.Exists(Application.StartupPath & "\REPORT_XML\") = True Then

            xXML = Application.StartupPath & "\REPORT_XML\" & xREPORT_NAME

            If xXML = "" Then
                MsgBox("레포트가 없습니다.  확인 바랍니다.")
                Exit Sub
            End If

            xXML = xXML & ".xml"

#End Region

#Region " 폼 사이즈에 따른 SPREAD 사이즈 조절 "

            OpenSpreadFile(xXML)


            ' Row pROW is cleared with the flag set to True, and every row below it with False.
            ' Rows above pROW keep the layout's heading content. For the process report this
            ' clearing still uses pROW = 9.
            vS1.ActiveSheet.ClearRange(pROW, 0, 1, vS1.ActiveSheet.ColumnCount, True)   'row, col, rowcount, colcount, clearnoteflg

            vS1.ActiveSheet.ClearRange(pROW + 1, 0, vS1.ActiveSheet.RowCount, vS1.ActiveSheet.ColumnCount, False)

            ' pROW is raised after the clearing, so the row count check and row heights below use
            ' 13 while clearing used 9.
            If InStr(Me.Text, "공정") >= 1 Then pROW = 13

            ' A sheet with too few rows gets four rows inserted at the top. Column 0 of the
            ' shifted rows 4 to 7 is then copied back into rows 0 to 3. For example, with pROW 13
            ' and 12 rows, the sheet grows to 16.
            If vS1.ActiveSheet.RowCount < pROW + 1 Then
                vS1.ActiveSheet.AddRows(0, 4)
                vS1.ActiveSheet.CopyRange(4, 0, 0, 0, 4, 1, False)

            End If

            Dim k As Integer = 0
            If InStr(Me.Text, "공정") >= 1 Then
                ' With pROW 13 this shrinks rows 0 to 8, the same nine rows whose font is set
                ' below. Other reports shrink rows 0 to pROW - 4.
                For k = 0 To pROW - 5
                    vS1.ActiveSheet.SetRowHeight(k, 8)
                Next
            Else
                For k = 0 To pROW - 4
                    vS1.ActiveSheet.SetRowHeight(k, 8)
                Next
            End If
            vS1.TabStripInsertTab = False

            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                ' Image.FromFile throws if the image file is absent. The shape only gets the
                ' signature image when it exists in the layout.
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/SIGN.PNG"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.Spread.DrawingSpace.PSObject).Top = 5
            End If


            vS1.Sheets(vS1.ActiveSheetIndex).Cells(0, 0, 8, 0).Font = New Font("굴림", 4.5)

            pCOL = vS1.ActiveSheet.ColumnCount
#End Region

#Region "업체불량추가"
            objSJGU.Items.Clear()

            ' The "all" row has an empty kcode, so it sorts ahead of every real code under ORDER
            ' BY kcode.
            SQL = "SELECT '' AS kcode, '전체' AS kname UNION "
            SQL = SQL & "SELECT kcode AS kcode, kname FROM LANDENIX.JWTD.DBO.t_basic "
            SQL = SQL & " where sjcode = '000000' and ksel = '022'  ORDER BY kcode "

            DS01 = SqlDS(SQL, cn)

            objSJGU.DataSource = DS01.Tables(0)
            objSJGU.DisplayMember = WORDCONV_LAN(DS01.Tables(0).Columns(1).ToString)
            objSJGU.ValueMember = DS01.Tables(0).Columns(0).ToString

#End Region

            If IsNothing(vS1.ActiveSheet.GetShape("rectangle1")) = False Then
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage = New FarPoint.Win.Picture(Image.FromFile(Application.StartupPath & "/sign.png"))
                CType(vS1.ActiveSheet.GetShape("rectangle1"), FarPoint.Win.ElementWindowless).BackgroundImage.Style = FarPoint.Win.RenderStyle.Stretch
            End If

            objBu_combo.Items.Clear()

            ' DEPT1 codes 01 and 02 map to names and any other code maps to an empty name.
            ' DISTINCT collapses repeated pairs.
            SQL = "SELECT  DISTINCT CASE WHEN ISNULL(DEPT1,'') = '01' THEN 'KR PRILARIX' "
            SQL = SQL & "  WHEN ISNULL(DEPT1,'') = '02' THEN 'VN PRILARIX' "
            SQL = SQL & "  ELSE '' END DEPT1_NAME "

            SQL = SQL & " , ISNULL(DEPT1,'')	AS DEPT1 "

            SQL = SQL & " FROM JWDB_VIET.DBO.BUSEO2 "

            DS01 = SqlDS(SQL, cn)


            Dim nr As DataRow

            ' The placeholder row uses DEPT1 "00". The view's ascending sort puts it before "01"
            ' and "02", so it is listed first in the bound combo.
            nr = DS01.Tables(0).NewRow
            nr("DEPT1_NAME") = "사업부"
            nr("DEPT1") = "00"
            DS01.Tables(0).Rows.Add(nr)
            DS01.Tables(0).DefaultView.Sort = "DEPT1 ASC"

            objBu_combo.DataSource = DS01.Tables(0)
            objBu_combo.DisplayMember = DS01.Tables(0).Columns(0).ToString
            objBu_combo.ValueMember = DS01.Tables(0).Columns(1).ToString

            objTEAM_combo.Items.Clear()
            objTEAM_combo.Items.Add("전체")
            objTEAM_combo.Items.Add("1팀")
            objTEAM_combo.Items.Add("2팀")

            ' Only sheet indexes 0 to 2 set xREPORT_SHEET. Any other index leaves its previous
            ' value.
            Select Case vS1.ActiveSheetIndex
                Case 0 : xREPORT_SHEET = "0"
                Case 1 : xREPORT_SHEET = "1"
                Case 2 : xREPORT_SHEET = "2"
            End Select

            SETTING_COL_TEXT(Me.Text, mCOL_TEXT)

            ' Runs last, once the spreadsheet columns and combo boxes exist.
            GRPCOND_CTR_SET()
        End If

    End Sub

End Class
